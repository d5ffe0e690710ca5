' Loads drawing records from Shift-JIS text files into the shared data table and edits that table
' in place through the form's menu handlers. In each row of data, column 5 is the line type,
' columns 1–2 and 3–4 are two points, column 6 is the width, columns 7 to 9 are red, green and
' blue, and column 10 is Z; 文字 and フォント hold the text and font of text rows. The loops that walk
' loaded rows stop at the first row of type 0. The two loaders read a header line holding the
' rotation angle (and, for stick pictures, a cycle count), fill rows from the record lines, then
' center and draw. The point-editing handlers treat the rows as blocks of サイクル+1 and use the
' number in Label5 as the position inside each block, so サイクル must match the loaded data before
' they run; the counters i, j and suu are not locals of these methods.
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to 1 when the calibration item is chosen, and kept only if the prompt is confirmed;
    ''' Cancel puts it back to 0.
    ''' </summary>
    Public キャリブレーション As Integer
    ''' <summary>
    ''' Opens a hand-drawn style drawing: it clears the current state, reads the chosen file into
    ''' data, scales it, centers it twice and draws it. A file with type 100 rows diverts to MIDI
    ''' playback and then ends the program; otherwise row 1 may switch the form into its 3D folder
    ''' mode.
    ''' </summary>
    Private Sub 手書き風呼び出しToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 手書き風呼び出しToolStripMenuItem.Click
        ' With extension mode 1 or 2 and a folder other than the 3D and hand-drawn ones, the
        ' instrument settings are read first and the folder becomes MIDI; mode 1 calls both
        ' instrument loaders, mode 2 only the first.
        If 拡張設定 = 1 And 作業フォルダ <> "\３Ｄ図形" And 作業フォルダ <> "手書き風描画" Then
            楽器呼出1()
            楽器呼出2()
            作業フォルダ = "\MIDI関係"
        End If
        If 拡張設定 = 2 And 作業フォルダ <> "\３Ｄ図形" And 作業フォルダ <> "手書き風描画" Then
            楽器呼出1()
            作業フォルダ = "\MIDI関係"
        End If
        ' When 碁盤 is 1 the whole program stops here with End, after the message and before
        ' anything is cleared or opened.
        If 碁盤 = 1 Then
            MessageBox.Show("このツールはこれで終了します。", "ガイド")
            End
        End If
        拡張設定クリア()
        全クリア()
        PictureBox1.Image = Nothing
        呼出スタイル = 3
        背景 = 0
        ' Zeroed so that only a type 100 row read below can set it to 6 and trigger the MIDI
        ' branch after loading.
        MIDI拡張設定 = 0
        作業フォルダ = "手書き風描画"
        MsgBox("描画または演奏中は操作しないで下さい。フリーズ状態になったらそのままでお待ち下さい。その後終了してく下さい。", MsgBoxStyle.Exclamation, "重要")
        If Val(Label5.Text) <> 0 Then
        End If

        ' A stored instrument code starts the dialog in the MIDI folder; otherwise 作業フォルダ has just
        ' been set to 手書き風描画, so the path is the current directory plus that folder.
        If 楽器コード1 <> "" Then
            OpenFileDialog1.InitialDirectory = stCurrentDir + "\MIDI関係"
        Else
            OpenFileDialog1.InitialDirectory = stCurrentDir + "\" + 作業フォルダ
        End If

        OpenFileDialog1.Filter = "描画 Files (*.txt *.mem *.csv)|*.txt;*.mem;*.csv|All Files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        ' Clearing FileName keeps the previous selection from being offered again.
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim strLine As String
            ファイル名 = OpenFileDialog1.FileName
            ' Files are decoded as Shift-JIS, so Japanese text in text rows is read as written.
            Using objReader As New System.IO.StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("shift-jis"))

            strLine = objReader.ReadLine()
            ' An empty first line marks the 書太郎 format: widths read below are doubled and later
            ' raised to at least 2. It is replaced with "0", which sets 回転角 to "0".
            If strLine = "" Then
                書太郎 = 1
                strLine = "0"
            End If
            ' Field 0 of the header is the rotation angle; a header without commas still yields
            ' words(0).
            Dim words() As String = strLine.Split(","c)

            If words(0) <> "" Then
                回転角 = words(0)
            End If

            線情報()

            ' Record lines are stored by position: row i is the i-th line after the header,
            ' whether or not that line is used.
            strLine = objReader.ReadLine()
            i = 1
            ' Reading stops at end of file or at a line whose leading number is 99999, so anything
            ' after that marker is ignored.
            While Not (IsNothing(strLine) Or Val(strLine) = 99999)
                ' A line whose leading number is 0 or not numeric is skipped but still uses up its
                ' row index, since i grows at the loop end; if the third record line is such a
                ' line, the fourth record lands in row 4 and row 3 keeps its old contents.
                If Val(strLine) <> 0 Then
                    words = strLine.Split(","c)
                    If words(0) <> "" Then
                        ' Each used record needs at least eleven comma-separated fields, because
                        ' words(1) to words(10) are indexed directly; Val turns a non-numeric
                        ' field into 0.
                        data(1, i) = Val(words(1))
                        data(2, i) = Val(words(2))
                        data(3, i) = Val(words(3))
                        data(4, i) = Val(words(4))
                        data(5, i) = Val(words(5))
                        data(6, i) = Val(words(6))
                        ' Width is kept at least 1 before the doubling, so in a 書太郎 file a width
                        ' of 0 becomes 2 and a width of 3 becomes 6.
                        If data(6, i) < 1 Then
                            data(6, i) = 1
                        End If
                        ' 以下太郎変換
                        If 書太郎 = 1 Then
                            data(6, i) = data(6, i) * 2
                        End If
                        data(7, i) = Val(words(7))
                        data(8, i) = Val(words(8))
                        data(9, i) = Val(words(9))
                        ' For these types only the first point is kept; the second point is
                        ' zeroed.
                        If data(5, i) = 60 Or data(5, i) = 61 Or data(5, i) = 70 Or data(5, i) = 90 Or data(5, i) = 91 Or data(5, i) = 96 Then
                            data(3, i) = 0
                            data(4, i) = 0
                        End If
                        ' A type 100 row switches to MIDI mode; the check near the end of this
                        ' method then copies such rows out and plays them.
                        If data(5, i) = 100 Then
                            作業フォルダ = "\MIDI関係"
                            MIDI拡張設定 = 6
                        End If
                        ' Type 1 rows that follow a type 100 row, in an unbroken run of up to six,
                        ' get width 1; each check below looks one row further back. For types
                        ' 100,1,1,1 in rows 4 to 7, rows 5, 6 and 7 get width 1. At i = 1 this
                        ' reads row 0, so data must have a row 0.
                        If data(5, i - 1) = 100 And data(5, i) = 1 Then
                            data(6, i) = 1
                        End If
                        If i > 2 Then
                            If data(5, i - 2) = 100 And data(5, i - 1) = 1 And data(5, i) = 1 Then
                                data(6, i) = 1
                            End If
                        End If
                        If i > 3 Then
                            If data(5, i - 3) = 100 And data(5, i - 2) = 1 And data(5, i - 1) = 1 And data(5, i) = 1 Then
                                data(6, i) = 1
                            End If
                        End If
                        If i > 4 Then
                            If data(5, i - 4) = 100 And data(5, i - 3) = 1 And data(5, i - 2) = 1 And data(5, i - 1) = 1 And data(5, i) = 1 Then
                                data(6, i) = 1
                            End If
                        End If
                        If i > 5 Then
                            If data(5, i - 5) = 100 And data(5, i - 4) = 1 And data(5, i - 3) = 1 And data(5, i - 2) = 1 And data(5, i - 1) = 1 And data(5, i) = 1 Then
                                data(6, i) = 1
                            End If
                        End If
                        If i > 6 Then
                            If i > 3 Then
                                If data(5, i - 6) = 100 And data(5, i - 5) = 1 And data(5, i - 4) = 1 And data(5, i - 3) = 1 And data(5, i - 2) = 1 And data(5, i - 1) = 1 And data(5, i) = 1 Then
                                    data(6, i) = 1
                                End If
                            End If
                        End If
                        ' The same width-1 rule applies to runs of up to six type 1 rows after a
                        ' type 90 row.
                        If data(5, i - 1) = 90 And data(5, i) = 1 Then
                            data(6, i) = 1
                        End If
                        If i > 2 Then
                            If data(5, i - 2) = 90 And data(5, i - 1) = 1 And data(5, i) = 1 Then
                                data(6, i) = 1
                            End If
                        End If
                        If i > 3 Then
                            If data(5, i - 3) = 90 And data(5, i - 2) = 1 And data(5, i - 1) = 1 And data(5, i) = 1 Then
                                data(6, i) = 1
                            End If
                        End If
                        If i > 4 Then
                            If data(5, i - 4) = 90 And data(5, i - 3) = 1 And data(5, i - 2) = 1 And data(5, i - 1) = 1 And data(5, i) = 1 Then
                                data(6, i) = 1
                            End If
                        End If
                        If i > 5 Then
                            If i > 5 Then
                                If data(5, i - 5) = 90 And data(5, i - 4) = 1 And data(5, i - 3) = 1 And data(5, i - 2) = 1 And data(5, i - 1) = 1 And data(5, i) = 1 Then
                                    data(6, i) = 1
                                End If
                            End If
                        End If
                        If i > 6 Then
                            If data(5, i - 6) = 90 And data(5, i - 5) = 1 And data(5, i - 4) = 1 And data(5, i - 3) = 1 And data(5, i - 2) = 1 And data(5, i - 1) = 1 And data(5, i) = 1 Then
                                data(6, i) = 1
                            End If
                        End If
                        ' Colour components above 255 are clamped, since Color.FromArgb takes 0 to
                        ' 255 when the rows are later drawn.
                        If data(7, i) > 255 Then
                            data(7, i) = 255
                        End If
                        If data(8, i) > 255 Then
                            data(8, i) = 255
                        End If
                        If data(9, i) > 255 Then
                            data(9, i) = 255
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


                        ' Field 10 is text for text-like rows (type 50, type 90 and above, or any
                        ' row when 碁盤 is 1), a font name for a row right after a type 50 row, and
                        ' Z otherwise. A nonzero XZ比率 scales Z: with XZ比率 = 2, a field of 15
                        ' stores 30.
                        If 碁盤 = 1 Or data(5, i) = 50 Or data(5, i) >= 90 Or data(5, i) = 100 Or data(5, i) = 101 Or data(5, i) = 102 Then
                            文字(i) = words(10)
                        ElseIf data(5, i - 1) = 50 Or data(5, i) >= 90 Then
                            フォント(i) = words(10)
                        Else
                            If XZ比率 <> 0 Then
                                data(10, i) = Val(words(10)) * XZ比率
                            Else
                                data(10, i) = Val(words(10))
                            End If
                        End If
                    End If
                End If
                strLine = objReader.ReadLine()
                i = i + 1
            End While
            End Using
            ' XZ比率 applies to one load only; it is reported and cleared here.
            If XZ比率 <> 0 Then
                MsgBox("Ｚ座標を修正しました。", MsgBoxStyle.Exclamation, "ガイド")
                XZ比率 = 0
            End If
            拡大縮小2()
            ' After scaling, 書太郎 widths are raised to at least 2 for every row up to the first
            ' type 0 row, and the flag is cleared so the next file is read normally.
            If 書太郎 = 1 Then
                i = 1
                While data(5, i) <> 0
                    If data(6, i) < 2 Then
                        data(6, i) = 2
                    End If
                    i = i + 1
                End While
                書太郎 = 0
            End If
            センタリング()
            センタリング()
            描画タイプ = 3
            ' The pending repaints (the dialog's area) run first and Refresh repaints at once, so
            ' what 描画 draws afterwards is not wiped by them.
            Application.DoEvents()
            Refresh()
            描画()
        End If
        ' This is also reached when the dialog was cancelled, but MIDI拡張設定 is 6 only if a type 100
        ' row was loaded. Rows of type 100, 101 and 102 are copied in order, without gaps, into
        ' rows from 10000 up, so rows 3 and 8 go to 10000 and 10001. Then midi3 runs and End
        ' closes the program. data must have room for 10000 plus the number of those rows.
        If 作業フォルダ = "\MIDI関係" And MIDI拡張設定 = 6 Then
            背景 = 1
            i = 1
            j = 10000
            While data(5, i) <> 0
                If data(5, i) = 100 Or data(5, i) = 101 Or data(5, i) = 102 Then
                    data(1, j) = data(1, i)
                    data(2, j) = data(2, i)
                    data(3, j) = data(3, i)
                    data(4, j) = data(4, i)
                    data(5, j) = data(5, i)
                    data(6, j) = data(6, i)
                    data(7, j) = data(7, i)
                    data(8, j) = data(8, i)
                    data(9, j) = data(9, i)
                    data(10, j) = data(10, i)
                    文字(j) = 文字(i)
                    フォント(j) = フォント(i)
                    j = j + 1
                End If
                i = i + 1
            End While
            MIDI拡張設定 = 4
            midi3()
            End
        End If
        ' Runs whether or not a file was opened: if row 1 has a type below 63 and a positive Z,
        ' the form switches to the 3D folder, sets extension mode 1 and marks the extension menu
        ' item gold.
        If data(5, 1) < 63 And data(10, 1) > 0 Then
            作業フォルダ = "\３Ｄ図形"
            拡張設定 = 1
            拡張設定ToolStripMenuItem.BackColor = Color.Gold
        End If
    End Sub
    ''' <summary>
    ''' Opens a motion-analysis stick picture. Unlike the hand-drawn loader, it reads to end of file
    ''' with no 99999 marker, takes the cycle count from the header, recognises fewer special types,
    ''' centers once and draws with 描画タイプ 4.
    ''' </summary>
    Private Sub スティックピクチャー呼出ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles スティックピクチャー呼出ToolStripMenuItem.Click
        PictureBox1.Image = Nothing
        背景 = 0
        描画データ初期化()
        OpenFileDialog1.InitialDirectory = stCurrentDir + "\動作解析"

        OpenFileDialog1.Filter = "描画 Files (*.txt *.mem *.csv)|*.txt;*.mem;*.csv|All Files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim n, x As Integer
            Dim strLine As String
            ファイル名 = OpenFileDialog1.FileName
            Using objReader As New System.IO.StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("shift-jis"))
            描画データ初期化()
            strLine = objReader.ReadLine()
            Dim words() As String = Split(strLine, ",")

            If words(0) <> "" Then
                回転角 = words(0)
            End If

            ' n is the field count of the header (commas plus one). Only a header with exactly two
            ' fields sets サイクル: "30,12" gives 12, while "30" or "30,12,5" leave it unchanged.
            n = 1
            For x = 1 To Len(strLine)
                If Mid(strLine, x, 1) = "," Then
                    n = n + 1
                End If
            Next
            If n = 2 Then
                サイクル = Val(words(1))
            End If

            線情報()

            strLine = objReader.ReadLine()
            i = 1
            While IsNothing(strLine) <> True
                ' As in the other loader, skipped lines still advance i, so rows follow line
                ' positions.
                If Val(strLine) <> 0 Then
                    words = strLine.Split(","c)
                    If words(0) <> "" Then
                        data(1, i) = Val(words(1))
                        data(2, i) = Val(words(2))
                        data(3, i) = Val(words(3))
                        data(4, i) = Val(words(4))
                        data(5, i) = Val(words(5))
                        data(6, i) = Val(words(6))
                        data(7, i) = Val(words(7))
                        data(8, i) = Val(words(8))
                        data(9, i) = Val(words(9))
                        ' Only types 60, 61 and 70 drop the second point here; types 90, 91 and 96
                        ' keep it in this format.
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

                        ' Field 10 is text only for types 50, 90 and 100, a font name for a row
                        ' after a type 50 row, and Z otherwise.
                        If data(5, i) = 50 Or data(5, i) = 90 Or data(5, i) = 100 Then
                            文字(i) = words(10)
                        ElseIf data(5, i - 1) = 50 Then
                            フォント(i) = words(10)
                        Else
                            If XZ比率 <> 0 Then
                                data(10, i) = Val(words(10)) * XZ比率
                            Else
                                data(10, i) = Val(words(10))
                            End If
                        End If
                    End If
                End If
                strLine = objReader.ReadLine()
                i = i + 1
            End While
            End Using
            If XZ比率 <> 0 Then
                MessageBox.Show("Ｚ座標を修正しました。", "ガイド", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                XZ比率 = 0
            End If
            Refresh()
            センタリング()
            ' Label5 holds the current point number used by the point-editing handlers; loading
            ' resets it to 1.
            Label5.Text = 1
            描画タイプ = 4
            描画()
        End If
    End Sub
    ''' <summary>
    ''' Each colour item sets the current red, green and blue to 0 or 255, then 色変更 and 線情報 apply
    ''' them; the items differ only in the three values.
    ''' </summary>
    Private Sub 黒ToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles 黒ToolStripMenuItem.Click
        赤 = 0
        緑 = 0
        青 = 0
        色変更()
        線情報()
    End Sub
    Private Sub 青ToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles 青ToolStripMenuItem.Click
        赤 = 0
        緑 = 0
        青 = 255
        色変更()
        線情報()
    End Sub
    Private Sub 赤ToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles 赤ToolStripMenuItem.Click
        赤 = 255
        緑 = 0
        青 = 0
        色変更()
        線情報()
    End Sub
    Private Sub ピンクToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ピンクToolStripMenuItem.Click
        赤 = 255
        緑 = 0
        青 = 255
        色変更()
        線情報()
    End Sub
    Private Sub 水色ToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles 水色ToolStripMenuItem.Click
        赤 = 0
        緑 = 255
        青 = 255
        色変更()
        線情報()
    End Sub
    Private Sub 緑ToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles 緑ToolStripMenuItem.Click
        赤 = 0
        緑 = 255
        青 = 0
        色変更()
        線情報()
    End Sub
    Private Sub 黄色ToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles 黄色ToolStripMenuItem.Click
        赤 = 255
        緑 = 255
        青 = 0
        色変更()
        線情報()
    End Sub
    Private Sub 白ToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles 白ToolStripMenuItem.Click
        赤 = 255
        緑 = 255
        青 = 255
        色変更()
        線情報()
    End Sub
    Private Sub キャリブレーションToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles キャリブレーションToolStripMenuItem.Click
        キャリブレーション = 1
        ' On OK the flag stays 1, ren becomes 1, and the picture box shows a cross cursor for
        ' picking the X1,Y1 reference point; Cancel clears the flag.
        If MessageBox.Show("Ｘ１，Ｙ１ の基準座標をクリックしてください", "ガイド", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
            ren = 1
            PictureBox1.Cursor = Cursors.Cross
            Refresh()
        Else
            キャリブレーション = 0
        End If
    End Sub
    ''' <summary>
    ''' Applies the per-point attributes of another file to the loaded data: the first サイクル records
    ''' of that file supply type, width, colour and Z, and these are then repeated over every later
    ''' block of サイクル+1 rows.
    ''' </summary>
    Private Sub ポイント色結合ToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ポイント色結合ToolStripMenuItem.Click
        If MessageBox.Show("現在のファイルにサイクルデータを結合しますか？", "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) <> Windows.Forms.DialogResult.OK Then Exit Sub

        i = 1
        ' 結合重複処理
        While data(5, i) <> 0
            ' Rows of type 40 or 41 (solid and brush, as the line-type prompt lists them) are
            ' reset to type 1 before merging.
            If data(5, i) = 40 Or data(5, i) = 41 Then
                data(5, i) = 1
            End If
            i = i + 1
        End While

        OpenFileDialog1.Filter = "描画 Files (*.txt *.mem *.csv)|*.txt;*.mem;*.csv|All Files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim n, x, cy As Integer
            Dim strLine As String
            ファイル名 = OpenFileDialog1.FileName
            Using objReader As New System.IO.StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("shift-jis"))

            strLine = objReader.ReadLine()
            Dim words() As String = Split(strLine, ",")

            If words(0) <> "" Then
                回転角 = words(0)
            End If

            n = 1
            For x = 1 To Len(strLine)
                If Mid(strLine, x, 1) = "," Then
                    n = n + 1
                End If
            Next
            ' The merge file's header also replaces 回転角, and it sets サイクル only when it has exactly
            ' two fields; otherwise the cycle already set is used.
            If n = 2 Then
                サイクル = Val(words(1))
            End If

            線情報()

            strLine = objReader.ReadLine()
            i = 1
            ' Reads exactly サイクル record lines into rows 1 to サイクル, columns 5 to 10 only, so the
            ' current coordinates are kept. No line is skipped here, and a file with fewer than
            ' サイクル records fails when Split is called on Nothing. With サイクル = 0 nothing is read.
            While i <> サイクル + 1
                words = strLine.Split(","c)
                If words(0) <> "" Then
                    data(5, i) = Val(words(5))
                    data(6, i) = Val(words(6))
                    data(7, i) = Val(words(7))
                    data(8, i) = Val(words(8))
                    data(9, i) = Val(words(9))
                    data(10, i) = Val(words(10))
                End If
                strLine = objReader.ReadLine()
                i = i + 1
            End While
            End Using
            '以下結合処理
            i = サイクル + 1
            ' Copies each template row forward by サイクル+1 rows, block after block, while the first
            ' target row has a nonzero type. With サイクル = 3, rows 5 to 7 take rows 1 to 3, then
            ' rows 9 to 11 take rows 5 to 7; rows 4 and 8, the last of each block, keep their own
            ' values.
            While data(5, i + 1) <> 0
                For cy = 2 To サイクル + 1
                    data(5, i - 1 + cy) = data(5, i - 1 + cy - サイクル - 1)
                    data(6, i - 1 + cy) = data(6, i - 1 + cy - サイクル - 1)
                    data(7, i - 1 + cy) = data(7, i - 1 + cy - サイクル - 1)
                    data(8, i - 1 + cy) = data(8, i - 1 + cy - サイクル - 1)
                    data(9, i - 1 + cy) = data(9, i - 1 + cy - サイクル - 1)
                    ' Z is copied only where the target row has none, so Z values already loaded
                    ' are kept.
                    If data(10, i - 1 + cy) = 0 Then
                        data(10, i - 1 + cy) = data(10, i - 1 + cy - サイクル - 1)
                    End If
                Next
                i = i + サイクル + 1
            End While
            Refresh()
            描画タイプ = 2
            描画()
        End If
    End Sub
    ''' <summary>
    ''' When confirmed, the point number shown in Label5 becomes the cycle length.
    ''' </summary>
    Private Sub サイクル数設定ToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles サイクル数設定ToolStripMenuItem.Click
        If MessageBox.Show("サイクルを " & Label5.Text & " に設定します。(要[描画後クリア]、変更は [PgUp ／ PgDown] で変更できます", "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
            サイクル = Val(Label5.Text)
        End If
    End Sub
    Private Sub ポイントサイズ変更ToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ポイントサイズ変更ToolStripMenuItem.Click
        Dim ii, wk As Integer
        If MessageBox.Show("ポイントNo " & Label5.Text & " を現在の太さに変更します。(ポイント変更は [PgUp ／ PgDown]、太さは F1/F2 で変更できます", "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
            wk = Val(Label5.Text)
            i = 1
            ' With a cycle set, the row at position wk in each block of サイクル+1 rows changes: for
            ' サイクル = 3 and wk = 2, that is rows 2, 6, 10 and so on. The loop checks only that each
            ' block's first row is not type 0.
            If サイクル <> 0 Then
                While data(5, i) <> 0
                    For ii = 1 To サイクル + 1
                        If wk = ii Then
                            data(6, i - 1 + ii) = 太さ
                        End If
                    Next
                    i = i + サイクル + 1
                End While
            Else
                ' The result of this OK/Cancel box is not checked, so the single row wk changes
                ' whichever button is pressed.
                MessageBox.Show("現在サイクルは設定されていませんので No" & Label5.Text & " のみ変更します", "ガイド", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
                data(6, wk) = 太さ
            End If
            Refresh()
            描画タイプ = 0
            描画()
        End If
    End Sub
    ''' <summary>
    ''' Colours every block of サイクル+1 rows from magenta toward green: position ii gets red and blue
    ''' 255−wb and green wb, with wb growing by 40. wb runs 0, 40 … 240 and then wraps to 0 (280
    ''' &gt; 255), so the eighth position repeats the first, (255, 0, 255). With サイクル = 0, every row
    ''' gets (255, 0, 255).
    ''' </summary>
    Private Sub 自動設定ToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles 自動設定ToolStripMenuItem.Click
        Dim ii, wb As Integer
        i = 1
        While data(5, i) <> 0
            wb = 0
            For ii = 1 To サイクル + 1
                data(7, i - 1 + ii) = 255 - wb
                data(8, i - 1 + ii) = wb
                data(9, i - 1 + ii) = 255 - wb
                wb = wb + 40
                If wb > 255 Then
                    wb = 0
                End If
            Next
            i = i + サイクル + 1
        End While
        描画タイプ = 0
        描画()
    End Sub
    Private Sub マニュアル設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles マニュアル設定ToolStripMenuItem.Click
        Dim ii, wk As Integer
        If MessageBox.Show("ポイントNo " & Label5.Text & " を使用中の色に設定します。(変更は[PgUp ／ PgDown])", "ガイド", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
            wk = Val(Label5.Text)
            i = 1
            ' Uses the same block addressing as the size change: position wk in each block of
            ' サイクル+1 rows takes the current colour.
            If サイクル <> 0 Then
                While data(5, i) <> 0
                    For ii = 1 To サイクル + 1
                        If wk = ii Then
                            data(7, i - 1 + ii) = 赤
                            data(8, i - 1 + ii) = 緑
                            data(9, i - 1 + ii) = 青
                        End If
                    Next
                    i = i + サイクル + 1
                End While
            Else
                ' As in the size change, this box's answer is ignored, and row wk is recoloured
                ' either way.
                MessageBox.Show("現在サイクルは設定されていませんので No" & Label5.Text & " のみ変更します", "ガイド", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
                data(7, wk) = 赤
                data(8, wk) = 緑
                data(9, wk) = 青
            End If
            Refresh()
            描画タイプ = 0
            描画()
        End If
    End Sub
    Private Sub 線種変更ToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles 線種変更ToolStripMenuItem.Click
        Dim wk, ii As Integer
        If MessageBox.Show("ポイントNo " & Label5.Text & " の線種を現在の太さ値に変更します。(１＝通常、４０＝ソリッド、４１＝ブラシ　ポイント変更は [PgUp ／ PgDown]、太さは F1/F2 で変更できます", "ｶﾞｲﾄﾞ", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
            ' The type written is the current thickness value, so the thickness keys also choose
            ' the line type.
            wk = Val(Label5.Text)
            i = 1
            If サイクル <> 0 Then
                While data(5, i) <> 0
                    For ii = 1 To サイクル + 1
                        If wk = ii Then
                            ' Column 5 holds the line type. A thickness of 0 written here would
                            ' end every scan loop at this row, since type 0 marks the end of the
                            ' data. An end point (type 2) gets its point in both pairs, as the
                            ' other point rows hold it.
                            If data(5, i - 1 + ii) = 2 Then
                                data(1, i - 1 + ii) = data(3, i - 1 + ii)
                                data(2, i - 1 + ii) = data(4, i - 1 + ii)
                            End If
                            data(5, i - 1 + ii) = 太さ
                        End If
                    Next
                    i = i + サイクル + 1
                End While
            Else
                MessageBox.Show("現在サイクルは設定されていませんので No" & Label5.Text & " のみ変更します", "ガイド", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
                ' Without a cycle only row wk changes, with the same type 2 point copy; the answer
                ' to the box above is ignored.
                If data(5, wk) = 2 Then
                    data(1, wk) = data(3, wk)
                    data(2, wk) = data(4, wk)
                End If
                data(5, wk) = 太さ
            End If
            Refresh()
            描画タイプ = 0
            描画()
        End If
    End Sub
    Private Sub X軸固定ToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles X軸固定ToolStripMenuItem.Click
        Dim seisu As Integer
        If MessageBox.Show("ポイントNo " & Label5.Text & " を基準に左右方向を固定します。(変更は[PgUp ／ PgDown])", "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        Else
            seisu = Val(Label5.Text)
            If サイクル = 0 Then
                MsgBox("サイクルを設定してください。", MsgBoxStyle.Exclamation, "ガイド")
                Exit Sub
            Else
                ' Valid point numbers are 1 to サイクル−1; with サイクル = 5, numbers 1 to 4 are accepted
                ' and X軸固定 runs on the chosen point.
                If seisu > 0 And seisu <= サイクル - 1 Then
                Else
                    MsgBox("ポイントが合いません。 1 ～ " & サイクル - 1 & " の範囲で設定してください", MsgBoxStyle.Exclamation, "ガイド")
                    Exit Sub
                End If
                X軸固定(seisu)
            End If
        End If
    End Sub
    Private Sub Y軸固定ToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles Y軸固定ToolStripMenuItem.Click
        Dim seisu As Integer
        If MessageBox.Show("ポイントNo " & Label5.Text & " を基準に上下方向を固定します。(変更は[PgUp ／ PgDown])", "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        Else
            seisu = Val(Label5.Text)
            If サイクル = 0 Then
                MsgBox("サイクルを設定してください。", MsgBoxStyle.Exclamation, "ガイド")
                Exit Sub
            Else
                ' The same range check as in the X-axis case is applied before Y軸固定 runs.
                If seisu > 0 And seisu <= サイクル - 1 Then
                Else
                    MsgBox("ポイントが合いません。 1 ～ " & サイクル - 1 & " の範囲で設定してください", MsgBoxStyle.Exclamation, "ガイド")
                    Exit Sub
                End If
                Y軸固定(seisu)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Marks every point row with a filled circle in its own colour and a 3-pixel outline in the M2
    ''' colour. Drawing goes straight onto the control through CreateGraphics, so the next repaint
    ''' of PictureBox1 erases it.
    ''' </summary>
    Private Sub 全ポイントToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles 全ポイントToolStripMenuItem.Click
        Dim g As Graphics = PictureBox1.CreateGraphics
        Dim wk As Integer
        Dim TR As Integer
        wk = Val(Label5.Text)
        ' TR is half the thickness, rounded when stored as Integer (to even on .5): 太さ = 5 gives 2
        ' and 7 gives 4, and the circle of diameter 太さ is placed around columns 3 and 4.
        TR = 太さ / 2
        suu = 1
        While data(5, suu) <> 0
            ' Only types below 50 are marked, which leaves out text rows (type 50) and all higher
            ' types.
            If data(5, suu) < 50 Then
                myBrush.Color = Color.FromArgb(data(7, suu), data(8, suu), data(9, suu))
                g.FillPie(myBrush, data(3, suu) - TR, data(4, suu) - TR, 太さ, 太さ, 0, 360)
                myPen.Color = Color.FromArgb(M2赤, M2緑, M2青)
                myPen.Width = 3
                g.DrawArc(myPen, data(3, suu) - TR, data(4, suu) - TR, 太さ, 太さ, 0, 360)
            End If
            suu = suu + 1
        End While
        g.Dispose()
    End Sub
End Class
