' Menu handlers and helpers of the main form act on the PictureBox1 image and on the shared record
' table data(row, index). The export in 上書き保存 shows the meaning of rows 1–9: X1, Y1, X2, Y2, REN
' (a type code, where 0 ends the list), Size, and red, green and blue. Image commands paste, copy,
' stretch, rotate and flip the picture. Scaling commands multiply or divide the coordinate rows by
' 1 + rx/1000, and then ピンポイント移動 shifts the records, redraws and calls 線情報. Other handlers write
' or retype the records around the index suu and redraw through 描画 or paint描画, chosen by 従来描画.
Option Explicit On
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.IO
Imports System.Math
Imports System.Data
Imports System.Data.OleDb
Imports System.Threading.Thread
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the family of the font last chosen in フォントダイアログ.
    ''' </summary>
    Public フォント名 As String
    ''' <summary>
    ''' Only read when 射撃 = 1: a value of 1 makes ピンポイント移動 redraw with 描画タイプ 2, and any other value
    ''' gives a plain Refresh.
    ''' </summary>
    Public 照準器描画 As Integer
    ''' <summary>
    ''' Set by 拡大2 and 縮小2 from Label5, where it is the number of records to scale.
    ''' </summary>
    Public 終了 As Integer

    Private Sub クリップボードより張り付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles クリップボードより張り付けToolStripMenuItem.Click
        Dim ido1 As IDataObject = Clipboard.GetDataObject()
        ' Only bitmap data is taken; otherwise, or with an empty clipboard (Nothing), the current
        ' image stays, but the drawing is still repainted.
        If (ido1 IsNot Nothing AndAlso ido1.GetDataPresent(DataFormats.Bitmap)) Then
            PictureBox1.Image = CType(ido1.GetData(DataFormats.Bitmap), Image)
        End If
        paint描画()
    End Sub

    Private Sub クリップボードへ保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles クリップボードへ保存ToolStripMenuItem.Click
        With PictureBox1
            If (.Image IsNot Nothing) Then
                ' The True argument keeps the image on the clipboard after the program exits; with
                ' no image, nothing is copied.
                Clipboard.SetDataObject(.Image, True)
            End If
        End With
    End Sub

    Private Sub 拡大ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 拡大ToolStripMenuItem1.Click
        With PictureBox1
            .SizeMode = PictureBoxSizeMode.StretchImage
            ' CInt rounds halves to even: a side of 100 becomes 110, 5 becomes 6, but 4 stays 4
            ' because 4.4 rounds down.
            .Size = New Size(CInt(.Size.Width * 1.1), CInt(.Size.Height * 1.1))
        End With
    End Sub

    Private Sub 縮小ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 縮小ToolStripMenuItem1.Click
        With PictureBox1
            .SizeMode = PictureBoxSizeMode.StretchImage
            ' A side of 100 becomes 90, 5 becomes 4 (4.5 rounds to even), and 4 then stays 4
            ' because 3.6 rounds up.
            .Size = New Size(CInt(.Size.Width * 0.9), CInt(.Size.Height * 0.9))
        End With
    End Sub

    ''' <summary>
    ''' Scales every record about the first record's start point by 1 + rx/1000, then hands off to
    ''' ピンポイント移動 for redrawing; when データ追加 = 1 it only runs 拡大2.
    ''' </summary>
    Sub 拡大()
        If データ追加 = 1 Then
            拡大2()
            Exit Sub
        End If
        Me.Refresh()
        Dim rx As Integer
        ' rx is read in thousandths: 100 gives ×1.1 and 5 gives ×1.005. Text that Val reads as 0
        ' or less is clamped to 1, giving ×1.001.
        rx = CInt(Val(Label5.Text))
        If rx < 1 Then rx = 1
        ' kx and ky keep the old first point so that ピンポイント移動 can work out its offset mx − kx and
        ' my − ky.
        kx = data(1, 1)
        ky = data(2, 1)
        mx = data(1, 1)
        my = data(2, 1)
        ' Stops at data_suu or at the first record whose type is 0, whichever comes first.
        For j As Integer = 1 To data_suu
            i = j
            If data(5, i) = 0 Then Exit For
            ' Type-2 records keep rows 1 and 2. Types of 60 and above keep their Y start. When
            ' 拡張設定 is not 0, rows 1, 3 and 6 stay fixed, so only Y values and row 10 are scaled.
            If data(1, i) <> 0 And data(5, i) <> 2 And 拡張設定 = 0 Then
                data(1, i) = data(1, i) * (1 + rx / 1000)
            End If
            If data(2, i) <> 0 And data(5, i) <> 2 AndAlso data(5, i) < 60 Then
                data(2, i) = data(2, i) * (1 + rx / 1000)
            End If
            If data(3, i) <> 0 And 拡張設定 = 0 Then
                data(3, i) = data(3, i) * (1 + rx / 1000)
            End If
            If data(4, i) <> 0 Then
                data(4, i) = data(4, i) * (1 + rx / 1000)
            End If
            If data(6, i) <> 0 And 拡張設定 = 0 Then
                data(6, i) = data(6, i) * (1 + rx / 1000)
            End If
            If data(10, i) <> 0 Then
                data(10, i) = data(10, i) * (1 + rx / 1000)
            End If
        Next
        Dim mx1 As Single
        Dim my1 As Single
        ' The scale pulled the first point away from where it was. For example, with rx = 100,
        ' (200,150) becomes (220,165), so mx1 = −20 and my1 = −15; shifting by these puts it back,
        ' and a point at (300,250) ends at (310,260).
        mx1 = mx - data(1, 1)
        my1 = my - data(2, 1)
        i = 1
        If 太さ = 0 Then 太さ = 1
        ' The loop has no upper bound, so it needs a record of type 0 after the last one. Rows 3
        ' and 4 are shifted for every record, including those holding 0.
        Do While data(5, i) <> 0
            If data(1, i) <> 0 And data(5, i) <> 2 And 拡張設定 = 0 Then
                data(1, i) = data(1, i) + mx1
            End If
            If data(2, i) <> 0 And data(5, i) <> 2 AndAlso data(5, i) < 60 Then
                data(2, i) = data(2, i) + my1  'Y方向を移動
            End If
            data(3, i) = data(3, i) + mx1
            data(4, i) = data(4, i) + my1
            i = i + 1
        Loop
        ' After the shift these normally equal kx and ky again, so ピンポイント移動 mostly just redraws
        ' and writes 線情報.
        mx = data(1, 1)
        my = data(2, 1)
        ピンポイント移動()
    End Sub

    ''' <summary>
    ''' Scales records 1 to 終了 by a fixed 1.1 about the origin, with no type-0 stop, no shift back
    ''' and no redraw. For example, (200,150) becomes (220,165).
    ''' </summary>
    Sub 拡大2()

        終了 = CInt(Val(Label5.Text))
        Dim rx As Integer
        ' Fixed at 100, so the clamp on the next line never acts.
        rx = 100
        If rx < 1 Then rx = 1
        kx = data(1, 1)
        ky = data(2, 1)
        mx = data(1, 1)
        my = data(2, 1)
        For j As Integer = 1 To 終了
            i = j
            If data(1, i) <> 0 And data(5, i) <> 2 And 拡張設定 = 0 Then
                data(1, i) = data(1, i) * (1 + rx / 1000)
            End If
            If data(2, i) <> 0 And data(5, i) <> 2 AndAlso data(5, i) < 60 Then
                data(2, i) = data(2, i) * (1 + rx / 1000)
            End If
            If data(3, i) <> 0 And 拡張設定 = 0 Then
                data(3, i) = data(3, i) * (1 + rx / 1000)
            End If
            If data(4, i) <> 0 Then
                data(4, i) = data(4, i) * (1 + rx / 1000)
            End If
            If data(6, i) <> 0 And 拡張設定 = 0 Then
                data(6, i) = data(6, i) * (1 + rx / 1000)
            End If
            If data(10, i) <> 0 Then
                data(10, i) = data(10, i) * (1 + rx / 1000)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Mirrors 拡大 but divides by 1 + rx/1000, so the same rx undoes an enlargement, apart from
    ''' rounding and the size floor.
    ''' </summary>
    Sub 縮小()
        If データ追加 = 1 Then
            縮小2()
            Exit Sub
        End If
        Me.Refresh()
        Me.Refresh()
        Dim rx As Integer
        rx = CInt(Val(Label5.Text))
        If rx < 1 Then rx = 1
        kx = data(1, 1)
        ky = data(2, 1)
        mx = data(1, 1)
        my = data(2, 1)
        For j As Integer = 1 To data_suu
            i = j
            If data(5, i) = 0 Then Exit For
            If data(1, i) <> 0 And data(5, i) <> 2 And 拡張設定 = 0 Then  'X座標
                data(1, i) = data(1, i) / (1 + rx / 1000)
            End If
            If data(2, i) <> 0 And data(5, i) <> 2 AndAlso data(5, i) < 60 Then  'Y座標
                data(2, i) = data(2, i) / (1 + rx / 1000)
            End If
            If data(3, i) <> 0 And 拡張設定 = 0 Then  'X座標
                data(3, i) = data(3, i) / (1 + rx / 1000)
            End If
            If data(4, i) <> 0 Then  'Y座標
                data(4, i) = data(4, i) / (1 + rx / 1000)
            End If
            If data(6, i) <> 0 And 拡張設定 = 0 Then
                data(6, i) = data(6, i) / (1 + rx / 1000)
                ' The size never drops below 2. For example, 2 / 1.1 ≈ 1.82 is raised back to 2.
                If data(6, i) < 2 Then data(6, i) = 2
            End If
            If data(10, i) <> 0 Then
                data(10, i) = data(10, i) / (1 + rx / 1000)
            End If
        Next
        Dim mx1 As Single
        Dim my1 As Single
        mx1 = mx - data(1, 1)
        my1 = my - data(2, 1)
        i = 1
        If 太さ = 0 Then 太さ = 1
        Do While data(5, i) <> 0
            If data(1, i) <> 0 And data(5, i) <> 2 And 拡張設定 = 0 Then  'X座標
                data(1, i) = data(1, i) + mx1
            End If
            If data(2, i) <> 0 And data(5, i) <> 2 AndAlso data(5, i) < 60 Then
                data(2, i) = data(2, i) + my1  'Y方向を移動
            End If
            data(3, i) = data(3, i) + mx1
            data(4, i) = data(4, i) + my1
            i = i + 1
        Loop
        mx = data(1, 1)
        my = data(2, 1)
        ピンポイント移動()
    End Sub

    ''' <summary>
    ''' Divides records 1 to 終了 by a fixed 1.1 about the origin, with the same size floor of 2 and
    ''' no shift or redraw.
    ''' </summary>
    Sub 縮小2()
        終了 = CInt(Val(Label5.Text))
        Dim rx As Integer
        rx = 100
        If rx < 1 Then rx = 1
        kx = data(1, 1)
        ky = data(2, 1)
        mx = data(1, 1)
        my = data(2, 1)
        For j As Integer = 1 To 終了
            i = j
            If data(1, i) <> 0 And data(5, i) <> 2 And 拡張設定 = 0 Then  'X座標
                data(1, i) = data(1, i) / (1 + rx / 1000)
            End If
            If data(2, i) <> 0 And data(5, i) <> 2 AndAlso data(5, i) < 60 Then  'Y座標
                data(2, i) = data(2, i) / (1 + rx / 1000)
            End If
            If data(3, i) <> 0 And 拡張設定 = 0 Then  'X座標
                data(3, i) = data(3, i) / (1 + rx / 1000)
            End If

            If data(4, i) <> 0 Then  'Y座標
                data(4, i) = data(4, i) / (1 + rx / 1000)
            End If
            If data(6, i) <> 0 And 拡張設定 = 0 Then
                data(6, i) = data(6, i) / (1 + rx / 1000)
                If data(6, i) < 2 Then data(6, i) = 2
            End If
            If data(10, i) <> 0 Then
                data(10, i) = data(10, i) / (1 + rx / 1000)
            End If
        Next
    End Sub

    Private Sub 度ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 度ToolStripMenuItem8.Click
        If PictureBox1.Image Is Nothing Then Exit Sub
        With PictureBox1
            ' libgdiplus aborts turning a loaded picture in place, so a clone is turned.
            .Image = CType(.Image.Clone(), Image)
            .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
            ' Assigning the image back makes the PictureBox pick up the new dimensions and
            ' repaint.
            .Image = .Image
        End With
        Me.Refresh()
        線情報()             '緑データベースを書く
        描画タイプ = 0
        描画()
    End Sub

    Private Sub 度ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 度ToolStripMenuItem9.Click
        If PictureBox1.Image Is Nothing Then Exit Sub
        ' Drawing goes straight onto the control surface, so PictureBox1.Image is unchanged and
        ' the turned picture is lost at the next repaint.
        Dim g As Graphics = PictureBox1.CreateGraphics()
        Dim img As Image = PictureBox1.Image
        '回転
        Dim mtx As New Matrix()
        Dim rx As Integer
        rx = CInt(Val(Label5.Text))
        If rx = 0 Then rx = 1
        ' The angle is in degrees from Label5, with 0 becoming 1. The pivot is the bottom centre
        ' of the image.
        mtx.RotateAt(rx, New Point(CInt(img.Width / 2), img.Height))
        g.Transform = mtx
        g.DrawImage(img, New Point(0, 0))
        g.Dispose()
        mtx.Dispose()
    End Sub

    Private Sub 左右反転ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 左右反転ToolStripMenuItem.Click
        If PictureBox1.Image Is Nothing Then Exit Sub
        With PictureBox1
            ' Flips the current bitmap in place, and the next line reassigns it so the control
            ' repaints.
            .Image.RotateFlip(RotateFlipType.RotateNoneFlipX)
            .Image = .Image
        End With
    End Sub

    Private Sub 上下反転ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上下反転ToolStripMenuItem.Click
        If PictureBox1.Image Is Nothing Then Exit Sub
        With PictureBox1
            ' A 180° turn followed by a horizontal mirror equals a vertical mirror.
            .Image.RotateFlip(RotateFlipType.Rotate180FlipX)
            .Image = .Image
        End With
    End Sub

    Private Sub 上下左右反転ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上下左右反転ToolStripMenuItem.Click
        If PictureBox1.Image Is Nothing Then Exit Sub
        With PictureBox1
            ' A 180° rotation mirrors both axes at once, on a clone as for 90°.
            .Image = CType(.Image.Clone(), Image)
            .Image.RotateFlip(RotateFlipType.Rotate180FlipNone)
            .Image = .Image
        End With
    End Sub

    Private Sub 画像操作ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 画像操作ToolStripMenuItem.Click
        グラフィクス回転3()
        Me.Refresh()
        線情報()      'データベースを書く
        描画タイプ = 0
        描画()
    End Sub
    ''' <summary>
    ''' Picks the reference point mx, my from record 1, or from record 2 when record 1 has type 60,
    ''' then steps the ピンポイント state.
    ''' </summary>
    Private Sub ピンポイント移動ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ピンポイント移動ToolStripMenuItem.Click


        If data(5, 1) = 60 Then
            mx = data(1, 2)
            my = data(2, 2)
        Else
            mx = data(1, 1)
            my = data(2, 1)
        End If
        ' The state cycles 0 → 1 → 2 → 0. The step from 0 is skipped while 射撃 = 1, and any other
        ' nonzero value goes to 2.
        If ピンポイント = 0 Then
            If 射撃 <> 1 Then
                ピンポイント = 1
                Me.Refresh()
                描画タイプ = 2
                描画()
            End If
        Else
            If ピンポイント = 2 Then
                ピンポイント = 0
            Else
                ピンポイント = 2
            End If
        End If

    End Sub
    ''' <summary>
    ''' Moves every record by the offset between mx, my and kx, ky, then redraws in the mode set by
    ''' 射撃, 照準器描画 and 従来描画, and always ends with 線情報.
    ''' </summary>
    Sub ピンポイント移動()
        Dim mx2 As Single
        Dim my2 As Single
        ' For example, kx = 100 and mx = 130 give mx2 = 30, so each moved X decreases by 30.
        mx2 = mx - kx
        my2 = my - ky
        If suu <> 0 Then
            If 太さ = 0 Then 太さ = 1
            i = 1
            Do While data(5, i) <> 0
                ' A start point moves only if both of its coordinates are nonzero and the type is
                ' not 2.
                If data(1, i) <> 0 And data(2, i) <> 0 And data(5, i) <> 2 Then  'X,Y座標
                    data(1, i) = data(1, i) - mx2       'X方向を移動 (x座標)
                    data(2, i) = data(2, i) - my2       'Y方向を移動
                End If
                ' End coordinates move only when nonzero and only for types below 50.
                If data(3, i) <> 0 And data(5, i) < 50 Then  'dx座標
                    data(3, i) = data(3, i) - mx2       'X方向を移動
                End If
                If data(4, i) <> 0 And data(5, i) < 50 Then
                    data(4, i) = data(4, i) - my2        'Y方向を移動
                End If
                i = i + 1
            Loop
        End If
        ' In shooting mode only Refresh runs, plus a type-2 draw when 照準器描画 = 1; otherwise the
        ' mode follows 従来描画.
        If 射撃 = 1 Then
            If 照準器描画 = 1 Then
                Me.Refresh()
                描画タイプ = 2
                描画()
            Else
                Me.Refresh()
            End If
        ElseIf 従来描画 = 1 Then
            描画()
            Me.Refresh()
        Else
            paint描画()
        End If
        線情報()      'データベースを書く
    End Sub

    ''' <summary>
    ''' Needs suu &gt; 1. It copies the records at suu − 1 and suu into the next two slots at
    ''' two-thirds of their size. The originals take the M2 colour while the copies keep the old
    ''' colour, and suu ends three past its start.
    ''' </summary>
    Private Sub 枠付きToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 枠付きToolStripMenuItem.Click
        If suu > 1 Then
            suu = suu + 1
            data(1, suu) = data(1, suu - 2)
            data(2, suu) = data(2, suu - 2)
            data(3, suu) = data(3, suu - 2)
            data(4, suu) = data(4, suu - 2)
            data(5, suu) = data(5, suu - 2)
            ' Size 9 gives 9 − 3 = 6.
            data(6, suu) = data(6, suu - 2) - data(6, suu - 2) / 3
            data(7, suu) = data(7, suu - 2)
            data(8, suu) = data(8, suu - 2)
            data(9, suu) = data(9, suu - 2)
            suu = suu + 1
            data(1, suu) = data(1, suu - 2)
            data(2, suu) = data(2, suu - 2)
            data(3, suu) = data(3, suu - 2)
            data(4, suu) = data(4, suu - 2)
            data(5, suu) = data(5, suu - 2)
            data(6, suu) = data(6, suu - 2) - data(6, suu - 2) / 3
            data(7, suu) = data(7, suu - 2)
            data(8, suu) = data(8, suu - 2)
            data(9, suu) = data(9, suu - 2)
            data(7, suu - 3) = M2赤
            data(8, suu - 3) = M2緑
            data(9, suu - 3) = M2青
            data(7, suu - 2) = M2赤
            data(8, suu - 2) = M2緑
            data(9, suu - 2) = M2青
            suu = suu + 1
            描画タイプ = 0
            描画()
        End If
    End Sub

    ''' <summary>
    ''' Swaps the text box for PictureBox7, resets Label1 to the count prompt and writes 線情報.
    ''' </summary>
    Private Sub TextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Click
        PictureBox7.Visible = True
        TextBox1.Visible = False
        Label1.Text = "Ｋ数="
        線情報()  'データベースを書く
    End Sub

    ''' <summary>
    ''' Acts only while Label1 reads "フォント". Label5 holds a style code from 0 to 12, and other
    ''' values leave the font unchanged.
    ''' </summary>
    Sub フォントスタイル()
        If Label1.Text <> "フォント" Then
            Exit Sub
        End If
        ' The string is converted to a number for each comparison, so non-numeric text raises
        ' InvalidCastException. Codes 0–11 follow the FontStyle bits (1 bold, 2 italic, 4
        ' underline, 8 strikeout); for example, 5 = bold + underline.
        If Label5.Text = 0 Then
            TextBox1.Font = New Font("", 17)
        End If
        If Label5.Text = 1 Then
            TextBox1.Font = New Font("", 17, FontStyle.Bold)
        End If
        If Label5.Text = 2 Then
            TextBox1.Font = New Font("", 17, FontStyle.Italic)
        End If
        If Label5.Text = 3 Then
            TextBox1.Font = New Font("", 17, FontStyle.Bold Or FontStyle.Italic)
        End If
        If Label5.Text = 4 Then
            TextBox1.Font = New Font("", 17, FontStyle.Underline)
        End If
        If Label5.Text = 5 Then
            TextBox1.Font = New Font("", 17, FontStyle.Bold Or FontStyle.Underline)
        End If
        If Label5.Text = 6 Then
            TextBox1.Font = New Font("", 17, FontStyle.Italic Or FontStyle.Underline)
        End If
        If Label5.Text = 7 Then
            TextBox1.Font = New Font("", 17, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
        End If
        If Label5.Text = 8 Then
            TextBox1.Font = New Font("", 17, FontStyle.Strikeout)
        End If
        If Label5.Text = 9 Then
            TextBox1.Font = New Font("", 17, FontStyle.Bold Or FontStyle.Strikeout)
        End If
        If Label5.Text = 10 Then
            TextBox1.Font = New Font("", 17, FontStyle.Italic Or FontStyle.Strikeout)
        End If
        If Label5.Text = 11 Then
            TextBox1.Font = New Font("", 17, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Strikeout)
        End If
        ' Code 12 is treated as plain bold, not underline + strikeout.
        If Label5.Text = 12 Then
            TextBox1.Font = New Font("", 17, FontStyle.Bold)
        End If
    End Sub
    ''' <summary>
    ''' Prepares TextBox1, and the dialog from it, before the dialog is shown. When the box is
    ''' empty, it loads the text 文字(suu − 1) and the font of record suu.
    ''' </summary>
    Sub フォントダイアログ()
        If TextBox1.Text = "" Then
            TextBox1.Text = 文字(suu - 1)
            Label1.Text = "フォント"
            ' Record suu keeps its style code in row 1 and its point size in row 6, and the code
            ' is put into Label5.
            Label5.Text = data(1, suu)
            Select Case data(1, suu)
                Case 0
                    TextBox1.Font = New Font(フォント(suu), data(6, suu), FontStyle.Regular)
                Case 1
                    TextBox1.Font = New Font(フォント(suu), data(6, suu), FontStyle.Bold)
                Case 2
                    TextBox1.Font = New Font(フォント(suu), data(6, suu), FontStyle.Italic)
                Case 3
                    TextBox1.Font = New Font(フォント(suu), data(6, suu), FontStyle.Bold Or FontStyle.Italic)
                Case 4
                    TextBox1.Font = New Font(フォント(suu), data(6, suu), FontStyle.Underline)
                Case 5
                    TextBox1.Font = New Font(フォント(suu), data(6, suu), FontStyle.Bold Or FontStyle.Underline)
                Case 6
                    TextBox1.Font = New Font(フォント(suu), data(6, suu), FontStyle.Italic Or FontStyle.Underline)
                Case 7
                    TextBox1.Font = New Font(フォント(suu), data(6, suu), FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                Case 8
                    TextBox1.Font = New Font(フォント(suu), data(6, suu), FontStyle.Strikeout)
                Case 9
                    TextBox1.Font = New Font(フォント(suu), data(6, suu), FontStyle.Bold Or FontStyle.Strikeout)
                Case 10
                    TextBox1.Font = New Font(フォント(suu), data(6, suu), FontStyle.Italic Or FontStyle.Strikeout)
                Case 11
                    TextBox1.Font = New Font(フォント(suu), data(6, suu), FontStyle.Bold Or FontStyle.Italic Or FontStyle.Strikeout)
                Case 12
                    TextBox1.Font = New Font(フォント(suu), data(6, suu), FontStyle.Bold)
            End Select
            FontDialog1.Font = TextBox1.Font
        Else
            FontDialog1.Font = New Font(フォント名, CSng(太さ), FontStyle.Regular, GraphicsUnit.Point, CType(128, Byte))
        End If

        FontDialog1.Font = TextBox1.Font
        ' ShowEffects also hides the underline and strikeout options.
        FontDialog1.ShowEffects = False    '色指定を表示しない
        ' The result is not checked; on Cancel the dialog keeps the font assigned above, so
        ' TextBox1 gets back its own font.
        FontDialog1.ShowDialog()
        フォント名 = FontDialog1.Font.Name
        TextBox1.Font = FontDialog1.Font
    End Sub
    ''' <summary>
    ''' Draws the shadow with 影 = 1 first, then the figures with 描画タイプ 2; the three shadow handlers
    ''' differ in the 影 value and in which of the two drawing calls runs last.
    ''' </summary>
    Private Sub 影付き描画ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 影付き描画ToolStripMenuItem.Click
        If ライセンス = 0 Then
        End If
        ' Lets pending window messages, such as the closed menu's repaint, finish before drawing.
        Application.DoEvents()
        Me.Refresh()
        影 = 1
        影描画()
        描画タイプ = 2
        描画()
        影 = 1
    End Sub

    ''' <summary>
    ''' Draws the figures first, then the shadow with 影 = 2.
    ''' </summary>
    Private Sub 影付き描画ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 影付き描画ToolStripMenuItem2.Click
        If ライセンス = 0 Then
        End If
        Application.DoEvents()
        Me.Refresh()
        描画タイプ = 2
        描画()
        影 = 2
        影描画()
    End Sub

    ''' <summary>
    ''' Draws the shadow with 影 = 3, then the figures.
    ''' </summary>
    Private Sub 影付き描画ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 影付き描画ToolStripMenuItem1.Click
        If ライセンス = 0 Then
        End If
        Application.DoEvents()
        Me.Refresh()
        影 = 3
        影描画()
        描画タイプ = 2
        描画()
    End Sub

    ''' <summary>
    ''' Records a single click as a type-1 start record and a type-2 end record, both in the current
    ''' pen size and colour.
    ''' </summary>
    Private Sub 同位置点()
        If suu = 0 Then suu = 1
        開始 = suu
        data(1, suu) = mou_x
        data(2, suu) = mou_y
        data(3, suu) = mou_x
        data(4, suu) = mou_y
        data(5, suu) = 1
        data(6, suu) = 太さ
        data(7, suu) = 赤
        data(8, suu) = 緑
        data(9, suu) = 青
        suu += 1
        data(1, suu) = 0
        data(2, suu) = 0
        ' The end is one pixel to the right, so a click gives a visible segment: a click at
        ' (50,80) runs to (51,80).
        data(3, suu) = mou_x + 1
        data(4, suu) = mou_y
        data(5, suu) = 2
        data(6, suu) = 太さ
        data(7, suu) = 赤
        data(8, suu) = 緑
        data(9, suu) = 青
        suu += 1
        If 球技 = 1 Then
            最終行のみ変換()
        End If
        描画タイプ = 0
        描画()
        ' suu ends at 開始 + 3.
        suu += 1
    End Sub
    ''' <summary>
    ''' Starts a freehand stroke at the mouse with a type-3 start record and a type-4 end record,
    ''' then draws with 描画タイプ 2.
    ''' </summary>
    Private Sub 自由曲線()
        If suu = 0 Then suu = 1
        ' A drag that follows clicks starts after their last record; within a drag suu is already past it.
        If data(5, suu) <> 0 Then suu += 1
        開始 = suu
        data(1, suu) = mou_x
        data(2, suu) = mou_y
        data(3, suu) = mou_x
        data(4, suu) = mou_y
        data(5, suu) = 3
        data(6, suu) = 太さ
        data(7, suu) = 赤
        data(8, suu) = 緑
        data(9, suu) = 青
        suu += 1
        data(1, suu) = 0
        data(2, suu) = 0
        data(3, suu) = mou_x + 1
        data(4, suu) = mou_y
        data(5, suu) = 4
        data(6, suu) = 太さ
        data(7, suu) = 赤
        data(8, suu) = 緑
        data(9, suu) = 青
        suu += 1
        描画タイプ = 2
        描画()
        suu += 1
    End Sub
    Private Sub 上書き保存ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上書き保存ToolStripMenuItem1.Click

        ' This notice appears on every call, before anything is saved.
        MsgBox("工事中：エラーになります。", MsgBoxStyle.Exclamation, "Error")
        If PictureBox1.Image Is Nothing = False Then
            ' The grid is switched off and the drawing redrawn, so the grid is not part of the
            ' saved image.
            If 升目 = 1 Then
                升目 = 0
                Me.Refresh()
                描画タイプ = 0
                描画()
            End If

            Dim f As New Form2()
            ' Any file at the path shown in Form2's Label1 is deleted before the form opens.
            If File.Exists(f.Label1.Text) Then
                File.Delete(f.Label1.Text)
            End If
            Dim dg As DataGridView = f.DataGridView1
            dg.ReadOnly = True
            dg.RowHeadersVisible = False
            dg.AllowUserToAddRows = False

            ' The shared table dt is rebuilt on each call.
            dt.Columns.Clear()
            dt.Rows.Clear()
            '列を作成
            dt.Columns.Add("No", GetType(String))
            dt.Columns.Add("X1", GetType(String))
            dt.Columns.Add("Y1", GetType(String))
            dt.Columns.Add("X2", GetType(String))
            dt.Columns.Add("Y2", GetType(String))
            dt.Columns.Add("REN", GetType(String))
            dt.Columns.Add("Size", GetType(String))
            dt.Columns.Add("赤", GetType(String))
            dt.Columns.Add("緑", GetType(String))
            dt.Columns.Add("青", GetType(String))
            'データを入れる
            i = 1
            Do While data(5, i) <> 0
                dr = dt.NewRow()
                ' Str puts a leading space before positive numbers, giving " 1".
                dr(0) = Str(i)
                ' Row 10, which the scaling code also keeps, is not exported.
                For j As Integer = 1 To 9
                    dr(j) = data(j, i)
                Next
                dt.Rows.Add(dr)
                i = i + 1
            Loop
            f.PictureBox1.Image = PictureBox1.Image
            f.DataGridView1.DataSource = dt
            f.ShowDialog()
            f.Dispose()
        Else
            MsgBox("イメージ画像がないので保存できません！！", MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Needs suu &gt; 1. A type-1 record at suu − 1 becomes 40, the record at suu becomes a type-2
    ''' end, and suu advances.
    ''' </summary>
    Private Sub ソリドペンToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ソリドペンToolStripMenuItem.Click
        If suu > 1 Then
            Me.Refresh()
            If data(5, suu - 1) = 1 Then data(5, suu - 1) = 40
            data(5, suu) = 2
            suu = suu + 1
            If 従来描画 = 1 Then
                描画()
            Else
                paint描画()
            End If
        End If
    End Sub

    Private Sub ブラシToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ブラシToolStripMenuItem.Click
        If suu > 1 Then
            Me.Refresh()
            ' As with the solid pen, but the type becomes 41.
            If data(5, suu - 1) = 1 Then data(5, suu - 1) = 41
            data(5, suu) = 2
            suu = suu + 1
            If 従来描画 = 1 Then
                描画()
            Else
                paint描画()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Turns the last pair into a type-22 box and keeps it from being flat.
    ''' </summary>
    Private Sub ハッチブラシToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ハッチブラシToolStripMenuItem.Click
        If suu > 1 Then
            data(5, suu - 1) = 22
            data(5, suu) = 2
            ' A vertical line gets a width equal to its height: (10,10)–(10,50) ends at X2 = 50. A
            ' horizontal line likewise gets a height, and a single point is left unchanged.
            If data(1, suu - 1) = data(3, suu) Then
                data(3, suu) = data(3, suu) + Abs(data(2, suu - 1) - data(4, suu))
            End If
            If data(2, suu - 1) = data(4, suu) Then
                data(4, suu) = data(4, suu) + Abs(data(1, suu - 1) - data(3, suu))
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
    ''' Makes the last pair a type-12 box, squares it like the type-22 case, then widens it by a
    ''' sixth on each side.
    ''' </summary>
    Private Sub ハッチブラシToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ハッチブラシToolStripMenuItem1.Click
        If suu > 1 Then
            data(5, suu - 1) = 12
            data(5, suu) = 2
            ' Each line reads the values changed above it. For (0,0)–(0,36), X2 becomes 36, X1 and
            ' Y1 become −6, and both X2 and Y2 become 36 + 42/6 = 43.
            If data(1, suu - 1) = data(3, suu) Then
                data(3, suu) = data(3, suu) + Abs(data(2, suu - 1) - data(4, suu))
                data(1, suu - 1) = data(1, suu - 1) - (data(4, suu) - data(2, suu - 1)) / 6
                data(2, suu - 1) = data(2, suu - 1) - (data(4, suu) - data(2, suu - 1)) / 6
                data(3, suu) = data(3, suu) + (data(4, suu) - data(2, suu - 1)) / 6
                data(4, suu) = data(4, suu) + (data(4, suu) - data(2, suu - 1)) / 6
            End If
            If data(2, suu - 1) = data(4, suu) Then
                data(4, suu) = data(4, suu) + Abs(data(1, suu - 1) - data(3, suu))
                data(1, suu - 1) = data(1, suu - 1) - (data(3, suu) - data(1, suu - 1)) / 6
                data(2, suu - 1) = data(2, suu - 1) - (data(3, suu) - data(1, suu - 1)) / 6
                data(3, suu) = data(3, suu) + (data(3, suu) - data(1, suu - 1)) / 6
                data(4, suu) = data(4, suu) + (data(3, suu) - data(1, suu - 1)) / 6
            End If
            ren = 1
            PictureBox1.Cursor = Cursors.Cross
            suu = suu + 1
            描画タイプ = 0
            Me.Refresh()
            描画()
        End If
    End Sub
End Class
