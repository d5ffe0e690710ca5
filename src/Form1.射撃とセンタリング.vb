' Menu handlers on the main form that work on the shared point table data and its parallel string
' arrays 文字 and フォント. In data, column 5 of each row holds a record type and a 0 there ends the
' list; columns 3 and 4 hold x and y, column 10 holds Z, and columns 7 to 9 hold colour. The
' handlers highlight one point per cycle, total 3-D segment length, set Z values, reverse the
' record order, move records into the block from slot 10000, batch-load numbered files and set
' PictureBox1's size mode. 射撃呼出 loads a weapon file into rows from 1 and then calls 大的呼出 and 小的呼出.
' Those two read target files shifted by x修正 and y修正 and share the form-level index i, so each
' load continues where the last one stopped.
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Image
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.Text
Imports System.Windows.Forms
Imports Microsoft.Win32




Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' On/off flag flipped by the ピンポイント移動 handler; its 0-to-1 turn also flips P移動.
    ''' </summary>
    Public ピンポイント2 As Integer
    ''' <summary>
    ''' X offset that the target loaders add to the nonzero x columns 1 and 3; 射撃呼出 sets it before
    ''' each target load.
    ''' </summary>
    Public x修正 As Integer
    ''' <summary>
    ''' Y offset that the target loaders add to the nonzero y columns 2 and 4.
    ''' </summary>
    Public y修正 As Integer
    ''' <summary>
    ''' Cleared to 0 when 射撃呼出 hides the cursor.
    ''' </summary>
    Public マウス表示 As Integer
    ''' <summary>
    ''' Toggled between 0 and 1 by 個別追加, which sets Label1 to "Ｚ値=" for 1 and "Ｋ数=" for 0.
    ''' </summary>
    Public Ｚ座標作成 As Integer
    ''' <summary>
    ''' Holds Label5's number minus one, so the confirm dialog in 連続作成保存 shows the start file as
    ''' 保存回数 + 1.
    ''' </summary>
    Public 保存回数 As Integer
    ''' <summary>
    ''' Reset to 0 after the ZtoX and ZtoY conversions; 全体追加 sets it to 1, but only when サイクル is
    ''' nonzero.
    ''' </summary>
    Public サイクル1 As Integer


    ''' <summary>
    ''' Absolute Z difference of the current segment in 距離計測, which has no local z of its own.
    ''' </summary>
    Public z As Single

    ''' <summary>
    ''' Z values (data column 10) of the previous and current points of a segment in 距離計測.
    ''' </summary>
    Public z1 As Single
    Public z2 As Single

    '=========================================================================================================================================
    Private Sub 指定ポイントToolStripMenuItem_Click_1(sender As System.Object, e As System.EventArgs) Handles 指定ポイントToolStripMenuItem.Click
        ' CreateGraphics draws straight onto the control, so the highlight is not kept and
        ' disappears at the next repaint of PictureBox1.
        Dim g As Graphics
        g = PictureBox1.CreateGraphics

        Dim x As Integer
        x = Val(Label5.Text)
        Dim j As Integer
        ' Half the pen thickness moves the circle's bounding box so the circle is centred on the
        ' point: 太さ = 10 gives j = 5 and a box from (x-5, y-5) that is 10 wide.
        j = 太さ / 2

        If MessageBox.Show("ポイント " & Label5.Text & " を表示します。(変更は [PgUp ／ PgDown] で変更できます", "確認", MessageBoxButtons.OKCancel) = DialogResult.OK Then

            If サイクル = 0 Then
                MsgBox("サイクルを設定してください。", vbExclamation, "ガイド")
                Exit Sub
            End If

            ' Only 1 to サイクル - 1 is accepted; with サイクル = 5, points 1 to 4 are valid.
            If x > 0 And x <= サイクル - 1 Then
            Else
                MsgBox("ポイントが合いません。 1 ～ " & サイクル - 1 & " の範囲で設定してください", vbExclamation, "ガイド")
                Exit Sub
            End If

            suu = 1
            ' Walks the table from row 1 and stops at the first row whose type is 0.
            Do Until data(5, suu) = 0

                ' Types 50 and above (50, 60, 61 and 70 appear in this code) are never
                ' highlighted.
                If data(5, suu) < 50 Then


                    If suu = x Then
                        myBrush.Color = Color.FromArgb(M1赤, M1緑, M1青)
                        g.FillPie(myBrush, data(3, suu) - j, data(4, suu) - j, 太さ, 太さ, 0, 360)
                        myPen.Color = Color.FromArgb(M2赤, M2緑, M2青)
                        myPen.Width = 3
                        g.DrawArc(myPen, data(3, suu) - j, data(4, suu) - j, 太さ, 太さ, 0, 360)
                    End If


                    ' Matches every row whose index modulo (サイクル + 1) equals x. With サイクル = 5 and
                    ' x = 2, rows 2, 8 and 14 match, so the same point is marked in each cycle.
                    If x = suu - (Int(suu / (サイクル + 1)) * (サイクル + 1)) Then
                        myBrush.Color = Color.FromArgb(M1赤, M1緑, M1青)
                        g.FillPie(myBrush, data(3, suu) - j, data(4, suu) - j, 太さ, 太さ, 0, 360)
                        myPen.Color = Color.FromArgb(M2赤, M2緑, M2青)
                        myPen.Width = 3
                        g.DrawArc(myPen, data(3, suu) - j, data(4, suu) - j, 太さ, 太さ, 0, 360)
                    End If


                End If

                suu = suu + 1
            Loop

            ' The graphics object is released only on the OK path; every early exit happens before
            ' the loop.
            g.Dispose()

        Else
        End If

    End Sub
    '=========================================================================================================================================
    Private Sub ＺToＸToolStripMenuItem_Click_1(sender As System.Object, e As System.EventArgs) Handles ＺToＸToolStripMenuItem.Click
        ' The table is converted first, then the display is cleared and the view is centred and
        ' painted again.
        ZtoX()
        Refresh()
        サイクル1 = 0
        センタリング()
        paint描画()
    End Sub
    '=========================================================================================================================================
    Private Sub ＺToＹToolStripMenuItem_Click_1(sender As System.Object, e As System.EventArgs) Handles ＺToＹToolStripMenuItem.Click
        ' Same sequence as the Z-to-X handler, with Refresh placed after サイクル1 is cleared.
        ZtoY()
        サイクル1 = 0
        Refresh()
        センタリング()
        paint描画()
    End Sub
    '=========================================================================================================================================
    Private Sub 連続作成保存ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 連続作成保存ToolStripMenuItem.Click

        ' The feature is refused while ライセンス is 0.
        If ライセンス = 0 Then
            MsgBox("この機能は使用できません。ライセンス登録をお願いします。", vbExclamation, "お願い")
            Exit Sub
        End If

        ' A zero in Label5 can be neither a cycle nor a start file number, so it is rejected.
        If Val(Label5.Text) = 0 Then
            MsgBox("Ｋ数 = ０ なのでサイクルを設定できません。", vbExclamation, "ガイド")
            Exit Sub
        End If

        ' On first use Label5 sets the cycle. Once a cycle exists, Label5 is taken as the start
        ' file number instead: Label5 = 7 gives 保存回数 = 6, and the dialog shows 7.txt.
        If サイクル = 0 Then
            サイクル = Val(Label5.Text)
        Else
            保存回数 = Val(Label5.Text) - 1
        End If

        Dim i As Integer
        Dim j As Integer

        If MessageBox.Show("自動保存を有効にしてサイクルを " & サイクル & " に、保存開始ファイル名を " & 保存回数 + 1 & ".txt に設定します。(変更は [PgUp ／ PgDown] で変更できます", "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then

            自動保存 = 1
            ' Cancels any asynchronous image load still running on PictureBox1 before the table is
            ' cleared.
            PictureBox1.CancelAsync()

            ' Empties every row from 0 to data_suu, columns 0 to 10, along with the text and font
            ' entries, so recording starts on a blank table.
            For i = 0 To data_suu
                For j = 0 To 10
                    data(j, i) = 0
                Next
                文字(i) = ""
                フォント(i) = ""
            Next

            Refresh()
            ポイント数 = 0
            ' Counters are reset and the cross cursor is shown, ready for the points of the new
            ' recording.
            suu = 0
            ren = 1
            PictureBox1.Cursor = Cursors.Cross
            線情報()
        Else
        End If

    End Sub
    '=========================================================================================================================================
    Private Sub 距離計測ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 距離計測ToolStripMenuItem.Click

        ' The total starts at 0, so a table with fewer than two records shows 0.
        Dim kyori As Single

        ' Form-level fields are reset so no values from an earlier run leak into the first
        ' segment.
        x1 = 0
        x2 = 0
        y1 = 0
        y2 = 0
        z1 = 0
        z2 = 0

        ' Starting at 2 keeps the i - 1 look-back on a record. An empty list leaves the total
        ' at 0.
        i = 2

        Do Until data(5, i) = 0

            ' A segment counts when this point is type 2 and the previous point is type 1 or 2.
            ' Its 3-D length uses columns 3, 4 and 10, so (0,0,0) to (3,4,0) adds 5.
            If (data(5, i - 1) = 1 Or data(5, i - 1) = 2) AndAlso data(5, i) = 2 Then

                ' The previous point is the segment start and the current point is its end.
                x1 = data(3, i - 1)
                x2 = data(3, i)
                y1 = data(4, i - 1)
                y2 = data(4, i)
                z1 = data(10, i - 1)
                z2 = data(10, i)

                ' x and y are not declared in this method; the differences are written to those
                ' outer fields and to the field z.
                x = Math.Abs(x1 - x2)
                y = Math.Abs(y1 - y2)
                z = Math.Abs(z1 - z2)

                kyori = kyori + Math.Sqrt(x ^ 2 + y ^ 2 + z ^ 2)

                kyori = kyori

            End If

            i = i + 1
        Loop

        ' Str puts a leading space before a positive number, so a total of 5 shows as " 5".
        TextBox1.Text = Str(kyori)

        TextBox1.Visible = True

    End Sub
    '=========================================================================================================================================
    Private Sub 全体追加ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 全体追加ToolStripMenuItem.Click

        ' This local z hides the form-level z field for the rest of the method.
        Dim z As Single

        ' With Label5 at 0, the default Z value is 100.
        If Val(Label5.Text) = 0 Then
            z = 100
        Else
            z = Val(Label5.Text)
        End If

        If MessageBox.Show("Ｚ座標をすべて " & z & "  にしますか？", "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then

            i = 1
            ' Walks from row 1 up to the first type-0 row.
            Do Until data(5, i) = 0
                If data(5, i) < 50 Then
                    ' Odd and even rows receive the same value, so every record of a type below 50
                    ' gets z.
                    If i = Int(i / 2) * 2 Then
                        data(10, i) = z
                    Else
                        data(10, i) = z
                    End If
                End If
                i = i + 1
            Loop

            ' サイクル1 is set only when a cycle is active.
            If サイクル <> 0 Then
                サイクル1 = 1
            End If
        Else
        End If

    End Sub
    '=========================================================================================================================================
    Private Sub 個別追加ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 個別追加ToolStripMenuItem.Click

        If Ｚ座標作成 = 1 Then
            Ｚ座標作成 = 0
            Label1.Text = "Ｋ数="
        Else
            Ｚ座標作成 = 1
            Label1.Text = "Ｚ値="
        End If

    End Sub
    '=========================================================================================================================================
    Private Sub ペイント描画無効ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ペイント描画無効ToolStripMenuItem.Click

        ' Flips the paint flag between 0 and 1, then clears the display and redraws with 描画タイプ 2.
        If ペイント描画 = 1 Then
            ペイント描画 = 0
        Else
            ペイント描画 = 1

        End If
        Refresh()
        描画タイプ = 2
        描画()

    End Sub
    '=========================================================================================================================================
    Private Sub 前後入れ替えToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 前後入れ替えToolStripMenuItem.Click

        Dim j As Integer
        Dim t As Integer

        ' Records are copied in reverse into the top of the table: record i lands at data_suu - i
        ' - t. t counts start records inserted so far, which pushes every later copy one slot
        ' further down.
        t = 0
        i = 1
        Do Until data(5, i) = 0

            j = 1
            Do Until j = 10 + 1

                ' Columns 1 to 10 are copied, so the loop runs while j is 1 to 10.
                data(j, data_suu - i - t) = data(j, i)

                j = j + 1
            Loop
            文字(data_suu - i - t) = 文字(i)
            フォント(data_suu - i - t) = フォント(i)


            ' A stroke's first record (type 1) becomes a continuation (type 2) in the reversed
            ' copy. Its columns 1 and 2 are cleared, and its colour columns come from the record
            ' after it.
            If data(5, i) = 1 Then
                data(1, data_suu - i - t) = 0
                data(2, data_suu - i - t) = 0
                data(5, data_suu - i - t) = 2

                data(7, data_suu - i - t) = data(7, i + 1)
                data(8, data_suu - i - t) = data(8, i + 1)
                data(9, data_suu - i - t) = data(9, i + 1)
            End If


            ' Types 60 and 61 are swapped in the copy.
            If data(5, i) = 60 Then
                data(5, data_suu - i - t) = 61
            ElseIf data(5, i) = 61 Then
                data(5, data_suu - i - t) = 60
            End If

            ' The last record of a stroke (a type 2 not followed by a type 2) gets a new type 1
            ' start record one slot below it. That record is at the same y and one pixel to the
            ' right in x, with colour M2. Example: 1:A(type 1), 2:B, 3:C, then 0, gives the upward
            ' order start-at-C, C, B, A.
            If data(5, i) = 2 And Not data(5, i + 1) = 2 Then
                t = t + 1
                data(1, data_suu - i - t) = data(3, i) + 1
                data(2, data_suu - i - t) = data(4, i)
                data(3, data_suu - i - t) = data(3, i) + 1
                data(4, data_suu - i - t) = data(4, i)
                data(5, data_suu - i - t) = 1
                data(6, data_suu - i - t) = data(6, i)

                data(7, data_suu - i - t) = M2赤
                data(8, data_suu - i - t) = M2緑
                data(9, data_suu - i - t) = M2青
            End If

            i = i + 1
        Loop

        i = 1
        ' Counting down from data_suu - 1 stops at the first empty slot, so suu_r is one more than
        ' the number of reversed records. In the A, B, C example, four slots are filled and suu_r
        ' is 5.
        Do Until data(5, data_suu - i) = 0
            i = i + 1
        Loop

        Dim suu_r As Integer
        suu_r = i

        Dim k As Integer

        ' Copying back starts at the lowest filled slot. The last pass copies entry data_suu
        ' itself into suu_r, which ends the list only while that top entry is empty. Each
        ' copied slot is emptied, so a later, shorter reversal does not run into it.
        For k = 1 To suu_r

            j = 1
            Do Until j = 10 + 1

                ' Record k takes the slot that lies suu_r - k below data_suu; k = 1 reads the
                ' lowest reversed record.
                data(j, k) = data(j, data_suu - (suu_r - k))
                data(j, data_suu - (suu_r - k)) = 0

                j = j + 1
            Loop
            文字(k) = 文字(data_suu - (suu_r - k))
            フォント(k) = フォント(data_suu - (suu_r - k))
            文字(data_suu - (suu_r - k)) = ""
            フォント(data_suu - (suu_r - k)) = ""

        Next

        ' The screen is cleared and the reversed table is drawn with 描画タイプ 2.
        Refresh()
        描画タイプ = 2
        描画()

    End Sub
    '=========================================================================================================================================
    Private Sub 射撃呼出ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 射撃呼出ToolStripMenuItem.Click

        Dim F文字列1 As String
        Dim stReadString As String
        Dim v As Integer
        Dim j As Integer
        Dim stReadLine As System.IO.StreamReader
        Dim z As String()

        ' Removes the current image and resets the drawing state before the shooting screen is
        ' built.
        PictureBox1.Image = Nothing

        背景 = 0

        描画データ初期化()
        全クリア()
        M1M2リセット()

        作業フォルダ = "\射撃"
        照準器描画 = 1

        MessageBox.Show("射撃用意！（銃器選択）マウス左：発砲　右：終了")

        作業フォルダ = "\射撃"

        ' The .mem file chosen in the dialog only decides which weapon table is loaded from the
        ' shooting folder; its own contents are not read here.
        OpenFileDialog1.InitialDirectory = stCurrentDir
        OpenFileDialog1.Filter = "描画 Files (*.mem)|*.mem;|All Files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""

        ' On Cancel the weapon table is skipped. The targets are still loaded using the current
        ' ファイル名 and the current value of i.
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            ファイル名 = OpenFileDialog1.FileName
            ファイル名 = Strings.Right(ファイル名, 8)

            If ファイル名 = "ピストル.mem" Then
                F文字列1 = stCurrentDir & 作業フォルダ & "\ピストル.txt"
            Else
                F文字列1 = stCurrentDir & 作業フォルダ & "\小銃.txt"
            End If

            ' All data files here are read as Shift-JIS text.
            stReadLine = New StreamReader(F文字列1, System.Text.Encoding.GetEncoding("shift-jis"))

            描画データ初期化()

            ' The header's first field sets the rotation angle, unless that field is empty.
            stReadString = stReadLine.ReadLine
            z = stReadString.Split(","c)

            If z(0) <> "" Then
                回転角 = z(0)
            End If

            ' v counts fields as commas plus one. "90,12" gives v = 2 and sets the cycle to 12;
            ' "90" gives v = 1 and leaves the cycle unchanged.
            v = 1
            For j = 1 To Len(stReadString)
                If Mid(stReadString, j, 1) = "," Then
                    v = v + 1
                End If
            Next

            If v = 2 Then
                サイクル = Val(z(1))
            End If

            線情報()

            stReadString = stReadLine.ReadLine

            ' Data lines fill rows from 1, one row per line read.
            i = 1
            Do Until IsNothing(stReadString)

                ' A line whose leading number is 0 or missing is skipped, but i still advances, so
                ' that row is left as it was.
                If Val(stReadString) <> 0 Then

                    ' The line's own fields are tested, so a header with an empty first field
                    ' skips no data line.
                    z = stReadString.Split(","c)
                    If z(0) <> "" Then


                        ' Fields 1 to 9 go to columns 1 to 9; field 10 is handled by type further
                        ' down.
                        data(1, i) = Val(z(1))
                        data(2, i) = Val(z(2))
                        data(3, i) = Val(z(3))
                        data(4, i) = Val(z(4))
                        data(5, i) = Val(z(5))
                        data(6, i) = Val(z(6))
                        data(7, i) = Val(z(7))
                        data(8, i) = Val(z(8))
                        data(9, i) = Val(z(9))

                        ' Types 60, 61 and 70 have their x and y columns zeroed.
                        If data(5, i) = 60 Or data(5, i) = 61 Or data(5, i) = 70 Then
                            data(3, i) = 0
                            data(4, i) = 0
                        End If

                        ' Colour channels above 255 are capped so Color.FromArgb accepts them;
                        ' values below 0 are not changed.
                        If data(7, i) > 255 Then
                            data(7, i) = 255
                        End If

                        If data(8, i) > 255 Then
                            data(8, i) = 255
                        End If

                        If data(9, i) > 255 Then
                            data(9, i) = 255
                        End If

                        ' A type 50 row keeps field 10 as its text, and the row right after a type
                        ' 50 row keeps it as the font name. Every other row takes it as its Z
                        ' value.
                        If data(5, i) = 50 Then
                            文字(i) = z(10)
                        ElseIf data(5, i - 1) = 50 Then
                            フォント(i) = z(10)
                        Else
                            data(10, i) = Val(z(10))
                        End If

                    End If

                End If

                stReadString = stReadLine.ReadLine

                i = i + 1
            Loop

            stReadLine.Close()

        End If

        ' The large target is shifted 400 to the left and placed relative to the box's height. A
        ' height of 800 gives a y offset of 59.
        x修正 = -400
        y修正 = (PictureBox1.Height / 2) - 341
        大的呼出()

        ' Five small targets are placed 70 apart around Width/4 - 149, all shifted 99 up. A width
        ' of 1200 gives x offsets of 11, 81, 151, 221 and 291.
        x修正 = ((PictureBox1.Width / 4) - 150) + 1
        y修正 = -99
        小的呼出()
        x修正 = 70 + ((PictureBox1.Width / 4) - 150) + 1
        y修正 = -99
        小的呼出()

        x修正 = 140 + ((PictureBox1.Width / 4) - 150) + 1
        y修正 = -99
        小的呼出()
        x修正 = -140 + ((PictureBox1.Width / 4) - 150) + 1
        y修正 = -99
        小的呼出()
        x修正 = -70 + ((PictureBox1.Width / 4) - 150) + 1
        y修正 = -99
        小的呼出()
        ' After the last target load, i points one past the last line read, and that row is marked
        ' as type 70.
        data(5, i) = 70

        射撃 = 1
        太さ = 10
        ' Shooting mode uses a line thickness of 10, shown in both the spinner and Label5.
        NumericUpDown1.Value = 10
        Label5.Text = 10
        線情報()

        ' The hidden cursor starts at the centre of the picture box, converted to screen
        ' coordinates.
        Dim p As Point = New Point(PictureBox1.Width / 2, PictureBox1.Height / 2)
        Cursor.Position = PictureBox1.PointToScreen(p)
        Cursor.Hide()
        マウス表示 = 0

    End Sub
    '=========================================================================================================================================
    Private Sub 大的呼出()

        Dim v As Integer
        Dim j As Integer
        Dim stReadLine As StreamReader
        Dim stReadString As String
        Dim z As String()
        Dim F文字列1 As String

        ' The weapon picked in 射撃呼出 selects the pistol or rifle version of the large target.
        If ファイル名 = "ピストル.mem" Then
            F文字列1 = stCurrentDir & 作業フォルダ & "\P大的.txt"
        Else
            F文字列1 = stCurrentDir & 作業フォルダ & "\F大的.txt"
        End If

        stReadLine = New StreamReader(F文字列1, System.Text.Encoding.GetEncoding("shift-jis"))

        ' As in 射撃呼出, the header may overwrite the rotation angle and the cycle.
        stReadString = stReadLine.ReadLine
        z = stReadString.Split(","c)

        If z(0) <> "" Then
            回転角 = z(0)
        End If

        v = 1
        For j = 1 To Len(stReadString)
            If Mid(stReadString, j, 1) = "," Then
                v = v + 1
            End If
        Next

        If v = 2 Then
            サイクル = Val(z(1))
        End If

        線情報()

        stReadString = stReadLine.ReadLine

        ' Target rows start at slot 10000, the same block that 背景に移動 fills, so they are kept apart
        ' from drawing rows that start at 1.
        i = 10000
        Do Until IsNothing(stReadString)

            If Val(stReadString) <> 0 Then

                z = stReadString.Split(","c)
                If z(0) <> "" Then


                    ' Only nonzero coordinates are offset and stored. A 0 field leaves the column
                    ' as it was, so 120 with x修正 = -400 becomes -280, while 0 is not written at
                    ' all.
                    If Val(z(1)) <> 0 Then
                        data(1, i) = Val(z(1)) + x修正
                    End If

                    If Val(z(2)) <> 0 Then
                        data(2, i) = Val(z(2)) + y修正
                    End If

                    If Val(z(3)) <> 0 Then
                        data(3, i) = Val(z(3)) + x修正
                    End If

                    If Val(z(4)) <> 0 Then
                        data(4, i) = Val(z(4)) + y修正
                    End If

                    data(5, i) = Val(z(5))
                    data(6, i) = Val(z(6))
                    data(7, i) = Val(z(7))
                    data(8, i) = Val(z(8))
                    data(9, i) = Val(z(9))

                    ' Position columns 3 and 4 are cleared for types 60, 61 and 70 after the
                    ' offset has been applied.
                    If data(5, i) = 60 Or data(5, i) = 61 Or data(5, i) = 70 Then
                        data(3, i) = 0
                        data(4, i) = 0
                    End If

                    If data(7, i) > 255 Then
                        data(7, i) = 255
                    End If

                    If data(8, i) > 255 Then
                        data(8, i) = 255
                    End If

                    If data(9, i) > 255 Then
                        data(9, i) = 255
                    End If

                    ' Field 10 is routed as in 射撃呼出: text for type 50, a font name for the row
                    ' after it, and Z otherwise.
                    If data(5, i) = 50 Then
                        文字(i) = z(10)
                    ElseIf data(5, i - 1) = 50 Then
                        フォント(i) = z(10)
                    Else
                        data(10, i) = Val(z(10))
                    End If

                End If

            End If

            stReadString = stReadLine.ReadLine

            i = i + 1
        Loop

        ' Leaves i one past the last line read, where the first 小的呼出 call continues.
        stReadLine.Close()

    End Sub
    '=========================================================================================================================================
    Private Sub 小的呼出()

        Dim v As Integer
        Dim j As Integer
        Dim stReadLine As StreamReader
        Dim stReadString As String
        Dim z As String()
        Dim F文字列1 As String

        ' Picks the pistol or rifle version of the small target.
        If ファイル名 = "ピストル.mem" Then
            F文字列1 = stCurrentDir & 作業フォルダ & "\P小的.txt"
        Else
            F文字列1 = stCurrentDir & 作業フォルダ & "\F小的.txt"
        End If

        stReadLine = New StreamReader(F文字列1, System.Text.Encoding.GetEncoding("shift-jis"))

        ' Each call rereads the header, so the file loaded last decides the final rotation angle
        ' and cycle.
        stReadString = stReadLine.ReadLine
        z = stReadString.Split(","c)

        If z(0) <> "" Then
            回転角 = z(0)
        End If

        v = 1
        For j = 1 To Len(stReadString)
            If Mid(stReadString, j, 1) = "," Then
                v = v + 1
            End If
        Next

        If v = 2 Then
            サイクル = Val(z(1))
        End If

        線情報()

        stReadString = stReadLine.ReadLine

        ' i is not reset here, so each of the five calls appends its rows after the previous load.
        Do Until IsNothing(stReadString)

            If Val(stReadString) <> 0 Then

                z = stReadString.Split(","c)
                If z(0) <> "" Then


                    ' Zero fields are skipped as in 大的呼出, so only nonzero coordinates receive the
                    ' offset.
                    If Val(z(1)) <> 0 Then
                        data(1, i) = Val(z(1)) + x修正
                    End If

                    If Val(z(2)) <> 0 Then
                        data(2, i) = Val(z(2)) + y修正
                    End If

                    If Val(z(3)) <> 0 Then
                        data(3, i) = Val(z(3)) + x修正
                    End If

                    If Val(z(4)) <> 0 Then
                        data(4, i) = Val(z(4)) + y修正
                    End If

                    data(5, i) = Val(z(5))
                    data(6, i) = Val(z(6))
                    data(7, i) = Val(z(7))
                    data(8, i) = Val(z(8))
                    data(9, i) = Val(z(9))

                    If data(5, i) = 60 Or data(5, i) = 61 Or data(5, i) = 70 Then
                        data(3, i) = 0
                        data(4, i) = 0
                    End If

                    If data(7, i) > 255 Then
                        data(7, i) = 255
                    End If

                    If data(8, i) > 255 Then
                        data(8, i) = 255
                    End If

                    If data(9, i) > 255 Then
                        data(9, i) = 255
                    End If

                    ' Field 10 is routed by type exactly as in the other loaders.
                    If data(5, i) = 50 Then
                        文字(i) = z(10)
                    ElseIf data(5, i - 1) = 50 Then
                        フォント(i) = z(10)
                    Else
                        data(10, i) = Val(z(10))
                    End If

                End If

            End If

            stReadString = stReadLine.ReadLine

            i = i + 1
        Loop

        ' i is left one past this file's rows for the next call and for the type-70 mark in 射撃呼出.
        stReadLine.Close()

    End Sub
    '=========================================================================================================================================
    Private Sub 連続呼出描画後クリアToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 連続呼出描画後クリアToolStripMenuItem.Click

        ' At 8 or above, the handler only sets the thickness to 64 and returns without loading
        ' anything.
        If MIDI拡張設定 >= 8 Then

            太さ = 64
            NumericUpDown1.Value = 64
            線情報()

            Exit Sub

        End If

        射撃 = 0

        If ライセンス = 0 Then
        End If

        Dim F1 As Integer
        Dim 括弧 As Integer

        ' A nonzero Label5 with データ追加 at 0 starts a batch load; otherwise a single file is loaded
        ' and converted.
        If Val(Label5.Text) <> 0 And データ追加 = 0 Then

            描画データ初期化2()

            呼出開始 = Val(Label5.Text)
            呼出終了 = 100 '万能！適当な数

            ' File numbers run from Label5's value up to 100.
            If MessageBox.Show("ファイル名： " & 呼出開始 & ".txt ～ 最大" & 呼出終了 & ".txt までのファイルを連続して結合しますか(csvは拡張２)？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then

                ' A Yes answer makes each name take the form " (n)", as in " (3)"; otherwise the
                ' plain number is passed.
                If MessageBox.Show("( )付きですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                    括弧 = 1
                Else
                    括弧 = 0
                End If

                ' Each file is loaded and then converted with 最終行のみ変換.
                For F1 = 呼出開始 To 呼出終了

                    Try

                        ' Any exception in a load or conversion resets both extension menus and
                        ' ends the batch, so loading stops at the first file that fails.
                        If 括弧 = 1 Then

                            連続呼び出し(" (" & F1 & ")")
                            最終行のみ変換()

                        Else

                            連続呼び出し(F1)
                            最終行のみ変換()

                        End If

                    Catch exception As Exception

                        拡張設定 = 0
                        拡張設定ToolStripMenuItem.BackColor = Color.White
                        拡張２設定ToolStripMenuItem.BackColor = Color.White
                        Exit Sub

                    End Try

                Next

            Else

            End If

        Else

            呼び出し()
            最終行のみ変換()
        End If
    End Sub
    '=========================================================================================================================================
    Private Sub ピンポイント移動ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ピンポイント移動ToolStripMenuItem1.Click

        ' Turning the flag on also flips P移動. The cursor is shown either way, and 拡張設定クリア runs
        ' when P移動 goes back to 0.
        If ピンポイント2 = 1 Then
            ピンポイント2 = 0
        Else
            ピンポイント2 = 1

            If P移動 = 0 Then
                P移動 = 1
                Cursor.Show()
            Else
                P移動 = 0
                Cursor.Show()
                拡張設定クリア()
            End If
        End If

    End Sub
    '=========================================================================================================================================
    Private Sub 背景に移動ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 背景に移動ToolStripMenuItem.Click

        Dim i As Integer
        Dim k As Integer

        ' Looks for the first empty slot at or after 10000, so records are appended after any
        ' background already stored there.
        i = 1
        For k = 10000 To data_suu

            If data(5, k) = 0 Then
                Exit For
            End If

        Next

        ' Each record from row 1 is moved, all ten columns, into the next background slot. The
        ' source columns are then zeroed, so rows from 1 become empty.
        Do Until data(5, i) = 0

            data(1, k) = data(1, i)
            data(2, k) = data(2, i)
            data(3, k) = data(3, i)
            data(4, k) = data(4, i)
            data(5, k) = data(5, i)
            data(6, k) = data(6, i)
            data(7, k) = data(7, i)
            data(8, k) = data(8, i)
            data(9, k) = data(9, i)
            data(10, k) = data(10, i)

            文字(k) = 文字(i)
            フォント(k) = フォント(i)

            data(1, i) = 0
            data(2, i) = 0
            data(3, i) = 0
            data(4, i) = 0
            data(5, i) = 0
            data(6, i) = 0
            data(7, i) = 0
            data(8, i) = 0
            data(9, i) = 0
            data(10, i) = 0

            i = i + 1
            k = k + 1
        Loop

        ren = 1
        PictureBox1.Cursor = Cursors.Cross
        背景 = 1
        描画タイプ = 2
        ' Pending window messages are handled before the screen is cleared and redrawn with 背景 =
        ' 1, and the drawing data is then reset.
        Application.DoEvents()
        Refresh()
        描画()

        描画データ初期化()

    End Sub
    '=========================================================================================================================================
    Private Sub ノーマルToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ノーマルToolStripMenuItem.Click
        ' Width times (form width / box width) equals the form width, so the box takes the form's
        ' size: 400 wide in a 1000-wide form becomes 1000. Normal draws the image at its top-left
        ' corner, unscaled.
        With PictureBox1
            .Size = New Size(.Size.Width * (Me.Width / .Width),
                            .Size.Height * (Me.Height / .Height))
            .SizeMode = PictureBoxSizeMode.Normal
        End With
    End Sub
    '=========================================================================================================================================
    Private Sub センタリングToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles センタリングToolStripMenuItem2.Click
        ' Sizes the box to the form as in ノーマル, then draws the image unscaled in the middle of the
        ' box.
        With PictureBox1
            .Size = New Size(.Size.Width * (Me.Width / .Width),
                            .Size.Height * (Me.Height / .Height))
            .SizeMode = PictureBoxSizeMode.CenterImage
        End With
    End Sub
    '=========================================================================================================================================
    Private Sub ズームToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ズームToolStripMenuItem.Click
        ' Sizes the box to the form, then scales the image to fit while keeping its aspect ratio.
        With PictureBox1
            .Size = New Size(.Size.Width * (Me.Width / .Width),
                            .Size.Height * (Me.Height / .Height))
            .SizeMode = PictureBoxSizeMode.Zoom
        End With
    End Sub
    '=========================================================================================================================================
    Private Sub オートToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles オートToolStripMenuItem.Click
        ' The box is first sized to the form, but with AutoSize it then takes the image's own
        ' size.
        With PictureBox1
            .Size = New Size(.Size.Width * (Me.Width / .Width),
                            .Size.Height * (Me.Height / .Height))
            .SizeMode = PictureBoxSizeMode.AutoSize
        End With
    End Sub
    '=========================================================================================================================================

End Class
