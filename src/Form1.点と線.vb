' Records clicks on PictureBox1 as numbered records in the shared data array and paints brush
' strokes between them, changing width and colour gradually along each segment. マウスクリック appends a
' start record (code 1) or a continuation (code 2) at suu+1 and paints the new segment at once as
' a chain of filled circles. マウスクリック2 instead scans for the first free record and leaves all
' painting to 描画. The ren flag carries state between clicks: 1 means the next left-click begins a
' new stroke, 2 means it extends the last one, and a right-click toggles it. 線情報 keeps the width
' spinner and the preview dot in PictureBox7 in step with the current width and colour.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each column index is one record: rows 1-2 hold the start point (zero on continuations), 3-4
    ''' the clicked point, 5 a code (0 free, 1 stroke start, 2 continuation, 61 and 60 written when
    ''' a polygon closes or its count runs out), 6 the width, 7-9 red, green and blue.
    ''' </summary>
    Public data(,) As Single
    Dim myPen As Pen
    Dim myBrush As SolidBrush
    ''' <summary>
    ''' suu is the index of the last record written; 太さ and 赤, 緑, 青 are the current width and colour
    ''' copied into each new record.
    ''' </summary>
    Public 多角形, free, mou_x, mou_y, 開始, 描画タイプ, ピンポイント, ren, suu, 太さ, 赤, 緑, 青, 赤2, 緑2, 青2, i, h, 色取得 As Integer
    Public x, y, x1, y1, x2, y2, xx, yy As Single
    Public R1, G1, B1, R2, G2, B2 As Single
    ''' <summary>
    ''' 太1 and 太2 are the segment's end widths; the 調整 values are per-pixel changes along it.
    ''' </summary>
    Public 太1, 太2, 太さ調整, 赤調整, 緑調整, 青調整 As Single
    Public a, kx, ky As Single
    ' The widths Shift+Q..P store and Q..P recall start at the starting width; 太Q and 太P are also the swing limits.
    Public 太Q As Integer = 10, 太W As Integer = 10, 太E As Integer = 10, 太R As Integer = 10, 太T As Integer = 10,
           太Y As Integer = 10, 太U As Integer = 10, 太I As Integer = 10, 太O As Integer = 10, 太P As Integer = 10
    Public 切替 As Integer
    Public Gx, Gy, 移動距離, 入力時色替え, 拡大表示, 指定位置, 開始角度, 描画角度 As Integer
    Public 的X, 的Y, 点X, 点Y As Single
    ''' <summary>
    ''' Pin-point mode and colour-pick mode each consume the click; otherwise a right-click toggles
    ''' ren, closing an open polygon first, and a left-click appends one record.
    ''' </summary>
    Public Sub マウスクリック()

        Dim muki As Integer
        Dim myGraph As Graphics = PictureBox1.CreateGraphics
        ' With free set, the last two records are cleared and suu moves back two, so this click's
        ' record overwrites them.
        If free = 1 Then
            data(5, suu) = 0
            data(5, suu - 1) = 0
            suu = suu - 2
        End If

        If ピンポイント = 1 Then
            ' A right-click keeps the previous kx, ky instead of taking the mouse position.
            If Control.MouseButtons <> System.Windows.Forms.MouseButtons.Right Then '右クリックされない場合
                kx = mou_x
                ky = mou_y
            End If
            ピンポイント移動()
            ピンポイント = 0
            ren = 1
            PictureBox1.Cursor = Cursors.Cross
        Else

            If 色取得 = 1 Then
                ' Reads the displayed image's pixel under the click and makes it the current
                ' colour.
                Dim kb As Bitmap = PictureBox1.Image
                Dim c As Color = kb.GetPixel(mou_x, mou_y)
                赤 = c.R
                緑 = c.G
                青 = c.B
                色取得 = 0
                色変更()
            Else

                If Control.MouseButtons = System.Windows.Forms.MouseButtons.Right Then   '右クリックされた場合
                    muki = 1
                    If ren = 1 Then
                        ren = 2
                        PictureBox1.Cursor = Cursors.Default
                    Else
                        ' Closing a polygon appends a 61 record then a 60 record with the current
                        ' width and colour, then redraws with 描画タイプ 2.
                        If 多角形 = 1 Then
                            suu = suu + 1
                            data(5, suu) = 61  '閉じた多角形発生コード
                            data(6, suu) = 太さ
                            data(7, suu) = 赤
                            data(8, suu) = 緑
                            data(9, suu) = 青
                            suu = suu + 1
                            data(5, suu) = 60
                            data(6, suu) = 太さ
                            data(7, suu) = 赤
                            data(8, suu) = 緑
                            data(9, suu) = 青
                            描画タイプ = 2
                            描画()
                        End If
                        ren = 1
                        PictureBox1.Cursor = Cursors.Cross
                    End If
                End If

                If muki = 0 Then
                    If 多角形 = 1 Then '描画終了判定
                        ' Label5 counts the left-clicks still allowed for the polygon; at zero
                        ' polygon mode ends and a 61 marker is written before this click's point.
                        Label5.Text = Str(Val(Label5.Text) - 1)
                        If Val(Label5.Text) = 0 Then
                            MsgBox("指定範囲を超えましたのでペイントを終了します。", MsgBoxStyle.Exclamation, "ガイド")
                            ' The 61 marker goes one past the last record and stays: 描画() leaves
                            ' suu on it, so the point added below goes after it.
                            suu = suu + 1
                            多角形 = 0
                            data(5, suu) = 61
                            Label5.Text = 0
                            ren = 1
                            PictureBox1.Cursor = Cursors.Cross
                            suu = suu - 1
                            描画タイプ = 0
                            描画()
                        End If
                    End If
                    suu = suu + 1
                    If ren = 1 Then
                        data(1, suu) = mou_x
                        data(2, suu) = mou_y
                        data(3, suu) = mou_x
                        data(4, suu) = mou_y
                        data(5, suu) = 1
                        data(6, suu) = 太さ
                        data(7, suu) = 赤
                        data(8, suu) = 緑
                        data(9, suu) = 青
                        If ren = 1 Then
                            myBrush.Color = Color.FromArgb(data(7, suu), data(8, suu), data(9, suu))
                            ' The start dot's diameter equals the width, centred on the click.
                            myGraph.FillPie(myBrush, data(1, suu) - data(6, suu) / 2, data(2, suu) - data(6, suu) / 2, data(6, suu), data(6, suu), 0, 360)
                        End If
                        ren = 2
                        PictureBox1.Cursor = Cursors.Default
                    Else
                        data(1, suu) = 0
                        data(2, suu) = 0
                        data(3, suu) = mou_x
                        data(4, suu) = mou_y
                        data(5, suu) = 2
                        data(6, suu) = 太さ
                        data(7, suu) = 赤
                        data(8, suu) = 緑
                        data(9, suu) = 青
                        ' Clicking the same spot twice clears the new record, undoes the increment
                        ' and jumps to disposal, so 線情報 is not run.
                        If data(3, suu) = data(3, suu - 1) And data(4, suu) = data(4, suu - 1) Then
                            data(1, suu) = 0
                            data(2, suu) = 0
                            data(3, suu) = 0
                            data(4, suu) = 0
                            data(5, suu) = 0
                            data(6, suu) = 0
                            data(7, suu) = 0
                            data(8, suu) = 0
                            data(9, suu) = 0
                            suu = suu - 1
                            GoTo ひとつ前に戻る
                        End If
                        x1 = data(3, suu - 1)
                        y1 = data(4, suu - 1)
                        x2 = data(3, suu)
                        y2 = data(4, suu)
                        太1 = data(6, suu - 1)
                        太2 = data(6, suu)
                        R1 = data(7, suu - 1)
                        G1 = data(8, suu - 1)
                        B1 = data(9, suu - 1)
                        R2 = data(7, suu)
                        G2 = data(8, suu)
                        B2 = data(9, suu)
                        x = Math.Abs(x1 - x2)
                        y = Math.Abs(y1 - y2)
                        If x = 0 And y = 0 Then
                            '同じ座標ならパス
                        Else
                            ' a is the distance truncated to whole pixels and xx, yy the per-pixel
                            ' step on each axis: from (10,10) to (13,14), x=3, y=4, a=5, xx=0.6,
                            ' yy=0.8.
                            a = Int(Math.Sqrt(Math.Pow(x, 2) + Math.Pow(y, 2)))
                            xx = x / a
                            yy = y / a
                        End If
                        Dim b, d As Integer
                        If 太1 <= 太2 Then
                            d = 太1
                        Else
                            d = 太2
                        End If
                        ' d is a third of the smaller width, rounded and at least 1: widths 6 and
                        ' 9 give Int(2.5)=2.
                        d = Int(d / 3 + 0.5)
                        If d < 1 Then d = 1
                        太さ調整 = -(太1 - 太2) / a
                        赤調整 = (R1 - R2) / a
                        緑調整 = (G1 - G2) / a
                        青調整 = (B1 - B2) / a

                        ' 太さ調整 grows the width so that at i=a it reaches 太2, and the colour
                        ' adjustments are subtracted so the colour reaches R2, G2, B2: widths 6 to
                        ' 9 over a=5 give 0.6 per pixel. 描画タイプ picks the spacing b between
                        ' circles: d, Label5 plus 10, every pixel, or the current width.
                        Select Case 描画タイプ
                            Case 0
                                b = d
                            Case 1
                                b = Val(Label5.Text) + 10
                            Case 2
                                b = 1
                            Case 3
                                b = 太さ
                        End Select
                        ' With b=2 and a=5, circles fall at i=1, 3 and 5, the last one at width 9.
                        For i = 1 To a Step b
                            赤2 = Int(R1 - 赤調整 * i)
                            緑2 = Int(G1 - 緑調整 * i)
                            青2 = Int(B1 - 青調整 * i)
                            ' Clamping keeps Color.FromArgb from throwing on components outside 0
                            ' to 255.
                            If 赤2 > 255 Then 赤2 = 255
                            If 赤2 < 0 Then 赤2 = 0
                            If 緑2 > 255 Then 緑2 = 255
                            If 緑2 < 0 Then 緑2 = 0
                            If 青2 > 255 Then 青2 = 255
                            If 青2 < 0 Then 青2 = 0
                            If i = 1 Then
                                myBrush.Color = Color.FromArgb(R1, G1, B1)
                                ' The start circle uses full 太1 and the start colour, and is
                                ' skipped when either start coordinate is 0.
                                If x1 <> 0 And y1 <> 0 Then myGraph.FillPie(myBrush, x1 - 太1 / 2, y1 - 太1 / 2, 太1, 太1, 0, 360) '始点
                            End If
                            myBrush.Color = Color.FromArgb(赤2, 緑2, 青2)
                            ' xx and yy are absolute values, so each branch supplies the signs;
                            ' the final Else covers right-down, straight right and straight down.
                            If x1 < x2 And y1 > y2 Then '右斜め上の円
                                myGraph.FillPie(myBrush, x1 + xx * i - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                            ElseIf x1 > x2 And y1 > y2 Then '左斜め上の円
                                myGraph.FillPie(myBrush, x1 - xx * i - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                            ElseIf x1 > x2 And y1 < y2 Then '左斜め下の円
                                myGraph.FillPie(myBrush, x1 - xx * i - (太1 + 太さ調整 * i) / 2, y1 + yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                            ElseIf y1 = y2 And x1 > x2 Then '左横の円
                                myGraph.FillPie(myBrush, x1 - xx * i - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                            ElseIf x1 = x2 And y1 > y2 Then '真上の円
                                myGraph.FillPie(myBrush, x1 - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                            Else
                                myGraph.FillPie(myBrush, x1 + xx * i - (太1 + 太さ調整 * i) / 2, y1 + yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                            End If

                        Next
                    End If
                End If
                muki = 0
            End If
        End If
        線情報()
ひとつ前に戻る:
        ' ひとつ前に戻る lands here, so the Graphics is disposed on every path.
        myGraph.Dispose()
    End Sub
    ''' <summary>
    ''' Needs a record with code 0 inside the array, since the scan from record 1 stops only there;
    ''' 開始 ends on the index of the last start record before it.
    ''' </summary>
    Public Sub マウスクリック2()
        suu = 1
        Do Until data(5, suu) = 0
            If data(5, suu) = 1 Then 開始 = suu
            suu = suu + 1
        Loop
        If ren = 1 Then
            data(1, suu) = mou_x
            data(2, suu) = mou_y
            data(3, suu) = mou_x
            data(4, suu) = mou_y
            data(5, suu) = 1
            data(6, suu) = 太さ
            data(7, suu) = 赤
            data(8, suu) = 緑
            data(9, suu) = 青
            ren = 2
            PictureBox1.Cursor = Cursors.Default
            線情報()
        ElseIf ren = 2 Then
            data(1, suu) = 0
            data(2, suu) = 0
            data(3, suu) = mou_x
            data(4, suu) = mou_y
            data(5, suu) = 2
            data(6, suu) = 太さ
            data(7, suu) = 赤
            data(8, suu) = 緑
            data(9, suu) = 青
            ' A repeated point resets the slot to zeros, which leaves it free for the next scan.
            If data(3, suu) = data(3, suu - 1) And data(4, suu) = data(4, suu - 1) Then
                data(1, suu) = 0
                data(2, suu) = 0
                data(3, suu) = 0
                data(4, suu) = 0
                data(5, suu) = 0
                data(6, suu) = 0
                data(7, suu) = 0
                data(8, suu) = 0
                data(9, suu) = 0
            End If
        End If
        描画タイプ = 2
        描画()
    End Sub
    ''' <summary>
    ''' t = h/2 stored as Integer rounds half to even: h=5 gives 2, h=7 gives 4.
    ''' </summary>
    Public Sub Circle(ByVal x, ByVal y, ByVal h, ByVal R, ByVal G, ByVal B)
        Dim myGraph As Graphics = PictureBox1.CreateGraphics
        If h < 1 Then h = 1
        Dim t As Integer = h / 2
        myBrush.Color = Color.FromArgb(R, G, B)

        myGraph.FillPie(myBrush, x - t, y - t, h, h, 0, 360)
    End Sub  '----円---
    Public Sub Line(ByVal x1, ByVal y1, ByVal x2, ByVal y2, ByVal h, ByVal R, ByVal G, ByVal B)
        Dim myGraph As Graphics = PictureBox1.CreateGraphics
        ' Colour and width are set on the shared myPen, so later users of that pen see them.
        myPen.Color = Color.FromArgb(R, G, B)
        myPen.Width = h
        myGraph.DrawLine(myPen, x1, y1, x2, y2)
    End Sub
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The dialog opens on the current colour; afterwards the preview is updated and the canvas
        ' redrawn with 描画タイプ 0.
        ColorDialog1.Color = Color.FromArgb(赤, 緑, 青)
        ColorDialog1.ShowDialog()
        赤 = ColorDialog1.Color.R
        緑 = ColorDialog1.Color.G
        青 = ColorDialog1.Color.B
        線情報()
        描画タイプ = 0
        描画()
    End Sub
    Private Sub NumericUpDown1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NumericUpDown1.MouseClick
        ' Turning KeyPreview off lets typed digits reach the spinner instead of the form's key
        ' handling; ValueChanged turns it back on.
        KeyPreview = False
        NumericUpDown1.ReadOnly = False
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        ' The spinner goes back to read-only and its value becomes the current width.
        KeyPreview = True
        NumericUpDown1.ReadOnly = True
        太さ = Convert.ToInt32(NumericUpDown1.Value)
        PictureBox7.Refresh()
        線情報()
    End Sub

    Private Sub 線情報()
        Dim myGraph As Graphics = PictureBox7.CreateGraphics
        ' The local pen and brush shadow the fields, so the shared myPen and myBrush keep their
        ' colours.
        Dim myPen As New Pen(Color.FromArgb(赤, 緑, 青))
        Dim myBrush As New SolidBrush(Color.FromArgb(赤, 緑, 青))
        If 太さ < 1 Then 太さ = 1
        ' Writing the value back raises ValueChanged only when it differs, as after the clamp to
        ' 1.
        NumericUpDown1.Value = 太さ
        ' Refresh repaints PictureBox7, erasing the previous dot before the new one is drawn at
        ' the centre, 2 pixels up.
        PictureBox7.Refresh()
        x = PictureBox7.Width / 2
        y = PictureBox7.Height / 2 - 2
        If 太さ < 1 Then 太さ = 1
        Dim t As Integer = 太さ / 2
        myGraph.FillPie(myBrush, x - t, y - t, 太さ, 太さ, 0, 360)
        myGraph.Dispose()
        myPen.Dispose()
        myBrush.Dispose()
    End Sub

    Private Sub PictureBox7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
    End Sub

End Class
