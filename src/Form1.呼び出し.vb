' Loads comma-separated drawing files, read as Shift-JIS, into the form's shared data table and
' usually redraws afterwards. Every loader takes the header line's first field as 回転角 and calls
' 線情報. Apart from 楽器呼び出し, each loader turns a data line whose leading number is nonzero into one
' row: fields 1 to 9 fill columns 1 to 9, and field 10 goes to 文字, フォント or data column 10
' depending on the row type in column 5. 初回呼び出し fills from row 1, while the other table loaders
' append from the first row whose type is 0. The flags below, together with 作業フォルダ, 拡張設定 and
' データ追加, steer how rows are adjusted and which drawing routine runs.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by 楽器呼び出し from field 10 of each nonzero data line in turn, so after a load it holds the
    ''' last such value.
    ''' </summary>
    Public 楽器名 As String

    ''' <summary>
    ''' Set to 1 when an empty line is met where a loader checks for one; while it is set, column 6
    ''' is doubled after its clamp, and the loader resets it to 0 when done.
    ''' </summary>
    Public 書太郎 As Integer
    ''' <summary>
    ''' When 1, ユーザー指定呼び出し and 楽器呼び出し follow a slot of type 100 with a synthesized all-zero type-70
    ''' line instead of reading the next file line at that step.
    ''' </summary>
    Public 鍵盤位置表示停止 As Integer
    ''' <summary>
    ''' When nonzero, scales numeric field 10 in four loaders, e.g. 0.5 turns 40 into 20; each of
    ''' those loaders reports the change and sets this back to 0, so it lasts for one load.
    ''' </summary>
    Public XZ比率 As Single

    Private Sub 初回呼び出しToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 初回呼び出しToolStripMenuItem.Click
        ' With 碁盤 = 1 the method only shows a guide and returns, before anything is cleared.
        If 碁盤 = 1 Then
            MessageBox.Show("[継続呼出] から呼び出して下さい。", "ガイド")
            Exit Sub
        End If

        ' At 8 or above no file is opened: 太さ and the spinner are set to 48, 線情報 runs, and the
        ' method returns.
        If MIDI拡張設定 >= 8 Then
            太さ = 48
            NumericUpDown1.Value = 48
            線情報()
            Exit Sub
        End If
        ' Clearing happens before the dialog, so cancelling it still leaves emptied data.
        TextBox1.Text = ""
        全クリア()

        If ライセンス = 0 Then

        End If


        OpenFileDialog1.InitialDirectory = stCurrentDir & 作業フォルダ


        OpenFileDialog1.Filter = "描画 Files (*.txt *.mem *.csv)|*.txt;*.mem;*.csv|All Files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1

        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            ファイル名 = OpenFileDialog1.FileName
            上書ファイル名 = ファイル名

            ' Using disposes the reader at End Using even if parsing throws, e.g. on a stored line
            ' with fewer than eleven fields, since str(10) is read for every stored row.
            Using target As System.IO.StreamReader = New System.IO.StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("shift-jis"))

            If 拡張設定 = 1 Then
                MsgBox("描画後クリアを削除して呼び出します。", MsgBoxStyle.Exclamation, "ガイド")
            End If

            Dim strdata As String = target.ReadLine()
            ' An empty header becomes "0", so 回転角 is set to "0" and every row later gets column 6
            ' doubled.
            If strdata = "" Then
                書太郎 = 1
                strdata = "0"
            End If
            Dim str() As String
            str = strdata.Split(",")

            Dim shift As Integer
            If str(0) <> "" Then
                回転角 = str(0)
            End If

            ' shift is commas plus one; a header such as "30,5" gives 2, the only count that sets
            ' サイクル (to 5).
            shift = 1
            For ii As Integer = 1 To Len(strdata)
                If Mid(strdata, ii, 1) = "," Then
                    shift = shift + 1
                End If
            Next

            If shift = 2 Then
                サイクル = Val(str(1))
            End If

            線情報()
            strdata = target.ReadLine()
            i = 1
            ' Val stops at the first comma, so a line starting with 99999 ends the load, as does
            ' end of file when ReadLine returns Nothing.
            Do While IsNothing(strdata) = False And Val(strdata) <> 99999

                ' A line whose leading number is 0 or not numeric stores nothing, yet i normally
                ' still advances, leaving that slot as it was.
                If Val(strdata) <> 0 Then
                    ' The line's own fields are tested, so an empty first header field skips no
                    ' row.
                    str = strdata.Split(",")
                    If str(0) <> "" Then

                        ' Field 0 only acts as the nonzero marker and is not stored.
                        data(1, i) = CSng(Val(str(1)))
                        data(2, i) = CSng(Val(str(2)))
                        data(3, i) = CSng(Val(str(3)))
                        data(4, i) = CSng(Val(str(4)))
                        data(5, i) = CSng(Val(str(5)))
                        data(6, i) = CSng(Val(str(6)))
                        'Ｚ座標の修正
                        If data(6, i) < 1 Then
                            data(6, i) = 1
                        End If


                        ' Doubling follows the clamp, so 0.5 first becomes 1 and then 2.
                        If 書太郎 = 1 Then
                            data(6, i) = data(6, i) * 2

                        End If

                        data(7, i) = CSng(Val(str(7)))
                        data(8, i) = CSng(Val(str(8)))
                        data(9, i) = CSng(Val(str(9)))
                        ' For row types 60, 61, 70, 90, 91 and 96, columns 3 and 4 are forced to 0
                        ' whatever the file holds.
                        If data(5, i) = 60 Or data(5, i) = 61 Or data(5, i) = 70 Or data(5, i) = 90 Or data(5, i) = 91 Or data(5, i) = 96 Then
                            data(3, i) = 0
                            data(4, i) = 0

                        End If

                        If data(5, i) = 100 Then
                            MIDI拡張設定 = 4
                        End If

                        ' Columns 7 to 9 are capped at 255 only from above; negative values pass
                        ' through.
                        If data(7, i) > 255 Then
                            data(7, i) = 255
                        End If
                        If data(8, i) > 255 Then
                            data(8, i) = 255
                        End If
                        If data(9, i) > 255 Then
                            data(9, i) = 255
                        End If

                        ' Field 10 stays text in 文字 for board layouts and for types 50 and 90 or
                        ' more; a row right after a type-50 row keeps it in フォント; any other row
                        ' parses it into column 10.
                        If 碁盤 = 1 Or data(5, i) = 50 Or data(5, i) >= 90 Or data(5, i) = 100 Then
                            文字(i) = str(10)

                        ElseIf data(5, i - 1) = 50 Or data(5, i) >= 90 Then
                            フォント(i) = str(10)
                        Else
                            If XZ比率 <> 0 Then
                                data(10, i) = CSng(Val(str(10)) * XZ比率)
                            Else
                                data(10, i) = CSng(Val(str(10)))
                            End If

                        End If

                    End If
                End If
                ' With 拡張設定 = 2, a synthesized zero line of type 70 is processed after each
                ' type-100 row, and the real next line is read on the pass after that, so one row
                ' is inserted per type-100 row.
                If 拡張設定 = 2 And data(5, i) = 100 Then
                    strdata = "1,0,0,0,0,70,0,0,0,0,0"
                Else
                    strdata = target.ReadLine()
                End If

                ' With 拡張設定 = 1, a type-70 row does not advance i, so the next stored row
                ' overwrites it; this drops the rows the warning mentioned.
                If 拡張設定 = 1 And data(5, i) = 70 Then
                Else
                    i = i + 1
                End If
            Loop

            ' A type-70 row that is still in the last slot had no later row to overwrite it, so
            ' its type is cleared to 0 here.
            If 拡張設定 = 1 Then
                If data(5, i) = 70 Then
                    data(5, i) = 0
                End If
                拡張設定クリア()
            End If
            If データ追加 = 1 Then
                ' i is one past the last slot reached, so i - 1 counts the slots advanced from row
                ' 1.
                Label5.Text = i - 1
                データ追加 = 0
                直前のデータを追加ToolStripMenuItem.BackColor = Color.White
                Label5.BackColor = Color.White
            End If
            End Using
            書太郎 = 0
            'Ｚ座標の表示2 
            If XZ比率 <> 0 Then

                MsgBox("Ｚ座標を修正しました。", MsgBoxStyle.Exclamation, "ガイド")
                XZ比率 = 0
            End If


            ' ユーザー指定呼び出し sets 従来描画 to 1 when it meets a type-100 row.
            If 従来描画 = 1 Then
                描画()
            Else
                paint描画()
            End If
        End If
        拡張設定クリア()

        ' This also runs when the dialog was cancelled; it turns 拡張設定 back on after the clear
        ' above if the first row has type below 63 and a positive column 10.
        If data(5, 1) < 63 And data(10, 1) > 0 Then
            作業フォルダ = "\３Ｄ図形"
            拡張設定 = 1
            拡張設定ToolStripMenuItem.BackColor = Color.Gold
        End If

    End Sub
    ''' <summary>
    ''' Appends a chosen file after the existing rows without clearing them, and closes the reader
    ''' itself after the loop instead of using a Using block.
    ''' </summary>
    Public Sub 呼び出し()
        OpenFileDialog1.InitialDirectory = stCurrentDir & 作業フォルダ


        OpenFileDialog1.Filter = "描画 Files (*.txt *.mem  *.csv)|*.txt;*.mem;*.csv|All Files (*.*)|*.*"


        OpenFileDialog1.FilterIndex = 1


        OpenFileDialog1.FileName = ""


        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            ファイル名 = OpenFileDialog1.FileName
            上書ファイル名 = ファイル名

            Dim target As System.IO.StreamReader = New System.IO.StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("shift-jis"))



            Dim strdata As String = target.ReadLine()
            Dim str() As String = Split(strdata, ",")

            Dim shift As Integer
            If str(0) <> "" Then
                回転角 = str(0)
            End If

            shift = 1
            For ii As Integer = 1 To Len(strdata)
                If Mid(strdata, ii, 1) = "," Then
                    shift = shift + 1
                End If
            Next

            線情報()

            strdata = target.ReadLine()
            ' Here the empty check is on the first data line, not the header, so an empty header
            ' gives one empty field and leaves 回転角 as it was.
            If strdata = "" Then
                書太郎 = 1
                ' The substituted "0" has leading value 0, so nothing is stored for it, but i
                ' still advances, which leaves slot 開始 untouched.
                strdata = "0"
            End If

            i = 1

            ' The first row whose type column is 0 marks the end of the loaded data; new rows
            ' start there, 開始 records it, and the scan needs such a row to exist.
            Do While data(5, i) <> 0
                i = i + 1
            Loop

            開始 = i
            ' The stop rules match 初回呼び出し, but here i advances on every line, skipped ones
            ' included.
            Do While IsNothing(strdata) = False And Val(strdata) <> 99999
                If Val(strdata) <> 0 Then
                    str = strdata.Split(",")
                    If str(0) <> "" Then


                        data(1, i) = CSng(Val(str(1)))
                        data(2, i) = CSng(Val(str(2)))
                        data(3, i) = CSng(Val(str(3)))
                        data(4, i) = CSng(Val(str(4)))
                        data(5, i) = CSng(Val(str(5)))
                        data(6, i) = CSng(Val(str(6)))

                        'Ｚ座標の修正
                        If data(6, i) < 1 Then
                            data(6, i) = 1
                        End If
                        If 書太郎 = 1 Then
                            data(6, i) = data(6, i) * 2

                        End If

                        data(7, i) = CSng(Val(str(7)))
                        data(8, i) = CSng(Val(str(8)))
                        data(9, i) = CSng(Val(str(9)))
                        If data(5, i) = 60 Or data(5, i) = 61 Or data(5, i) = 70 Or data(5, i) = 90 Or data(5, i) = 91 Or data(5, i) = 96 Then
                            data(3, i) = 0
                            data(4, i) = 0

                        End If
                        ' Types 90, 100, 101 and 102 switch 作業フォルダ to the MIDI folder, which later
                        ' selects ポイント描画 instead of 描画.
                        If data(5, i) = 100 Or data(5, i) = 90 Or data(5, i) = 101 Or data(5, i) = 102 Then
                            作業フォルダ = "\MIDI関係"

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

                        If 碁盤 = 1 Or data(5, i) = 50 Or data(5, i) >= 90 Or data(5, i) = 100 Then
                            文字(i) = str(10)

                        ElseIf data(5, i - 1) = 50 Or data(5, i) >= 90 Then
                            フォント(i) = str(10)
                        Else
                            If XZ比率 <> 0 Then
                                data(10, i) = CSng(Val(str(10)) * XZ比率)
                            Else
                                data(10, i) = CSng(Val(str(10)))
                            End If

                        End If

                    End If
                End If



                strdata = target.ReadLine()

                i = i + 1
            Loop
            target.Close()
            書太郎 = 0
            If データ追加 = 1 Then
                If 拡張設定 = 1 Then
                    ' The count includes skipped lines and is shown only when 拡張設定 = 1; e.g. 開始 =
                    ' 5 and three lines read leave i = 8, so it shows 3.
                    Label5.Text = i - 開始
                End If
                データ追加 = 0
                直前のデータを追加ToolStripMenuItem.BackColor = Color.White
                Label5.BackColor = Color.White


            Else
                Label5.Text = 0
            End If

            'Ｚ座標の表示1
            If XZ比率 <> 0 Then

                MsgBox("Ｚ座標を修正しました。", MsgBoxStyle.Exclamation, "ガイド")
                XZ比率 = 0
            End If

            If 作業フォルダ = "\MIDI関係" Then
                Call ポイント描画()
            Else
                描画タイプ = 0
                描画()
            End If


        End If
        ' The same first-row 3D check as in 初回呼び出し, also reached on cancel.
        If data(5, 1) < 63 And data(10, 1) > 0 Then
            作業フォルダ = "\３Ｄ図形"
            拡張設定 = 1
            拡張設定ToolStripMenuItem.BackColor = Color.Gold
        End If

    End Sub
    ''' <summary>
    ''' Starts in the base directory and leaves FileName as it was, so the dialog offers the last
    ''' chosen name.
    ''' </summary>
    Public Sub ユーザー指定呼び出し()
        OpenFileDialog1.InitialDirectory = stCurrentDir

        OpenFileDialog1.Filter = "描画 Files (*.txt *.mem *.csv)|*.txt;*.mem;*.csv|All Files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            ファイル名 = OpenFileDialog1.FileName
            上書ファイル名 = ファイル名

            Dim target As System.IO.StreamReader = New System.IO.StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("shift-jis"))


            Dim strdata As String = target.ReadLine()

            Dim str() As String = Split(strdata, ",")

            Dim shift As Integer
            If str(0) <> "" Then
                回転角 = str(0)
            End If

            shift = 1
            For ii As Integer = 1 To Len(strdata)
                If Mid(strdata, ii, 1) = "," Then
                    shift = shift + 1
                End If
            Next

            線情報()
            strdata = target.ReadLine()

            i = 1
            Do While data(5, i) <> 0
                i = i + 1
            Loop


            開始 = i
            ' There is no 99999 terminator here, so every line up to end of file is read, and
            ' column 6 is neither clamped nor doubled.
            Do While IsNothing(strdata) = False

                If Val(strdata) <> 0 Then
                    str = strdata.Split(",")
                    If str(0) <> "" Then

                        data(1, i) = CSng(Val(str(1)))
                        data(2, i) = CSng(Val(str(2)))
                        data(3, i) = CSng(Val(str(3)))
                        data(4, i) = CSng(Val(str(4)))
                        data(5, i) = CSng(Val(str(5)))
                        data(6, i) = CSng(Val(str(6)))

                        data(7, i) = CSng(Val(str(7)))
                        data(8, i) = CSng(Val(str(8)))
                        data(9, i) = CSng(Val(str(9)))
                        If data(5, i) = 60 Or data(5, i) = 61 Or data(5, i) = 70 Or data(5, i) = 90 Or data(5, i) = 91 Or data(5, i) = 96 Then
                            data(3, i) = 0
                            data(4, i) = 0

                        End If
                        ' This makes 初回呼び出し use 描画 rather than paint描画.
                        If data(5, i) = 100 Then
                            従来描画 = 1

                        End If
                        If data(5, i) >= 90 AndAlso data(5, i) <> 96 Then
                            作業フォルダ = "画像＆ＭＩＤＩ有り"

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

                        If 碁盤 = 1 Or data(5, i) = 50 Or data(5, i) >= 90 Then
                            文字(i) = str(10)

                        ElseIf data(5, i - 1) = 50 Or data(5, i) >= 90 Then
                            フォント(i) = str(10)
                        Else

                            If XZ比率 <> 0 Then
                                data(10, i) = CSng(Val(str(10)) * XZ比率)
                            Else
                                data(10, i) = CSng(Val(str(10)))
                            End If

                        End If


                    End If
                End If

                ' This works like 拡張設定 = 2 in 初回呼び出し, with a type-70 line following each type-100
                ' row.
                If 鍵盤位置表示停止 = 1 And data(5, i) = 100 Then
                    strdata = "1,0,0,0,0,70,0,0,0,0,0"
                Else
                    strdata = target.ReadLine()
                End If


                i = i + 1
            Loop

            target.Close()
            ' Any type of 90 or above other than 96 sets this folder; End then terminates the
            ' application at once, with no drawing and no form closing events.
            If 作業フォルダ = "画像＆ＭＩＤＩ有り" Then
                End
            End If

            'Ｚ座標の表示1
            If XZ比率 <> 0 Then

                MsgBox("Ｚ座標を修正しました。", MsgBoxStyle.Exclamation, "ガイド")
                XZ比率 = 0
            End If

            描画タイプ = 0
            ' In slide-show mode the load skips drawing.
            If 作業フォルダ <> "\スライドショー" Then
                描画()
            End If

        End If


    End Sub

    ''' <summary>
    ''' Reads a file only for 回転角 and the field-10 text; it writes no rows and draws nothing.
    ''' </summary>
    Public Sub 楽器呼び出し()

        OpenFileDialog1.InitialDirectory = stCurrentDir & 作業フォルダ


        OpenFileDialog1.Filter = "描画 Files (*.txt *.mem *.csv)|*.txt;*.mem;*.csv|All Files (*.*)|*.*"


        OpenFileDialog1.FilterIndex = 1


        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            ファイル名 = OpenFileDialog1.FileName
            上書ファイル名 = ファイル名

            Dim target As System.IO.StreamReader = New System.IO.StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("shift-jis"))


            Dim strdata As String = target.ReadLine()
            Dim str() As String = Split(strdata, ",")

            Dim shift As Integer
            If str(0) <> "" Then
                回転角 = str(0)
            End If

            shift = 1
            For ii As Integer = 1 To Len(strdata)
                If Mid(strdata, ii, 1) = "," Then
                    shift = shift + 1
                End If
            Next

            線情報()

            strdata = target.ReadLine()

            i = 1

            開始 = i
            Do While IsNothing(strdata) = False
                If Val(strdata) <> 0 Then
                    str = strdata.Split(",")
                    If str(0) <> "" Then


                        楽器名 = str(10)
                    End If
                End If
                ' The type test reads existing slot i, which moves in step with the line count; a
                ' synthesized line then sets 楽器名 to "0" on the next pass.
                If 鍵盤位置表示停止 = 1 And data(5, i) = 100 Then
                    strdata = "1,0,0,0,0,70,0,0,0,0,0"
                Else
                    strdata = target.ReadLine()
                End If
                i = i + 1
            Loop
            target.Close()

            描画タイプ = 0


        End If

    End Sub

    ''' <summary>
    ''' Loads a named file from 結合用 without a dialog and appends it like 呼び出し; e.g. mei "a" gives
    ''' 結合用\a.txt, or a.csv when 拡張設定 = 2.
    ''' </summary>
    Public Sub 連続呼び出し(mei)
        If 拡張設定 = 2 Then
            ファイル名 = stCurrentDir & "\結合用\" & mei & ".csv"
        Else
            ファイル名 = stCurrentDir & "\結合用\" & mei & ".txt"
        End If

        ' A missing file makes the StreamReader constructor throw; an empty file leaves strdata as
        ' Nothing, so the Split below throws.
        Dim target As System.IO.StreamReader = New System.IO.StreamReader(ファイル名, System.Text.Encoding.GetEncoding("shift-jis"))


        Dim strdata As String = target.ReadLine()
        Dim str() As String = strdata.Split(",")

        Dim shift As Integer
        If str(0) <> "" Then
            回転角 = str(0)
        End If

        shift = 1
        For ii As Integer = 1 To Len(strdata)
            If Mid(strdata, ii, 1) = "," Then
                shift = shift + 1
            End If
        Next

        線情報()

        strdata = target.ReadLine()

        i = 1
        Do While data(5, i) <> 0
            i = i + 1
        Loop
        開始 = i
        Do While IsNothing(strdata) = False


            If Val(strdata) <> 0 Then
                str = strdata.Split(",")
                If str(0) <> "" Then

                    ' Values go from Val straight into data without CSng, column 6 is not clamped,
                    ' and only types 60, 61 and 70 get columns 3 and 4 zeroed.
                    data(1, i) = Val(str(1))
                    data(2, i) = Val(str(2))
                    data(3, i) = Val(str(3))
                    data(4, i) = Val(str(4))
                    data(5, i) = Val(str(5))
                    data(6, i) = Val(str(6))
                    data(7, i) = Val(str(7))
                    data(8, i) = Val(str(8))
                    data(9, i) = Val(str(9))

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

                    ' Text goes to 文字 only for types 50, 90 and 100; the board flag plays no part
                    ' here.
                    If data(5, i) = 50 Or data(5, i) = 90 Or data(5, i) = 100 Then
                        文字(i) = str(10)

                    ElseIf data(5, i - 1) = 50 Then
                        フォント(i) = str(10)


                    Else

                        If XZ比率 <> 0 Then
                            data(10, i) = Val(str(10)) * XZ比率
                        Else
                            data(10, i) = Val(str(10))
                        End If

                    End If
                End If


            End If

            strdata = target.ReadLine()

            i = i + 1
        Loop
        target.Close()


        If XZ比率 <> 0 Then

            MsgBox("Ｚ座標を修正しました。", MsgBoxStyle.Exclamation, "ガイド")
            XZ比率 = 0
        End If

        ' i is moved back to the first slot of type 0, which can fall before the new rows' end if
        ' a skipped line left an empty slot.
        i = 1
        Do While data(5, i) <> 0
            i = i + 1
        Loop

        描画タイプ = 0
        ' When 拡張設定 = 2, this load does no drawing.
        If 拡張設定 <> 2 Then
            描画()
        End If

    End Sub
End Class
