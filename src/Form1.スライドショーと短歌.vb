' Loads drawing records and their text into the form's shared record table, merges record streams,
' switches the form between slideshow and tanka display, and plays MIDI notes. Records live in
' data(row, record), where row 5 holds the record type. Types 50 and 90 take their strings from
' 文字, and type 70 closes a frame, which the slideshow handlers use to find the last frame.
' 短歌等ToolStripMenuItem_Click first loads a format file of records and then a text file whose lines
' fill those text records; it leaves the form in slideshow mode, where the 拡張２設定 item jumps to the
' last frame and the 拡張設定 item jumps to the first. 文字入替呼出ToolStripMenuItem_Click refills the same
' text records from another file, and PlayNote and PlayHarmony send raw short messages through
' midiOutShortMsg on hMidi.
Imports System.Runtime.InteropServices    'ＤＬＬ用１      
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    'ＭＩＤＩ用          
    Public 強弱 As String
    ''' <summary>
    ''' 1 while the form is in full-screen mode (no control box, empty title), 0 otherwise;
    ''' Full画面ToolStripMenuItem_Click toggles it.
    ''' </summary>
    Public Full As Integer

    ''' <summary>
    ''' MIDI output handle passed to every midiOutShortMsg call in PlayNote and PlayHarmony.
    ''' </summary>
    Private hMidi As Integer  '　MIDI 用

    ''' <summary>
    ''' Interleaves three record streams, stored from records 10000, 20000 and 30000 onward, into
    ''' records 1 to 9999, frame by frame. Records come from stream 1 until a type-70 or type-0
    ''' record, then from stream 2 until its type 70 or its end. Stream 3 is read next only when
    ''' record 30000 holds a record, and control then returns to stream 1. x, y and z are the read
    ''' positions, w selects the stream being read, and b is the write position.
    ''' </summary>
    Sub ファイル結合()
        Dim b As Integer
        Dim c As Integer
        Dim x As Integer = 10000
        Dim y As Integer = 20000
        Dim z As Integer = 30000
        Dim w As Integer = 1
        ' A non-empty record 1 means the table already holds an earlier result. It is moved to
        ' start at record 30000 (records 1–9999 go to 30000–39998) so that it becomes the third
        ' stream, and the front is zeroed to receive the output.
        If data(5, 1) <> 0 Then   '前回送り分を先頭に移動
            b = 1
            Do While b <= 9999
                For c = 1 To 10
                    data(c, 29999 + b) = data(c, b)
                Next
                b = b + 1
            Loop
            b = 1
            Do While b <= 9999
                For c = 1 To 10
                    data(c, b) = 0
                Next
                b = b + 1
            Loop
        End If
        b = 1
        Do While b <= 9999
            ' Stops when all three read positions point at empty (type 0) records, even if one
            ' stream ended earlier.
            If data(5, x) = 0 And data(5, y) = 0 And data(5, z) = 0 Then
                Exit Do
            End If
            ' The three If blocks run in order within one pass. When a block switches w, the next
            ' block runs in the same pass and writes into the same slot b, so the record just
            ' copied there is replaced, although its stream's read position has already advanced.
            If w = 1 Then
                For c = 1 To 10
                    data(c, b) = data(c, x)
                Next
                If data(5, b) = 70 Then
                    w = 2
                End If
                If data(5, b) = 0 Then
                    w = 2
                End If
                x = x + 1
            End If
            If w = 2 Then
                For c = 1 To 10
                    data(c, b) = data(c, y)
                Next
                If data(5, b) = 70 Then
                    ' Record 30000 is the first record of the third stream; if it is empty there
                    ' is no third stream, and reading goes back to stream 1.
                    If data(5, 30000) <> 0 Then
                        w = 3
                    Else
                        w = 1
                    End If
                End If
                If data(5, b) = 0 Then
                    ' At its end the second stream closes the frame too, so a later frame of the
                    ' first stream is not cut off by a type-0 record.
                    data(5, b) = 70
                    If data(5, 30000) <> 0 Then
                        w = 3
                    Else
                        w = 1
                    End If
                End If
                y = y + 1
            End If
            If w = 3 Then
                For c = 1 To 10
                    data(c, b) = data(c, z)
                Next
                If data(5, b) = 70 Then
                    w = 1
                End If
                If data(5, b) = 0 Then
                    w = 1
                    ' At its end the third stream (a drawing with no marks) closes the frame.
                    data(5, b) = 70
                End If

                z = z + 1
            End If
            b = b + 1
        Loop
        ' Zeroes every record from the first unwritten slot through data_suu; when data_suu
        ' reaches past the source ranges, this also clears the three input streams.
        For b = b To data_suu
            For c = 1 To 10
                data(c, b) = 0
            Next
        Next
    End Sub

    ''' <summary>
    ''' Resets the form to slideshow mode and loads a user-chosen file through ユーザー指定呼び出し. If 拡張設定
    ''' was 1, 鍵盤位置表示停止 ends at 0 rather than 1, which selects the guide about PgUp/PgDn and forced
    ''' exit. With 拡張設定 at 2 the extension state is cleared, but the flag stays 1.
    ''' </summary>
    Private Sub スライドショーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles スライドショーToolStripMenuItem.Click
        ' When 碁盤 is 1, the whole application ends after the message, because End stops the
        ' program.
        If 碁盤 = 1 Then
            MessageBox.Show("このツールはこれで終了します。", "ガイド")
            End
        End If
        PictureBox1.Image = Nothing
        全クリア()
        M1M2リセット()
        背景 = 0
        作業フォルダ = "\スライドショー"
        MIDI拡張設定 = 0
        鍵盤位置表示停止 = 1
        If 拡張設定 = 1 Then
            拡張設定 = 0
            拡張設定クリア()
            鍵盤位置表示停止 = 0

        End If

        If 拡張設定 = 2 Then
            拡張設定 = 0
            拡張設定クリア()
        End If
        描画データ初期化()
        ' Scales the picture box by the ratio of form size to box size, which makes it the size of
        ' the form: for example, an 800-pixel-wide box in a 1000-pixel form becomes 800 × 1.25 =
        ' 1000 wide.
        PictureBox1.Size = New System.Drawing.Size(PictureBox1.Size.Width * (Me.Width / PictureBox1.Width), PictureBox1.Size.Height * (Me.Height / PictureBox1.Height))
        PictureBox1.SizeMode = PictureBoxSizeMode.Normal
        PictureBox1.Image = Nothing
        OpenFileDialog1.FileName = ""
        ユーザー指定呼び出し()
        Me.Refresh()

        If 従来描画 = 1 Then
            If 鍵盤位置表示停止 = 0 Then
                MessageBox.Show("起動後の PgUp/PgDn で音価が変わります。強制終了：Ctrl + Alt + Delete ／ タスクマネージャー", "ガイド")
            Else
                MessageBox.Show("スペース ｷｰ で次に進みます。PgUp/PgDn で音価が変わります。", "ガイド")
            End If
        Else
            MessageBox.Show("スペース ｷｰ  で次に進みます。（ ↓ Or →：次へ、↑： 戻る、←  Or Home：最初へ、End：最後へ）", "ガイド")
        End If

    End Sub

    ''' <summary>
    ''' Replaces the strings of text records (types 90 and 50), in record order, with the lines of a
    ''' chosen Shift-JIS file, or appends each line to the existing string when 拡張設定 is 1. It then
    ''' clears what follows, optionally right-aligns short strings and redraws. The form field i
    ''' carries, from one line to the next, the record to start searching from.
    ''' </summary>
    Private Sub 文字入替呼出ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 文字入替呼出ToolStripMenuItem.Click
        Dim b As String
        Dim stReader As System.IO.StreamReader
        Dim c As Integer
        MessageBox.Show("入れ替えるファイルを選択して下さい。", "ガイド")
        If 拡張設定 = 1 Then
            MessageBox.Show("文字列を結合します。", "ガイド")
        End If
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = stCurrentDir & 作業フォルダ
        OpenFileDialog1.Filter = "描画 Files (*.txt *.mem *.csv)|*.txt;*.mem;*.csv|All Files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ファイル名 = OpenFileDialog1.FileName

            stReader = New System.IO.StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("shift-jis"))
            b = stReader.ReadLine()
            i = 1
            Do Until IsNothing(b)
                ' Each line goes to the first type-90 or type-50 record at or after i; a line for
                ' which no such record is left is read and dropped.
                For c = i To data_suu
                    If data(5, c) = 90 Or data(5, c) = 50 Then
                        If 拡張設定 = 1 Then
                            文字(c) = 文字(c) & b
                        Else
                            文字(c) = b
                        End If
                        i = c + 1
                        Exit For
                    End If
                Next
                b = stReader.ReadLine()
            Loop
            stReader.Close()
            ' i already points one past the last filled slot, so adding 1 leaves that next record
            ' untouched. Everything after it is cleared: only the strings when チェックリスト is 1,
            ' otherwise rows 0–10 together with text and font.
            i = i + 1
            If チェックリスト = 1 Then
                For c = i To data_suu
                    文字(c) = ""
                Next
            Else
                For c = i To data_suu
                    For d As Integer = 0 To 10
                        data(d, c) = 0
                    Next
                    文字(c) = ""
                    フォント(c) = ""
                Next
            End If
        End If

        ' Right-aligns strings shorter than 太さ by prepending full-width spaces up to the column
        ' count in Label5: with Label5 at 18, a 3-character string gets 15 spaces. A string
        ' already at or above that count gets none, because the For loop then runs zero times.
        If Val(Label5.Text) > 0 Then '短歌の字数　
            If MessageBox.Show(太さ & "以下の文字列を右寄せ(" & Label5.Text & "列)にしますか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Information) = _
            Windows.Forms.DialogResult.Yes Then
                For k As Integer = 1 To data_suu
                    i = Len(文字(k))
                    If i < 太さ Then
                        i = Val(Label5.Text) - i
                        For c = 1 To i
                            文字(k) = "　" & 文字(k)
                        Next c
                    End If
                Next k
            End If
        End If
        Application.DoEvents()
        Me.Refresh()
        描画タイプ = 2
        描画()
    End Sub

    ''' <summary>
    ''' Toggles full screen by hiding the control box and title text; the guide names Ctrl+Z as the
    ''' way back.
    ''' </summary>
    Private Sub Full画面ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Full画面ToolStripMenuItem.Click
        If Full = 1 Then
            ControlBox = True
            Me.Text = "ぺいんとコロちゃん"
            Full = 0
        Else
            ControlBox = False
            Me.Text = String.Empty
            Full = 1
            MessageBox.Show("復帰：Ctrl+Z", "ガイド", MessageBoxButtons.OK, MessageBoxIcon.None)
        End If
        Me.Refresh()
        描画()
    End Sub

    ''' <summary>
    ''' Toggles the grid flag 升目 and redraws with drawing type 0.
    ''' </summary>
    Private Sub 升目ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 升目ToolStripMenuItem.Click
        If 升目 = 1 Then
            升目 = 0
        Else
            升目 = 1
        End If
        Me.Refresh()
        描画タイプ = 0
        描画()
    End Sub

    ''' <summary>
    ''' Outside slideshow mode, moves 拡張設定 from 0 to 1 and from 2 to 3, and any other value to 0. It
    ''' recolours this item and, when データ追加 is 1, Label5 to show the new state. In slideshow mode it
    ''' either clears the extension state (while 鍵盤位置表示停止 is 1) or jumps to the first frame by
    ''' setting 開始 to 1 and redrawing with type 2.
    ''' </summary>
    Private Sub 拡張設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 拡張設定ToolStripMenuItem.Click
        If 作業フォルダ = "\スライドショー" And 鍵盤位置表示停止 = 1 Then
            拡張設定クリア()
            MIDI拡張設定 = 0
            鍵盤位置表示停止 = 0
            拡張設定 = 0
            Exit Sub
        End If
        If 作業フォルダ = "\スライドショー" Then
            開始 = 1
            コマ送り = 1
            Me.Refresh()
            描画タイプ = 2
            描画()
            Exit Sub
        End If
        If 拡張設定 = 0 Then
            拡張設定 = 1
            拡張設定ToolStripMenuItem.BackColor = Color.Gold
            ' In check-list mode the step from 0 to 1 resets the colour, refreshes the line info
            ' and returns before Label5 is recoloured.
            If チェックリスト = 1 Then
                赤 = 0
                緑 = 0
                青 = 0
                線情報()
                Exit Sub
            End If
        ElseIf 拡張設定 = 2 Then
            拡張設定 = 3
            ' In check-list mode the chosen colour becomes red for state 3 and magenta on the
            ' return to 0, and the line info is refreshed with it.
            If チェックリスト = 1 Then
                PictureBox5.BackColor = Color.FromArgb(255, 0, 0)   '指定色
                M1赤 = 255
                M1緑 = 0
                M1青 = 0
                線情報()
                MessageBox.Show("文字列を入れ替えます。[線情報]をクリックして文字を入力後、項目をクリックして下さい。", "ガイド")
            End If
            拡張設定ToolStripMenuItem.BackColor = Color.GreenYellow

        Else
            If チェックリスト = 1 Then
                PictureBox5.BackColor = Color.FromArgb(255, 0, 255)   '指定色
                M1赤 = 255
                M1緑 = 0
                M1青 = 255
                線情報()
            End If
            拡張設定 = 0
            拡張設定ToolStripMenuItem.BackColor = Color.White
            拡張２設定ToolStripMenuItem.BackColor = Color.White
        End If
        ' Label5 colours: gold for 0, light sky blue for 1, blue for 2, hot pink for 3, and white
        ' whenever データ追加 is not 1.
        If データ追加 = 1 Then
            If 拡張設定 = 0 Then
                Label5.BackColor = Color.Gold
            End If
            If 拡張設定 = 1 Then
                Label5.BackColor = Color.LightSkyBlue
            End If
            If 拡張設定 = 2 Then
                Label5.BackColor = Color.Blue
            End If
            If 拡張設定 = 3 Then
                Label5.BackColor = Color.HotPink
            End If
        Else
            Label5.BackColor = Color.White
        End If
        If 拡張設定 > 3 Then
            拡張設定クリア()
        End If

    End Sub

    ''' <summary>
    ''' Outside slideshow mode, moves 拡張設定 from 0 to 2 and from 1 to 3, and any other value to 0,
    ''' with the same colouring as 拡張設定ToolStripMenuItem_Click. In slideshow mode it jumps to the
    ''' last frame instead.
    ''' </summary>
    Private Sub 拡張２設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 拡張２設定ToolStripMenuItem.Click
        If 作業フォルダ = "\スライドショー" Then
            開始 = suu - 1
            For b As Integer = 1 To data_suu
                If data(5, b) = 70 Then
                    開始 = b
                End If
            Next
            コマ送り = 1
            Me.Refresh()
            描画タイプ = 2
            描画()
            Exit Sub
        End If
        If 拡張設定 = 0 Then
            拡張設定 = 2
            拡張２設定ToolStripMenuItem.BackColor = Color.Gold
        ElseIf 拡張設定 = 1 Then
            拡張設定 = 3
            拡張２設定ToolStripMenuItem.BackColor = Color.GreenYellow
            ' As in the other handler, check-list mode sets red for state 3 and asks for the
            ' replacement text.
            If チェックリスト = 1 Then
                PictureBox5.BackColor = Color.FromArgb(255, 0, 0)   '指定色
                M1赤 = 255
                M1緑 = 0
                M1青 = 0
                線情報()
                MessageBox.Show("文字列を入れ替えます。[線情報]をクリックして文字を入力後、項目をクリックして下さい。", "ガイド")

            End If
        ElseIf 拡張設定 = 1 Then
            拡張設定 = 3
            拡張２設定ToolStripMenuItem.BackColor = Color.GreenYellow
        Else
            If チェックリスト = 1 Then
                PictureBox5.BackColor = Color.FromArgb(255, 0, 255)   '指定色
                M1赤 = 255
                M1緑 = 0
                M1青 = 255
                線情報()
            End If
            拡張設定 = 0
            拡張設定ToolStripMenuItem.BackColor = Color.White
            拡張２設定ToolStripMenuItem.BackColor = Color.White
        End If
        If データ追加 = 1 Then
            If 拡張設定 = 0 Then
                Label5.BackColor = Color.Gold
            End If
            If 拡張設定 = 1 Then
                Label5.BackColor = Color.LightSkyBlue
            End If
            If 拡張設定 = 2 Then
                Label5.BackColor = Color.Blue
            End If
            If 拡張設定 = 3 Then
                Label5.BackColor = Color.HotPink
            End If
        Else
            Label5.BackColor = Color.White
        End If
        If 拡張設定 > 3 Then
            拡張設定クリア()
        End If

    End Sub


    ''' <summary>
    ''' Builds a tanka or similar page in two file steps. A format file fills the records, and its
    ''' header line gives the rotation angle and an optional cycle. A backing image is chosen from
    ''' the format's name, and the lines of a text file are then placed into the text records, split
    ''' across several records when too long. It leaves the form in slideshow mode with the two
    ''' extension items relabelled for the first and last frame, and resets 太さ to 10 at the end.
    ''' </summary>
    Private Sub 短歌等ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 短歌等ToolStripMenuItem.Click
        Dim b As Integer
        Dim d As String
        Dim stReader As System.IO.StreamReader
        Dim stBuffer() As String
        Dim j As Integer
        Dim Image1 As Image
        Dim 伏字種類 As String
        Dim word_suu As Integer
        Dim count As Integer
        Dim count2 As Integer
        Dim c As Integer
        PictureBox1.Image = Nothing
        全クリア()
        M1M2リセット()
        作業フォルダ = "\短歌等\フォーマット"
        TextBox1.Text = ""
        背景 = 0
        描画データ初期化()
        If ライセンス = 0 Then
        End If
        OpenFileDialog1.InitialDirectory = stCurrentDir & 作業フォルダ
        OpenFileDialog1.Filter = "描画 Files (*.txt *.mem *.csv)|*.txt;*.mem;*.csv|All Files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ファイル名 = OpenFileDialog1.FileName
            上書ファイル名 = ファイル名
            stReader = New System.IO.StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("shift-jis"))
            d = stReader.ReadLine()
            ' Header line: field 0, when not empty, sets 回転角.
            stBuffer = Split(d, ",")
            If stBuffer(0) <> "" Then
                回転角 = stBuffer(0)
            End If
            ' b counts the header's fields as commas plus one, and サイクル is read only when there
            ' are exactly two: "30,4" gives 回転角 30 and サイクル 4. The loop reuses the form field i.
            b = 1
            For i = 1 To Len(d)
                If Mid(d, i, 1) = "," Then
                    b = b + 1
                End If
            Next
            If b = 2 Then
                サイクル = Val(stBuffer(1))
            End If
            線情報()
            d = stReader.ReadLine()
            i = 1
            Do Until IsNothing(d)
                ' The line's own first field is tested, so an empty first header field loads the
                ' lines too. i still advances for skipped lines, so record numbers follow file
                ' lines.
                If Val(d) <> 0 AndAlso d.Split(",")(0) <> "" Then
                    ' Fields 1–9 go to rows 1–9; field 0 is only tested, not stored.
                    stBuffer = d.Split(",")
                    data(1, i) = Val(stBuffer(1))
                    data(2, i) = Val(stBuffer(2))
                    data(3, i) = Val(stBuffer(3))
                    data(4, i) = Val(stBuffer(4))
                    data(5, i) = Val(stBuffer(5))
                    data(6, i) = Val(stBuffer(6))
                    data(7, i) = Val(stBuffer(7))
                    data(8, i) = Val(stBuffer(8))
                    data(9, i) = Val(stBuffer(9))
                    ' These types keep only their first two coordinates, so rows 3 and 4 are
                    ' forced to 0.
                    If data(5, i) = 60 Or data(5, i) = 61 Or data(5, i) = 70 Or data(5, i) = 90 Or data(5, i) = 91 Or data(5, i) = 96 Then
                        data(3, i) = 0
                        data(4, i) = 0
                    End If
                    ' Rows 7–9 are capped at 255; values below 0 are kept.
                    If data(7, i) > 255 Then
                        data(7, i) = 255
                    End If
                    If data(8, i) > 255 Then
                        data(8, i) = 255
                    End If
                    If data(9, i) > 255 Then
                        data(9, i) = 255
                    End If
                    ' Field 10 is the string for text records (type 50 or 90 and above, or any
                    ' record when 碁盤 is 1) and the font for a record that follows a type-50
                    ' record. Otherwise it is a number for row 10, scaled by XZ比率 when that is
                    ' set: 100 with XZ比率 0.5 becomes 50.
                    If 碁盤 = 1 Or data(5, i) = 50 Or data(5, i) >= 90 Then
                        文字(i) = stBuffer(10)
                    ElseIf data(5, i - 1) = 50 Or data(5, i) >= 90 Then
                        フォント(i) = stBuffer(10)
                    Else
                        If XZ比率 <> 0 Then
                            data(10, i) = Val(stBuffer(10)) * XZ比率
                        Else
                            data(10, i) = Val(stBuffer(10))
                        End If
                    End If
                End If
                d = stReader.ReadLine()
                i = i + 1
            Loop
            stReader.Close()
            j = i - 1
            ' Repeats the loaded block of i-1 records after itself until past record 59950. For
            ' example, 12 records fill 13–24, then 25–36, and so on. Rows 1–9 are copied but row
            ' 10 is not. Text is copied for type-50 slots and the font for every other slot. A file
            ' with no lines after the header leaves nothing to repeat.
            Do While j > 0 And j <= 59950
                For count = 1 To i - 1
                    For c = 1 To 9
                        data(c, j + count) = data(c, count)
                    Next
                    If data(5, j + count) = 50 Then
                        文字(j + count) = 文字(count)
                    Else
                        フォント(j + count) = フォント(count)
                    End If
                Next
                j = j + i - 1
            Loop

            If XZ比率 <> 0 Then
                MsgBox("Ｚ座標を修正しました。", MsgBoxStyle.Exclamation, "ガイド")
            End If
        End If

        PictureBox1.Size = New System.Drawing.Size(PictureBox1.Size.Width * (Me.Width / PictureBox1.Width), PictureBox1.Size.Height * (Me.Height / PictureBox1.Height))
        PictureBox1.SizeMode = PictureBoxSizeMode.Normal

        ' b becomes the wrap flag for the text step. It stays 0 for the two built-in formats,
        ' which get a backing image, and is 1 for any other format, which also raises 太さ from 10
        ' to 30. Paths are compared with / in place of \ so both separator forms match.
        b = 0
        If Replace(ファイル名, "\", "/") = Replace(stCurrentDir & "\短歌等\フォーマット\５７５７７フォーマット.txt", "\", "/") Then
            画像ファイル名 = stCurrentDir & "\短歌等\台紙\台紙2段.jpg"
        ElseIf Replace(ファイル名, "\", "/") = Replace(stCurrentDir & "\短歌等\フォーマット\５７５フォーマット.txt", "\", "/") Then
            画像ファイル名 = stCurrentDir & "\短歌等\台紙\台紙3段.jpg"
            Label5.Text = 18
        Else
            画像ファイル名 = ""
            If 太さ = 10 Then
                太さ = 30
            End If
            b = 1
        End If


        If 画像ファイル名 <> "" Then
            ' Separators are converted to the platform's own before the image is loaded.
            Image1 = Image.FromFile(画像ファイル名.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
            PictureBox1.Image = Image1
            x_max = PictureBox1.Width - Me.Width
            y_max = PictureBox1.Height - Me.Height
        End If

        作業フォルダ = "\短歌等"
        If 拡張設定 = 1 Then
            MessageBox.Show("文字列を結合します。", "ガイド")
        End If
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = stCurrentDir & 作業フォルダ
        OpenFileDialog1.Filter = "描画 Files (*.txt *.mem *.csv)|*.txt;*.mem;*.csv|All Files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        ' Second step: each line of the chosen text file goes to the next type-90 or type-50
        ' record at or after i, as in 文字入替呼出ToolStripMenuItem_Click. An empty line becomes a
        ' full-width space unless 拡張設定 is 2.
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ファイル名 = OpenFileDialog1.FileName
            stReader = New System.IO.StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("shift-jis"))
            d = stReader.ReadLine()
            i = 1
            Do Until IsNothing(d)
                For j = i To data_suu
                    If data(5, j) = 90 Or data(5, j) = 50 Then
                        If d = "" AndAlso 拡張設定 <> 2 Then
                            d = "　"
                        End If

                        If 拡張設定 = 1 Then
                            文字(j) = 文字(j) & d

                        Else
                            word_suu = Len(d)   '字数
                            ' Long lines are split only for non-built-in formats (b = 1). count2
                            ' is the number of 太さ-character pieces, rounded up: 70 characters with
                            ' 太さ 30 give 2.33, so 3.
                            If word_suu > 太さ And b = 1 Then
                                count = 1
                                If word_suu / 太さ - Int(word_suu / 太さ) = 0 Then
                                    count2 = Int(word_suu / 太さ)
                                Else
                                    count2 = Int(word_suu / 太さ) + 1
                                End If

                                ' i is reused as the loop counter here and is reset from j once
                                ' the line is placed. The first piece goes to slot j, and each
                                ' pass writes piece count+1 to the next slot, stepping j by 2 and
                                ' by one more past a type-70 record. The pass after the last piece
                                ' reads an empty piece, which steps j back to the last filled slot
                                ' and ends the loop: 70 characters with 太さ 30 fill three slots
                                ' (1–30, 31–60, 61–70) and stop on the fourth pass.
                                For i = 1 To count2
                                    If count = 1 Then
                                        文字(j) = Mid(d, count, 太さ)   'Cut(文字列, startind, length)
                                        文字(j) = Mid(文字(j), 1, 太さ)
                                        j = j + 2
                                    End If
                                    If d <> "" Then
                                        If data(5, j) = 70 And count = 1 Then
                                            j = j + 1
                                        End If
                                        文字(j) = Mid(d, 太さ * count + 1, 太さ * (count + 1) + 1)
                                        文字(j) = Mid(文字(j), 1, 太さ)
                                        伏字種類 = Mid(文字(j), 1, 1)
                                        If data(5, j) = 70 Then
                                            j = j + 1
                                        End If
                                        ' A piece that begins with 。, 、 or ） loses that mark to
                                        ' the end of the slot two records back, so a continuation
                                        ' never starts with it.
                                        If 伏字種類 = "。" Then
                                            文字(j) = Mid(文字(j), 2, 太さ)
                                            文字(j - 2) = 文字(j - 2) & "。"

                                        End If
                                        If 伏字種類 = "、" Then
                                            文字(j) = Mid(文字(j), 2, 太さ)
                                            文字(j - 2) = 文字(j - 2) & "、"
                                        End If
                                        If 伏字種類 = "）" Then
                                            文字(j) = Mid(文字(j), 2, 太さ)
                                            文字(j - 2) = 文字(j - 2) & "）"

                                        End If
                                        ' A piece that is only a closing mark is appended to the
                                        ' slot two records back instead, and splitting ends there.
                                        If 文字(j) = "。" Then
                                            j = j - 2
                                            文字(j) = 文字(j) & "。"
                                            Exit For
                                        End If
                                        If 文字(j) = "）" Then
                                            j = j - 2
                                            文字(j) = 文字(j) & "）"
                                            Exit For
                                        End If
                                        If 文字(j) = ")" Then
                                            j = j - 2
                                            文字(j) = 文字(j) & ")"
                                            Exit For
                                        End If
                                        If 文字(j) = "!" Then
                                            j = j - 2
                                            文字(j) = 文字(j) & "!"
                                            Exit For
                                        End If
                                        If 文字(j) = "！" Then
                                            j = j - 2
                                            文字(j) = 文字(j) & "！"
                                            Exit For
                                        End If
                                        If 文字(j) = "]" Then
                                            j = j - 2
                                            文字(j) = 文字(j) & "]"
                                            Exit For
                                        End If
                                        If 文字(j) = "" Then
                                            j = j - 2
                                            Exit For
                                        End If
                                        ' Look-ahead: a type-70 record two slots on pushes the
                                        ' next piece one record further, to j + 3.
                                        If data(5, j + 2) = 70 Then '改行 
                                            j = j + 1
                                        End If
                                        j = j + 2
                                    End If
                                    count = count + 1
                                Next
                            Else
                                ' Reached only with 拡張設定 2, since other modes have already turned
                                ' an empty line into a space. The slot gets a space, and j - 2
                                ' makes the next search start at j - 1, so the next line lands in
                                ' this same slot unless record j - 1 is itself a text record.
                                If d = "" Then
                                    文字(j) = "　"
                                    j = j - 2 '飛ばす
                                Else
                                    文字(j) = d
                                End If
                            End If

                        End If
                        ' The search for the next line resumes just after the last slot used.
                        i = j + 1
                        Exit For
                    End If
                Next
                d = stReader.ReadLine()
            Loop
            stReader.Close()
            ' Same tail clearing as in 文字入替呼出ToolStripMenuItem_Click: from one record past the
            ' next free slot onward.
            i = i + 1
            If チェックリスト = 1 Then
                For j = i To data_suu
                    文字(j) = ""
                Next
            Else
                For j = i To data_suu
                    For c = 0 To 10
                        data(c, j) = 0
                    Next
                    文字(j) = ""
                    フォント(j) = ""
                Next
            End If
        End If
        ' Right-aligns short strings without asking, using the same padding rule as the replace
        ' handler; 太さ may be 30 here for other formats.
        If Val(Label5.Text) > 0 Then '短歌の字数　
            For j = 1 To data_suu
                i = Len(文字(j))
                If i < 太さ Then
                    i = Val(Label5.Text) - i
                    For count = 1 To i
                        文字(j) = "　" & 文字(j)
                    Next count
                End If
            Next j
        End If
        作業フォルダ = "\スライドショー"
        拡張設定ToolStripMenuItem.Text = "スライドショー最初へ"
        拡張２設定ToolStripMenuItem.Text = "スライドショー最後へ"
        MessageBox.Show("マウス左 Or ↓で次に進み、マウス右 Or ↑ で戻り、Homeで最初・Endで最後に移動", "ガイド")
        太さ = 10 'デフォルト

    End Sub

    ''' <summary>
    ''' Plays one note on hMidi and blocks the calling thread for duration milliseconds. It sends a
    ''' program change (楽器コード1, or else 448 = &amp;H1C0, status C0 with data byte 1), then a note-on
    ''' with the note number shifted into the second byte, then a note-off for the same note. For
    ''' note 60 (&amp;H3C) at the default velocity, the note-on is &amp;H603C90.
    ''' </summary>
    Private Sub PlayNote(ByVal note As UInteger, ByVal duration As Integer) 'ＭＩＤＩ用
        Dim m As Integer
        If 楽器コード1 <> "" Then
            m = 楽器コード1
        Else
            m = 448    'ＭＩＤＩ用
        End If
        midiOutShortMsg(hMidi, m)
        If Val("&H" & 強弱) = 0 Then
            m = 6291600         'ＭＩＤＩ用
        Else
            ' 強弱 is a hex velocity placed in bits 16–23, so "7F" gives &H7F0090, a note-on. The
            ' default 6291600 is &H600090, for a 強弱 unset or 0.
            m = "&H" & 強弱 & "0090" 'ＭＩＤＩ用
        End If
        m = m + (CUInt(note) << 8)
        midiOutShortMsg(hMidi, m)
        System.Threading.Thread.Sleep(duration)
        m = 128 'ＭＩＤＩ用
        m = m + (CUInt(note) << 8)
        midiOutShortMsg(hMidi, m)
    End Sub
    ''' <summary>
    ''' Sounds a chord: each note gets a program change and a note-on before one shared wait, then a
    ''' note-off each, in array order. An empty array sends nothing and only waits.
    ''' </summary>
    Private Sub PlayHarmony(ByVal notes As UInteger(), ByVal duration As Integer) 'ＭＩＤＩ用
        Dim m As UInteger = 0
        Dim i As Integer
        ' All notes start before the single wait and stop after it, so they sound together. Note 0
        ' takes 楽器コード1, and later notes take 楽器コード2 when it is set, else 楽器コード1. With
        ' no instrument set, each note takes the default program change 448, as in PlayNote.
        For i = 0 To notes.Length - 1
            If 楽器コード1 <> "" Then
                If i = 0 Then
                    m = 楽器コード1
                Else
                    If 楽器コード2 <> "" Then
                        m = 楽器コード2
                    Else
                        m = 楽器コード1
                    End If

                End If
            Else
                m = 448    'ＭＩＤＩ用
            End If
            midiOutShortMsg(hMidi, m)      'ＭＩＤＩ用
            If Val("&H" & 強弱) = 0 Then
                m = 6291600         'ＭＩＤＩ用
            Else
                m = "&H" & 強弱 & "0090" 'ＭＩＤＩ用
            End If
            m = m + (notes(i) << 8)
            midiOutShortMsg(hMidi, m)      'ＭＩＤＩ用
        Next
        ' Thread.Sleep rejects negative values other than -1 and treats -1 as an endless wait, so
        ' negative lengths become 0.
        If duration < 0 Then duration = 0
        System.Threading.Thread.Sleep(duration)
        For i = 0 To notes.Length - 1
            m = 128 'ＭＩＤＩ用
            ' Note-off status &H80 with velocity 0 and the note in the second byte: note 64 gives
            ' &H4080.
            m = m + (notes(i) << 8)
            midiOutShortMsg(hMidi, m)      'ＭＩＤＩ用
        Next
    End Sub
End Class
