' Turns the computer keyboard into a MIDI instrument. 鍵盤 loads a note table from a Shift-JIS text
' file into data rows numbered from 20000 up. midi2 maps each pressed key to a note number, finds
' that note's row in the table, copies it into scratch rows from 1 up, redraws, and appends the
' scratch rows to a recording kept in rows 10000–19999. midi3 plays that recording through a MIDI
' output. Column 5 of every row holds its type (100 a key's note row, 90 a slide, 101/102
' instrument names, 0 the end), column 6 a length, and columns 1–4, 7 and 8 note numbers.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to 1 by the keyboard menu item when any of rows 1–10000 has type 1 or 2, and reset to 0
    ''' just before that scan.
    ''' </summary>
    Public 描画データ As Integer

    ''' <summary>
    ''' 和音指定 has three states: 0 is idle, 1 means a chord command key (one of the ten codes below)
    ''' was pressed, and 2 means the next key now picks the chord's root. Any other key falls
    ''' through to the single-note path.
    ''' </summary>
    Sub midi2(ByVal keycode As Integer) '和音指定コマンドの割り込み

        Dim i As Integer, S As Integer, k As Integer


        ' In state 1, any key other than the ten command keys moves the state to 2, and that key
        ' still runs through the code below.
        If 和音指定 = 1 Then
            If keycode = 81 Or keycode = 87 Or keycode = 69 Or keycode = 82 Or keycode = 84 Or keycode = 89 Or keycode = 85 Or keycode = 73 Or keycode = 79 Or keycode = 80 Then
            Else
                和音指定 = 2
            End If
        End If
        ' Codes 65, 70, 75 and 186 return here after the state change above. So one of them
        ' pressed after a command arms state 2 without playing, and the key after it chooses the
        ' chord.
        If keycode = 65 Or keycode = 70 Or keycode = 75 Or keycode = 186 Then Exit Sub

        '拡張コマンドの割り込み
        If keycode = 81 And 和音指定 = 0 Then 和音 = 1 : 和音指定 = 1
        ' Each command key stores one chord kind in 和音 (81 gives 1, and so on to 80, which gives
        ' 10), but only from the idle state. A second command key pressed while one is pending
        ' changes nothing.
        If keycode = 87 And 和音指定 = 0 Then 和音 = 2 : 和音指定 = 1
        If keycode = 69 And 和音指定 = 0 Then 和音 = 3 : 和音指定 = 1
        If keycode = 82 And 和音指定 = 0 Then 和音 = 4 : 和音指定 = 1
        If keycode = 84 And 和音指定 = 0 Then 和音 = 5 : 和音指定 = 1
        If keycode = 89 And 和音指定 = 0 Then 和音 = 6 : 和音指定 = 1
        If keycode = 85 And 和音指定 = 0 Then 和音 = 7 : 和音指定 = 1 : MsgBox("ｍｉｎｏｒ ３ｒｄ を重ねる（C C# D）")
        If keycode = 73 And 和音指定 = 0 Then 和音 = 8 : 和音指定 = 1 : MsgBox("５ｔｈ を一つ上げる(半音は未調整)")
        If keycode = 79 And 和音指定 = 0 Then 和音 = 9 : 和音指定 = 1 : MsgBox("Ｍａｊｏｒコードの３ｒｄを一つ上げる")
        If keycode = 80 And 和音指定 = 0 Then 和音 = 10 : 和音指定 = 1
        ' The command key itself plays and records nothing.
        If 和音指定 = 1 Then Exit Sub

        '和音コードの対応
        If 和音 > 0 And 和音指定 = 2 Then
            和音指定 = 0
            ' For kind 10 these codes return at once; the state is already back to 0, but 和音 keeps
            ' its value for later keys.
            If 和音 = 10 Then
                If keycode = 65 Or keycode = 83 Or keycode = 68 Or keycode = 70 Or keycode = 71 Or keycode = 72 Or keycode = 74 Or keycode = 75 Or keycode = 76 Or keycode = 187 Or keycode = 186 Then Exit Sub
                和音コード10(keycode)
            ElseIf 和音 = 8 Then
                和音コード8(keycode)

            Else
                和音コード(keycode)
            End If
        Else
            ' Maps the key code to a MIDI note for the current octave, where each step of オクターブ
            ' adds 12: Z gives 36 + 12 × オクターブ, so 60 at octave 2. The letter rows give a
            ' chromatic run up to code 226 (root + 17), space repeats B's note, the number-pad
            ' codes 96–105 give only the natural notes, and codes 196–204 give the semitones
            ' between those.
            If オクターブ = 0 Then
                If keycode = 90 Then i = 36
                If keycode = 83 Then i = 37
                If keycode = 88 Then i = 38
                If keycode = 68 Then i = 39
                If keycode = 67 Then i = 40
                If keycode = 86 Then i = 41
                If keycode = 71 Then i = 42
                If keycode = 66 Then i = 43
                If keycode = 32 Then i = 43

                If keycode = 72 Then i = 44
                If keycode = 78 Then i = 45
                If keycode = 74 Then i = 46
                If keycode = 77 Then i = 47
                If keycode = 188 Then i = 48
                If keycode = 76 Then i = 49
                If keycode = 190 Then i = 50
                If keycode = 187 Then i = 51
                If keycode = 191 Then i = 52
                If keycode = 226 Then i = 53
                If keycode = 96 Then i = 36
                If keycode = 97 Then i = 38
                If keycode = 98 Then i = 40
                If keycode = 99 Then i = 41
                If keycode = 100 Then i = 43
                If keycode = 101 Then i = 45
                If keycode = 102 Then i = 47
                If keycode = 103 Then i = 48
                If keycode = 104 Then i = 50
                If keycode = 105 Then i = 52
                If keycode = 196 Then i = 37
                If keycode = 197 Then i = 39
                If keycode = 199 Then i = 42
                If keycode = 200 Then i = 44
                If keycode = 201 Then i = 46
                If keycode = 203 Then i = 49
                If keycode = 204 Then i = 51
            End If
            If オクターブ = 1 Then
                If keycode = 90 Then i = 48
                If keycode = 83 Then i = 49
                If keycode = 88 Then i = 50
                If keycode = 68 Then i = 51
                If keycode = 67 Then i = 52
                If keycode = 86 Then i = 53
                If keycode = 71 Then i = 54
                If keycode = 66 Then i = 55
                If keycode = 32 Then i = 55
                If keycode = 72 Then i = 56
                If keycode = 78 Then i = 57
                If keycode = 74 Then i = 58
                If keycode = 77 Then i = 59
                If keycode = 188 Then i = 60
                If keycode = 76 Then i = 61
                If keycode = 190 Then i = 62
                If keycode = 187 Then i = 63
                If keycode = 191 Then i = 64
                If keycode = 226 Then i = 65
                If keycode = 96 Then i = 48
                If keycode = 196 Then i = 49
                If keycode = 97 Then i = 50
                If keycode = 98 Then i = 52
                If keycode = 99 Then i = 53
                If keycode = 100 Then i = 55
                If keycode = 101 Then i = 57
                If keycode = 102 Then i = 59
                If keycode = 103 Then i = 60
                If keycode = 104 Then i = 62
                If keycode = 105 Then i = 64
                If keycode = 196 Then i = 49
                If keycode = 197 Then i = 51
                If keycode = 199 Then i = 54
                If keycode = 200 Then i = 56
                If keycode = 201 Then i = 58
                If keycode = 203 Then i = 61
                If keycode = 204 Then i = 63
            End If
            If オクターブ = 2 Then
                If keycode = 90 Then i = 60
                If keycode = 83 Then i = 61
                If keycode = 88 Then i = 62
                If keycode = 68 Then i = 63
                If keycode = 67 Then i = 64
                If keycode = 86 Then i = 65
                If keycode = 71 Then i = 66
                If keycode = 66 Then i = 67
                If keycode = 32 Then i = 67
                If keycode = 72 Then i = 68
                If keycode = 78 Then i = 69
                If keycode = 74 Then i = 70
                If keycode = 77 Then i = 71
                If keycode = 188 Then i = 72
                If keycode = 76 Then i = 73
                If keycode = 190 Then i = 74
                If keycode = 187 Then i = 75
                If keycode = 191 Then i = 76
                If keycode = 226 Then i = 77
                If keycode = 96 Then i = 60
                If keycode = 97 Then i = 62
                If keycode = 98 Then i = 64
                If keycode = 99 Then i = 65
                If keycode = 100 Then i = 67
                If keycode = 101 Then i = 69
                If keycode = 102 Then i = 71
                If keycode = 103 Then i = 72
                If keycode = 104 Then i = 74
                If keycode = 105 Then i = 76
                If keycode = 196 Then i = 61
                If keycode = 197 Then i = 63
                If keycode = 199 Then i = 66
                If keycode = 200 Then i = 68
                If keycode = 201 Then i = 70
                If keycode = 203 Then i = 73
                If keycode = 204 Then i = 75
            End If
            If オクターブ = 3 Then
                If keycode = 90 Then i = 72
                If keycode = 83 Then i = 73
                If keycode = 88 Then i = 74
                If keycode = 68 Then i = 75
                If keycode = 67 Then i = 76
                If keycode = 86 Then i = 77
                If keycode = 71 Then i = 78
                If keycode = 66 Then i = 79
                If keycode = 32 Then i = 79
                If keycode = 72 Then i = 80
                If keycode = 78 Then i = 81
                If keycode = 74 Then i = 82
                If keycode = 77 Then i = 83
                If keycode = 188 Then i = 84
                If keycode = 76 Then i = 85
                If keycode = 190 Then i = 86
                If keycode = 187 Then i = 87
                If keycode = 191 Then i = 88
                If keycode = 226 Then i = 89

                If keycode = 96 Then i = 72
                If keycode = 97 Then i = 74
                If keycode = 98 Then i = 76
                If keycode = 99 Then i = 77
                If keycode = 100 Then i = 79
                If keycode = 101 Then i = 81
                If keycode = 102 Then i = 83
                If keycode = 103 Then i = 84
                If keycode = 104 Then i = 86
                If keycode = 105 Then i = 88
                If keycode = 196 Then i = 73
                If keycode = 197 Then i = 75
                If keycode = 199 Then i = 78
                If keycode = 200 Then i = 80
                If keycode = 201 Then i = 82
                If keycode = 203 Then i = 85
                If keycode = 204 Then i = 87
            End If
            ' An unmapped key leaves i at 0 and is ignored, unless a chord kind is still pending;
            ' then the path continues with i = 0.
            If i = 0 And 和音 = 0 Then Exit Sub
            ' Clears scratch rows from row 1 up to the first row whose type is already 0, so
            ' leftovers of an earlier fill of up to 14 rows are wiped before refilling.
            S = 1

            Do While data(5, S) <> 0
                For k = 1 To 10
                    data(k, S) = 0
                Next k
                S = S + 1
            Loop
            MIDI拡張設定 = 8
            ' Searches the loaded table from row 20000 for the first type-100 row whose column 1
            ' equals the note. The search stops at the first type-0 row, so a note with no row
            ' leaves the scratch rows empty.
            S = 20000

            Do While data(5, S) <> 0
                If data(5, S) = 100 And data(1, S) = i Then

                    ' The found row's length is overwritten in the table itself with the current
                    ' 太さ, so later presses of that key copy the new value too.
                    data(6, S) = 太さ
                    ' In ocarina mode, the 13 rows before the match are copied along with it into
                    ' scratch rows 1–14. Otherwise only the row before it and the match go into
                    ' rows 1–2. The match's font text is kept at scratch position 14 or 2.
                    If オカリナ = 1 Then
                        For k = 1 To 10
                            data(k, 1) = data(k, S - 13)
                            data(k, 2) = data(k, S - 12)
                            data(k, 3) = data(k, S - 11)
                            data(k, 4) = data(k, S - 10)
                            data(k, 5) = data(k, S - 9)
                            data(k, 6) = data(k, S - 8)
                            data(k, 7) = data(k, S - 7)
                            data(k, 8) = data(k, S - 6)
                            data(k, 9) = data(k, S - 5)
                            data(k, 10) = data(k, S - 4)
                            data(k, 11) = data(k, S - 3)
                            data(k, 12) = data(k, S - 2)
                            data(k, 13) = data(k, S - 1)
                            data(k, 14) = data(k, S)
                        Next k
                        フォント(14) = フォント(S)
                    Else
                        For k = 1 To 10
                            data(k, 1) = data(k, S - 1)
                            data(k, 2) = data(k, S)
                        Next k
                        フォント(2) = フォント(S)
                    End If
                    フォント(2) = フォント(S)
                    ' Only the first matching row is used.
                    Exit Do
                End If
                S = S + 1
            Loop
        End If

        ' After a single note, MIDI拡張設定 is always 8 here; after a chord it keeps its earlier
        ' value. The redraw uses 従来描画 = 0 in ocarina mode and 1 otherwise.
        If MIDI拡張設定 > 7 Then
            鍵盤位置表示停止 = 0

            If オカリナ = 1 Then
                従来描画 = 0
            Else
                従来描画 = 1
            End If
            描画()
            Me.Refresh()
        End If

        ' Finds the first empty row of the recording area. If all of 10000–19999 hold rows, the
        ' loop ends with S at 20000.
        For S = 10000 To 19999   'もしあればだが　You will insert the following chord.
            If data(5, S) = 0 Then Exit For
        Next S

        ' Appends the scratch rows at S. Ocarina mode copies 14 rows, the last of which gets the
        ' current 太さ as its length. After a chord, rows from 1 up to the first type-0 row are
        ' copied. Otherwise 2 rows are copied, with the last scratch font text going into 文字 and
        ' フォント.
        If オカリナ = 1 Then
            For k = 1 To 10
                data(k, S) = data(k, 1)
                data(k, S + 1) = data(k, 2)
                data(k, S + 2) = data(k, 3)
                data(k, S + 3) = data(k, 4)
                data(k, S + 4) = data(k, 5)
                data(k, S + 5) = data(k, 6)
                data(k, S + 6) = data(k, 7)
                data(k, S + 7) = data(k, 8)
                data(k, S + 8) = data(k, 9)
                data(k, S + 9) = data(k, 10)
                data(k, S + 10) = data(k, 11)
                data(k, S + 11) = data(k, 12)
                data(k, S + 12) = data(k, 13)
                data(k, S + 13) = data(k, 14)
            Next k
            文字(S + 12) = フォント(14)
            フォント(S + 13) = フォント(14)
            data(6, S + 13) = 太さ
        ElseIf 和音 > 0 Then

            ' After the copy, 和音 is cleared so the next key is a single note again.
            j = 1
            Do While data(5, j) <> 0
                For k = 1 To 10
                    data(k, S) = data(k, j)
                Next k
                S = S + 1
                j = j + 1
            Loop
            和音 = 0
        Else
            For k = 1 To 10
                data(k, S) = data(k, 1)
                data(k, S + 1) = data(k, 2)
            Next k
            文字(S) = フォント(2)
            フォント(S + 1) = フォント(2)
        End If
    End Sub

    ''' <summary>
    ''' Switches the form into keyboard mode. An earlier extended setting is cleared first, and
    ''' single-note mode (単音設定 = 1) ends the program instead. Otherwise the drawing settings are
    ''' reset before 鍵盤 loads the note table.
    ''' </summary>
    Private Sub 鍵盤ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 鍵盤ToolStripMenuItem.Click
        PictureBox1.Image = Nothing
        If 拡張設定 = 1 Then
            和音反転 = 1

            拡張設定クリア()
        End If
        ' End stops the whole application at once, so nothing after it runs in single-note mode.
        If 単音設定 = 1 Then
            MessageBox.Show("このツールはこれで終了します。", "ガイド")

            End
        End If
        ' Setting 8 makes midi2 redraw after each key and makes midi3 sound only rows of type 90
        ' and above.
        MIDI拡張設定 = 8
        単音設定 = 0

        楽器呼出1()
        楽器呼出2()
        太さ = 24
        描画タイプ = 2
        線情報()
        Dim i As Integer
        ' Any type-100 row among rows 1–10000 (the scratch rows and the first recording row)
        ' selects the MIDI folder.
        For i = 1 To 10000
            If data(5, i) = 100 Then
                作業フォルダ = "\MIDI関係"
                Exit For
            End If
        Next i
        描画データ = 0
        For i = 1 To 10000
            If data(5, i) = 1 Or data(5, i) = 2 Then
                描画データ = 1
                MsgBox("描画データ有り", MsgBoxStyle.Exclamation, "ガイド")
                Exit For
            End If
        Next i
        ' The background is rebuilt whenever the folder is set, whether by the scan above or by an
        ' earlier value of 作業フォルダ.
        If 作業フォルダ = "\MIDI関係" Then
            背景クリア()

            背景にコピー()

        End If


        鍵盤()

        If ライセンス = 0 Then MsgBox("キーをタッチして下さい。", MsgBoxStyle.Exclamation, "ガイド")
    End Sub

    ''' <summary>
    ''' Chooses the image and note-table file for the plain or ocarina keyboard and sets the
    ''' starting octave (1 plain, 2 ocarina). When ocarina is off and MIDI拡張設定 is 4, the previous
    ''' 画像ファイル名 and ファイル名 are reused. The file's first line is a header, and every later line
    ''' becomes one data row from 20000 up.
    ''' </summary>
    Sub 鍵盤()

        Dim i As Integer
        If オカリナ = 1 Then
            画像ファイル名 = stCurrentDir + "\MIDI関係\鍵盤＋オカリナ.jpg"
            ファイル名 = stCurrentDir + "\MIDI関係\MIDIノートナンバープラスオカリナ.txt"
            オクターブ = 2
            オカリナ = 1

            拡張設定 = 0
            描画タイプ = 2


        ElseIf MIDI拡張設定 = 4 Then
        Else
            画像ファイル名 = stCurrentDir + "\MIDI関係\鍵盤.jpg"
            ファイル名 = stCurrentDir + "\MIDI関係\MIDIノートナンバープラス.txt"
            オクターブ = 1
            描画タイプ = 4
            従来描画 = 1
        End If


        If MIDI拡張設定 <> 4 Then

        End If

        作業フォルダ = "\MIDI関係"


        Dim S As String, DataList As Integer

        ' A missing file throws here.
        Dim sr = New IO.StreamReader(ファイル名, System.Text.Encoding.GetEncoding("shift-jis"))
        S = sr.ReadLine


        ' Header line: a non-empty first field sets 回転角.
        Dim sa() As String = S.Split(",")
        If sa(0) <> "" Then 回転角 = sa(0)


        ' Counts fields as commas plus one. サイクル is read only when the header has exactly two
        ' fields: "30,4" gives 4, while "30,4,5" leaves サイクル unchanged.
        i = 1
        Dim rr As Integer
        For rr = 1 To Len(S)
            If Mid(S, rr, 1) = "," Then
                i = i + 1
            End If
        Next

        If i = 2 Then サイクル = Val(sa(1))

        線情報()

        S = sr.ReadLine
        ' DataList advances for every line read, skipped or not, so the file's second line is row
        ' 20000 and a skipped line leaves its row as it was.
        DataList = 20000
        Do While Not IsNothing(S)

            ' Lines whose leading value is 0 or not numeric are skipped. A loaded line needs at
            ' least 11 comma-separated fields, or the indexing below throws.
            If Val(S) <> 0 Then
                ' The line's own first field is tested, so an empty first header field loads
                ' the rows too.
                If S.Split(",")(0) <> "" Then
                    sa = S.Split(",")


                    data(1, DataList) = Val(sa(1))
                    data(2, DataList) = Val(sa(2))
                    data(3, DataList) = Val(sa(3))
                    data(4, DataList) = Val(sa(4))
                    data(5, DataList) = Val(sa(5))
                    data(6, DataList) = Val(sa(6))
                    data(7, DataList) = Val(sa(7))
                    data(8, DataList) = Val(sa(8))
                    data(9, DataList) = Val(sa(9))
                    data(10, DataList) = Val(sa(10))
                    ' Types 60, 61 and 70 drop columns 3 and 4, and type-100 rows drop columns
                    ' 7–9. So a key's note row carries no extra chord notes and no column-9 value.
                    ' Columns 7–9 are capped at 255.
                    If data(5, DataList) = 60 Or data(5, DataList) = 61 Or data(5, DataList) = 70 Then data(3, DataList) = 0 : data(4, DataList) = 0
                    If data(5, DataList) = 100 Then data(7, DataList) = 0 : data(8, DataList) = 0 : data(9, DataList) = 0
                    If data(7, DataList) > 255 Then data(7, DataList) = 255
                    If data(8, DataList) > 255 Then data(8, DataList) = 255
                    If data(9, DataList) > 255 Then data(9, DataList) = 255

                    ' A type-100 row also keeps field 10 as text in フォント, which midi2 carries into
                    ' the recording.
                    If data(5, DataList) = 100 Then
                        フォント(DataList) = sa(10)
                    ElseIf data(5, DataList - 1) = 100 Then

                    Else

                        data(10, DataList) = Val(sa(10))
                    End If
                End If
            End If
            S = sr.ReadLine
            DataList = DataList + 1

        Loop '　データ行が有る限り

        sr.Close()

    End Sub


    ''' <summary>
    ''' Reloads the note table and shows a start image unless the setting is 4 or 8. It then plays
    ''' the recording if that holds a type-100 row, or three fixed notes otherwise.
    ''' </summary>
    Private Sub MIDIToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIDIToolStripMenuItem.Click

        Dim i As Integer, k As Integer, img As Image

        鍵盤()

        If MIDI拡張設定 <> 4 And MIDI拡張設定 <> 8 Then


            画像ファイル名 = stCurrentDir + "\スライドショー\coromimiStart.jpg"

            With PictureBox1
                ' Multiplies the box size by the form-to-box ratio, which makes it the form's
                ' size: a 400-wide box on an 800-wide form becomes 400 × 2 = 800.
                .Size = New Size(CInt(.Size.Width * (Me.Width / PictureBox1.Width)), CInt(.Size.Height * (Me.Height / PictureBox1.Height)))
                Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
            End With
        End If

        If MIDI拡張設定 <> 4 And MIDI拡張設定 <> 8 Then

            img = Image.FromFile(画像ファイル名.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
            PictureBox1.Image = img
            ' The box's excess over the form, about 0 after the resize above.
            x_max = PictureBox1.Width - Me.Width
            y_max = PictureBox1.Height - Me.Height

        End If

        ' Only the recording area is searched; k stays 0 when it has no type-100 row.
        For i = 10000 To 19999

            If data(5, i) = 100 Then
                k = 1
                Exit For
            End If
        Next i
        If k = 1 Then
            midi3()
        Else
            ' Device -1 is the winmm MIDI mapper; the output is closed after the three notes.
            midiOutOpen(hMidi, -1, 0, 0, 0)
            PlayNote(86, 1000) : PlayNote(88, 1000) : PlayNote(89, 1000)
            midiOutClose(hMidi)

        End If

    End Sub
    ''' <summary>
    ''' Plays recording rows from 10000 up to the first type-0 row on one MIDI output, which is
    ''' closed at the end. A row may set instrument names, show a slide, or set loudness or the
    ''' tempo step. It then sounds its notes for data(6) × 40 ms, scaled by the Label5 step.
    ''' </summary>
    Sub midi3()

        Dim i As Integer, j As UInt32()
        midiOutOpen(hMidi, -1, 0, 0, 0)

        If MIDI拡張設定 = 8 Then
        End If
        For i = 10000 To 19999
            If MIDI拡張設定 <> 10 Then
                ' Instrument rows are read before the end test and before the type filter below,
                ' so they take effect in every setting except 10.
                If data(5, i) = 101 Then 楽器コード1 = 文字(i)
                If data(5, i) = 102 Then 楽器コード2 = 文字(i)
            End If
            If data(5, i) = 0 Then Exit For


            ' From setting 4 upward, only rows of type 90 and above sound; the keyboard path sets
            ' 8, and its recorded note rows are type 100.
            If MIDI拡張設定 > 3 Then
                If data(5, i) < 90 Then Continue For
            End If
            If MIDI拡張設定 <> 4 Then
                Me.Refresh()
            End If
            ' Type-90 rows show the slide-show image named in 文字(i), unless 拡張設定 is 1, setting 6
            ' is active or the name is empty. The row still sounds its columns afterwards.
            If data(5, i) = 90 Then

                If 拡張設定 <> 1 Then
                    If MIDI拡張設定 <> 6 And 文字(i) <> "" Then
                        画像ファイル名 = stCurrentDir + "\スライドショー\" + 文字(i)
                        Dim img = Image.FromFile(画像ファイル名.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
                        ' The previous slide is released before the next takes its place.
                        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
                        PictureBox1.Image = img
                        x_max = PictureBox1.Width - Me.Width
                        y_max = PictureBox1.Height - Me.Height
                        ' When 画像縦変換 is 1, the loaded image is turned a quarter-turn in place.
                        If 画像縦変換 = 1 Then
                            With PictureBox1
                                .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                                .Image = .Image()
                            End With
                        End If
                    End If
                End If

            End If

            Dim m As Integer
            If オカリナ = 1 Then
                ' Length in milliseconds is column 6 × 40, so the default 太さ of 24 gives 960.
                m = (data(6, i) * 40)
            Else
                m = (data(6, i) * 40)
            End If
            ' A Label5 step n shortens a note by (n+1)/10 when positive and lengthens it by
            ' (|n|+1)/10 when negative. With 960 ms, n = 2 gives 672 and n = −2 gives 1248. Any n
            ' of 9 or more ends at 0 after the clamp.
            If Val(Label5.Text) > 0 Then
                m = m - (m * (Val(Label5.Text) + 1)) / 10
            End If
            If Val(Label5.Text) < 0 Then
                m = m - (m * (Val(Label5.Text) - 1)) / 10
            End If
            If m < 0 Then m = 0

            ' These columns are held as text and compared below both as numbers and with "0".
            Dim a1 As String = data(1, i)
            Dim a2 As String = data(2, i)
            Dim a3 As String = data(3, i)
            Dim a4 As String = data(4, i)
            Dim a7 As String = data(7, i)
            Dim a8 As String = data(8, i)
            Dim a9 As String = data(9, i)
            ' Column 9 sets 強弱: 0 gives 60, 24–95 is used as is, and other values keep the last
            ' one. A value of 1–9 instead fills a Label5 reading "0" with that step, which changes
            ' lengths only from the next row on, since m is already computed.
            If a9 = 0 Then
                強弱 = 60
            ElseIf a9 > 0 And a9 < 10 Then
                If Label5.Text = "0" Then Label5.Text = Str(a9)
            ElseIf a9 > 23 And a9 < 96 Then
                強弱 = a9
            End If
            ' Single-note mode sounds only column 1; note 132 is a rest of the same length.
            If 単音設定 = 1 Then

                If a1 = "132" Then
                    System.Threading.Thread.Sleep(m)

                Else
                    PlayNote(a1, m)
                End If
            Else
                ' Otherwise a lone column 1 sounds alone, and a chord takes notes up to the first
                ' "0" in columns 2, 3, 4, 7 and 8. Columns 5 and 6 are type and length, and column
                ' 9 never sounds, so at most six notes are sent. For example, 60, 64, 67 and then
                ' 0 in column 4 plays three notes.
                If a1 = "132" Then
                    System.Threading.Thread.Sleep(m)
                ElseIf Not a1 = "0" And a2 = "0" Then
                    PlayNote(a1, m)
                ElseIf a3 = "0" Then
                    j = New UInt32() {a1, a2}
                    PlayHarmony(j, m)
                ElseIf a4 = "0" Then
                    j = New UInt32() {a1, a2, a3}
                    PlayHarmony(j, m)
                ElseIf a7 = "0" Then
                    j = New UInt32() {a1, a2, a3, a4}
                    PlayHarmony(j, m)
                ElseIf a8 = "0" Then
                    j = New UInt32() {a1, a2, a3, a4, a7}
                    PlayHarmony(j, m)
                ElseIf a9 = "0" Then
                    j = New UInt32() {a1, a2, a3, a4, a7, a8}
                    PlayHarmony(j, m)
                Else
                    j = New UInt32() {a1, a2, a3, a4, a7, a8}
                    PlayHarmony(j, m)
                End If
            End If

        Next i
        midiOutClose(hMidi)
    End Sub

End Class
