' Writes the form's drawing records to comma-separated text files, loads background images into
' PictureBox1 either through a file dialog or as a numbered run of .jpg files, and passes the
' current picture and records to Form2 for saving as an image. The records live in the shared data
' array, indexed data(column, row), and are read from row 1 until a row whose column 5 (the REN
' column) is 0. 文字 and フォント supply each row's last text field. Label5 is read as a number
' throughout: the start of a numbered load or save, the offset for duplicate checks when
' overwriting, and a value shown in Form2 as Label5 plus 3. Each image load disposes the previous
' picture, then calls 描画 and 線情報 in that order.
Imports System.IO
Imports System.Threading
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Held as text, compared with 0 in 画像save and copied into Form2's Label2.
    ''' </summary>
    Public 影 As String
    ''' <summary>
    ''' Full path of the image most recently loaded by 画像呼び出し or 連続画像呼び出し.
    ''' </summary>
    Public 画像ファイル名 As String
    Public ペイント描画 As Integer
    ''' <summary>
    ''' First and last numbers of a sequential image load; the last is always set to 100.
    ''' </summary>
    Public 呼出開始 As Integer
    Public 呼出終了 As Integer
    ''' <summary>
    ''' When 1, 画像save resets it to 0 and redraws before handing the picture to Form2; it is not set
    ''' back afterwards.
    ''' </summary>
    Public 升目 As Integer
    ''' <summary>
    ''' Colour values passed unchanged to Form2's Labels 5 to 7.
    ''' </summary>
    Public M2赤 As Integer
    Public M2緑 As Integer
    Public M2青 As Integer
    ''' <summary>
    ''' PictureBox1 size minus form size after each image load; negative when the picture is smaller
    ''' than the form.
    ''' </summary>
    Public x_max As Single
    Public y_max As Single
    ''' <summary>
    ''' Table bound to Form2's grid in 画像save; its columns are cleared and rebuilt on every call.
    ''' </summary>
    Private dt As DataTable
    Private dr As DataRow

    ''' <summary>
    ''' Overwrites 上書ファイル名 with a header line and one line per record, after a license check and a
    ''' Yes/No prompt; an empty name does nothing. Each record line is the row number, data columns
    ''' 1 to 9, then a final field that is 文字, data(10) or フォント depending on the row.
    ''' </summary>
    Public Sub 上書き保存()
        If ライセンス = 1 Then

            If 上書ファイル名 = "" Then

            Else
                Dim sg As Integer
                sg = MsgBox(上書ファイル名 + "で上書き保存しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.Critical, "確認")
                If sg = MsgBoxResult.Yes Then

                    Try
                        ' File number 1 is also used by 連続保存. Finally closes it whether writing
                        ' succeeds or throws, and a failure only shows a message, leaving a partly
                        ' written file.
                        FileOpen(1, 上書ファイル名, OpenMode.Output)
                        ' Header line: the rotation angle alone, or the angle and cycle separated
                        ' by a comma when サイクル is positive.
                        If サイクル > 0 Then
                            PrintLine(1, 回転角 + "," + CStr(サイクル))
                        Else
                            PrintLine(1, 回転角)
                        End If
                        Dim j As Integer
                        Dim L As Integer
                        i = 1
                        ' A zero in column 5 marks the end of the records, so REN 0 in row 1 gives
                        ' a file with only the header.
                        While data(5, i) <> 0
                            ' Before the first REN 100 row only, the two instrument lines are
                            ' written as rows 1 and 2 with REN 101 and 102. That 100 row's column
                            ' 9 is set from Label5, so the line written just after carries it, and
                            ' L keeps later 100 rows from repeating this.
                            If 楽器コード1 <> "" And data(5, i) = 100 And L = 0 Then
                                PrintLine(1, "1,0,0,0,0,101,0,0,0,0," + 楽器コード1)
                                PrintLine(1, "2,0,0,0,0,102,0,0,0,0," + 楽器コード2)
                                data(9, i) = CSng(Label5.Text)
                                L = 1
                            End If
                            ' With 碁盤 = 1, or REN 50 or at least 90, the last column is the 文字
                            ' text instead of a number or font. Stored 101/102 records go on to the
                            ' skip below, since the pair is written again from 楽器コード1/2.
                            If (碁盤 = 1 Or data(5, i) = 50 Or data(5, i) >= 90 Or data(5, i) = 100) And data(5, i) <> 101 And data(5, i) <> 102 Then
                                PrintLine(1, CStr(i) + "," + CStr(data(1, i)) + "," + CStr(data(2, i)) + "," + CStr(data(3, i)) + "," + CStr(data(4, i)) + "," + CStr(data(5, i)) + "," + CStr(data(6, i)) + "," + CStr(data(7, i)) + "," + CStr(data(8, i)) + "," + CStr(data(9, i)) + "," + 文字(i))
                            Else

                                If data(5, i) = 101 Or data(5, i) = 102 Then

                                Else
                                    ' Label5 gives the offset j for duplicate checks: with データ追加 =
                                    ' 1, a row whose four coordinates equal those of the row j
                                    ' earlier is left out. Example: with Label5 = 3, row 5 is
                                    ' dropped if its X1, Y1, X2, Y2 match row 2, while rows 1 to 3
                                    ' are always written.
                                    j = Val(Label5.Text)
                                    If i > j And データ追加 = 1 Then
                                        If data(1, i) = data(1, i - j) And data(2, i) = data(2, i - j) And data(3, i) = data(3, i - j) And data(4, i) = data(4, i - j) Then

                                        Else
                                            ' A positive data(10) is written as the last field;
                                            ' otherwise the row's フォント string takes its place.
                                            If data(10, i) > 0 Then
                                                PrintLine(1, CStr(i) + "," + CStr(data(1, i)) + "," + CStr(data(2, i)) + "," + CStr(data(3, i)) + "," + CStr(data(4, i)) + "," + CStr(data(5, i)) + "," + CStr(data(6, i)) + "," + CStr(data(7, i)) + "," + CStr(data(8, i)) + "," + CStr(data(9, i)) + "," + CStr(data(10, i)))
                                            Else
                                                PrintLine(1, CStr(i) + "," + CStr(data(1, i)) + "," + CStr(data(2, i)) + "," + CStr(data(3, i)) + "," + CStr(data(4, i)) + "," + CStr(data(5, i)) + "," + CStr(data(6, i)) + "," + CStr(data(7, i)) + "," + CStr(data(8, i)) + "," + CStr(data(9, i)) + "," + フォント(i))
                                            End If
                                        End If
                                    Else
                                        If data(10, i) > 0 Then
                                            PrintLine(1, CStr(i) + "," + CStr(data(1, i)) + "," + CStr(data(2, i)) + "," + CStr(data(3, i)) + "," + CStr(data(4, i)) + "," + CStr(data(5, i)) + "," + CStr(data(6, i)) + "," + CStr(data(7, i)) + "," + CStr(data(8, i)) + "," + CStr(data(9, i)) + "," + CStr(data(10, i)))
                                        Else
                                            PrintLine(1, CStr(i) + "," + CStr(data(1, i)) + "," + CStr(data(2, i)) + "," + CStr(data(3, i)) + "," + CStr(data(4, i)) + "," + CStr(data(5, i)) + "," + CStr(data(6, i)) + "," + CStr(data(7, i)) + "," + CStr(data(8, i)) + "," + CStr(data(9, i)) + "," + フォント(i))
                                        End If
                                    End If
                                End If
                            End If
                            i = i + 1
                        End While
                    Catch ex As Exception
                        MessageBox.Show("書き込みエラーが発生しました。", "Error", MessageBoxButtons.OK, _
                        MessageBoxIcon.Error)
                    Finally
                        FileClose(1)
                    End Try
                End If
            End If
        Else
            MsgBox("ライセンス登録をお願いします。", MsgBoxStyle.Exclamation, "未登録")
        End If
    End Sub
    ''' <summary>
    ''' Writes the same format as 上書き保存 to stCurrentDir\mei.txt with no prompt or license check. It
    ''' leaves out the instrument lines, the 101/102 skip, the 碁盤 rule and the duplicate check, and
    ''' rows with REN 50 or at least 90 end with 文字.
    ''' </summary>
    Public Sub 連続保存(ByVal mei)
        ファイル名 = stCurrentDir + "\" & mei & ".txt"
        If ファイル名 = "" Then

        Else
            Try
                FileOpen(1, ファイル名, OpenMode.Output)
                If サイクル > 0 Then
                    PrintLine(1, 回転角 + "," + CStr(サイクル))
                Else
                    PrintLine(1, 回転角)
                End If
                i = 1
                While data(5, i) <> 0
                    If data(5, i) = 50 Or data(5, i) >= 90 Or data(5, i) = 100 Then
                        PrintLine(1, CStr(i) + "," + CStr(data(1, i)) + "," + CStr(data(2, i)) + "," + CStr(data(3, i)) + "," + CStr(data(4, i)) + "," + CStr(data(5, i)) + "," + CStr(data(6, i)) + "," + CStr(data(7, i)) + "," + CStr(data(8, i)) + "," + CStr(data(9, i)) + "," + 文字(i))
                    Else
                        If data(10, i) > 0 Then
                            PrintLine(1, CStr(i) + "," + CStr(data(1, i)) + "," + CStr(data(2, i)) + "," + CStr(data(3, i)) + "," + CStr(data(4, i)) + "," + CStr(data(5, i)) + "," + CStr(data(6, i)) + "," + CStr(data(7, i)) + "," + CStr(data(8, i)) + "," + CStr(data(9, i)) + "," + CStr(data(10, i)))
                        Else
                            PrintLine(1, CStr(i) + "," + CStr(data(1, i)) + "," + CStr(data(2, i)) + "," + CStr(data(3, i)) + "," + CStr(data(4, i)) + "," + CStr(data(5, i)) + "," + CStr(data(6, i)) + "," + CStr(data(7, i)) + "," + CStr(data(8, i)) + "," + CStr(data(9, i)) + "," + フォント(i))
                        End If
                    End If
                    i = i + 1
                End While
            Catch ex As Exception
                MessageBox.Show("書き込みエラーが発生しました。", "Error", MessageBoxButtons.OK,
                MessageBoxIcon.Error)
            Finally
                FileClose(1)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Asks whether to load numbered images from Label5's value up to 100.jpg, optionally named
    ''' with a leading space and parentheses. For example, start 4 gives " (4).jpg", " (5).jpg" and
    ''' so on in stCurrentDir. Otherwise, or when Label5 is 0, one image is picked by dialog.
    ''' </summary>
    Private Sub LoadToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadToolStripMenuItem1.Click
        Dim j As Integer
        Dim L As Integer
        If Val(Label5.Text) <> 0 Then
            呼出開始 = Val(Label5.Text)
            呼出終了 = 100
            If MessageBox.Show("ファイル名： " + CStr(呼出開始) + ".jpg" + " ～  最大100.jpg までのファイルを連続して呼出しますか？", "確認", MessageBoxButtons.YesNo, _
                MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Yes Then

                If MessageBox.Show("( )付きですか？", "確認", MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Yes Then
                    L = 1
                Else
                    L = 0
                End If
                For j = 呼出開始 To 呼出終了
                    Try
                        If L = 1 Then
                            連続画像呼び出し(" (" + CStr(j) + ")")
                        Else
                            連続画像呼び出し(j)
                        End If
                    Catch ex As Exception
                        ' The first file that fails to load, such as the first missing number,
                        ' ends the run. Exiting here also skips the Label5 reset and repaint
                        ' below.
                        Exit Sub
                    End Try
                Next j
            Else
                画像呼び出し()
            End If
        Else
            画像呼び出し()
        End If
        ' After a completed load Label5 returns to 0, so the next load or save takes the dialog
        ' path.
        Label5.Text = 0
        NumericUpDown1.Value = 10
        paint描画()
    End Sub


    ''' <summary>
    ''' Opens a picture by dialog, with the image filter selected by default. On Cancel the old
    ''' image stays, but the size fields, refresh and redraw still run.
    ''' </summary>
    Public Sub 画像呼び出し()
        OpenFileDialog1.InitialDirectory = stCurrentDir & 作業フォルダ
        OpenFileDialog1.Filter = "txtファイル(*.txt)|*.txt|画像ファイル(*.jpg *.gif *.bmp *.png)|*.jpg;*.gif;*.bmp;*.png|全てのファイル|*.*"

        OpenFileDialog1.FilterIndex = 2

        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            画像ファイル名 = OpenFileDialog1.FileName
            Dim a1 As System.Drawing.Image = System.Drawing.Image.FromFile( _
                OpenFileDialog1.FileName)
            ' The previous image is disposed before being replaced, which releases it and the file
            ' it was loaded from.
            If PictureBox1.Image Is Nothing = False Then PictureBox1.Image.Dispose()
            PictureBox1.Image = a1
        End If
        x_max = PictureBox1.Width - Me.Width
        y_max = PictureBox1.Height - Me.Height
        Me.Refresh()
        描画タイプ = 0
        描画()
        線情報()
    End Sub

    ''' <summary>
    ''' Loads stCurrentDir\mei.jpg directly with no dialog, and a failure throws to the caller. mei
    ''' may be a number or text, since &amp; converts it.
    ''' </summary>
    Public Sub 連続画像呼び出し(ByVal mei)

        画像ファイル名 = stCurrentDir + "\" & mei & ".jpg"
        Dim a1 As System.Drawing.Image = System.Drawing.Image.FromFile(画像ファイル名.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
        If PictureBox1.Image Is Nothing = False Then PictureBox1.Image.Dispose()
        PictureBox1.Image = a1
        x_max = PictureBox1.Width - Me.Width
        y_max = PictureBox1.Height - Me.Height
        Me.Refresh()
        描画タイプ = 0
        描画()
        線情報()
        ' Pauses 太さ × 10 milliseconds so each frame of a run stays visible; for example, 太さ 5
        ' gives 50 ms.
        Thread.Sleep(太さ * 10)
    End Sub

    ''' <summary>
    ''' With a nonzero Label5 N and OK, saves as N.jpg and then sets Label5 to N+1, so repeated
    ''' saves are numbered 7.jpg, 8.jpg and so on. Cancel, or Label5 0, goes through 画像save with the
    ''' name the dialog already holds.
    ''' </summary>
    Private Sub SaveToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem1.Click

        SaveFileDialog1.InitialDirectory = stCurrentDir & 作業フォルダ
        If Val(Label5.Text) <> 0 Then
            保存開始 = Val(Label5.Text)
            If MessageBox.Show("ファイル名： " + CStr(保存開始) + ".jpg" + " で保存しますか？", "確認", MessageBoxButtons.OKCancel, _
        MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.OK Then

                SaveFileDialog1.FileName = CStr(保存開始) + ".jpg"
                画像save()
                Label5.Text = 保存開始 + 1
            Else
                SaveFileDialog1.Filter = "txtファイル(*.txt)|*.txt|画像ファイル(*.jpg *.gif *.bmp *.png)|*.jpg;*.gif;*.bmp;*.png|全てのファイル|*.*"
                SaveFileDialog1.FilterIndex = 2
                ' A .txt name left over from a text save becomes the same name ending in .jpg, by
                ' dropping its last four characters.
                If Strings.Right(SaveFileDialog1.FileName, 3) = "txt" Then
                    SaveFileDialog1.FileName = Mid(SaveFileDialog1.FileName, 1, Len(SaveFileDialog1.FileName) - 4) & ".jpg"
                End If
                画像save()
            End If
        Else
            画像save()
        End If
    End Sub
    ''' <summary>
    ''' Needs an image in PictureBox1. Builds the record views, asks for a file name, then shows
    ''' Form2 modally with both pictures and a grid of the records. Form2 is shown even if the save
    ''' dialog is cancelled, and then its labels are not filled in.
    ''' </summary>
    Public Sub 画像save()
        Dim f2 As Form2 = New Form2()

        If PictureBox1.Image Is Nothing = False Then
            If 升目 = 1 Then
                升目 = 0
                Me.Refresh()
                描画タイプ = 0
                描画()
            End If
            Dim Form2 As Form2 = New Form2()
            Dim h As Integer
            ' A second Form2 instance's list view gets ten columns, a first row holding Label5
            ' plus 3, then one row per record with data columns 1 to 10.
            With Form2.ListView1
                .View = View.Details
                .Columns.Add("No", 100, HorizontalAlignment.Left)
                .Columns.Add("X1", 100, HorizontalAlignment.Left)
                .Columns.Add("Y1", 100, HorizontalAlignment.Left)
                .Columns.Add("X2", 100, HorizontalAlignment.Left)
                .Columns.Add("Y2", 100, HorizontalAlignment.Left)
                .Columns.Add("REN", 100, HorizontalAlignment.Left)
                .Columns.Add("Size", 100, HorizontalAlignment.Left)
                .Columns.Add("赤", 100, HorizontalAlignment.Left)
                .Columns.Add("緑", 100, HorizontalAlignment.Left)
                .Columns.Add("青", 100, HorizontalAlignment.Left)
                .Items.Add(Str(Val(Label5.Text) + 3), 0)

                i = 1
                While data(5, i) <> 0
                    .Items.Add(Str(i), i)
                    For h = 1 To 10

                        .Items(i).SubItems.Add(Str(data(h, i)))
                    Next h
                    i = i + 1
                End While

            End With
            SaveFileDialog1.Filter = "txtファイル(*.txt)|*.txt|画像ファイル(*.jpg *.gif *.bmp *.png)|*.jpg;*.gif;*.bmp;*.png|全てのファイル|*.*"
            SaveFileDialog1.FilterIndex = 2
            If Strings.Right(SaveFileDialog1.FileName, 3) = "txt" Then
                SaveFileDialog1.FileName = Mid(SaveFileDialog1.FileName, 1, Len(SaveFileDialog1.FileName) - 4) & ".jpg"
            End If
            ' Only after OK are Form2's labels filled: the angle, Label5 plus 3, the M2 colours,
            ' ペイント描画, 影 and the chosen file name.
            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                f2.Label4.Text = 回転角
                f2.Label3.Text = Val(Label5.Text) + 3
                f2.Label5.Text = M2赤
                f2.Label6.Text = M2緑
                f2.Label7.Text = M2青
                f2.Label8.Text = Str(ペイント描画)
                If 影 = 0 Then
                    f2.Label2.Text = "0"
                Else
                    f2.Label2.Text = Str(影)
                End If

                f2.Label1.Text = SaveFileDialog1.FileName

                If File.Exists(SaveFileDialog1.FileName) Then
                Else
                End If
            End If

            With f2.DataGridView1
                .ReadOnly = True '変更も一時中断可能
                .RowHeadersVisible = False '凡例行非表示
                .AllowUserToAddRows = False '空白行を非表示
            End With
            ' Columns and rows are cleared first because dt is reused across calls, and adding the
            ' columns again would otherwise duplicate them.
            dt.Columns.Clear()
            dt.Rows.Clear()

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
            dt.Columns.Add("文字", GetType(String))
            i = 1
            While data(5, i) <> 0
                dr = dt.NewRow
                dr(0) = Str(i)
                For h = 1 To 9
                    dr(h) = data(h, i)
                Next h
                ' After the For loop h is 10, so this fills the eleventh column, 文字. It gets the
                ' 文字 text for REN 50 and the フォント string for every other row. The text file
                ' instead uses data(10), or 文字 for REN 90 and above.
                If data(5, i) = 50 Then
                    dr(h) = 文字(i)
                Else
                    dr(h) = フォント(i)
                End If
                dt.Rows.Add(dr)
                i = i + 1
            End While
            ' Form2 receives references to the same Image objects, not copies.
            f2.PictureBox1.Image = PictureBox1.Image
            f2.PictureBox2.Image = PictureBox2.Image
            f2.DataGridView1.DataSource = dt
            f2.ShowDialog()

            ' Disposed once the modal dialog closes.
            f2.Dispose()
        Else
            MsgBox("イメージ画像がないので保存できません！！", MsgBoxStyle.Exclamation, "Error")
        End If
    End Sub

    ''' <summary>
    ''' The dialog opens on the current colour. Its result is not checked, but on Cancel its Color
    ''' keeps the value set here, so 赤, 緑 and 青 stay the same before 色変更 and 線情報 run.
    ''' </summary>
    Private Sub カラーパレットToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles カラーパレットToolStripMenuItem.Click
        ColorDialog1.Color = Color.FromArgb(赤, 緑, 青)
        ColorDialog1.ShowDialog()
        赤 = ColorDialog1.Color.R
        緑 = ColorDialog1.Color.G
        青 = ColorDialog1.Color.B
        色変更()
        線情報()
    End Sub

    ''' <summary>
    ''' Only sets the 色取得 flag to 1.
    ''' </summary>
    Private Sub スクリーン上の色取得ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles スクリーン上の色取得ToolStripMenuItem.Click
        色取得 = 1
    End Sub

End Class
