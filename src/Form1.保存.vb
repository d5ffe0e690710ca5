' Loads and saves the drawing records held in the data table, where column 5 of each row is a kind
' code and the first row with kind 0 ends the list. The old-format loader reads a comma file,
' appends its rows after the last used row, rescales sizes and clamps colours, then redraws.
' Saving starts at 保存, which either splits the records into numbered files at each kind-70 row
' through 分割保存 or asks for one file name through 保存2. Both writers print a header of 回転角, plus
' サイクル when that is positive, then one comma line per row, all through file number 1.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Upper bound for the scan of 文字 in 保存2.
    ''' </summary>
    Private Const data_suu As Integer = 60000

    Public 楽器コード1 As String
    Public 楽器コード2 As String
    Public 作業フォルダ As String
    ''' <summary>
    ''' Written as is as the first field of every header line.
    ''' </summary>
    Public 回転角 As String

    ''' <summary>
    ''' Offered as the default name in the save dialog and replaced by the chosen path; 分割保存 leaves
    ''' it holding the last split file path.
    ''' </summary>
    Public ファイル名 As String
    Public 上書ファイル名 As String
    ''' <summary>
    ''' Both arrays are indexed by row: the loader puts field 10 into 文字 for kind-50 rows and into
    ''' フォント for all other kinds.
    ''' </summary>
    Public 文字() As String
    Public フォント() As String
    Public shift As Integer
    Public MIDI拡張設定 As Integer
    ''' <summary>
    ''' When 1, 保存2 starts after the row count shown in Label5 and drops rows that repeat an earlier
    ''' row; 保存 offers a split save only when it is 0.
    ''' </summary>
    Public データ追加 As Integer
    ''' <summary>
    ''' The value 3 makes 保存2 write only the text of rows, unless the work folder is the 3D one.
    ''' </summary>
    Public 拡張設定 As Integer
    Public チェックリスト As Integer
    ''' <summary>
    ''' When 1, 保存2 writes every row in full with its 文字 text, whatever its kind.
    ''' </summary>
    Public 碁盤 As Integer
    Public 保存開始 As Integer
    ''' <summary>
    ''' Appended to the header line only when it is greater than 0.
    ''' </summary>
    Public サイクル As Integer
    Public ライセンス As Integer
    ''' <summary>
    ''' Base folder for the save dialog and for the numbered split files.
    ''' </summary>
    Private stCurrentDir As String

    ''' <summary>
    ''' Redraws only when チェックリスト is 1; otherwise only the width changes.
    ''' </summary>
    Public Sub 色変更()
        ' Converting the Decimal spinner value to Integer rounds half to even, so 2.5 becomes 2.
        太さ = NumericUpDown1.Value
        If チェックリスト = 1 Then
            描画()
        End If
    End Sub
    ''' <summary>
    ''' Imports an old .mem file by appending its rows to the data table.
    ''' </summary>
    Private Sub 旧連続データToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        OpenFileDialog1.Filter = "描画 Files (*.mem)|*.mem|All Files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim cw As IO.StreamReader
            ' Old files are read as Shift-JIS text.
            cw = New System.IO.StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("shift-jis"))
            Using cw

            Dim line As String
            Dim d() As String

            i = 1
            line = cw.ReadLine()

            ' An empty file yields an empty first field here, so 太さ is left unchanged.
            d = Split(line, ",")
            If d(0) <> "" Then
                太さ = d(0)
            End If

            線情報()

            ' The first line held only the width, so records start on the second line.
            line = cw.ReadLine()

            ' Finds the first free row so imported rows go after the existing ones; 開始 keeps that
            ' row.
            Do While data(5, i) <> 0
                i += 1
            Loop
            開始 = i

            Do While Not IsNothing(line)
                ' A line equal to 99999, or one with an empty first field, is skipped, but i still
                ' advances, so that slot keeps its old content.
                If Val(line) <> 99999 Then
                    d = line.Split(",")
                    If d(0) <> "" Then

                        ' Field 0, the old row number, is ignored; each kept line needs at least
                        ' 11 fields, because field 10 is read below.
                        data(1, i) = Val(d(1))
                        data(2, i) = Val(d(2))
                        data(3, i) = Val(d(3))
                        data(4, i) = Val(d(4))
                        data(5, i) = Val(d(5))
                        data(6, i) = Val(d(6))
                        data(7, i) = Val(d(7))
                        data(8, i) = Val(d(8))
                        data(9, i) = Val(d(9))

                        ' Only positive coordinates are divided by 10: 250 becomes 25, while -30
                        ' stays -30.
                        If data(1, i) > 0 Then
                            data(1, i) = data(1, i) / 10
                        End If
                        If data(2, i) > 0 Then
                            data(2, i) = data(2, i) / 10
                        End If
                        If data(3, i) > 0 Then
                            data(3, i) = data(3, i) / 10
                        End If
                        If data(4, i) > 0 Then
                            data(4, i) = data(4, i) / 10
                        End If

                        ' The old width is divided by 3.5 and then raised to at least 2: 14 gives
                        ' 4, and 5 gives about 1.43, which becomes 2.
                        If data(6, i) > 0 Then
                            data(6, i) = data(6, i) / 3.5
                        End If

                        If data(6, i) < 2 Then
                            data(6, i) = 2
                        End If
                        ' Colour channels are capped at 255; negative values are not raised.
                        If data(7, i) > 255 Then
                            data(7, i) = 255
                        End If
                        If data(8, i) > 255 Then
                            data(8, i) = 255
                        End If
                        If data(9, i) > 255 Then
                            data(9, i) = 255
                        End If

                        If data(5, i) = 50 Then
                            文字(i) = d(10)
                        Else
                            フォント(i) = d(10)
                        End If
                    End If
                End If
                line = cw.ReadLine()
                ' The row index advances once for every line read, kept or skipped.
                i += 1
            Loop
            End Using

            描画タイプ = 0
            描画()

        End If
    End Sub
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        保存()
    End Sub
    Public Sub 保存()
        ライセンス = 1


        If ライセンス = 1 Then
            ' A split save is offered only outside the 3D folder, when MIDI拡張設定 is neither 10 nor
            ' 4, Label5 is not 0 and no data is being appended.
            If 作業フォルダ <> "\３Ｄ図形" And MIDI拡張設定 <> 10 And MIDI拡張設定 <> 4 And Val(Label5.Text) <> 0 And データ追加 = 0 Then
                保存開始 = Val(Label5.Text)
                If MessageBox.Show("ファイル名： " & 保存開始 & ".txt ～ 連続して分割保存しますか？", "確認", _
                  MessageBoxButtons.YesNo, _
                  MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then

                    分割保存()
                    ' Clearing Label5 means the next save does not offer to split again.
                    Label5.Text = 0
                Else
                    保存2()
                End If
            Else
                保存2()
            End If
        Else
            MsgBox("ライセンス登録をお願いします。", MsgBoxStyle.Exclamation, "未登録")
        End If



    End Sub

    Public Sub 保存2()
        Dim c As Integer
        Dim PF As Integer

        For c = 1 To data_suu
            If 文字(c) <> "" Then
                PF = 1
                Exit For
            End If
        Next c

        ' The warning appears before the dialog, so it is shown even if the user cancels.
        If 拡張設定 = 3 And 作業フォルダ <> "\３Ｄ図形" Then
            MessageBox.Show("文字列のみ保存します。", "ガイド")
        End If

        SaveFileDialog1.InitialDirectory = stCurrentDir & 作業フォルダ
        SaveFileDialog1.Filter = "描画 Files (*.txt *.csv)|*.txt;*.csv|All Files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = ファイル名

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            上書ファイル名 = SaveFileDialog1.FileName
            ファイル名 = 上書ファイル名
            Try
                ' Output mode replaces any existing file; an exception is reported below, and
                ' Finally always closes file 1.
                FileOpen(1, SaveFileDialog1.FileName, OpenMode.Output)

                ' Text-only mode writes no header line.
                If 拡張設定 = 3 And 作業フォルダ <> "\３Ｄ図形" Then
                Else
                    If サイクル > 0 Then
                        PrintLine(1, 回転角 & "," & サイクル)
                    Else
                        PrintLine(1, 回転角)
                    End If
                End If
                i = 1
                If データ追加 = 1 Then
                    ' Label5 holds the count of rows already saved, so a value of 5 makes writing
                    ' start at row 6.
                    i = Label5.Text + 1
                End If
                Dim chk As Integer

                ' Writing stops at the first row of kind 0.
                Do While data(5, i) <> 0
                    If data(5, i) = 101 Or data(5, i) = 102 Then
                        ' Stored instrument records are kept only when no instrument code is set;
                        ' otherwise the pair is written again from 楽器コード1/2 below.
                        If 楽器コード1 = "" Then PrintLine(1, i & "," & data(1, i) & "," & data(2, i) & "," & data(3, i) & "," & data(4, i) & "," & data(5, i) & "," & data(6, i) & "," & data(7, i) & "," & data(8, i) & "," & data(9, i) & "," & 文字(i))
                    Else
                        ' Only once per save, at the first kind-100 row, the two instrument lines
                        ' are written with fixed row numbers 1 and 2, and that row's column 9 is
                        ' set to Label5 before the row itself is printed.
                        If 楽器コード1 <> "" And data(5, i) = 100 And chk = 0 Then
                            PrintLine(1, "1,0,0,0,0,101,0,0,0,0," & 楽器コード1)
                            PrintLine(1, "2,0,0,0,0,102,0,0,0,0," & 楽器コード2)
                            data(9, i) = Label5.Text
                            chk = 1
                        End If
                        ' These rows always end with their 文字 text; in mode 3 only the text is
                        ' written.
                        If 碁盤 = 1 Or data(5, i) = 50 Or data(5, i) >= 90 Or data(5, i) = 100 Then
                            If 拡張設定 = 3 Then
                                PrintLine(1, 文字(i))
                            Else
                                PrintLine(1, i & "," & data(1, i) & "," & data(2, i) & "," & data(3, i) & "," & data(4, i) & "," & data(5, i) & "," & data(6, i) & "," & data(7, i) & "," & data(8, i) & "," & data(9, i) & "," & 文字(i))
                            End If
                        Else

                            ' c is reused here as the offset back to the matching earlier row.
                            c = Val(Label5.Text)
                            If 拡張設定 = 3 And 作業フォルダ <> "\３Ｄ図形" Then
                            Else
                                ' With Label5 at 5, row 8 is compared with row 3; if all four
                                ' coordinates are equal, row 8 is not written.
                                If i > c And データ追加 = 1 Then
                                    If data(1, i) = data(1, i - c) And data(2, i) = data(2, i - c) And data(3, i) = data(3, i - c) And data(4, i) = data(4, i - c) Then

                                    Else

                                        ' The last field is column 10 when it is positive, and
                                        ' otherwise the stored フォント text.
                                        If data(10, i) > 0 Then
                                            PrintLine(1, i & "," & data(1, i) & "," & data(2, i) & "," & data(3, i) & "," & data(4, i) & "," & data(5, i) & "," & data(6, i) & "," & data(7, i) & "," & data(8, i) & "," & data(9, i) & "," & data(10, i))
                                        Else
                                            PrintLine(1, i & "," & data(1, i) & "," & data(2, i) & "," & data(3, i) & "," & data(4, i) & "," & data(5, i) & "," & data(6, i) & "," & data(7, i) & "," & data(8, i) & "," & data(9, i) & "," & フォント(i))
                                        End If
                                    End If
                                Else
                                    If data(10, i) > 0 Then
                                        PrintLine(1, i & "," & data(1, i) & "," & data(2, i) & "," & data(3, i) & "," & data(4, i) & "," & data(5, i) & "," & data(6, i) & "," & data(7, i) & "," & data(8, i) & "," & data(9, i) & "," & data(10, i))
                                    Else
                                        PrintLine(1, i & "," & data(1, i) & "," & data(2, i) & "," & data(3, i) & "," & data(4, i) & "," & data(5, i) & "," & data(6, i) & "," & data(7, i) & "," & data(8, i) & "," & data(9, i) & "," & フォント(i))
                                    End If
                                End If
                            End If
                        End If
                    End If
                    i += 1
                Loop
            Catch ex As Exception
                ' Lines written before the error stay in the file.
                MessageBox.Show("書き込みエラーが発生しました。", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                FileClose(1)
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Writes without a dialog to numbered files in stCurrentDir, starting at the Label5 number.
    ''' </summary>
    Public Sub 分割保存()

        保存開始 = Val(Label5.Text)
        ファイル名 = stCurrentDir & "\" & 保存開始 & ".txt"

        FileOpen(1, ファイル名, OpenMode.Output)

        If サイクル > 0 Then
            PrintLine(1, 回転角 & "," & サイクル)
        Else
            PrintLine(1, 回転角)
        End If

        i = 1

        Do While data(5, i) <> 0
            ' A kind-70 row is not written itself; it closes the current file and opens the next
            ' number, so a start of 3 and two such rows give 3.txt, 4.txt and 5.txt.
            If data(5, i) = 70 Then
                FileClose(1)
                保存開始 = 保存開始 + 1
                ファイル名 = stCurrentDir & "\" & 保存開始 & ".txt"

                FileOpen(1, ファイル名, OpenMode.Output)

                If サイクル > 0 Then
                    PrintLine(1, 回転角 & "," & サイクル)
                Else
                    PrintLine(1, 回転角)
                End If
            ElseIf data(5, i) = 50 Or data(5, i) >= 90 Or data(5, i) = 100 Then
                ' Unlike 保存2, this path ignores 碁盤 and 拡張設定.
                PrintLine(1, i & "," & data(1, i) & "," & data(2, i) & "," & data(3, i) & "," & data(4, i) & "," & data(5, i) & "," & data(6, i) & "," & data(7, i) & "," & data(8, i) & "," & data(9, i) & "," & 文字(i))
            Else

                If data(10, i) > 0 Then
                    PrintLine(1, i & "," & data(1, i) & "," & data(2, i) & "," & data(3, i) & "," & data(4, i) & "," & data(5, i) & "," & data(6, i) & "," & data(7, i) & "," & data(8, i) & "," & data(9, i) & "," & data(10, i))
                Else
                    PrintLine(1, i & "," & data(1, i) & "," & data(2, i) & "," & data(3, i) & "," & data(4, i) & "," & data(5, i) & "," & data(6, i) & "," & data(7, i) & "," & data(8, i) & "," & data(9, i) & "," & フォント(i))
                End If
            End If
            i += 1
        Loop

        ' With no Try block, a write error leaves file number 1 open.
        FileClose(1)

    End Sub

    Private Sub 上書き保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上書き保存ToolStripMenuItem.Click
        上書き保存()
    End Sub

End Class
