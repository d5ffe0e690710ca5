' Pastes a block of rows from the shared data table into free rows so that the block's reference
' point lands on the mouse position (mou_x, mou_y), then redraws with 描画. Each routine reads the
' row count sta from Label5 and copies the ten data columns plus 文字 and フォント row by row into the
' first row, scanning from row 1, whose column 5 is 0. It then shifts columns 1–4 by mouse minus
' reference, with special handling chosen by the type in column 5. 行追加5 copies the last sta rows
' before the first free row, while 行追加6, 行追加7 and 行追加8 copy rows 1 to sta; 行追加6 and 行追加7 also pass
' the new block through グラフィクス回転3 or グラフィクス回転2_2 and move it back under the mouse. 拡張設定 decides
' whether colour columns 7–9 are overwritten (2 or more) and whether the new rows are mirrored
' left to right and re-anchored (1 or 3); 開始 must hold the first pasted row before those later
' steps run.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '各種設定-----

    '行追加関連[ｼｮｯﾄ5-8]------------------------------
    Sub 行追加5()
        Dim x, y, sta, a, b As Integer
        Dim ghi, shi, gyo, i As Integer
        ' sta is the number of rows to paste; Val returns 0 for text that is not a number, and
        ' then the copy loop below does not run.
        sta = Val(Label5.Text)
        x = 1
        ' Finds the first free row. If no free row is found before data_suu, a message says so
        ' and nothing is pasted.
        Do Until data(5, x) = 0
            If x < data_suu Then
                x = x + 1
            Else
                MsgBox("最大数を超えましたので追加できません。", MsgBoxStyle.Exclamation, "ガイド")
                Exit Sub
            End If
        Loop
        ' gyo selects the sta rows just before the first free row, i.e. the most recently added
        ' block: with rows 1–7 in use and sta = 3, x is 8 and gyo is 5, so rows 5–7 are copied.
        gyo = x - sta
        ' The reference point (ghi, shi) is the first source row's columns 1 and 2; when both are
        ' zero that row carries no point, so the next row's point is used. Every shifted
        ' coordinate is mouse + (old − reference), which moves the reference onto the mouse.
        If data(1, gyo) = 0 And data(2, gyo) = 0 Then
            ghi = data(1, gyo + 1)
            shi = data(2, gyo + 1)
        Else
            ghi = data(1, gyo)
            shi = data(2, gyo)
        End If
        ' Each pass scans again from row 1 for a free row. The source rows all lie before x and
        ' every row before x is in use, so copies land at x or later and never overwrite a source
        ' row.
        For a = gyo To gyo + sta - 1
            x = 1
            Do Until data(5, x) = 0
                If x < data_suu Then
                    x = x + 1
                Else
                    MsgBox("最大数を超えましたので追加できません。", MsgBoxStyle.Exclamation, "ガイド")
                    Exit Sub
                End If
            Loop
            b = x
            ' All ten columns are copied first; the branches below then replace only coordinate
            ' columns 1–4 and, when 拡張設定 allows, colour columns 7–9.
            For y = 1 To 10
                data(y, b) = data(y, a)
            Next

            ' Worked example: reference (50, 80), mouse (200, 300) and source point (60, 90) give
            ' (210, 310), keeping the offset of 10 and 10 from the reference.
            If data(5, b) = 1 Then
                data(1, b) = mou_x + (data(1, a) - ghi)
                data(2, b) = mou_y + (data(2, a) - shi)
                data(3, b) = mou_x + (data(3, a) - ghi)
                data(4, b) = mou_y + (data(4, a) - shi)
            End If
            ' Types above 3 include 60 and 61; those rows are shifted here and then zeroed by the
            ' checks on the source type further down.
            If data(5, b) > 3 Then
                data(1, b) = mou_x + (data(1, a) - ghi)
                data(2, b) = mou_y + (data(2, a) - shi)
                data(3, b) = mou_x + (data(3, a) - ghi)
                data(4, b) = mou_y + (data(4, a) - shi)
            End If
            ' A type 2 row depends on the row before it in the table: after a row of type below 3,
            ' columns 1 and 2 are zeroed; otherwise they keep the source's unshifted values.
            ' Columns 3 and 4 are shifted in both cases. For the first copy, b − 1 is the last
            ' source row.
            If data(5, b) = 2 Then
                If data(5, b - 1) < 3 Then
                    data(1, b) = 0
                    data(2, b) = 0
                Else
                    data(1, b) = data(1, a)
                    data(2, b) = data(2, a)
                End If
                data(3, b) = mou_x + (data(3, a) - ghi)
                data(4, b) = mou_y + (data(4, a) - shi)
            End If
            ' This reads the source row's type, which equals the copy's type because all ten
            ' columns were copied.
            If data(5, a) = 60 Then
                data(1, b) = 0
                data(2, b) = 0
                data(3, b) = 0
                data(4, b) = 0
            End If
            If data(5, a) = 61 Then
                data(1, b) = 0
                data(2, b) = 0
                data(3, b) = 0
                data(4, b) = 0
            End If

            文字(b) = 文字(a)
            フォント(b) = フォント(a)
            ' When 拡張設定 is 2 or more, type 1 rows take the M1 colour and every other type takes
            ' the M2 colour, replacing the copied values.
            If 拡張設定 > 1 Then
                If data(5, b) = 1 Then
                    data(7, b) = M1赤
                    data(8, b) = M1緑
                    data(9, b) = M1青
                Else
                    data(7, b) = M2赤
                    data(8, b) = M2緑
                    data(9, b) = M2青
                End If
            End If
        Next
        開始 = b - sta + 1 'Straddの後に必ずあるように
        ' Settings 1 and 3 mirror the pasted rows left to right; setting 3 has already had its
        ' colours replaced above, setting 1 keeps the copied colours.
        If 拡張設定 = 1 Or 拡張設定 = 3 Then
            ' Assigning Width / 2 to an Integer rounds the result, so sn + sn equals the width for
            ' even widths but can differ by one for odd ones: a width of 401 gives sn = 200 and
            ' mirroring about 400.
            Dim sn As Integer = PictureBox1.Width / 2
            x = 開始
            ' The loop runs from 開始 up to the first free row, so it also mirrors any used rows
            ' that follow the block. A value v becomes (sn + sn) − v: with sn = 200, 150 becomes
            ' 250. Zero values stay zero, and column 1 of type 2 rows is left unchanged.
            Do Until data(5, x) = 0
                If data(1, x) <> 0 And data(5, x) <> 2 Then
                    data(1, x) = (sn + sn) - data(1, x)
                End If
                ' After a type 50 row, column 2 is replaced by 360 minus its value, so 30 becomes
                ' 330. For the row at 開始, the row checked is the one just before the block.
                If data(5, x - 1) = 50 Then
                    data(2, x) = 360 - data(2, x)
                End If
                If data(3, x) <> 0 Then
                    data(3, x) = (sn + sn) - data(3, x)
                End If
                x = x + 1
            Loop
            'START-x要注意ーーーーーーーーーーーーーーーーーーーーー
            x = 開始
            ' For types 10 to 39 the row is paired with the next row. Row x takes the next row's
            ' column 3, the next row's column 3 takes row x's column 1, and the next row's column
            ' 1 becomes 180 − col1 − col2: 30 and 60 give 90, so a span of 30–90 becomes 90–150.
            ' x1 and x2 are not declared in this method.
            Do Until data(5, x) = 0
                If data(5, x) > 9 And data(5, x) < 40 Then
                    x1 = data(1, x)
                    x2 = data(3, x + 1)
                    data(3, x) = x2
                    data(3, x + 1) = x1
                    data(1, x + 1) = 180 - data(1, x + 1) - data(2, x + 1)
                End If
                x = x + 1
            Loop
            ' The reference is read again after mirroring, so the pass below keeps the mirrored
            ' shape but moves it back under the mouse. With mouse x 100, width 400, and rows at
            ' 100 and 120, mirroring gives 300 and 280; the reference becomes 300, and the rows
            ' end up at 100 and 80, so the second row now lies to the left.
            If data(1, 開始) = 0 And data(2, 開始) = 0 Then
                ghi = data(1, 開始 + 1)
                shi = data(2, 開始 + 1)
            Else
                ghi = data(1, 開始)
                shi = data(2, 開始)
            End If

            ' The range covers the sta copied rows. A type 1 row at 開始 is set exactly to the mouse
            ' position, and the others keep their offset from it.
            For i = 開始 To 開始 + sta - 1
                If data(5, i) = 1 Then
                    If i = 開始 Then
                        data(1, i) = mou_x
                        data(2, i) = mou_y
                        data(3, i) = mou_x
                        data(4, i) = mou_y
                    Else
                        data(1, i) = mou_x + (data(1, i) - ghi)
                        data(2, i) = mou_y + (data(2, i) - shi)
                        data(3, i) = mou_x + (data(3, i) - ghi)
                        data(4, i) = mou_y + (data(4, i) - shi)
                    End If
                End If
                If data(5, i) > 3 Then
                    data(1, i) = mou_x + (data(1, i) - ghi)
                    data(2, i) = mou_y + (data(2, i) - shi)
                    data(3, i) = mou_x + (data(3, i) - ghi)
                    data(4, i) = mou_y + (data(4, i) - shi)
                End If
                ' No Else branch here: after a row of type 3 or more, columns 1 and 2 keep their
                ' current values instead of being reset to the source's values.
                If data(5, i) = 2 Then
                    If data(5, i - 1) < 3 Then
                        data(1, i) = 0
                        data(2, i) = 0
                    End If
                    data(3, i) = mou_x + (data(3, i) - ghi)
                    data(4, i) = mou_y + (data(4, i) - shi)
                End If
                ' Types 60 and 61 were shifted by the type > 3 step above, so they are zeroed
                ' again to keep all four coordinates at 0.
                If data(5, i) = 60 Then
                    data(1, i) = 0
                    data(2, i) = 0
                    data(3, i) = 0
                    data(4, i) = 0
                End If
                If data(5, i) = 61 Then
                    data(1, i) = 0
                    data(2, i) = 0
                    data(3, i) = 0
                    data(4, i) = 0
                End If
                文字(i) = 文字(i)
                フォント(i) = フォント(i)
            Next
        End If
        開始 = b - sta + 1
        描画()
    End Sub
    '右回転ーーーーーーーーーーーーーーーーーーーーーーー
    Sub 行追加6()
        ' Pastes the first sta rows at the mouse, calls グラフィクス回転3 on the new block, moves the
        ' result back under the mouse, and then applies the colour and mirror steps that 行追加5
        ' uses.
        Dim x, y, a, b, ghi, shi, sta As Integer
        sta = Val(Label5.Text)
        ' The reference comes from row 1, or from row 2 when row 1's columns 1 and 2 are both
        ' zero, because the source block here always starts at row 1.
        If data(1, 1) = 0 And data(2, 1) = 0 Then
            ghi = data(1, 2)
            shi = data(2, 2)
        Else
            ghi = data(1, 1)
            shi = data(2, 1)
        End If
        ' The copy and shift rules match 行追加5; for the first copy, b − 1 is the last used row
        ' before the first free row, which decides how a leading type 2 row is handled.
        For a = 1 To sta
            x = 1
            Do Until data(5, x) = 0
                If x < data_suu Then
                    x = x + 1
                Else
                    MsgBox("最大数を超えましたので追加できません。", MsgBoxStyle.Exclamation, "ガイド")
                    Exit Sub
                End If
            Loop
            b = x
            For y = 1 To 10
                data(y, b) = data(y, a)
            Next

            If data(5, b) = 1 Then
                data(1, b) = mou_x + (data(1, a) - ghi)
                data(2, b) = mou_y + (data(2, a) - shi)
                data(3, b) = mou_x + (data(3, a) - ghi)
                data(4, b) = mou_y + (data(4, a) - shi)
            End If
            If data(5, b) > 3 Then
                data(1, b) = mou_x + (data(1, a) - ghi)
                data(2, b) = mou_y + (data(2, a) - shi)
                data(3, b) = mou_x + (data(3, a) - ghi)
                data(4, b) = mou_y + (data(4, a) - shi)
            End If
            If data(5, b) = 2 Then
                If data(5, b - 1) < 3 Then
                    data(1, b) = 0
                    data(2, b) = 0
                Else
                    data(1, b) = data(1, a)
                    data(2, b) = data(2, a)
                End If
                data(3, b) = mou_x + (data(3, a) - ghi)
                data(4, b) = mou_y + (data(4, a) - shi)
            End If
            If data(5, a) = 60 Then
                data(1, b) = 0
                data(2, b) = 0
                data(3, b) = 0
                data(4, b) = 0
            End If
            If data(5, a) = 61 Then
                data(1, b) = 0
                data(2, b) = 0
                data(3, b) = 0
                data(4, b) = 0
            End If

            文字(b) = 文字(a)
            フォント(b) = フォント(a)
        Next
        開始 = b - sta + 1 'Straddの後に必ずあるように
        データ追加 = 6
        グラフィクス回転3()
        データ追加 = 1
        開始 = b - sta + 1 'Straddの後に必ずあるように
        ' sta is read from the label again after the call with データ追加 set to 6; データ追加 is then set
        ' to 1 rather than restored to its earlier value. The re-anchor range 開始 to 開始 + sta − 1
        ' uses this value.
        sta = Val(Label5.Text)
        '回転後ずれを戻す
        If data(1, 開始) = 0 And data(2, 開始) = 0 Then
            ghi = data(1, 開始 + 1)
            shi = data(2, 開始 + 1)
        Else
            ghi = data(1, 開始)
            shi = data(2, 開始)
        End If
        ' In this method the colour columns are set in this pass, after the call, rather than
        ' during the copy. The type 60/61 checks here read the row's own type.
        For a = 開始 To 開始 + sta - 1
            If data(5, a) = 1 Then
                ' The first type 1 row gets the mouse position for both coordinate pairs, so it
                ' ends up as a single point under the cursor whatever the call did to it.
                If a = 開始 Then
                    data(1, a) = mou_x
                    data(2, a) = mou_y
                    data(3, a) = mou_x
                    data(4, a) = mou_y
                Else
                    data(1, a) = mou_x + (data(1, a) - ghi)
                    data(2, a) = mou_y + (data(2, a) - shi)
                    data(3, a) = mou_x + (data(3, a) - ghi)
                    data(4, a) = mou_y + (data(4, a) - shi)
                End If
            End If
            If data(5, a) > 3 Then
                data(1, a) = mou_x + (data(1, a) - ghi)
                data(2, a) = mou_y + (data(2, a) - shi)
                data(3, a) = mou_x + (data(3, a) - ghi)
                data(4, a) = mou_y + (data(4, a) - shi)
            End If
            If data(5, a) = 2 Then
                If data(5, a - 1) < 3 Then
                    data(1, a) = 0
                    data(2, a) = 0
                End If
                data(3, a) = mou_x + (data(3, a) - ghi)
                data(4, a) = mou_y + (data(4, a) - shi)
            End If
            If data(5, a) = 60 Then
                data(1, a) = 0
                data(2, a) = 0
                data(3, a) = 0
                data(4, a) = 0
            End If
            If data(5, a) = 61 Then
                data(1, a) = 0
                data(2, a) = 0
                data(3, a) = 0
                data(4, a) = 0
            End If
            文字(a) = 文字(a)
            フォント(a) = フォント(a)
            If 拡張設定 > 1 Then
                If data(5, a) = 1 Then
                    data(7, a) = M1赤
                    data(8, a) = M1緑
                    data(9, a) = M1青
                Else
                    data(7, a) = M2赤
                    data(8, a) = M2緑
                    data(9, a) = M2青
                End If
            End If
        Next
        開始 = b - sta + 1 'Straddの後に必ずあるように
        ' Mirroring runs after the call and the re-anchor, so it reflects the block in its changed
        ' form; its own re-anchor pass then returns the block under the mouse.
        If 拡張設定 = 1 Or 拡張設定 = 3 Then
            Dim sn As Integer = PictureBox1.Width / 2
            x = 開始
            Do Until data(5, x) = 0
                If data(1, x) <> 0 And data(5, x) <> 2 Then
                    data(1, x) = (sn + sn) - data(1, x)
                End If
                If data(5, x - 1) = 50 Then
                    data(2, x) = 360 - data(2, x)
                End If
                If data(3, x) <> 0 Then
                    data(3, x) = (sn + sn) - data(3, x)
                End If
                x = x + 1
            Loop
            'START-x要注意ーーーーーーーーーーーーーーーーーーーーー
            x = 開始
            Do Until data(5, x) = 0
                If data(5, x) > 9 And data(5, x) < 40 Then
                    x1 = data(1, x)
                    x2 = data(3, x + 1)
                    data(3, x) = x2
                    data(3, x + 1) = x1
                    data(1, x + 1) = 180 - data(1, x + 1) - data(2, x + 1)
                End If
                x = x + 1
            Loop
            If data(1, 開始) = 0 And data(2, 開始) = 0 Then
                ghi = data(1, 開始 + 1)
                shi = data(2, 開始 + 1)
            Else
                ghi = data(1, 開始)
                shi = data(2, 開始)
            End If

            ' b is reused here as the row index. 開始 was already set from the last copied row, so
            ' this reuse does not change the range.
            For b = 開始 To 開始 + sta - 1
                If data(5, b) = 1 Then
                    If b = 開始 Then
                        data(1, b) = mou_x
                        data(2, b) = mou_y
                        data(3, b) = mou_x
                        data(4, b) = mou_y
                    Else
                        data(1, b) = mou_x + (data(1, b) - ghi)
                        data(2, b) = mou_y + (data(2, b) - shi)
                        data(3, b) = mou_x + (data(3, b) - ghi)
                        data(4, b) = mou_y + (data(4, b) - shi)
                    End If
                End If
                If data(5, b) > 3 Then
                    data(1, b) = mou_x + (data(1, b) - ghi)
                    data(2, b) = mou_y + (data(2, b) - shi)
                    data(3, b) = mou_x + (data(3, b) - ghi)
                    data(4, b) = mou_y + (data(4, b) - shi)
                End If
                If data(5, b) = 2 Then
                    If data(5, b - 1) < 3 Then
                        data(1, b) = 0
                        data(2, b) = 0
                    End If
                    data(3, b) = mou_x + (data(3, b) - ghi)
                    data(4, b) = mou_y + (data(4, b) - shi)
                End If
                If data(5, b) = 60 Then
                    data(1, b) = 0
                    data(2, b) = 0
                    data(3, b) = 0
                    data(4, b) = 0
                End If
                If data(5, b) = 61 Then
                    data(1, b) = 0
                    data(2, b) = 0
                    data(3, b) = 0
                    data(4, b) = 0
                End If
                文字(b) = 文字(b)
                フォント(b) = フォント(b)
            Next
        End If
        描画()
    End Sub
    'ショット4用-----
    Sub 行追加7()
        ' Follows 行追加6 but calls グラフィクス回転2_2 four times instead of グラフィクス回転3 once, and leaves
        ' データ追加 unchanged.
        Dim x, y, a, b, ghi, shi, sta As Integer
        sta = Val(Label5.Text)
        If data(1, 1) = 0 And data(2, 1) = 0 Then
            ghi = data(1, 2)
            shi = data(2, 2)
        Else
            ghi = data(1, 1)
            shi = data(2, 1)
        End If
        For a = 1 To sta
            x = 1
            Do Until data(5, x) = 0
                If x < data_suu Then
                    x = x + 1
                Else
                    MsgBox("最大数を超えましたので追加できません。", MsgBoxStyle.Exclamation, "ガイド")
                    Exit Sub
                End If
            Loop
            b = x
            For y = 1 To 10
                data(y, b) = data(y, a)
            Next

            If data(5, b) = 1 Then
                data(1, b) = mou_x + (data(1, a) - ghi)
                data(2, b) = mou_y + (data(2, a) - shi)
                data(3, b) = mou_x + (data(3, a) - ghi)
                data(4, b) = mou_y + (data(4, a) - shi)
            End If
            If data(5, b) > 3 Then
                data(1, b) = mou_x + (data(1, a) - ghi)
                data(2, b) = mou_y + (data(2, a) - shi)
                data(3, b) = mou_x + (data(3, a) - ghi)
                data(4, b) = mou_y + (data(4, a) - shi)
            End If
            If data(5, b) = 2 Then
                If data(5, b - 1) < 3 Then
                    data(1, b) = 0
                    data(2, b) = 0
                Else
                    data(1, b) = data(1, a)
                    data(2, b) = data(2, a)
                End If
                data(3, b) = mou_x + (data(3, a) - ghi)
                data(4, b) = mou_y + (data(4, a) - shi)
            End If
            If data(5, a) = 60 Then
                data(1, b) = 0
                data(2, b) = 0
                data(3, b) = 0
                data(4, b) = 0
            End If
            If data(5, a) = 61 Then
                data(1, b) = 0
                data(2, b) = 0
                data(3, b) = 0
                data(4, b) = 0
            End If

            文字(b) = 文字(a)
            フォント(b) = フォント(a)
        Next
        開始 = b - sta + 1 'Straddの後に必ずあるように
        グラフィクス回転2_2()
        開始 = b - sta + 1 'Straddの後に必ずあるように
        グラフィクス回転2_2()
        開始 = b - sta + 1 'Straddの後に必ずあるように
        グラフィクス回転2_2()
        開始 = b - sta + 1 'Straddの後に必ずあるように
        グラフィクス回転2_2()
        開始 = b - sta + 1 'Straddの後に必ずあるように
        ' Before each of the four calls above, 開始 is set again from b so that every call starts at
        ' the first pasted row; sta is then read again for the re-anchor range.
        sta = Val(Label5.Text)
        '回転後ずれを戻す
        If data(1, 開始) = 0 And data(2, 開始) = 0 Then
            ghi = data(1, 開始 + 1)
            shi = data(2, 開始 + 1)
        Else
            ghi = data(1, 開始)
            shi = data(2, 開始)
        End If
        ' Unlike 行追加5 and 行追加6, this pass does not snap the first type 1 row to the mouse. Every
        ' type 1 row is shifted, which puts the reference row's first point on the mouse while its
        ' second point keeps its offset.
        For a = 開始 To 開始 + sta - 1
            If data(5, a) = 1 Then
                data(1, a) = mou_x + (data(1, a) - ghi)
                data(2, a) = mou_y + (data(2, a) - shi)
                data(3, a) = mou_x + (data(3, a) - ghi)
                data(4, a) = mou_y + (data(4, a) - shi)
            End If
            If data(5, a) > 3 Then
                data(1, a) = mou_x + (data(1, a) - ghi)
                data(2, a) = mou_y + (data(2, a) - shi)
                data(3, a) = mou_x + (data(3, a) - ghi)
                data(4, a) = mou_y + (data(4, a) - shi)
            End If
            If data(5, a) = 2 Then
                If data(5, a - 1) < 3 Then
                    data(1, a) = 0
                    data(2, a) = 0
                End If
                data(3, a) = mou_x + (data(3, a) - ghi)
                data(4, a) = mou_y + (data(4, a) - shi)
            End If
            If data(5, a) = 60 Then
                data(1, a) = 0
                data(2, a) = 0
                data(3, a) = 0
                data(4, a) = 0
            End If
            If data(5, a) = 61 Then
                data(1, a) = 0
                data(2, a) = 0
                data(3, a) = 0
                data(4, a) = 0
            End If
            文字(a) = 文字(a)
            フォント(a) = フォント(a)
            If 拡張設定 > 1 Then
                If data(5, a) = 1 Then
                    data(7, a) = M1赤
                    data(8, a) = M1緑
                    data(9, a) = M1青
                Else
                    data(7, a) = M2赤
                    data(8, a) = M2緑
                    data(9, a) = M2青
                End If
            End If
        Next
        開始 = b - sta + 1 'Straddの後に必ずあるように
        ' The mirror step and its re-anchor match 行追加5 and run after the pass above, so the block
        ' is moved twice when 拡張設定 is 1 or 3.
        If 拡張設定 = 1 Or 拡張設定 = 3 Then
            Dim sn As Integer = PictureBox1.Width / 2
            x = 開始
            Do Until data(5, x) = 0
                If data(1, x) <> 0 And data(5, x) <> 2 Then
                    data(1, x) = (sn + sn) - data(1, x)
                End If
                If data(5, x - 1) = 50 Then
                    data(2, x) = 360 - data(2, x)
                End If
                If data(3, x) <> 0 Then
                    data(3, x) = (sn + sn) - data(3, x)
                End If
                x = x + 1
            Loop
            'START-x要注意ーーーーーーーーーーーーーーーーーーーーー
            x = 開始
            Do Until data(5, x) = 0
                If data(5, x) > 9 And data(5, x) < 40 Then
                    x1 = data(1, x)
                    x2 = data(3, x + 1)
                    data(3, x) = x2
                    data(3, x + 1) = x1
                    data(1, x + 1) = 180 - data(1, x + 1) - data(2, x + 1)
                End If
                x = x + 1
            Loop
            If data(1, 開始) = 0 And data(2, 開始) = 0 Then
                ghi = data(1, 開始 + 1)
                shi = data(2, 開始 + 1)
            Else
                ghi = data(1, 開始)
                shi = data(2, 開始)
            End If

            ' Here, unlike the pass above, the first type 1 row is snapped to the mouse with both
            ' coordinate pairs.
            For b = 開始 To 開始 + sta - 1
                If data(5, b) = 1 Then
                    If b = 開始 Then
                        data(1, b) = mou_x
                        data(2, b) = mou_y
                        data(3, b) = mou_x
                        data(4, b) = mou_y
                    Else
                        data(1, b) = mou_x + (data(1, b) - ghi)
                        data(2, b) = mou_y + (data(2, b) - shi)
                        data(3, b) = mou_x + (data(3, b) - ghi)
                        data(4, b) = mou_y + (data(4, b) - shi)
                    End If
                End If
                If data(5, b) > 3 Then
                    data(1, b) = mou_x + (data(1, b) - ghi)
                    data(2, b) = mou_y + (data(2, b) - shi)
                    data(3, b) = mou_x + (data(3, b) - ghi)
                    data(4, b) = mou_y + (data(4, b) - shi)
                End If
                If data(5, b) = 2 Then
                    If data(5, b - 1) < 3 Then
                        data(1, b) = 0
                        data(2, b) = 0
                    End If
                    data(3, b) = mou_x + (data(3, b) - ghi)
                    data(4, b) = mou_y + (data(4, b) - shi)
                End If
                If data(5, b) = 60 Then
                    data(1, b) = 0
                    data(2, b) = 0
                    data(3, b) = 0
                    data(4, b) = 0
                End If
                If data(5, b) = 61 Then
                    data(1, b) = 0
                    data(2, b) = 0
                    data(3, b) = 0
                    data(4, b) = 0
                End If
                文字(b) = 文字(b)
                フォント(b) = フォント(b)
            Next
        End If
        描画()
    End Sub
    '--------------------
    Sub 行追加8()
        ' Pastes rows 1 to sta at the mouse with the colour and mirror steps of 行追加5 but without
        ' any rotation call, so colours are set during the copy, as in 行追加5.
        Dim x, y, sta, a, b As Integer
        Dim ghi, shi, sn As Integer
        sta = Val(Label5.Text)
        If data(1, 1) = 0 And data(2, 1) = 0 Then
            ghi = data(1, 2)
            shi = data(2, 2)
        Else
            ghi = data(1, 1)
            shi = data(2, 1)
        End If
        ' The copy and shift rules match 行追加6, with the reference from row 1 or, when that row has
        ' no point, from row 2.
        For a = 1 To sta
            x = 1
            Do Until data(5, x) = 0
                If x < data_suu Then
                    x = x + 1
                Else
                    MsgBox("最大数を超えましたので追加できません。", MsgBoxStyle.Exclamation, "ガイド")
                    Exit Sub
                End If
            Loop
            b = x
            For y = 1 To 10
                data(y, b) = data(y, a)
            Next

            If data(5, b) = 1 Then
                data(1, b) = mou_x + (data(1, a) - ghi)
                data(2, b) = mou_y + (data(2, a) - shi)
                data(3, b) = mou_x + (data(3, a) - ghi)
                data(4, b) = mou_y + (data(4, a) - shi)
            End If
            If data(5, b) > 3 Then
                data(1, b) = mou_x + (data(1, a) - ghi)
                data(2, b) = mou_y + (data(2, a) - shi)
                data(3, b) = mou_x + (data(3, a) - ghi)
                data(4, b) = mou_y + (data(4, a) - shi)
            End If
            If data(5, b) = 2 Then
                If data(5, b - 1) < 3 Then
                    data(1, b) = 0
                    data(2, b) = 0
                Else
                    data(1, b) = data(1, a)
                    data(2, b) = data(2, a)
                End If
                data(3, b) = mou_x + (data(3, a) - ghi)
                data(4, b) = mou_y + (data(4, a) - shi)
            End If
            If data(5, a) = 60 Then
                data(1, b) = 0
                data(2, b) = 0
                data(3, b) = 0
                data(4, b) = 0
            End If
            If data(5, a) = 61 Then
                data(1, b) = 0
                data(2, b) = 0
                data(3, b) = 0
                data(4, b) = 0
            End If

            文字(b) = 文字(a)
            フォント(b) = フォント(a)
            If 拡張設定 > 1 Then
                If data(5, b) = 1 Then
                    data(7, b) = M1赤
                    data(8, b) = M1緑
                    data(9, b) = M1青
                Else
                    data(7, b) = M2赤
                    data(8, b) = M2緑
                    data(9, b) = M2青
                End If
            End If
        Next
        開始 = b - sta + 1 'Straddの後に必ずあるように
        ' Mirroring starts at 開始 and runs to the first free row; sn is derived from the picture
        ' box width as in the other routines.
        If 拡張設定 = 1 Or 拡張設定 = 3 Then
            sn = PictureBox1.Width / 2
            x = 開始
            Do Until data(5, x) = 0
                If data(1, x) <> 0 And data(5, x) <> 2 Then
                    data(1, x) = (sn + sn) - data(1, x)
                End If
                If data(5, x - 1) = 50 Then
                    data(2, x) = 360 - data(2, x)
                End If
                If data(3, x) <> 0 Then
                    data(3, x) = (sn + sn) - data(3, x)
                End If
                x = x + 1
            Loop
            'START-x要注意ーーーーーーーーーーーーーーーーーーーーー
            x = 開始
            ' The same pairing of types 10 to 39 with the following row as in 行追加5: column 3 is
            ' exchanged through row x's column 1, and the next row's angle pair is mirrored.
            Do Until data(5, x) = 0
                If data(5, x) > 9 And data(5, x) < 40 Then
                    x1 = data(1, x)
                    x2 = data(3, x + 1)
                    data(3, x) = x2
                    data(3, x + 1) = x1
                    data(1, x + 1) = 180 - data(1, x + 1) - data(2, x + 1)
                End If
                x = x + 1
            Loop
            If data(1, 開始) = 0 And data(2, 開始) = 0 Then
                ghi = data(1, 開始 + 1)
                shi = data(2, 開始 + 1)
            Else
                ghi = data(1, 開始)
                shi = data(2, 開始)
            End If

            ' The reference is taken from the mirrored first row, so the mirrored block is moved
            ' back with its first type 1 row snapped onto the mouse.
            For b = 開始 To 開始 + sta - 1
                If data(5, b) = 1 Then
                    If b = 開始 Then
                        data(1, b) = mou_x
                        data(2, b) = mou_y
                        data(3, b) = mou_x
                        data(4, b) = mou_y
                    Else
                        data(1, b) = mou_x + (data(1, b) - ghi)
                        data(2, b) = mou_y + (data(2, b) - shi)
                        data(3, b) = mou_x + (data(3, b) - ghi)
                        data(4, b) = mou_y + (data(4, b) - shi)
                    End If
                End If
                If data(5, b) > 3 Then
                    data(1, b) = mou_x + (data(1, b) - ghi)
                    data(2, b) = mou_y + (data(2, b) - shi)
                    data(3, b) = mou_x + (data(3, b) - ghi)
                    data(4, b) = mou_y + (data(4, b) - shi)
                End If
                If data(5, b) = 2 Then
                    If data(5, b - 1) < 3 Then
                        data(1, b) = 0
                        data(2, b) = 0
                    End If
                    data(3, b) = mou_x + (data(3, b) - ghi)
                    data(4, b) = mou_y + (data(4, b) - shi)
                End If
                If data(5, b) = 60 Then
                    data(1, b) = 0
                    data(2, b) = 0
                    data(3, b) = 0
                    data(4, b) = 0
                End If
                If data(5, b) = 61 Then
                    data(1, b) = 0
                    data(2, b) = 0
                    data(3, b) = 0
                    data(4, b) = 0
                End If
                文字(b) = 文字(b)
                フォント(b) = フォント(b)
            Next
        End If
        描画()
    End Sub
End Class
