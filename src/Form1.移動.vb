' Closes the shape being drawn, recolours and translates the stored points, places text along a
' line, and draws a colour-gradient segment, all working on the shared table data(field, index).
' Each record keeps start coordinates in fields 1–2, end coordinates in 3–4, a type code in 5, a
' thickness in 6 and RGB in 7–9. The list ends at the first record whose field 5 is 0. suu is the
' next free index, so a line runs from record suu-1 to record suu. After editing the table, every
' handler redraws through 描画 or paint描画, chosen by 従来描画, and most then call 線情報.
Option Explicit On
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Connection mode read by G描画: 1 starts the segment at the previous record's start point,
    ''' while 2 starts it at x0,y0 saved by the previous call.
    ''' </summary>
    Public 接続 As Integer
    ''' <summary>
    ''' speed1, 画数 and 減色 are reset to 1, 0 and 1 at the start of every G描画 call.
    ''' </summary>
    Public speed1 As Integer
    Public 画数 As Integer
    Public 減色 As Integer
    ''' <summary>
    ''' x0,y0 hold the end point of the last segment G描画 drew, which is the start point used when 接続
    ''' is 2.
    ''' </summary>
    Public x0 As Single
    Public y0 As Single

    ''' <summary>
    ''' Sets the thickness used by records that close a shape, then redraws.
    ''' </summary>
    Private Sub はねToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles はねToolStripMenuItem1.Click
        ' At MIDI拡張設定 8 or above, only the thickness variable and spin box are set to 24 and the
        ' line info is refreshed; no record is touched.
        If MIDI拡張設定 >= 8 Then
            太さ = 24
            NumericUpDown1.Value = 24
            線情報()
        Else
            If suu > 1 Then
                ' When データ追加 is 1, every record of type 2 that is followed by a record of type 1
                ' gets the current thickness.
                If データ追加 = 1 Then
                    i = 1
                    ' The scan relies on a record with field 5 equal to 0 marking the end of the
                    ' list.
                    Do While data(5, i) <> 0
                        If data(5, i + 1) = 1 And data(5, i) = 2 Then
                            data(6, i) = 太さ
                        End If
                        i = i + 1
                    Loop
                    ' After the loop, i sits on the terminator, so step back one to the last real
                    ' record. That record has no successor of type 1, so it is checked on its own.
                    i = i - 1
                    If data(5, i) = 2 Then
                        data(6, i) = 太さ
                    End If
                Else
                    ' Otherwise only the open closing record at suu is given thickness 1.
                    data(6, suu) = 1
                End If
                描画タイプ = 0 'クリックできない状態にする意味
                If 従来描画 = 1 Then
                    描画()
                Else
                    paint描画()
                End If
                線情報()
                ren = 1
                PictureBox1.Cursor = Cursors.Cross
            End If
            ' A nonzero type in slot 10000 triggers 背景描画. This test runs even when suu is 1 or
            ' less.
            If data(5, 10000) <> 0 Then
                背景描画()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends the current line with the "not filled" variant: type 10 on the start record and type 2
    ''' on the closing record.
    ''' </summary>
    Private Sub 塗らないToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 塗らないToolStripMenuItem.Click
        If suu > 1 Then
            ' The sibling handlers use codes 11, 20, 21 and text uses 50. The closing record
            ' always gets 2, which also makes the move routines leave its fields 1–2 unchanged.
            data(5, suu - 1) = 10
            data(5, suu) = 2
            ' In a type-2 record, fields 1–2 are parameters rather than coordinates. Below 11 on
            ' the spin box they become 0 and 360; otherwise they take the value shown in Label5
            ' and the spin box value.
            If NumericUpDown1.Value < 11 Then
                data(1, suu) = 0
                data(2, suu) = 360
            Else
                data(1, suu) = Label5.Text
                data(2, suu) = NumericUpDown1.Value
            End If
            ' A vertical line (same x) is widened into a box. For example, with start (100,50) and
            ' end (100,110), the end x becomes 100+60=160. The start then moves up-left by
            ' (110-50)/6=10 to (90,40).
            If data(1, suu - 1) = data(3, suu) Then '始点に色が付くよう調整
                data(3, suu) = data(3, suu) + Math.Abs(data(2, suu - 1) - data(4, suu)) '新しい線の下辺
                data(1, suu - 1) = data(1, suu - 1) - (data(4, suu) - data(2, suu - 1)) / 6 '一つ前の頂点の頂点１をずらす
                data(2, suu - 1) = data(2, suu - 1) - (data(4, suu) - data(2, suu - 1)) / 6 '一つ前の頂点の頂点２をずらす
                ' Each line reads values changed by the lines above it. Here the offset is
                ' therefore (110-40)/6, not 10, so the end point moves out a little further than
                ' the start moved in.
                data(3, suu) = data(3, suu) + (data(4, suu) - data(2, suu - 1)) / 6 '新しい線の下辺
                data(4, suu) = data(4, suu) + (data(4, suu) - data(2, suu - 1)) / 6 '新しい線の上辺
            End If
            ' The horizontal case (same y) mirrors the vertical one. It is tested against values
            ' the block above may have just changed.
            If data(2, suu - 1) = data(4, suu) Then
                data(4, suu) = data(4, suu) + Math.Abs(data(1, suu - 1) - data(3, suu))
                data(1, suu - 1) = data(1, suu - 1) - (data(3, suu) - data(1, suu - 1)) / 6
                data(2, suu - 1) = data(2, suu - 1) - (data(3, suu) - data(1, suu - 1)) / 6
                data(3, suu) = data(3, suu) + (data(3, suu) - data(1, suu - 1)) / 6
                data(4, suu) = data(4, suu) + (data(3, suu) - data(1, suu - 1)) / 6
            End If
            ren = 1
            PictureBox1.Cursor = Cursors.Cross
            ' Advancing suu past the closing record makes the next click start a new record.
            suu = suu + 1
            If 従来描画 = 1 Then
                描画()
            Else
                paint描画()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same closing step as the "not filled" handler, but with type 11 for the filled variant.
    ''' </summary>
    Private Sub 塗りつぶすToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles 塗りつぶすToolStripMenuItem2.Click
        If suu > 1 Then
            data(5, suu - 1) = 11
            data(5, suu) = 2
            If NumericUpDown1.Value < 11 Then
                data(1, suu) = 0
                data(2, suu) = 360
            Else
                data(1, suu) = Label5.Text
                data(2, suu) = NumericUpDown1.Value
            End If
            If data(1, suu - 1) = data(3, suu) Then '始点に色が付くよう調整
                data(3, suu) = data(3, suu) + Math.Abs(data(2, suu - 1) - data(4, suu)) '新しい線の下辺
                data(1, suu - 1) = data(1, suu - 1) - (data(4, suu) - data(2, suu - 1)) / 6 '一つ前の頂点の頂点１をずらす
                data(2, suu - 1) = data(2, suu - 1) - (data(4, suu) - data(2, suu - 1)) / 6 '一つ前の頂点の頂点２をずらす
                data(3, suu) = data(3, suu) + (data(4, suu) - data(2, suu - 1)) / 6 '新しい線の下辺
                data(4, suu) = data(4, suu) + (data(4, suu) - data(2, suu - 1)) / 6 '新しい線の上辺
            End If
            If data(2, suu - 1) = data(4, suu) Then
                data(4, suu) = data(4, suu) + Math.Abs(data(1, suu - 1) - data(3, suu))
                data(1, suu - 1) = data(1, suu - 1) - (data(3, suu) - data(1, suu - 1)) / 6
                data(2, suu - 1) = data(2, suu - 1) - (data(3, suu) - data(1, suu - 1)) / 6
                data(3, suu) = data(3, suu) + (data(3, suu) - data(1, suu - 1)) / 6
                data(4, suu) = data(4, suu) + (data(3, suu) - data(1, suu - 1)) / 6
            End If
            ren = 1
            PictureBox1.Cursor = Cursors.Cross
            suu = suu + 1
            描画タイプ = 0
            ' The window is cleared and 描画 is always used here, whatever 従来描画 holds. 描画タイプ is
            ' reset first.
            Me.Refresh()
            描画()
        End If
    End Sub

    ''' <summary>
    ''' Type 20 variant: a vertical or horizontal line is widened by its own length, with no
    ''' one-sixth outward shift.
    ''' </summary>
    Private Sub 塗らないToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 塗らないToolStripMenuItem1.Click
        If suu > 1 Then
            data(5, suu - 1) = 20
            data(5, suu) = 2
            If NumericUpDown1.Value < 11 Then
                data(1, suu) = 0
                data(2, suu) = 360
            Else
                data(1, suu) = Label5.Text
                data(2, suu) = NumericUpDown1.Value
            End If
            If data(1, suu - 1) = data(3, suu) Then '始点に色が付くよう調整
                ' For example, start (100,50) and end (100,110) only changes the end x to 160; the
                ' start point stays put.
                data(3, suu) = data(3, suu) + Math.Abs(data(2, suu - 1) - data(4, suu))
            End If
            If data(2, suu - 1) = data(4, suu) Then
                data(4, suu) = data(4, suu) + Math.Abs(data(1, suu - 1) - data(3, suu))
            End If
            ren = 1
            PictureBox1.Cursor = Cursors.Cross
            suu = suu + 1
            If 従来描画 = 1 Then
                描画()
            Else
                paint描画()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Type 21 variant, identical to type 20 apart from the code.
    ''' </summary>
    Private Sub 塗りつぶすToolStripMenuItem3_Click(sender As System.Object, e As System.EventArgs) Handles 塗りつぶすToolStripMenuItem3.Click
        If suu > 1 Then
            data(5, suu - 1) = 21
            data(5, suu) = 2
            If NumericUpDown1.Value < 11 Then
                data(1, suu) = 0
                data(2, suu) = 360
            Else
                data(1, suu) = Label5.Text
                data(2, suu) = NumericUpDown1.Value
            End If
            If data(1, suu - 1) = data(3, suu) Then '始点に色が付くよう調整
                data(3, suu) = data(3, suu) + Math.Abs(data(2, suu - 1) - data(4, suu))
            End If
            If data(2, suu - 1) = data(4, suu) Then
                data(4, suu) = data(4, suu) + Math.Abs(data(1, suu - 1) - data(3, suu))
            End If
            ren = 1
            PictureBox1.Cursor = Cursors.Cross
            suu = suu + 1
            If 従来描画 = 1 Then
                描画()
            Else
                paint描画()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause. It draws a fixed sample string straight onto the picture box surface
    ''' without storing it, and marks record suu as type 20.
    ''' </summary>
    Private Sub ゴシック体ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        ' The refresh comes before drawing, so the text lands on a freshly repainted surface.
        Me.Refresh()
        Dim g As System.Drawing.Graphics = Me.PictureBox1.CreateGraphics
        Dim brush1 As New SolidBrush(Color.FromArgb(赤, 緑, 青))
        If suu > 1 Then
            x1 = data(1, suu - 1)
            y1 = data(2, suu - 1)
            x2 = data(3, suu)
            y2 = data(4, suu)
            data(5, suu) = 20
            ' The font size equals the vertical span of the last line. A line from y=40 to y=100
            ' gives size 60.
            Dim myFont As Font = New Font("MS PGothic", Math.Abs(y1 - y2))
            g.DrawString("山田花子", myFont, brush1, x1, y1)
            ren = 1
            PictureBox1.Cursor = Cursors.Cross
        End If
    End Sub

    ''' <summary>
    ''' Replaces the M1 colour with the M2 colour on every drawn record.
    ''' </summary>
    Private Sub Ｍ１をＭ２へToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Ｍ１をＭ２へToolStripMenuItem.Click
        Me.Refresh()
        i = 1
        Do While data(5, i) <> 0
            ' Only records with nonzero thickness and an exact RGB match change. The swap is not
            ' undone by the reverse handler if some records already had the M2 colour, because
            ' those also turn into M1.
            If data(6, i) <> 0 And data(7, i) = M1赤 And data(8, i) = M1緑 And data(9, i) = M1青 Then
                data(7, i) = M2赤
                data(8, i) = M2緑
                data(9, i) = M2青
            End If
            i = i + 1
        Loop
        If 従来描画 = 1 Then
            描画()
        Else
            paint描画()
        End If
        線情報()
        ren = 1
        PictureBox1.Cursor = Cursors.Cross
    End Sub

    ''' <summary>
    ''' Reverse of the handler above: an exact M2 match becomes M1.
    ''' </summary>
    Private Sub Ｍ２をＭ１へToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Ｍ２をＭ１へToolStripMenuItem.Click
        Me.Refresh()
        i = 1
        Do While data(5, i) <> 0
            If data(6, i) <> 0 And data(7, i) = M2赤 And data(8, i) = M2緑 And data(9, i) = M2青 Then
                data(7, i) = M1赤
                data(8, i) = M1緑
                data(9, i) = M1青
            End If
            i = i + 1
        Loop
        If 従来描画 = 1 Then
            描画()
        Else
            paint描画()
        End If
        線情報()
        ren = 1
        PictureBox1.Cursor = Cursors.Cross
    End Sub

    ''' <summary>
    ''' The first click only reveals the text box. The method returns early while no line exists or
    ''' the text is empty, leaving the box visible for the next click to complete.
    ''' </summary>
    Private Sub 文字列ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 文字列ToolStripMenuItem.Click
        PictureBox7.Visible = False
        TextBox1.Visible = True
        TextBox1.Focus()
        Label1.Text = "フォント"
        TextBox1.Font = FontDialog1.Font
        If suu < 2 Then
            MsgBox("線を指定して文字を入力して下さい。[PgUp ／ PgDown]でフォントスタイルが変更できます。", , "文字列")
            Exit Sub
        End If
        If TextBox1.Text = "" Then
            MsgBox("文字を入力して下さい。[PgUp ／ PgDown]でフォントスタイルが変更できます。", , "文字列")
            Exit Sub
        End If
        ' The font is chosen before storing, so its name and size go into the records below.
        Call フォントダイアログ()
        Call フォントスタイル()
        ' The text is keyed by the start index and the font name by the closing index.
        data(5, suu - 1) = 50
        data(5, suu) = 2
        文字(suu - 1) = TextBox1.Text
        フォント(suu) = FontDialog1.Font.Name
        data(6, suu - 1) = 太さ

        ' The record keeps the value from Label5, but a value over 12 resets the label to "0" for
        ' later use.
        data(1, suu) = Label5.Text
        If data(1, suu) > 12 Then
            Label5.Text = "0"
        End If
        ' Atan2 receives dx as its first argument and dy as its second. For a line from (200,100)
        ' to (100,100), dx=100 and dy=0 give 90°, so the normal branch yields 270-90=180.
        Dim ang As Double = Math.Atan2(data(1, suu - 1) - data(3, suu), data(2, suu - 1) - data(4, suu))
        Dim g As Double
        ' A Label5 value of exactly 12 uses 180-deg instead of 270-deg. For example, (100,100) to
        ' (100,200) gives 0 instead of 90.
        If data(1, suu) = 12 Then
            g = 90 - (180 / Math.PI * ang) + 90
        Else
            g = 90 - (180 / Math.PI * ang) + 180
        End If
        ' Atan2 returns values in (-180,180], so g lies in [0,450). One subtraction is enough to
        ' bring it into [0,360].
        If g > 360 Then
            g = g - 360
        End If
        ' Rounds half up to whole degrees, which are stored as the closing record's second
        ' parameter.
        data(2, suu) = Int(g + 0.5)
        ' The closing record's thickness field carries the font size.
        data(6, suu) = FontDialog1.Font.Size
        ren = 1
        PictureBox1.Cursor = Cursors.Cross
        suu = suu + 1
        ' The picture box and label caption are restored only on this completed path.
        PictureBox7.Visible = True
        TextBox1.Visible = False
        Label1.Text = "Ｋ数="
        描画タイプ = 0
        Me.Refresh()
        描画()

    End Sub

    Private Sub 右ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 右ToolStripMenuItem.Click
        右移動()
    End Sub

    Private Sub 左ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 左ToolStripMenuItem.Click
        左移動()
    End Sub

    Private Sub 上ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 上ToolStripMenuItem.Click
        上移動()
    End Sub

    Private Sub 下ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 下ToolStripMenuItem.Click
        下移動()
    End Sub

    Private Sub 左上ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 左上ToolStripMenuItem1.Click
        左上移動()
    End Sub

    Private Sub 右上ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 右上ToolStripMenuItem1.Click
        右上移動()
    End Sub

    Private Sub 右下ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 右下ToolStripMenuItem1.Click
        右下移動()
    End Sub

    Private Sub 左下ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 左下ToolStripMenuItem1.Click
        左下移動()
    End Sub

    ''' <summary>
    ''' Shifts every stored point right by the step shown in Label5.
    ''' </summary>
    Public Sub 右移動()
        ' Nothing moves while the text box is open for input.
        If TextBox1.Visible = True Then
            Exit Sub
        End If
        ' Val of non-numeric or zero text gives 0. The step is then forced to at least 1, so "abc"
        ' moves by 1.
        Dim 移動量 As Integer = Val(Label5.Text)
        If 移動量 < 1 Then
            移動量 = 1
        End If
        ' A zero thickness is bumped to 1 as a side effect.
        If 太さ = 0 Then
            太さ = 1
        End If
        i = 1
        Do While data(5, i) <> 0
            ' Records of type 100 are never moved.
            If data(5, i) <> 100 Then
                ' A coordinate of exactly 0 is treated as unset and left alone. A type-2 record's
                ' fields 1–2 hold parameters, so they are skipped.
                If data(1, i) <> 0 And data(5, i) <> 2 Then
                    data(1, i) = data(1, i) + 移動量
                    ' A point landing exactly on 0 is nudged to 0.01 so it is not later mistaken
                    ' for unset. For example, x=5 moved left by 5 becomes 0.01.
                    If data(1, i) = 0 Then
                        data(1, i) = data(1, i) + 0.01
                    End If
                End If
                ' End coordinates move for every record type, including type 2.
                If data(3, i) <> 0 Then
                    data(3, i) = data(3, i) + 移動量
                    If data(3, i) = 0 Then
                        data(3, i) = data(3, i) + 0.01
                    End If
                End If
            End If
            i = i + 1
        Loop
        If 従来描画 = 1 Then
            描画()
        Else
            paint描画()
        End If
        線情報()
    End Sub

    ''' <summary>
    ''' Screen y grows downward, so moving up subtracts. Unlike the left and right moves, this has
    ''' no text-box guard.
    ''' </summary>
    Public Sub 上移動()
        Dim 移動量 As Integer = Val(Label5.Text)
        If 移動量 < 1 Then
            移動量 = 1
        End If
        If 太さ = 0 Then
            太さ = 1
        End If
        i = 1
        Do While data(5, i) <> 0
            If data(5, i) <> 100 Then
                If data(2, i) <> 0 And data(5, i) <> 2 Then
                    data(2, i) = data(2, i) - 移動量
                    If data(2, i) = 0 Then
                        data(2, i) = data(2, i) + 0.01
                    End If
                End If
                If data(4, i) <> 0 Then
                    data(4, i) = data(4, i) - 移動量
                    If data(4, i) = 0 Then
                        data(4, i) = data(4, i) + 0.01
                    End If
                End If
            End If
            i = i + 1
        Loop
        If 従来描画 = 1 Then
            描画()
        Else
            paint描画()
        End If
        線情報()
    End Sub

    ''' <summary>
    ''' Moving down adds to y, with the same zero and type rules as 右移動.
    ''' </summary>
    Public Sub 下移動()
        Dim 移動量 As Integer = Val(Label5.Text)
        If 移動量 < 1 Then
            移動量 = 1
        End If
        If 太さ = 0 Then
            太さ = 1
        End If
        i = 1
        Do While data(5, i) <> 0
            If data(5, i) <> 100 Then
                If data(2, i) <> 0 And data(5, i) <> 2 Then
                    data(2, i) = data(2, i) + 移動量
                    If data(2, i) = 0 Then
                        data(2, i) = data(2, i) + 0.01
                    End If
                End If
                If data(4, i) <> 0 Then
                    data(4, i) = data(4, i) + 移動量
                    If data(4, i) = 0 Then
                        data(4, i) = data(4, i) + 0.01
                    End If
                End If
            End If
            i = i + 1
        Loop
        If 従来描画 = 1 Then
            描画()
        Else
            paint描画()
        End If
        線情報()
    End Sub

    ''' <summary>
    ''' Mirror of 右移動: subtracts the step from x.
    ''' </summary>
    Public Sub 左移動()
        If TextBox1.Visible = True Then
            Exit Sub
        End If
        Dim 移動量 As Integer = Val(Label5.Text)
        If 移動量 < 1 Then
            移動量 = 1
        End If
        If 太さ = 0 Then
            太さ = 1
        End If
        i = 1
        Do While data(5, i) <> 0
            If data(5, i) <> 100 Then
                If data(1, i) <> 0 And data(5, i) <> 2 Then
                    data(1, i) = data(1, i) - 移動量
                    If data(1, i) = 0 Then
                        data(1, i) = data(1, i) + 0.01
                    End If
                End If
                If data(3, i) <> 0 Then
                    data(3, i) = data(3, i) - 移動量
                    If data(3, i) = 0 Then
                        data(3, i) = data(3, i) + 0.01
                    End If
                End If
            End If
            i = i + 1
        Loop
        If 従来描画 = 1 Then
            描画()
        Else
            paint描画()
        End If
        線情報()

    End Sub

    ''' <summary>
    ''' Diagonal move: both axes shift by the same step, and a type-2 record's fields 1–2 are still
    ''' left alone.
    ''' </summary>
    Public Sub 左上移動()
        Dim 移動量 As Integer = Val(Label5.Text)
        If 移動量 < 1 Then
            移動量 = 1
        End If
        If 太さ = 0 Then
            太さ = 1
        End If
        i = 1
        Do While data(5, i) <> 0
            If data(5, i) <> 100 Then
                If data(1, i) <> 0 And data(5, i) <> 2 Then
                    data(1, i) = data(1, i) - 移動量
                    If data(1, i) = 0 Then
                        data(1, i) = data(1, i) + 0.01
                    End If
                End If
                If data(2, i) <> 0 And data(5, i) <> 2 Then
                    data(2, i) = data(2, i) - 移動量
                    If data(2, i) = 0 Then
                        data(2, i) = data(2, i) + 0.01
                    End If
                End If
                If data(3, i) <> 0 Then
                    data(3, i) = data(3, i) - 移動量
                    If data(3, i) = 0 Then
                        data(3, i) = data(3, i) + 0.01
                    End If
                End If
                If data(4, i) <> 0 Then
                    data(4, i) = data(4, i) - 移動量
                    If data(4, i) = 0 Then
                        data(4, i) = data(4, i) + 0.01
                    End If
                End If
            End If
            i = i + 1
        Loop
        If 従来描画 = 1 Then
            描画()
        Else
            paint描画()
        End If
        線情報()

    End Sub

    ''' <summary>
    ''' Right-up diagonal: x increases, y decreases.
    ''' </summary>
    Public Sub 右上移動()
        Dim 移動量 As Integer = Val(Label5.Text)
        If 移動量 < 1 Then
            移動量 = 1
        End If
        If 太さ = 0 Then
            太さ = 1
        End If
        i = 1
        Do While data(5, i) <> 0
            If data(5, i) <> 100 Then
                If data(1, i) <> 0 And data(5, i) <> 2 Then
                    data(1, i) = data(1, i) + 移動量
                    If data(1, i) = 0 Then
                        data(1, i) = data(1, i) + 0.01
                    End If
                End If
                If data(2, i) <> 0 And data(5, i) <> 2 Then
                    data(2, i) = data(2, i) - 移動量
                    If data(2, i) = 0 Then
                        data(2, i) = data(2, i) + 0.01
                    End If
                End If
                If data(3, i) <> 0 Then
                    data(3, i) = data(3, i) + 移動量
                    If data(3, i) = 0 Then
                        data(3, i) = data(3, i) + 0.01
                    End If
                End If
                If data(4, i) <> 0 Then
                    data(4, i) = data(4, i) - 移動量
                    If data(4, i) = 0 Then
                        data(4, i) = data(4, i) + 0.01
                    End If
                End If
            End If
            i = i + 1
        Loop
        If 従来描画 = 1 Then
            描画()
        Else
            paint描画()
        End If
        線情報()

    End Sub

    ''' <summary>
    ''' Right-down diagonal: both x and y increase.
    ''' </summary>
    Public Sub 右下移動()
        Dim 移動量 As Integer = Val(Label5.Text)
        If 移動量 < 1 Then
            移動量 = 1
        End If
        If 太さ = 0 Then
            太さ = 1
        End If
        i = 1
        Do While data(5, i) <> 0
            If data(5, i) <> 100 Then
                If data(1, i) <> 0 And data(5, i) <> 2 Then
                    data(1, i) = data(1, i) + 移動量
                    If data(1, i) = 0 Then
                        data(1, i) = data(1, i) + 0.01
                    End If
                End If
                If data(2, i) <> 0 And data(5, i) <> 2 Then
                    data(2, i) = data(2, i) + 移動量
                    If data(2, i) = 0 Then
                        data(2, i) = data(2, i) + 0.01
                    End If
                End If
                If data(3, i) <> 0 Then
                    data(3, i) = data(3, i) + 移動量
                    If data(3, i) = 0 Then
                        data(3, i) = data(3, i) + 0.01
                    End If
                End If
                If data(4, i) <> 0 Then
                    data(4, i) = data(4, i) + 移動量
                    If data(4, i) = 0 Then
                        data(4, i) = data(4, i) + 0.01
                    End If
                End If
            End If
            i = i + 1
        Loop
        If 従来描画 = 1 Then
            描画()
        Else
            paint描画()
        End If
        線情報()

    End Sub

    ''' <summary>
    ''' Left-down diagonal: x decreases, y increases.
    ''' </summary>
    Public Sub 左下移動()
        Dim 移動量 As Integer = Val(Label5.Text)
        If 移動量 < 1 Then
            移動量 = 1
        End If
        If 太さ = 0 Then
            太さ = 1
        End If
        i = 1
        Do While data(5, i) <> 0
            If data(5, i) <> 100 Then
                If data(1, i) <> 0 And data(5, i) <> 2 Then
                    data(1, i) = data(1, i) - 移動量
                    If data(1, i) = 0 Then
                        data(1, i) = data(1, i) + 0.01
                    End If
                End If
                If data(2, i) <> 0 And data(5, i) <> 2 Then
                    data(2, i) = data(2, i) + 移動量
                    If data(2, i) = 0 Then
                        data(2, i) = data(2, i) + 0.01
                    End If
                End If
                If data(3, i) <> 0 Then
                    data(3, i) = data(3, i) - 移動量
                    If data(3, i) = 0 Then
                        data(3, i) = data(3, i) + 0.01
                    End If
                End If
                If data(4, i) <> 0 Then
                    data(4, i) = data(4, i) + 移動量
                    If data(4, i) = 0 Then
                        data(4, i) = data(4, i) + 0.01
                    End If
                End If
            End If
            i = i + 1
        Loop
        If 従来描画 = 1 Then
            描画()
        Else
            paint描画()
        End If
        線情報()

    End Sub

    ''' <summary>
    ''' A right-click copies the label's value into the thickness and spin box; any other button
    ''' shows the current thickness in the label.
    ''' </summary>
    Private Sub Label5_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label5.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            太さ = Label5.Text
            NumericUpDown1.Value = 太さ
        Else
            Label5.Text = 太さ
        End If
    End Sub

    ''' <summary>
    ''' Draws the last line, from record suu-2 to record suu-1, as a trail of disks. Colour, and in
    ''' some directions diameter, are interpolated from the start record toward the end record.
    ''' </summary>
    Public Sub G描画()
        Dim g As System.Drawing.Graphics = Me.PictureBox1.CreateGraphics
        ' The local i hides the shared i, so the loop does not disturb the index other handlers
        ' use.
        Dim i, j As Integer
        Dim k As Integer

        speed1 = 1
        画数 = 0
        減色 = 1
        ' The start comes from fields 1–2 of record suu-2 and the end from fields 3–4 of record
        ' suu-1, matching how a line spans two records.
        x1 = data(1, suu - 2)
        y1 = data(2, suu - 2)
        x2 = data(3, suu - 1)
        y2 = data(4, suu - 1)
        接続 = 1
        赤2 = data(7, suu - 1)
        緑2 = data(8, suu - 1)
        青2 = data(9, suu - 1)
        太さ = data(6, suu - 1)
        If 太さ = 0 Then
            太さ = 1
        End If
        ' With 接続 fixed at 1 just above, this block always runs from the previous start point. The
        ' 接続=2 chaining from x0,y0 is not taken here.
        If 接続 < 3 And 接続 <> 0 Then
            If 接続 = 2 Then
                x1 = x0
                y1 = y0
            End If
            ' The end point is saved for a later call that chains from it.
            x0 = x2
            y0 = y2
            x = Math.Abs(x1 - x2)
            y = Math.Abs(y1 - y2)
            ' A zero-length line is skipped, which also avoids dividing by a of 0 below.
            If x = 0 And y = 0 Then
                GoTo SKIP03
            End If
            ' a is the whole-unit length: deltas of 30 and 40 give 50.
            a = Int(Math.Sqrt(x ^ 2 + y ^ 2)) '１ｘ１ｙに含まれる長さ
            If 太さ = 0 Then
                太さ = 1
            End If
            太さ調整 = -(data(6, suu - 2) - 太さ) / a
            ' xx and yy are per-unit step sizes as magnitudes. The direction sign is applied in
            ' the branches below. 太さ調整 above is likewise the thickness change per unit.
            xx = x / a
            yy = y / a
            赤調整 = (data(7, suu - 2) - data(7, suu - 1)) / a
            緑調整 = (data(8, suu - 2) - data(8, suu - 1)) / a
            青調整 = (data(9, suu - 2) - data(9, suu - 1)) / a
            ' A disk is placed every 3 units. Colour runs from the start colour toward the end
            ' colour: with start red 200, end red 50 and a=150, the adjustment is 1 per unit, so
            ' at i=100 red is 100.
            For k = 1 To a Step 3
                i = k
                赤2 = Int(data(7, suu - 2) - 赤調整 * i)
                緑2 = Int(data(8, suu - 2) - 緑調整 * i)
                青2 = Int(data(9, suu - 2) - 青調整 * i)
                ' Each channel is clamped to 0–255 before it reaches Color.FromArgb, which rejects
                ' values outside that range.
                If 赤2 > 255 Then
                    赤2 = 255
                End If
                If 赤2 < 0 Then
                    赤2 = 0
                End If
                If 緑2 > 255 Then
                    緑2 = 255
                End If
                If 緑2 < 0 Then
                    緑2 = 0
                End If
                If 青2 > 255 Then
                    青2 = 255
                End If
                If 青2 < 0 Then
                    青2 = 0
                End If
                ' Only the first step adds a disk exactly at the start point with diameter 太1.
                If i = 1 Then
                    h = j
                    myBrush.Color = System.Drawing.Color.FromArgb(赤2, 緑2, 青2)
                    g.FillPie(myBrush, x1, y1, 太1, 太1, 0, 360)
                End If
                ' The branches pick signs by direction. The final Else covers x1<=x2 with y1<=y2:
                ' down-right, rightward and straight down.
                If x1 < x2 And y1 > y2 Then
                    myBrush.Color = System.Drawing.Color.FromArgb(赤2, 緑2, 青2)
                    g.FillPie(myBrush, x1 + (xx * i), y1 - yy * i, 太1, 太1, 0, 360)
                ElseIf x1 > x2 And y1 > y2 Then
                    myBrush.Color = System.Drawing.Color.FromArgb(赤2, 緑2, 青2)
                    ' Up-left draws a disk of interpolated thickness and then a 太1 disk at the
                    ' same spot.
                    g.FillPie(myBrush, x1 - (xx * i), y1 - yy * i, data(6, suu - 2) + (太さ調整 * i), data(6, suu - 2) + (太さ調整 * i), 0, 360)
                    myBrush.Color = System.Drawing.Color.FromArgb(赤2, 緑2, 青2)
                    g.FillPie(myBrush, x1 - xx * i, y1 - yy * i, 太1, 太1, 0, 360)
                ElseIf x1 > x2 And y1 < y2 Then
                    myBrush.Color = System.Drawing.Color.FromArgb(赤2, 緑2, 青2)
                    g.FillPie(myBrush, x1 - (xx * i), y1 + yy * i, 太1, 太1, 0, 360)
                ElseIf y1 = y2 And x1 > x2 Then
                    myBrush.Color = System.Drawing.Color.FromArgb(赤2, 緑2, 青2)
                    ' For a horizontal leftward line, the disk is centred on the path by
                    ' subtracting half its interpolated diameter.
                    g.FillPie(myBrush, x1 - xx * i - ((太1 + (太さ調整 * i)) / 2), y1 - yy * i - ((太1 + (太さ調整 * i)) / 2), 太1 + (太さ調整 * i), 太1 + (太さ調整 * i), 0, 360)
                ElseIf x1 = x2 And y1 > y2 Then
                    myBrush.Color = System.Drawing.Color.FromArgb(赤2, 緑2, 青2)
                    g.FillPie(myBrush, x1, y1 - yy * i, data(6, suu - 2) + (太さ調整 * i), data(6, suu - 2) + (太さ調整 * i), 0, 360)
                    myBrush.Color = System.Drawing.Color.FromArgb(赤2, 緑2, 青2)
                    g.FillPie(myBrush, x1, y1 - yy * i, 太1, 太1, 0, 360)
                Else
                    myBrush.Color = System.Drawing.Color.FromArgb(赤2, 緑2, 青2)
                    ' Down-right, rightward and downward lines use the interpolated thickness from
                    ' the start record, without centring.
                    g.FillPie(myBrush, x1 + (xx * i), y1 + yy * i, data(6, suu - 2) + (太さ調整 * i), data(6, suu - 2) + (太さ調整 * i), 0, 360)
                End If

            Next
        End If
SKIP03:

    End Sub

    ''' <summary>
    ''' Menu handler that only forwards to G左.
    ''' </summary>
    Private Sub 左ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 左ToolStripMenuItem1.Click
        G左()
    End Sub
End Class
