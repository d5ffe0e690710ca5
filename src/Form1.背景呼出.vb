' Three menu handlers load drawing data from a Shift-JIS text file picked in OpenFileDialog1 into
' the shared data table, its text arrays 文字 and フォント, and a set of mode flags, then redraw. After
' the header line, each line holds comma-separated fields: field 5 is the row type, fields 7 to 9
' are capped at 255, and field 10 is stored as text, font or number depending on the type. The
' background load appends from the first free slot at or above 10000 and may switch to the MIDI
' work folder. The size-adjusted load overwrites from slot 1, rescales and centres, and copies
' MIDI rows up to 10000. The batch handler runs 連続呼び出し over numbered files, starting from the
' number the background load writes into Label5.
Option Strict Off
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' 座標
    Public 画像付 As Integer
    ''' <summary>
    ''' Set to 1 by the background load when 拡張設定 is 2 once a file has been opened.
    ''' </summary>
    Public 単音設定 As Integer
    ''' <summary>
    ''' Set to 1 by the background load when 拡張設定 is 1 once a file has been opened.
    ''' </summary>
    Public 画像縦変換 As Integer

    '-----------------------------------------------------
    ' 背景呼出
    '-----------------------------------------------------
    Private Sub 背景呼出ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 背景呼出ToolStripMenuItem.Click, ファイルからToolStripMenuItem.Click

        Dim 位置 As Integer
        Dim i As Integer

        ' 碁盤 = 1 ends the whole application through End before anything is loaded, so no later
        ' step of this handler runs in that mode.
        If 碁盤 = 1 Then
            MessageBox.Show("このツールはこれで終了します。", "ガイド")
            End
        End If

        ' MIDI関係を起動していればクリアする
        If 拡張設定 = 1 And 作業フォルダ <> "\３Ｄ図形" And 作業フォルダ <> "手書き風描画" Then
            楽器呼出1()
            楽器呼出2()
            作業フォルダ = "\MIDI関係"
        End If
        ' Setting 2 calls only 楽器呼出1, while settings 1 and 3 also call 楽器呼出2. All three switch to
        ' the MIDI work folder, which later decides whether rows below type 90 are dropped.
        If 拡張設定 = 2 And 作業フォルダ <> "\３Ｄ図形" And 作業フォルダ <> "手書き風描画" Then
            楽器呼出1()
            作業フォルダ = "\MIDI関係"
        End If
        If 拡張設定 = 3 And 作業フォルダ <> "\３Ｄ図形" And 作業フォルダ <> "手書き風描画" Then
            楽器呼出1()
            楽器呼出2()
            作業フォルダ = "\MIDI関係"
        End If
        呼出スタイル = 2
        ' The flag is cleared before loading so that it reflects only rows of this file: 5 after
        ' the first type 100 row, 4 after a type 2 row.
        MIDI拡張設定 = 0
        拡張設定クリア()

        描画データ初期化()


        ' A non-empty 楽器コード1 opens the dialog in the MIDI subfolder; otherwise it opens in the
        ' program folder.
        If 楽器コード1 <> "" Then
            OpenFileDialog1.InitialDirectory = stCurrentDir & "\MIDI関係"
        Else
            OpenFileDialog1.InitialDirectory = stCurrentDir
        End If

        OpenFileDialog1.Filter =
          "描画 Files (*.txt *.mem *.csv)|*.txt;*.mem;*.csv|All Files (*.*)|*.*"
        '「すべてのファイル」はFilterIndexプロパティで初期表示されるインデックスを指定する
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""

        ' Cancelling skips all reading, but the MIDI and redraw steps below still run with
        ' whatever the flags and table already hold.
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ファイル名 = OpenFileDialog1.FileName
            'OKボタンがクリックされたとき
            'OpenFileDialog1.FileNameで選択されたファイル名を取得できる
            Using sr As New System.IO.StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("shift-jis"))

            ' These flags read 拡張設定 after 拡張設定クリア has run, so they see its value at that point.
            If 拡張設定 = 2 Then
                単音設定 = 1
            End If
            If 拡張設定 = 1 Then
                画像縦変換 = 1
            End If

            Dim 座標文 As String
            Dim 座標() As String
            座標文 = sr.ReadLine()

            ' An empty first line marks a 書太郎 file, whose flag doubles field 6 of each row and is
            ' reset after reading; substituting "0" sets 回転角 to 0.
            If 座標文 = "" Then
                書太郎 = 1
                座標文 = "0"
            End If

            Dim 項目数 As Integer
            座標 = 座標文.Split(","c)
            If 座標(0) <> "" Then
                回転角 = 座標(0)
            End If
            項目数 = 1
            ' 項目数 counts fields as commas plus one. Only a header with exactly two fields sets
            ' サイクル, so "30,2" gives 回転角 30 and サイクル 2.
            For 位置 = 1 To Len(座標文)
                If Mid(座標文, 位置, 1) = "," Then
                    項目数 = 項目数 + 1
                End If
            Next 位置

            ' ****************
            ' 裏面用線情報を読込む行を追加
            ' ****************
            If 項目数 = 2 Then
                '裏面を含むファイル
                サイクル = Val(座標(1))
            End If
            線情報()

            座標文 = sr.ReadLine()

            ' Finds the first slot from 10000 whose type field is 0, so new rows go after rows
            ' already stored there. If no slot up to data_suu is free, i ends at data_suu + 1.
            i = 10000
            Do
                If data(5, i) = 0 Then Exit Do
                i = i + 1
            Loop Until i > data_suu

            Dim A As Integer
            A = 0

            ' Reading stops at end of file or at a line whose leading number is 99999. Lines whose
            ' leading number is 0 or empty are skipped through the label.
            Do Until (IsNothing(座標文)) Or Val(座標文) = 99999
                If Val(座標文) = 0 Then GoTo VariableZero
                座標 = 座標文.Split(","c)
                If 座標(0) = "" Then GoTo VariableZero

                data(1, i) = Val(座標(1))
                data(2, i) = Val(座標(2))
                data(3, i) = Val(座標(3))
                data(4, i) = Val(座標(4))
                data(5, i) = Val(座標(5))
                data(6, i) = Val(座標(6))
                If data(6, i) < 1 Then data(6, i) = 1  '罫線：参照点番号を１にする、shift＝3対策
                ' The clamp runs before the doubling, so field 6 in 書太郎 files is at least 2; for
                ' example 0 becomes 1 and then 2.
                If 書太郎 = 1 Then
                    data(6, i) = data(6, i) * 2
                End If
                data(7, i) = Val(座標(7))
                data(8, i) = Val(座標(8))
                data(9, i) = Val(座標(9))
                ' Only the first type 100 row acts, guarded by A. It switches to the MIDI folder,
                ' puts its field 9 into Label5 as the start number for the batch load, and sets
                ' MIDI拡張設定 to 5.
                If data(5, i) = 100 And A = 0 Then
                    作業フォルダ = "\MIDI関係"
                    Label5.Text = data(9, i)
                    MIDI拡張設定 = 5
                    A = 1
                End If
                If data(5, i) = 90 Then
                    画像付 = 1
                End If
                ' Once the work folder is the MIDI one, either from before the load or from the
                ' first type 100 row, rows of type below 90 are dropped. The slot is marked free
                ' again and i is stepped back here and forward again at the label, so the next
                ' kept row overwrites the same slot.
                If 作業フォルダ = "\MIDI関係" Then
                    If data(5, i) < 90 Then
                        data(5, i) = 0
                        i = i - 1
                        GoTo VariableZero
                    End If
                End If
                ' Because the MIDI drop runs first, a type 2 row only reaches this test when the
                ' folder is not the MIDI one.
                If data(5, i) = 2 Then
                    MIDI拡張設定 = 4
                End If
                ' Rows of types 60, 61 and 70 keep no values in fields 3 and 4.
                If data(5, i) = 60 Or data(5, i) = 61 Or data(5, i) = 70 Then
                    data(3, i) = 0
                    data(4, i) = 0
                End If
                ' Fields 7 to 9 are capped at 255 but never raised from below, so negative values
                ' pass through.
                If data(7, i) > 255 Then
                    data(7, i) = 255
                End If
                If data(8, i) > 255 Then
                    data(8, i) = 255
                End If
                If data(9, i) > 255 Then
                    data(9, i) = 255
                End If
                ' Field 10 is kept as text for types 50, 90, 100, 101 and 102. The row right after
                ' a type 50 row keeps it as text in フォント, and every other row stores its numeric
                ' value; for rows 50 then 1, row 1's field 10 goes to フォント(i).
                If data(5, i) = 50 Or data(5, i) = 90 Or data(5, i) = 100 Or data(5, i) = 101 Or data(5, i) = 102 Then
                    文字(i) = 座標(10)
                ElseIf data(5, i - 1) = 50 Then  '文の1つ前が50の場合
                    フォント(i) = 座標(10)
                Else
                    data(10, i) = Val(座標(10))
                End If
' Every path, including skipped and dropped lines, reaches this label, which reads the next line
' and moves on to the next slot.
VariableZero:
                座標文 = sr.ReadLine()
                i = i + 1
            Loop
            End Using
            書太郎 = 0
        End If

        If 作業フォルダ = "\MIDI関係" Then
            鍵盤()

            '高さ情報を求める（図の高さが横幅より大きい場合）
            If MIDI拡張設定 <> 4 Then
                画像ファイル名 = stCurrentDir & "\スライドショー\coromimiStart.jpg"
                With PictureBox1
                    ' Dividing by .Width and then multiplying by it gives Me.Width again apart
                    ' from rounding (800 / 400 * 400 = 800), so the box takes the form's size and
                    ' Zoom fits the image inside it.
                    .Size = New Size(Me.Width / .Width * .Width, Me.Height / .Height * .Height)
                    .SizeMode = PictureBoxSizeMode.Zoom
                End With
            End If
            If MIDI拡張設定 <> 4 Then
                Dim img As Image
                'Bitmap型をImage型のimgに代入（格納）
                img = Image.FromFile(画像ファイル名.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
                PictureBox1.Image = img
                ' With the box sized to the form just above, this difference is zero apart from
                ' rounding.
                y_max = PictureBox1.Height - Me.Height
            End If

        End If
        ' Outside the MIDI folder the loaded rows are drawn at once. DoEvents lets pending window
        ' messages run before the refresh.
        If 作業フォルダ <> "\MIDI関係" Then
            背景 = 1
            描画タイプ = 2
            Application.DoEvents()
            Me.Refresh()
            描画()
        ElseIf MIDI拡張設定 = 4 Then
            背景 = 1
            描画タイプ = 2
            Me.Refresh()
            描画()
            midi3()
        End If
        ' This runs after 描画, so the rows just loaded are drawn before it is called.
        If 作業フォルダ <> "\MIDI関係" Then
            描画データ初期化()
        End If

    End Sub

    '-----------------------------------------------------
    ' 連続呼び出し
    '-----------------------------------------------------
    Private Sub 連続呼び出しToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 連続呼び出しToolStripMenuItem.Click
        Dim i As Integer
        Dim 括弧 As Integer

        ' A MIDI拡張設定 of 8 or more turns this menu into a line-width reset: 太さ and the spin box go
        ' to 64, 線情報 is reapplied, and nothing is loaded.
        If MIDI拡張設定 >= 8 Then
            太さ = 64
            NumericUpDown1.Value = 64
            線情報()
            Exit Sub
        End If

        射撃 = 0

        If ライセンス = 0 Then
        End If

        ' Label5 holds the start number taken from field 9 of the first type 100 row in the
        ' background load. A zero or non-numeric label, or データ追加 being set, falls back to a single
        ' 呼び出し.
        If Val(Label5.Text) <> 0 And データ追加 = 0 Then
            描画データ初期化2()
            呼出開始 = Val(Label5.Text)
            呼出終了 = 100

            If MessageBox.Show(
                 "ファイル名： " & 呼出開始 & ".txt ～ 最大" & 呼出終了 & ".txt までのファイルを連続して結合しますか(csvは拡張２)？",
                 "確認",
                 MessageBoxButtons.YesNo,
                 MessageBoxIcon.Information
                 ) = Windows.Forms.DialogResult.Yes Then
                If MessageBox.Show(
                "( )付きですか？",
                "確認",
                MessageBoxButtons.YesNo,
                MessageBoxIcon.Information
                 ) = Windows.Forms.DialogResult.Yes Then
                    括弧 = 1
                Else
                    括弧 = 0
                End If

                ' With start 3 and brackets chosen, the names "(3)" up to "(100)" are passed, and
                ' a start above 100 runs no pass. An exception in one pass clears 拡張設定 and both
                ' menu colours, and the loop continues with the next number.
                For i = 呼出開始 To 呼出終了
                    Try
                        If 括弧 = 1 Then
                            連続呼び出し("(" & i & ")")
                        Else
                            連続呼び出し(i)
                        End If
                    Catch ex As Exception
                        拡張設定 = 0
                        拡張設定ToolStripMenuItem.BackColor = Color.White
                        拡張２設定ToolStripMenuItem.BackColor = Color.White
                    End Try
                Next
            Else
                呼び出し()
            End If
        Else
            呼び出し()
        End If

        MsgBox("音楽データがある場合は保存後[サイズ調整呼出]で呼出して下さい。", vbExclamation, "ガイド")
        Application.DoEvents()
        描画()

    End Sub

    '-----------------------------------------------------
    ' サイズ調整呼出
    '-----------------------------------------------------
    Private Sub サイズ調整呼び出しToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles サイズ調整呼び出しToolStripMenuItem.Click
        Dim 座標文 As String
        Dim 座標() As String

        ' MIDI関係を起動していればクリアする
        If 拡張設定 = 1 And 作業フォルダ <> "\３Ｄ図形" And 作業フォルダ <> "手書き風描画" Then
            楽器呼出1()
            楽器呼出2()
            作業フォルダ = "\MIDI関係"
        End If
        ' Unlike the background load, setting 3 clears nothing here, and the 碁盤 exit comes after
        ' these calls.
        If 拡張設定 = 2 And 作業フォルダ <> "\３Ｄ図形" And 作業フォルダ <> "手書き風描画" Then
            楽器呼出1()
            作業フォルダ = "\MIDI関係"
        End If

        If 碁盤 = 1 Then
            MessageBox.Show("このツールはこれで終了します。", "ガイド")
            End
        End If

        拡張設定クリア()
        全クリア()
        呼出スタイル = 3
        背景 = 0
        ' The work folder is then forced to 手書き風描画, replacing any MIDI folder set above, so only a
        ' type 100 row in the file can make it the MIDI one again.
        MIDI拡張設定 = 0
        作業フォルダ = "手書き風描画"
        If Val(Label5.Text) <> 0 Then
        End If

        If 楽器コード1 <> "" Then
            OpenFileDialog1.InitialDirectory = stCurrentDir & "\MIDI関係"
        Else
            ' Without 楽器コード1 the dialog opens in the 手書き風描画 subfolder that was just set.
            OpenFileDialog1.InitialDirectory = stCurrentDir & "\" & 作業フォルダ
        End If
        OpenFileDialog1.Filter =
          "描画 Files (*.txt *.mem *.csv)|*.txt;*.mem;*.csv|All Files (*.*)|*.*"
        '「すべてのファイル」はFilterIndexプロパティで初期表示されるインデックスを指定する
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ファイル名 = OpenFileDialog1.FileName
            'OKボタンがクリックされたとき
            'OpenFileDialog1.FileNameで選択されたファイル名を取得できる
            Using sr As New System.IO.StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("shift-jis"))

            座標文 = sr.ReadLine()
            If 座標文 = "" Then
                書太郎 = 1
                座標文 = "0"
            End If
            座標 = 座標文.Split(","c)

            If 座標(0) <> "" Then
                回転角 = 座標(0)
            End If

            ' ****************
            ' 裏面用線情報を読込む行を追加
            ' ****************
            線情報()

            座標文 = sr.ReadLine()

            ' Unlike the background load, this writes from slot 1 over existing rows. i and j are
            ' not declared in this method, so their values remain shared with other code.
            i = 1
            Do Until (IsNothing(座標文)) Or Val(座標文) = 99999
                If Val(座標文) = 0 Then GoTo ReadCount
                座標 = 座標文.Split(","c)
                If 座標(0) = "" Then GoTo ReadCount

                data(1, i) = Val(座標(1))
                data(2, i) = Val(座標(2))
                data(3, i) = Val(座標(3))
                data(4, i) = Val(座標(4))
                data(5, i) = Val(座標(5))
                data(6, i) = Val(座標(6))
                If data(6, i) < 1 Then data(6, i) = 1  '罫線：参照点番号を１にする、shift＝3対策
                If 書太郎 = 1 Then
                    data(6, i) = data(6, i) * 2
                End If
                data(7, i) = Val(座標(7))
                data(8, i) = Val(座標(8))
                data(9, i) = Val(座標(9))
                If data(5, i) = 60 Or data(5, i) = 61 Or data(5, i) = 70 _
                          Or data(5, i) = 90 Or data(5, i) = 91 Or data(5, i) = 96 Then
                    data(3, i) = 0
                    data(4, i) = 0
                End If
                ' A type 100 row switches to the MIDI folder and sets MIDI拡張設定 to 6, which
                ' triggers the copy to slot 10000 after reading.
                If data(5, i) = 100 Then
                    作業フォルダ = "\MIDI関係"
                    MIDI拡張設定 = 6
                End If

                ' A type 1 row that follows a type 100 row directly, or after up to five more type
                ' 1 rows, gets field 6 set to 1; the same rule follows type 90 rows. Rows
                ' 100,1,1,1 set it in all three type 1 rows, and a seventh type 1 row keeps its
                ' own value.
                If data(5, i - 1) = 100 Then
                    If data(5, i) = 1 Then
                        data(6, i) = 1
                    End If
                End If
                If i > 2 Then
                    If data(5, i - 2) = 100 And data(5, i - 1) = 1 Then
                        If data(5, i) = 1 Then
                            data(6, i) = 1
                        End If
                    End If
                End If
                If i > 3 Then
                    If data(5, i - 3) = 100 And data(5, i - 2) = 1 And data(5, i - 1) = 1 Then
                        If data(5, i) = 1 Then
                            data(6, i) = 1
                        End If
                    End If
                End If
                If i > 4 Then
                    If data(5, i - 4) = 100 And data(5, i - 3) = 1 And
                              data(5, i - 2) = 1 And data(5, i - 1) = 1 Then
                        If data(5, i) = 1 Then
                            data(6, i) = 1
                        End If
                    End If
                End If
                If i > 5 Then
                    If i > 5 Then
                        If data(5, i - 5) = 100 And data(5, i - 4) = 1 And
                                  data(5, i - 3) = 1 And data(5, i - 2) = 1 And data(5, i - 1) = 1 Then
                            If data(5, i) = 1 Then
                                data(6, i) = 1
                            End If
                        End If
                    End If
                End If
                If i > 6 Then
                    If i > 3 Then
                        If data(5, i - 6) = 100 And data(5, i - 5) = 1 And data(5, i - 4) = 1 And
                                  data(5, i - 3) = 1 And data(5, i - 2) = 1 And data(5, i - 1) = 1 Then
                            If data(5, i) = 1 Then
                                data(6, i) = 1
                            End If
                        End If
                    End If
                End If
                ' -----------------------------------90でも実行
                If data(5, i - 1) = 90 Then
                    If data(5, i) = 1 Then
                        data(6, i) = 1
                    End If
                End If
                If i > 2 Then

                    If data(5, i - 2) = 90 And data(5, i - 1) = 1 Then
                        If data(5, i) = 1 Then
                            data(6, i) = 1
                        End If
                    End If
                End If
                If i > 3 Then

                    If data(5, i - 3) = 90 And data(5, i - 2) = 1 And data(5, i - 1) = 1 Then
                        If data(5, i) = 1 Then
                            data(6, i) = 1
                        End If
                    End If
                End If
                If i > 4 Then
                    If data(5, i - 4) = 90 And data(5, i - 3) = 1 And
                         data(5, i - 2) = 1 And data(5, i - 1) = 1 Then
                        If data(5, i) = 1 Then
                            data(6, i) = 1
                        End If
                    End If
                End If
                If i > 5 Then
                    If i > 5 Then
                        If data(5, i - 5) = 90 And data(5, i - 4) = 1 And
                              data(5, i - 3) = 1 And data(5, i - 2) = 1 And data(5, i - 1) = 1 Then
                            If data(5, i) = 1 Then
                                data(6, i) = 1
                            End If
                        End If
                    End If
                End If
                If i > 6 Then
                    If data(5, i - 6) = 90 And data(5, i - 5) = 1 And data(5, i - 4) = 1 And
                              data(5, i - 3) = 1 And data(5, i - 2) = 1 And data(5, i - 1) = 1 Then
                        If data(5, i) = 1 Then
                            data(6, i) = 1
                        End If
                    End If
                End If
                '--------------------------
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

                ' Field 10 is text for type 50 and for types 90 and above, font text for a row
                ' right after a type 50 row, and otherwise a number scaled by XZ比率 when that is
                ' set; with XZ比率 0.5, "40" stores 20.
                If 碁盤 = 1 Or data(5, i) = 50 Or data(5, i) >= 90 Or data(5, i) = 100 Or data(5, i) = 101 Or data(5, i) = 102 Then
                    文字(i) = 座標(10)
                ElseIf data(5, i - 1) = 50 Or data(5, i) >= 90 Then  '文の1つ前が50の場合
                    フォント(i) = 座標(10)
                ElseIf XZ比率 <> 0 Then
                    data(10, i) = Val(座標(10)) * XZ比率
                Else
                    data(10, i) = Val(座標(10))
                End If
ReadCount:
                座標文 = sr.ReadLine()
                i = i + 1
            Loop
            End Using
            ' XZ比率 is reset after one load, so the next load stores field 10 unscaled. The guide
            ' message calls the scaled value the Z coordinate.
            If XZ比率 <> 0 Then
                MsgBox("Ｚ座標を修正しました。", vbExclamation, "ガイド")
                XZ比率 = 0
            End If
            拡大縮小2()
            ' Field 6 was doubled on read, so values below 2 here come from later changes such as
            ' the type 100 and 90 run rules setting 1. They are raised back to 2 up to the first
            ' row of type 0.
            If 書太郎 = 1 Then
                i = 1
                Do Until data(5, i) = 0
                    If data(6, i) < 2 Then
                        data(6, i) = 2
                    End If
                    i = i + 1
                Loop
                書太郎 = 0
            End If
            センタリング()
            センタリング()
            描画タイプ = 3
            Me.Refresh()
            paint描画()
        End If

        ' MIDI拡張設定 was set to 0 before the dialog and becomes 6 through a type 100 row in the
        ' file. Rows of types 100 to 102, from slot 1 up to the first type 0 row, are copied with
        ' their text and font to consecutive slots from 10000, over whatever is there, and midi3
        ' then runs with the flag at 4.
        If 作業フォルダ = "\MIDI関係" And MIDI拡張設定 = 6 Then
            背景 = 1
            i = 1
            j = 10000
            Do Until data(5, i) = 0
                If data(5, i) = 100 Or data(5, i) = 101 Or data(5, i) = 102 Then
                    data(1, j) = data(1, i)
                    data(2, j) = data(2, i)
                    data(3, j) = data(3, i)
                    data(4, j) = data(4, i)
                    data(5, j) = data(5, i)
                    data(6, j) = data(6, i)
                    data(7, j) = data(7, i)
                    data(8, j) = data(8, i)  '管制コード
                    data(9, j) = data(9, i)
                    data(10, j) = data(10, i)
                    文字(j) = 文字(i)
                    フォント(j) = フォント(i)
                    j = j + 1
                End If
                i = i + 1
            Loop
            MIDI拡張設定 = 4
            midi3()
        End If


        ' This runs even when the dialog is cancelled and judges slot 1 of whatever the table
        ' holds. A first row of type below 63 with a positive field 10 switches to the 3D folder,
        ' sets 拡張設定 to 1 and colours the menu item gold.
        If data(5, 1) < 63 And data(10, 1) > 0 Then
            作業フォルダ = "\３Ｄ図形"
            拡張設定 = 1
            拡張設定ToolStripMenuItem.BackColor = Color.Gold
        End If

    End Sub

End Class
