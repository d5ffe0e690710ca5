' Menu handlers for a drawing form: they crop the picture, load preset court or calendar
' backgrounds, save and restore a background drawing, and load drawing files either in place or
' into a side block for joining. All of them work on the shared row table data(column, row).
' Column 5 holds a type code, and the first row whose type is 0 ends a list. Rows from 1 hold the
' current drawing, rows from 10000 the background, and rows from 20000 a file read for joining.
' The saver and both loaders share one text format: a header line with 回転角 and an optional サイクル,
' then one comma line per row. Most handlers end by setting 描画タイプ and calling a redraw routine.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub 画像切取ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 画像切取ToolStripMenuItem.Click
        ' Needs at least two points. The end coordinates (columns 3 and 4) of the last two rows
        ' are taken as opposite corners of the crop.
        If suu > 1 Then
            Dim Temp_Bitmap As New Bitmap(PictureBox1.Width, PictureBox1.Height)
            Dim destRect As Rectangle
            Dim g As Graphics = Graphics.FromImage(Temp_Bitmap)
            Dim myImage As Image = PictureBox1.Image
            ' Min and Abs normalise the corners, so either drag direction works: corners (50,40)
            ' and (10,100) give a source rectangle at (10,40) of size 40×60.
            Dim srcRect As New Rectangle(Math.Min(data(3, suu - 1), data(3, suu)), Math.Min(data(4, suu - 1), data(4, suu)), Math.Abs(data(3, suu) - data(3, suu - 1)), Math.Abs(data(4, suu) - data(4, suu - 1)))
            ' The region is drawn at the top-left of a bitmap the size of PictureBox1, so the rest
            ' of the new image stays blank.
            destRect = New Rectangle(0, 0, srcRect.Width, srcRect.Height)
            g.DrawImage(myImage, destRect, srcRect, GraphicsUnit.Pixel)
            g.Dispose()
            PictureBox1.Image = Temp_Bitmap
            MsgBox("Ctrl + Shift + 矢印キー　で移動", MsgBoxStyle.Exclamation, "Error")
            ren = 1
            PictureBox1.Cursor = Cursors.Cross
            ' Zeroing the type of the first corner row ends the row list there, and suu drops by
            ' two, so both corner points leave the drawing before the redraw.
            data(5, suu - 1) = 0
            suu = suu - 2
            描画タイプ = 0
            Call 描画()
        End If
    End Sub

    Private Sub カレンダー呼び出しToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles カレンダー呼び出しToolStripMenuItem.Click
        作業フォルダ = "\カレンダー"
        背景 = 0
        全クリア()
        Call M1M2リセット()
        画像ファイル名 = stCurrentDir & "\カレンダー\カレンダー.jpg"
        ' The backslash path is rebuilt with the platform separator, which leaves it unchanged on
        ' Windows.
        Dim img As Image = Image.FromFile(画像ファイル名.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
        PictureBox1.Image = img

        ' x_max and y_max are the picture size minus the form size; they are negative when the
        ' picture is smaller than the form.
        x_max = PictureBox1.Width - Me.Width
        y_max = PictureBox1.Height - Me.Height
        Call 描画データ初期化()
        ' The file name is set to sample.txt without showing the dialog, so it becomes the default
        ' overwrite target.
        OpenFileDialog1.FileName = "sample.txt"
        ファイル名 = OpenFileDialog1.FileName
        上書ファイル名 = ファイル名
        Me.Refresh()
        描画タイプ = 0
        描画()
        線情報()
    End Sub

    ''' <summary>
    ''' The three court handlers and the user-specified one run the same sequence. They differ only
    ''' in folder, background picture, line colour (赤, 緑, 青) and 太さ.
    ''' </summary>
    Private Sub 卓球呼出ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 卓球呼出ToolStripMenuItem.Click
        全クリア()
        Call M1M2リセット()
        作業フォルダ = "\卓球"
        画像ファイル名 = stCurrentDir & "\卓球\卓球台.jpg"
        Dim img As Image = Image.FromFile(画像ファイル名.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
        PictureBox1.Image = img
        x_max = PictureBox1.Width - Me.Width
        y_max = PictureBox1.Height - Me.Height
        背景 = 0
        呼出スタイル = 1
        Call 描画データ初期化()

        OpenFileDialog1.FileName = "sample.txt"

        ' ユーザー指定呼び出し runs before the colour and width are assigned, so the values below are the
        ' ones left in place.
        Call ユーザー指定呼び出し()
        球技 = 1
        ren = 1
        PictureBox1.Cursor = Cursors.Cross
        赤 = 255
        緑 = 128
        青 = 0
        太さ = 10
        ' 太さ is mirrored into NumericUpDown1. Per the guide message, it is also the repeat count
        ' when the F6 run starts.
        NumericUpDown1.Value = 太さ
        Me.Refresh()
        描画タイプ = 0
        Call 描画()
        Call 線情報()
        MsgBox("スタート＝[F6]　《指定回数（太さ）繰り返します。K数値（PgUp/PgDn）で速度が変化します。》", MsgBoxStyle.Exclamation, "ガイド")
    End Sub

    Private Sub テニス呼出ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles テニス呼出ToolStripMenuItem.Click
        全クリア()
        Call M1M2リセット()
        作業フォルダ = "\テニス"
        画像ファイル名 = stCurrentDir & "\テニス\テニスコート.jpg"
        Dim img As Image = Image.FromFile(画像ファイル名.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
        PictureBox1.Image = img
        x_max = PictureBox1.Width - Me.Width
        y_max = PictureBox1.Height - Me.Height
        背景 = 0
        呼出スタイル = 1
        Call 描画データ初期化()
        OpenFileDialog1.FileName = "sample.txt"

        Call ユーザー指定呼び出し()
        球技 = 1
        ren = 1
        PictureBox1.Cursor = Cursors.Cross
        赤 = 255
        緑 = 236
        青 = 2
        太さ = 10
        NumericUpDown1.Value = 太さ
        Me.Refresh()
        描画タイプ = 0
        Call 描画()
        Call 線情報()
        MsgBox("スタート＝[F6]　《指定回数（太さ）繰り返します。K数値（PgUp/PgDn）で速度が変化します。》", MsgBoxStyle.Exclamation, "ガイド")
    End Sub

    Private Sub バドミントン呼出ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles バドミントン呼出ToolStripMenuItem.Click
        全クリア()
        Call M1M2リセット()
        作業フォルダ = "\バドミントン"
        画像ファイル名 = stCurrentDir & "\バドミントン\バドミントンコート.jpg"
        Dim img As Image = Image.FromFile(画像ファイル名.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
        PictureBox1.Image = img
        x_max = PictureBox1.Width - Me.Width
        y_max = PictureBox1.Height - Me.Height
        背景 = 0
        呼出スタイル = 1
        Call 描画データ初期化()
        OpenFileDialog1.FileName = "sample.txt"

        Call ユーザー指定呼び出し()
        球技 = 1
        ren = 1
        PictureBox1.Cursor = Cursors.Cross
        赤 = 255
        緑 = 255
        青 = 200
        太さ = 10
        NumericUpDown1.Value = 太さ
        Me.Refresh()
        描画タイプ = 0
        Call 描画()
        Call 線情報()
        MsgBox("スタート＝[F6]　《指定回数（太さ）繰り返します。K数値（PgUp/PgDn）で速度が変化します。》", MsgBoxStyle.Exclamation, "ガイド")
    End Sub

    Private Sub ユーザー指定呼出ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ユーザー指定呼出ToolStripMenuItem.Click
        全クリア()
        Call M1M2リセット()
        作業フォルダ = "\ユーザー指定"
        画像ファイル名 = stCurrentDir & "\ユーザー指定\ユーザー指定.jpg"
        Dim img As Image = Image.FromFile(画像ファイル名.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
        PictureBox1.Image = img
        x_max = PictureBox1.Width - Me.Width
        y_max = PictureBox1.Height - Me.Height
        背景 = 0
        呼出スタイル = 1
        Call 描画データ初期化()

        OpenFileDialog1.FileName = "sample.txt"

        Call ユーザー指定呼び出し()
        球技 = 1
        ren = 1
        PictureBox1.Cursor = Cursors.Cross
        赤 = 255
        緑 = 255
        青 = 200
        太さ = 25
        NumericUpDown1.Value = 太さ
        Me.Refresh()
        描画タイプ = 0
        Call 描画()
        Call 線情報()
        MsgBox("スタート＝[F6]　《指定回数（太さ）繰り返します。K数値（PgUp/PgDn）で速度が変化します。》", MsgBoxStyle.Exclamation, "ガイド")
    End Sub

    Private Sub 背景保存ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 背景保存ToolStripMenuItem.Click
        Dim i, shift As Integer
        ' Saving needs ライセンス = 1; otherwise only a notice is shown.
        If ライセンス = 1 Then
            ' The dialog opens in the work folder set by the preset loaders.
            SaveFileDialog1.InitialDirectory = stCurrentDir & 作業フォルダ
            SaveFileDialog1.Filter = "描画 Files (*.txt *.csv)|*.txt;*.csv|All Files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.FileName = ""
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                上書ファイル名 = SaveFileDialog1.FileName
                ファイル名 = 上書ファイル名
                Try
                    FileOpen(1, SaveFileDialog1.FileName, OpenMode.Output)
                    ' The header is "回転角,サイクル" when サイクル is positive and just 回転角 otherwise. The
                    ' loaders read サイクル only when the header has exactly two fields.
                    If サイクル > 0 Then
                        PrintLine(1, 回転角 & "," & サイクル)
                    Else
                        PrintLine(1, 回転角)
                    End If
                    ' Both branches start at row 10000, so the saved rows are the background
                    ' block, not the current drawing.
                    If MIDI拡張設定 = 8 Then
                        i = 10000
                    Else
                        i = 10000
                    End If
                    ' In MIDI mode 8, a fixed type-90 row naming a keyboard picture is written
                    ' ahead of the rows.
                    If MIDI拡張設定 = 8 Then
                        PrintLine(1, "1,0,0,0,0,90,0,0,0,0,鍵盤＋指.jpg")
                    End If
                    ' Rows are written up to the first type-0 row. Types 101 and 102 are skipped
                    ' because the instrument rows are written fresh below.
                    While data(5, i) <> 0
                        If data(5, i) = 101 Or data(5, i) = 102 Then
                        Else
                            ' Before the first type-100 row, if 楽器コード1 is set, the two instrument
                            ' rows are written once (shift blocks repeats). That row's column 9 is
                            ' also replaced with Label5's text before it is saved.
                            If 楽器コード1 <> "" And data(5, i) = 100 And shift = 0 Then
                                PrintLine(1, "1,0,0,0,0,101,0,0,0,0," & 楽器コード1)
                                PrintLine(1, "2,0,0,0,0,102,0,0,0,0," & 楽器コード2)
                                data(9, i) = Label5.Text
                                shift = 1
                            End If
                            ' The eleventh field depends on the row. It is 文字 for board mode or
                            ' types 50, 90 and 100, column 10 when that is positive, and otherwise
                            ' the フォント string. This mirrors how the loaders decide where field 10
                            ' goes.
                            If 碁盤 = 1 Or data(5, i) = 50 Or data(5, i) = 90 Or data(5, i) = 100 Then
                                ' The first field is the row number. The loaders use it only to
                                ' skip lines whose leading number is 0.
                                PrintLine(1, i & "," & data(1, i) & "," & data(2, i) & "," & data(3, i) & "," & data(4, i) & "," & data(5, i) & "," & data(6, i) & "," & data(7, i) & "," & data(8, i) & "," & data(9, i) & "," & 文字(i))
                            ElseIf data(10, i) > 0 Then
                                PrintLine(1, i & "," & data(1, i) & "," & data(2, i) & "," & data(3, i) & "," & data(4, i) & "," & data(5, i) & "," & data(6, i) & "," & data(7, i) & "," & data(8, i) & "," & data(9, i) & "," & data(10, i))
                            Else
                                PrintLine(1, i & "," & data(1, i) & "," & data(2, i) & "," & data(3, i) & "," & data(4, i) & "," & data(5, i) & "," & data(6, i) & "," & data(7, i) & "," & data(8, i) & "," & data(9, i) & "," & フォント(i))
                            End If
                        End If
                        i = i + 1
                    End While
                Catch ex As Exception
                    MessageBox.Show("書き込みエラーが発生しました。", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    ' FileClose sits in Finally, so file number 1 is released after a write error
                    ' too.
                    FileClose(1)
                End Try
            End If
        Else
            MsgBox("ライセンス登録をお願いします。", MsgBoxStyle.Exclamation, "未登録")
        End If
    End Sub

    ''' <summary>
    ''' Merges the background block with the main list and leaves the result at row 1 onward. The
    ''' order of the merged rows depends on 拡張設定.
    ''' </summary>
    Private Sub 背景から戻すToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 背景から戻すToolStripMenuItem.Click, 背景からToolStripMenuItem.Click
        Dim n, k1, k2 As Integer
        ' i is not declared in this handler, so it moves the shared counter i, and other code sees
        ' the value left here.
        If 拡張設定 = 1 Then
            i = 10000
            While data(5, i) <> 0
                i = i + 1
            End While
            ' k2 is the last background row. With background rows 10000–10002, k2 = 10002, and the
            ' first foreground row is copied to 10003.
            k2 = i - 1
            i = 1
            ' The first pass appends the foreground after the background block, without clearing
            ' the foreground rows.
            While data(5, i) <> 0
                data(1, i + k2) = data(1, i)
                data(2, i + k2) = data(2, i)
                data(3, i + k2) = data(3, i)
                data(4, i + k2) = data(4, i)
                data(5, i + k2) = data(5, i)
                data(6, i + k2) = data(6, i)
                data(7, i + k2) = data(7, i)
                data(8, i + k2) = data(8, i)
                data(9, i + k2) = data(9, i)
                data(10, i + k2) = data(10, i)
                文字(i + k2) = 文字(i)
                フォント(i + k2) = フォント(i)
                i = i + 1
            End While
            ' The second pass moves the combined block from 10000 down to row 1 and clears each
            ' source row, so background comes first. Three background rows plus two foreground
            ' rows end up at rows 1–5.
            k1 = 10000
            n = 1
            While data(5, k1) <> 0
                data(1, n) = data(1, k1)
                data(2, n) = data(2, k1)
                data(3, n) = data(3, k1)
                data(4, n) = data(4, k1)
                data(5, n) = data(5, k1)
                data(6, n) = data(6, k1)
                data(7, n) = data(7, k1)
                data(8, n) = data(8, k1)
                data(9, n) = data(9, k1)
                data(10, n) = data(10, k1)
                文字(n) = 文字(k1)
                フォント(n) = フォント(k1)
                data(1, k1) = 0
                data(2, k1) = 0
                data(3, k1) = 0
                data(4, k1) = 0
                data(5, k1) = 0
                data(6, k1) = 0
                data(7, k1) = 0
                data(8, k1) = 0
                data(9, k1) = 0
                data(10, k1) = 0
                文字(k1) = ""
                フォント(k1) = ""
                k1 = k1 + 1
                n = n + 1
            End While
        Else
            i = 1
            While data(5, i) <> 0
                i = i + 1
            End While
            ' Here k2 is the foreground length. With rows 1–4 in use, row 10000 goes to row 5 and
            ' 10001 to row 6, and each source row is cleared, so background follows foreground.
            k2 = i - 1
            i = 1
            ' i + 10000 - 1 walks the background from row 10000 while i counts from 1.
            While data(5, i + 10000 - 1) <> 0
                data(1, i + k2) = data(1, i + 10000 - 1)
                data(2, i + k2) = data(2, i + 10000 - 1)
                data(3, i + k2) = data(3, i + 10000 - 1)
                data(4, i + k2) = data(4, i + 10000 - 1)
                data(5, i + k2) = data(5, i + 10000 - 1)
                data(6, i + k2) = data(6, i + 10000 - 1)
                data(7, i + k2) = data(7, i + 10000 - 1)
                data(8, i + k2) = data(8, i + 10000 - 1)
                data(9, i + k2) = data(9, i + 10000 - 1)
                data(10, i + k2) = data(10, i + 10000 - 1)
                文字(i + k2) = 文字(i + 10000 - 1)
                フォント(i + k2) = フォント(i + 10000 - 1)
                data(1, i + 10000 - 1) = 0
                data(2, i + 10000 - 1) = 0
                data(3, i + 10000 - 1) = 0
                data(4, i + 10000 - 1) = 0
                data(5, i + 10000 - 1) = 0
                data(6, i + 10000 - 1) = 0
                data(7, i + 10000 - 1) = 0
                data(8, i + 10000 - 1) = 0
                data(9, i + 10000 - 1) = 0
                data(10, i + 10000 - 1) = 0
                文字(i + 10000 - 1) = ""
                フォント(i + 10000 - 1) = ""
                i = i + 1
            End While
        End If
        ' Any extension mode is switched off, and both extension menu items lose their highlight.
        If 拡張設定 > 0 Then
            拡張設定 = 0
            拡張設定ToolStripMenuItem.BackColor = Color.White
            拡張２設定ToolStripMenuItem.BackColor = Color.White
        End If
        ren = 1
        PictureBox1.Cursor = Cursors.Cross
        背景 = 0
        ' The MIDI work folder redraws with type 1; every other folder redraws with type 2.
        If 作業フォルダ = "\MIDI関係" Then
            描画タイプ = 1
        Else
            描画タイプ = 2
        End If
        Call paint描画()
    End Sub

    ''' <summary>
    ''' Replaces the current drawing with a file's rows, starting at row 1.
    ''' </summary>
    Private Sub 移動呼出ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 移動呼出ToolStripMenuItem.Click
        Dim k, n As Integer
        Dim ずれ As Integer
        Dim srt, s1 As String
        Dim mondai() As String
        Dim objReader As System.IO.StreamReader
        TextBox1.Text = ""
        背景 = 0
        Call 描画データ初期化()
        ' In ball-game mode the dialog opens in the preset's work folder; otherwise it opens in
        ' the program folder.
        If 球技 = 1 Then
            OpenFileDialog1.InitialDirectory = stCurrentDir & 作業フォルダ
        Else
            OpenFileDialog1.InitialDirectory = stCurrentDir
        End If
        OpenFileDialog1.Filter = "描画 Files (*.txt *.mem *.csv)|*.txt;*.mem;*.csv|All Files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ファイル名 = OpenFileDialog1.FileName
            上書ファイル名 = ファイル名
            ' The file is read as Shift-JIS.
            objReader = New System.IO.StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("shift-jis"))
            Call 描画データ初期化()
            s1 = objReader.ReadLine()
            mondai = Split(s1, ",")
            If mondai(0) <> "" Then
                回転角 = mondai(0)
            End If
            k = 1
            ' Counting commas gives the header's field count. "30,5" gives k = 2, so サイクル becomes
            ' 5, while "30" leaves サイクル unchanged.
            For n = 1 To Len(s1)
                If Mid$(s1, n, 1) = "," Then
                    k = k + 1
                End If
            Next
            If k = 2 Then
                サイクル = CInt(Val(mondai(1)))
            End If

            Call 線情報()

            srt = objReader.ReadLine()
            ' i advances for every line, skipped ones included, so a row lands at its line
            ' position rather than at the number in its first field.
            i = 1
            Do Until IsNothing(srt)
                mondai = srt.Split(",")
                ' Lines whose leading number is 0 or whose first field is empty are skipped.
                ' Accepted lines need at least eleven fields, because field 10 is always read.
                If Val(srt) <> 0 AndAlso mondai(0) <> "" Then
                    ' ずれ shifts both x values of the row by the widths gathered from earlier
                    ' type-70 rows.
                    data(1, i) = Val(mondai(1)) + ずれ
                    data(2, i) = Val(mondai(2))
                    data(3, i) = Val(mondai(3)) + ずれ
                    data(4, i) = Val(mondai(4))
                    data(5, i) = Val(mondai(5))
                    data(6, i) = Val(mondai(6))
                    data(7, i) = Val(mondai(7))
                    data(8, i) = Val(mondai(8))
                    data(9, i) = Val(mondai(9))
                    ' Types 60, 61 and 70 carry no end point, so columns 3 and 4 are zeroed.
                    If data(5, i) = 60 Or data(5, i) = 61 Or data(5, i) = 70 Then
                        data(3, i) = 0
                        data(4, i) = 0
                    End If
                    ' Each type-70 row adds 太さ to the shift for the rows after it. With 太さ = 10,
                    ' rows after two type-70 rows move 20 to the right.
                    If data(5, i) = 70 Then
                        ずれ = ずれ + 太さ
                    End If
                    ' Colour columns 7–9 are capped at 255 so they stay within colour-component
                    ' range.
                    If data(7, i) > 255 Then data(7, i) = 255
                    If data(8, i) > 255 Then data(8, i) = 255
                    If data(9, i) > 255 Then data(9, i) = 255
                    ' Field 10 is the text for board mode and type 50, and the font name for the
                    ' row right after a type-50 row. Otherwise it is a Z value, scaled by XZ比率
                    ' when that is set. At i = 1 the check reads row 0.
                    If 碁盤 = 1 Or data(5, i) = 50 Then
                        文字(i) = mondai(10)
                    ElseIf data(5, i - 1) = 50 Then
                        フォント(i) = mondai(10)
                    ElseIf XZ比率 <> 0 Then
                        data(10, i) = Val(mondai(10)) * XZ比率
                    Else
                        data(10, i) = Val(mondai(10))
                    End If
                End If
                srt = objReader.ReadLine()
                i = i + 1
            Loop
            objReader.Close()
            ' XZ比率 applies to a single load; it is reset to 0 after the notice.
            If XZ比率 <> 0 Then
                MsgBox("Ｚ座標を修正しました。", MsgBoxStyle.Exclamation, "ガイド")
                XZ比率 = 0
            End If
            描画タイプ = 0
            ' DoEvents lets pending window messages run before Refresh and the redraw.
            Application.DoEvents()
            Me.Refresh()
            Call 描画()
        End If
    End Sub

    ''' <summary>
    ''' Reads a second file into the block from row 20000 without clearing the current drawing, then
    ''' calls ファイル結合. Unlike 移動呼出, it applies no type-70 shift.
    ''' </summary>
    Private Sub 結合呼出ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 結合呼出ToolStripMenuItem.Click
        Dim objReader As System.IO.StreamReader
        Dim srt As String
        Dim mondai() As String
        Dim n As Integer
        Dim k As Integer
        TextBox1.Text = ""
        背景 = 0
        If 球技 = 1 Then
            OpenFileDialog1.InitialDirectory = stCurrentDir & 作業フォルダ
        Else
            OpenFileDialog1.InitialDirectory = stCurrentDir
        End If
        OpenFileDialog1.Filter = "描画 Files (*.txt *.mem *.csv)|*.txt;*.mem;*.csv|All Files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ファイル名 = OpenFileDialog1.FileName
            上書ファイル名 = ファイル名
            objReader = New System.IO.StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("shift-jis"))
            srt = objReader.ReadLine()
            mondai = Split(srt, ",")
            ' The joined file's header still replaces 回転角, and サイクル too when the header has two
            ' fields.
            If mondai(0) <> "" Then
                回転角 = mondai(0)
            End If
            k = 1
            For n = 1 To Len(srt)
                If Mid$(srt, n, 1) = "," Then
                    k = k + 1
                End If
            Next
            If k = 2 Then
                サイクル = CInt(Val(mondai(1)))
            End If

            Call 線情報()

            srt = objReader.ReadLine()
            ' Rows start at 20000, and i again advances per line, skipped lines included.
            i = 20000
            Do Until IsNothing(srt)
                mondai = srt.Split(",")
                If Val(srt) <> 0 AndAlso mondai(0) <> "" Then
                    data(1, i) = Val(mondai(1))
                    data(2, i) = Val(mondai(2))
                    data(3, i) = Val(mondai(3))
                    data(4, i) = Val(mondai(4))
                    data(5, i) = Val(mondai(5))
                    data(6, i) = Val(mondai(6))
                    data(7, i) = Val(mondai(7))
                    data(8, i) = Val(mondai(8))
                    data(9, i) = Val(mondai(9))
                    If data(5, i) = 60 Or data(5, i) = 61 Or data(5, i) = 70 Then
                        data(3, i) = 0
                        data(4, i) = 0
                    End If
                    If data(7, i) > 255 Then data(7, i) = 255
                    If data(8, i) > 255 Then data(8, i) = 255
                    If data(9, i) > 255 Then data(9, i) = 255
                    If 碁盤 = 1 Or data(5, i) = 50 Then
                        文字(i) = mondai(10)
                    ElseIf data(5, i - 1) = 50 Then
                        フォント(i) = mondai(10)
                    ElseIf XZ比率 <> 0 Then
                        data(10, i) = Val(mondai(10)) * XZ比率
                    Else
                        data(10, i) = Val(mondai(10))
                    End If
                End If

                srt = objReader.ReadLine()
                i = i + 1
            Loop
            objReader.Close()
            If XZ比率 <> 0 Then
                MsgBox("Ｚ座標を修正しました。", MsgBoxStyle.Exclamation, "ガイド")
                XZ比率 = 0
            End If
            ' ファイル結合 is called only after the whole file has been read and the reader closed.
            Call ファイル結合()
            描画タイプ = 0
            Application.DoEvents()
            Me.Refresh()
            Call 描画()
        End If
    End Sub

End Class
