' Edits and loads the form's shared record table: data holds fields 1 to 10 per record (fields 1
' to 4 mostly two points, a type code in field 5, colour in 7 to 9), with 文字 and フォント as parallel
' string arrays. The 行追加 routines append copies of existing records placed relative to the mouse
' point mou_x, mou_y, mirror them when 拡張設定 is 1 or 3, and end by calling 描画. The 碁盤 and 枠線 menu
' handlers refill the table from a Shift-JIS file and reset the M1 and M2 colours. 碁盤記録 prints a
' record label beside the board, and four menu handlers nudge the picture box image by 10 pixels.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends copies of the first kaiten records (kaiten read from Label5) after the last used
    ''' record, shifted onto the mouse point. It then runs グラフィクス回転1_2 four times over the copied
    ''' block, shifts the block again and, when 拡張設定 is 1 or 3, mirrors it. Example: kaiten 3 with
    ''' the first empty slot at 20 copies records 1 to 3 into 20 to 22.
    ''' </summary>
    Sub 行追加9()
        Dim n As Integer, cnt As Integer, 次 As Integer, x As Integer, y As Integer, a2 As Integer, kaiten As Integer, 数 As Integer, 座標x0 As Integer, 座標y0 As Integer

        kaiten = CInt(Val(Label5.Text))

        ' The reference point is record 1's start, or record 2's start when record 1's x and y are
        ' both 0.
        If data(1, 1) = 0 And data(2, 1) = 0 Then
            座標x0 = CInt(data(1, 2))
            座標y0 = CInt(data(2, 2))
        Else
            座標x0 = CInt(data(1, 1))
            座標y0 = CInt(data(2, 1))
        End If

        ' Each pass searches for the empty slot again, so a copied record whose field 5 is 0
        ' leaves that slot to be overwritten by the next pass.
        For 数 = 1 To kaiten

            n = 1
            ' The list ends at the first record whose field 5 is 0. If no such record is found
            ' before data_suu, a message says so and the copy stops.
            Do Until data(5, n) = 0
                If n < data_suu Then
                    n = n + 1
                Else
                    MsgBox("最大数を超えましたので追加できません。", MsgBoxStyle.Exclamation, "ガイド")
                    Exit Sub
                End If
            Loop
            a2 = n

            ' All ten fields are copied first; the type-specific steps below then overwrite only
            ' the coordinates.
            cnt = 1
            Do
                data(cnt, a2) = data(cnt, 数)
                cnt = cnt + 1
            Loop Until cnt > 10

            ' Offset rule: new = mouse + (source - reference). Example: reference x 100, source x
            ' 130 and mou_x 250 give 280.
            If data(5, a2) = 1 Then
                data(1, a2) = mou_x + (data(1, 数) - 座標x0)
                data(2, a2) = mou_y + (data(2, 数) - 座標y0)
                data(3, a2) = mou_x + (data(3, 数) - 座標x0)
                data(4, a2) = mou_y + (data(4, 数) - 座標y0)
            End If
            ' Any type above 3 is shifted the same way, including 60 and 61, which the checks
            ' further down then zero.
            If data(5, a2) > 3 Then
                data(1, a2) = mou_x + (data(1, 数) - 座標x0)
                data(2, a2) = mou_y + (data(2, 数) - 座標y0)
                data(3, a2) = mou_x + (data(3, 数) - 座標x0)
                data(4, a2) = mou_y + (data(4, 数) - 座標y0)
            End If
            ' Type 2 shifts only its end point; its start is cleared when the record before the
            ' copy has a type below 3, otherwise it keeps the source's unshifted start.
            If data(5, a2) = 2 Then
                If data(5, a2 - 1) < 3 Then
                    data(1, a2) = 0
                    data(2, a2) = 0
                Else
                    data(1, a2) = data(1, 数)
                    data(2, a2) = data(2, 数)
                End If
                data(3, a2) = mou_x + (data(3, 数) - 座標x0)
                data(4, a2) = mou_y + (data(4, 数) - 座標y0)
            End If
            ' Types 60 and 61 end with all four coordinates at 0, whatever the earlier steps
            ' wrote.
            If data(5, 数) = 60 Then
                data(1, a2) = 0
                data(2, a2) = 0
                data(3, a2) = 0
                data(4, a2) = 0
            End If
            If data(5, 数) = 61 Then
                data(1, a2) = 0
                data(2, a2) = 0
                data(3, a2) = 0
                data(4, a2) = 0
            End If
            文字(a2) = 文字(数)
            フォント(a2) = フォント(数)
        Next 数
        開始 = a2 - kaiten + 1
        グラフィクス回転1_2()
        開始 = a2 - kaiten + 1
        グラフィクス回転1_2()
        開始 = a2 - kaiten + 1
        グラフィクス回転1_2()
        開始 = a2 - kaiten + 1
        グラフィクス回転1_2()

        ' a2 - kaiten + 1 is the first copied slot when the copies went to consecutive slots, e.g.
        ' 20 for kaiten 3 and a2 22. 開始 is set again before every グラフィクス回転1_2 call and here, so
        ' each step starts from that slot.
        Dim width As Integer, height As Integer
        開始 = a2 - kaiten + 1
        kaiten = CInt(Val(Label5.Text))

        ' The block is re-anchored on its own first record, or the second when the first's x and y
        ' are both 0, and shifted so that point lands on the mouse again.
        If data(1, 開始) = 0 And data(2, 開始) = 0 Then
            座標x0 = CInt(data(1, 開始 + 1))
            座標y0 = CInt(data(2, 開始 + 1))
        Else
            座標x0 = CInt(data(1, 開始))
            座標y0 = CInt(data(2, 開始))
        End If

        For y = 開始 To 開始 + kaiten - 1
            If data(5, y) = 1 Then
                data(1, y) = mou_x + (data(1, y) - 座標x0)
                data(2, y) = mou_y + (data(2, y) - 座標y0)
                data(3, y) = mou_x + (data(3, y) - 座標x0)
                data(4, y) = mou_y + (data(4, y) - 座標y0)
            End If
            If data(5, y) > 3 Then
                data(1, y) = mou_x + (data(1, y) - 座標x0)
                data(2, y) = mou_y + (data(2, y) - 座標y0)
                data(3, y) = mou_x + (data(3, y) - 座標x0)
                data(4, y) = mou_y + (data(4, y) - 座標y0)
            End If
            ' Unlike the copy loop, a type 2 record whose predecessor is type 3 or more keeps its
            ' current start; for the block's first record the predecessor is the record just
            ' before the block.
            If data(5, y) = 2 Then
                If data(5, y - 1) < 3 Then
                    data(1, y) = 0
                    data(2, y) = 0
                End If
                data(3, y) = mou_x + (data(3, y) - 座標x0)
                data(4, y) = mou_y + (data(4, y) - 座標y0)
            End If
            If data(5, y) = 60 Then
                data(1, y) = 0
                data(2, y) = 0
                data(3, y) = 0
                data(4, y) = 0
            End If
            If data(5, y) = 61 Then
                data(1, y) = 0
                data(2, y) = 0
                data(3, y) = 0
                data(4, y) = 0
            End If
            文字(y) = 文字(y)
            フォント(y) = フォント(y)
            ' With 拡張設定 above 1 the copies are recoloured: type 1 records take the M1 colour,
            ' every other type the M2 colour.
            If 拡張設定 > 1 Then
                If data(5, y) = 1 Then
                    data(7, y) = M1赤
                    data(8, y) = M1緑
                    data(9, y) = M1青
                Else
                    data(7, y) = M2赤
                    data(8, y) = M2緑
                    data(9, y) = M2青
                End If
            End If
        Next y

        開始 = a2 - kaiten + 1

        ' Mirroring covers every record from 開始 up to the first one whose field 5 is 0, not just
        ' kaiten records.
        If 拡張設定 = 1 Or 拡張設定 = 3 Then
            ' The axis sits at width, half the box width rounded by CInt: a box 801 pixels wide
            ' gives 400.5, which rounds to 400, so x becomes 800 - x and x 100 maps to 700.
            width = CInt(PictureBox1.Width / 2)
            n = 開始
            Do Until data(5, n) = 0
                ' A start x of 0 stays 0 instead of becoming 2 * width, and type 2 starts are
                ' never mirrored.
                If data(1, n) <> 0 And data(5, n) <> 2 Then
                    data(1, n) = width + width - data(1, n)
                End If
                ' For the record after a type 50 record field 2 becomes 360 minus itself, so 30
                ' becomes 330; at 開始 this reads the record before the block.
                If data(5, n - 1) = 50 Then
                    data(2, n) = 360 - data(2, n)
                End If
                If data(3, n) <> 0 Then
                    data(3, n) = width + width - data(3, n)
                End If
                n = n + 1
            Loop

            '回転方向 反転
            n = 開始
            Do Until data(5, n) = 0
                ' For types 10 to 39, this record's end x takes the next record's end x, and the
                ' next record's end x takes this record's start x. The next record's field 1
                ' becomes 180 minus its fields 1 and 2, so 30 and 60 give 90.
                If data(5, n) > 9 And data(5, n) < 40 Then
                    x1 = data(1, n)
                    x2 = data(3, n + 1)
                    data(3, n) = x2
                    data(3, n + 1) = x1
                    data(1, n + 1) = 180 - data(1, n + 1) - data(2, n + 1)
                End If
                n = n + 1
            Loop

            '他　回転
            If data(1, 開始) = 0 And data(2, 開始) = 0 Then
                座標x0 = CInt(data(1, 開始 + 1))
                座標y0 = CInt(data(2, 開始 + 1))
            Else
                座標x0 = CInt(data(1, 開始))
                座標y0 = CInt(data(2, 開始))
            End If

            ' This last pass puts a type 1 record at 開始 exactly on the mouse point; the other
            ' records get the offset rule against the reference point read after mirroring.
            For y = 開始 To 開始 + kaiten - 1
                If data(5, y) = 1 Then
                    If y = 開始 Then
                        data(1, y) = mou_x
                        data(2, y) = mou_y
                        data(3, y) = mou_x
                        data(4, y) = mou_y
                    Else
                        data(1, y) = mou_x + (data(1, y) - 座標x0)
                        data(2, y) = mou_y + (data(2, y) - 座標y0)
                        data(3, y) = mou_x + (data(3, y) - 座標x0)
                        data(4, y) = mou_y + (data(4, y) - 座標y0)
                    End If
                End If
                If data(5, y) > 3 Then
                    data(1, y) = mou_x + (data(1, y) - 座標x0)
                    data(2, y) = mou_y + (data(2, y) - 座標y0)
                    data(3, y) = mou_x + (data(3, y) - 座標x0)
                    data(4, y) = mou_y + (data(4, y) - 座標y0)
                End If
                If data(5, y) = 2 Then
                    If data(5, y - 1) < 3 Then
                        data(1, y) = 0
                        data(2, y) = 0
                    End If
                    data(3, y) = mou_x + (data(3, y) - 座標x0)
                    data(4, y) = mou_y + (data(4, y) - 座標y0)
                End If
                If data(5, y) = 60 Then
                    data(1, y) = 0
                    data(2, y) = 0
                    data(3, y) = 0
                    data(4, y) = 0
                End If
                If data(5, y) = 61 Then
                    data(1, y) = 0
                    data(2, y) = 0
                    data(3, y) = 0
                    data(4, y) = 0
                End If
                文字(y) = 文字(y)
                フォント(y) = フォント(y)
            Next y

        End If

        描画()

    End Sub
    ''' <summary>
    ''' Appends a copy of the last kaiten records (kaiten from Label5) right after them, placed
    ''' relative to the mouse, then mirrors the copies when 拡張設定 is 1 or 3 and redraws. Example:
    ''' kaiten 2 with the first empty slot at 20 copies records 18 and 19 into 20 and 21.
    ''' </summary>
    Sub 行追加0()
        Dim n As Integer, y As Integer, x As Integer, i As Integer, a2 As Integer, kaiten As Integer, cnt As Integer, 座標x0 As Integer, 座標y0 As Integer

        kaiten = CInt(Val(Label5.Text))

        n = 1
        Do Until data(5, n) = 0
            If n < data_suu Then
                n = n + 1
            Else
                MsgBox("最大数を超えましたので追加できません。", MsgBoxStyle.Exclamation, "ガイド")
                Exit Sub
            End If
        Loop
        a2 = n

        ' y trails x by kaiten, so each copy reads the record kaiten slots earlier; the sub leaves
        ' as soon as x passes data_suu, keeping the copies already written and skipping the
        ' redraw.
        For x = a2 To a2 + kaiten - 1
            y = x - kaiten
            If x > data_suu Then
                Exit Sub
            End If
            cnt = 1
            Do
                data(cnt, x) = data(cnt, y)
                cnt = cnt + 1
            Loop Until cnt > 10

            ' On a type 70 copy x and y move on by one, so the coordinate writes below go to the
            ' next slot from the next source record, and the For continues after that slot.
            If data(5, x) = 70 Then
                x = x + 1
                y = y + 1
            End If

            ' The warning fires only for the second copy when the first copy is type 60; that copy
            ' then keeps its copied coordinates until the common step at aaa.
            If data(5, x - 1) = 60 And x = a2 + 1 Then
                MsgBox("ペイントの前にLineを入れて下さい。", MsgBoxStyle.Exclamation, "Error")
            Else
                data(1, x) = mou_x
                ' Field 2 is left alone whenever the previous record's type is 10 to 15, here and
                ' at aaa below.
                If data(5, x - 1) < 16 And data(5, x - 1) > 9 Then
                Else
                    data(2, x) = mou_y
                End If
                data(3, x) = mou_x
                data(4, x) = mou_y
            End If
            If data(5, x) = 2 Then
                data(1, x) = 0
                If data(5, x - 1) < 16 And data(5, x - 1) > 9 Then
                    GoTo aaa
                End If
                data(2, x) = 0
            End If
aaa:
            ' Every copy's start and end x get the same value, mou_x + (source end x - start x of
            ' the block's first source record): block start x 100, source end x 140 and mou_x 300
            ' give 340 for both. The y fields work alike, except field 2 after a type 10 to 15
            ' record, so most values written above are overwritten here.
            data(1, x) = mou_x + (data(3, y) - data(1, a2 - kaiten))
            If data(5, x - 1) < 16 And data(5, x - 1) > 9 Then
            Else
                data(2, x) = mou_y + (data(4, y) - data(2, a2 - kaiten))
            End If
            data(3, x) = mou_x + (data(3, y) - data(1, a2 - kaiten))
            data(4, x) = mou_y + (data(4, y) - data(2, a2 - kaiten))
            文字(x) = 文字(y)
            フォント(x) = フォント(y)
            If 拡張設定 > 1 Then
                If data(5, x) = 1 Then
                End If
            End If
        Next x
        開始 = a2

        ' Same mirror, direction swap and re-anchoring as in 行追加9, starting at the first copy a2;
        ' this re-anchoring loop has no colour step and does not zero types 60 and 61.
        If 拡張設定 = 1 Or 拡張設定 = 3 Then
            Dim width As Integer, height As Integer
            width = CInt(PictureBox1.Width / 2)
            n = 開始
            Do Until data(5, n) = 0
                If data(1, n) <> 0 And data(5, n) <> 2 Then
                    data(1, n) = width + width - data(1, n)
                End If
                If data(5, n - 1) = 50 Then
                    data(2, n) = 360 - data(2, n)
                End If
                If data(3, n) <> 0 Then
                    data(3, n) = width + width - data(3, n)
                End If
                n = n + 1
            Loop

            '回転方向 反転
            n = 開始
            Do Until data(5, n) = 0
                If data(5, n) > 9 And data(5, n) < 40 Then
                    x1 = data(1, n)
                    x2 = data(3, n + 1)
                    data(3, n) = x2
                    data(3, n + 1) = x1
                    data(1, n + 1) = 180 - data(1, n + 1) - data(2, n + 1)
                End If
                n = n + 1
            Loop

            '他　回転
            If data(1, 開始) = 0 And data(2, 開始) = 0 Then
                座標x0 = CInt(data(1, 開始 + 1))
                座標y0 = CInt(data(2, 開始 + 1))
            Else
                座標x0 = CInt(data(1, 開始))
                座標y0 = CInt(data(2, 開始))
            End If

            For y = 開始 To 開始 + kaiten - 1
                If data(5, y) = 1 Then
                    If y = 開始 Then
                        data(1, y) = mou_x
                        data(2, y) = mou_y
                        data(3, y) = mou_x
                        data(4, y) = mou_y
                    Else
                        data(1, y) = mou_x + (data(1, y) - 座標x0)
                        data(2, y) = mou_y + (data(2, y) - 座標y0)
                        data(3, y) = mou_x + (data(3, y) - 座標x0)
                        data(4, y) = mou_y + (data(4, y) - 座標y0)
                    End If
                End If
                If data(5, y) > 3 Then
                    data(1, y) = mou_x + (data(1, y) - 座標x0)
                    data(2, y) = mou_y + (data(2, y) - 座標y0)
                    data(3, y) = mou_x + (data(3, y) - 座標x0)
                    data(4, y) = mou_y + (data(4, y) - 座標y0)
                End If
                If data(5, y) = 2 Then
                    If data(5, y - 1) < 3 Then
                        data(1, y) = 0
                        data(2, y) = 0
                    End If
                    data(3, y) = mou_x + (data(3, y) - 座標x0)
                    data(4, y) = mou_y + (data(4, y) - 座標y0)
                End If
                文字(y) = 文字(y)
                フォント(y) = フォント(y)
                If 拡張設定 > 1 Then
                    If data(5, y) = 1 Then
                    End If
                End If
            Next y
        End If

        描画()
    End Sub
    ''' <summary>
    ''' Appends a pair after record suu by copying fields 1 to 9 of records suu-1 and suu into suu+1
    ''' and suu+2, then moves suu on by 2. Field 10 is not copied, and nothing is added while suu is
    ''' 1 or less, though 描画 still runs.
    ''' </summary>
    Sub 行追加()

        '最終データは　60"Paint"   最終データは61"Fini"
        Dim i As Integer
        If suu > 1 Then
            ' When record suu-1 has text, only the new start moves to the mouse; the end point,
            ' text and font keep the copied values.
            If 文字(suu - 1) <> "" Then
                i = 1
                Do
                    data(i, suu + 1) = data(i, suu - 1)
                    data(i, suu + 2) = data(i, suu)
                    i = i + 1
                Loop Until i > 9
                data(1, suu + 1) = mou_x '行追加先頭
                data(2, suu + 1) = mou_y
                文字(suu + 1) = 文字(suu - 1)
                フォント(suu + 2) = フォント(suu)
                suu = suu + 2
            Else
                ' Without text the pair becomes a square of side 太さ centred on the mouse: with 太さ
                ' 40 and the mouse at (200,100) the start and first end sit at (180,80) and the
                ' second end at (220,120). The second record takes the current pen colour.
                i = 1
                Do
                    data(i, suu + 1) = data(i, suu - 1)
                    data(i, suu + 2) = data(i, suu)
                    i = i + 1
                Loop Until i > 9
                data(1, suu + 1) = mou_x - 太さ / 2  '行追加先頭
                data(2, suu + 1) = mou_y - 太さ / 2
                data(3, suu + 1) = mou_x - 太さ / 2  '追加点
                data(4, suu + 1) = mou_y - 太さ / 2
                data(3, suu + 2) = mou_x + 太さ / 2  '追加点
                data(4, suu + 2) = mou_y + 太さ / 2
                data(7, suu + 2) = 赤
                data(8, suu + 2) = 緑
                data(9, suu + 2) = 青
                suu = suu + 2
            End If
        End If
        描画()
    End Sub
    ''' <summary>
    ''' Works like 行追加, but adds nothing and skips the redraw while suu is 1 or less, and sets 開始 to
    ''' the first new record before 描画.
    ''' </summary>
    Sub カレンダー行追加()
        Dim i As Integer
        If suu > 1 Then
            ' For a text pair this copies fields 1 to 6 only and puts the current colour on both
            ' new records.
            If 文字(suu - 1) <> "" Then
                i = 1
                Do
                    data(i, suu + 1) = data(i, suu - 1)
                    data(i, suu + 2) = data(i, suu)
                    i = i + 1
                Loop Until i > 6
                data(7, suu + 1) = 赤
                data(7, suu + 2) = 赤
                data(8, suu + 1) = 緑
                data(8, suu + 2) = 緑
                data(9, suu + 1) = 青
                data(9, suu + 2) = 青
                data(1, suu + 1) = mou_x '行追加先頭
                data(2, suu + 1) = mou_y
                文字(suu + 1) = 文字(suu - 1)
                フォント(suu + 2) = フォント(suu)
                suu = suu + 2
            Else
                ' Without text the new second end keeps its offset from the original start: start
                ' x 100 and end x 160 with mou_x 300 give an end x of 360.
                i = 1
                Do
                    data(i, suu + 1) = data(i, suu - 1)
                    data(i, suu + 2) = data(i, suu)
                    i = i + 1
                Loop Until i > 9
                data(1, suu + 1) = mou_x '行追加先頭
                data(2, suu + 1) = mou_y
                data(3, suu + 1) = mou_x
                data(4, suu + 1) = mou_y
                data(3, suu + 2) = mou_x - (data(1, suu - 1) - data(3, suu))
                data(4, suu + 2) = mou_y - (data(2, suu - 1) - data(4, suu))
                data(7, suu + 2) = 赤
                data(8, suu + 2) = 緑
                data(9, suu + 2) = 青
                suu = suu + 2
            End If

            開始 = suu - 2 'Do.Until..でここで書くと追加された一行に書かれる、全消し後の新規追加もあり
            描画()
        End If
    End Sub
    ''' <summary>
    ''' Prints record number suu and its text on the picture box in columns of 35 rows, 20 pixels
    ''' apart, starting at x 670. suu 40 lands in the second column at x 780, y 81; from suu 211 up
    ''' nothing is drawn.
    ''' </summary>
    Sub 碁盤記録()
        Dim g As Graphics, f As Font
        ' Drawing goes straight onto the control surface through CreateGraphics, not into
        ' PictureBox1.Image; the font and graphics are disposed after the one string.
        g = PictureBox1.CreateGraphics
        If suu < 36 Then
            g.TranslateTransform(670, (suu - 1) * 20 + 1)
        End If
        If suu > 35 And suu < 71 Then
            g.TranslateTransform(780, (suu - 36) * 20 + 1)
        End If
        If suu > 70 And suu < 106 Then
            g.TranslateTransform(890, (suu - 71) * 20 + 1)
        End If
        If suu > 105 And suu < 141 Then
            g.TranslateTransform(1010, (suu - 106) * 20 + 1)
        End If
        If suu > 140 And suu < 176 Then
            g.TranslateTransform(1130, (suu - 141) * 20 + 1)
        End If
        If suu > 175 And suu < 211 Then
            g.TranslateTransform(1250, (suu - 176) * 20 + 1)
        End If

        g.ScaleTransform(1 / 1, 1 / 1)
        f = New Font("ＭＳ Ｐゴシック", 14)
        If suu < 211 Then
            ' Numbers below 10 get a leading space as padding before the number.
            If suu > 9 Then
                g.DrawString(CStr(suu) + " " + 文字(suu), f, Brushes.Black, 0, 0)
            Else
                g.DrawString(" " + CStr(suu) + " " + 文字(suu), f, Brushes.Black, 0, 0)
            End If
        End If
        f.Dispose()
        g.Dispose()

        ' In 描画タイプ 4, for records after the first whose field 7 is not 230, the UI thread sleeps
        ' Label5's value times 100 ms, so 3 gives 300 ms. This is the same Label5 value the 行追加
        ' routines read as their record count.
        If 描画タイプ = 4 And suu > 1 And data(7, suu) <> 230 Then
            Dim time_sa As Integer
            time_sa = CInt(Val(Label5.Text) * 100)
            System.Threading.Thread.Sleep(time_sa)
        End If
    End Sub
    ''' <summary>
    ''' Reloads the table from 碁盤\碁盤.txt under stCurrentDir in Shift-JIS: the first line sets 回転角
    ''' and possibly サイクル, and each later line fills one record from index 10000 upward.
    ''' </summary>
    Private Sub 碁盤ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 碁盤ToolStripMenuItem.Click
        作業フォルダ = "\碁盤"

        Dim z As Integer, x As String, a As String, m As Integer
        Dim stSR1 As New System.IO.StreamReader(stCurrentDir & "\碁盤\碁盤.txt", System.Text.Encoding.GetEncoding("shift-jis"))

        PictureBox1.Image = Nothing
        背景 = 0
        描画データ初期化()

        x = stSR1.ReadLine  '機能０行目読込
        a = x
        Dim remote_data1() As String = a.Split(","c)
        ' A first line without commas yields one field, so only 回転角 can be set.
        If remote_data1(0) <> "" Then
            回転角 = remote_data1(0)
        End If
        m = 1
        For z = 1 To Len(x) 'カンマ数
            If Mid$(x, z, 1) = "," Then
                m = m + 1
            End If
        Next
        ' m counts fields, so m = 2 means exactly one comma; with more fields サイクル keeps its
        ' value.
        If m = 2 Then
            サイクル = CInt(Val(remote_data1(1)))
        End If
        線情報() '線情報書き換え
        x = stSR1.ReadLine  'データ1行目読込
        i = 10000
        Do While Not IsNothing(x) '終わりがくるまでデータ読込み継続
            ' Lines whose leading number Val reads as 0, blank or text lines included, are
            ' skipped; the index still advances at 分離, so their slot is left untouched.
            If Val(x) <> 0 Then
            Else
                GoTo 分離
            End If
            ' The line's own fields are tested, so a header with an empty first field stops no
            ' line.
            a = x
            remote_data1 = a.Split(","c)
            If remote_data1(0) <> "" Then
                data(1, i) = CSng(Val(remote_data1(1))) : data(2, i) = CSng(Val(remote_data1(2))) : data(3, i) = CSng(Val(remote_data1(3)))
                data(4, i) = CSng(Val(remote_data1(4))) : data(5, i) = CSng(Val(remote_data1(5))) : data(6, i) = CSng(Val(remote_data1(6)))
                data(7, i) = CSng(Val(remote_data1(7))) : data(8, i) = CSng(Val(remote_data1(8))) : data(9, i) = CSng(Val(remote_data1(9)))
                ' Types 60, 61 and 70 never keep an end point from the file, and colour fields
                ' above 255 are clamped to 255.
                If data(5, i) = 60 Or data(5, i) = 61 Or data(5, i) = 70 Then
                    data(3, i) = 0 : data(4, i) = 0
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
                ' Field 10 depends on the type: a type 50 record takes it as text into 文字, the
                ' record right after a type 50 one takes it as a font string, and all others store
                ' it as a number.
                If data(5, i) = 50 Then
                    文字(i) = remote_data1(10)
                ElseIf data(5, i - 1) = 50 Then
                    フォント(i) = remote_data1(10)
                Else
                    data(10, i) = CSng(Val(remote_data1(10)))
                End If
            End If
分離:
            x = stSR1.ReadLine  'データ2行目読込
            i = i + 1
        Loop
        ' After loading, M2 is black, M1 white, the pen width 35 and 描画タイプ 2; the current pen
        ' colour ends at black after the redraw.
        stSR1.Close()
        碁盤 = 1 : 赤 = 0 : 緑 = 0 : 青 = 0
        PictureBox6.BackColor = Color.FromArgb(赤, 緑, 青)
        M2赤 = 赤 : M2緑 = 緑 : M2青 = 青
        赤 = 255 : 緑 = 255 : 青 = 255
        PictureBox5.BackColor = Color.FromArgb(赤, 緑, 青)
        M1赤 = 赤 : M1緑 = 緑 : M1青 = 青
        太さ = 35 : NumericUpDown1.Value = 太さ
        PictureBox7.Refresh()
        描画タイプ = 2
        Me.Refresh()
        描画()
        赤 = 0 : 緑 = 0 : 青 = 0
    End Sub
    ''' <summary>
    ''' Same loader as the 碁盤 menu item, but it reads 枠線.txt from the same folder and leaves 作業フォルダ
    ''' unchanged.
    ''' </summary>
    Private Sub 枠線ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 枠線ToolStripMenuItem.Click

        Dim z As Integer, x As String, a As String, m As Integer
        Dim stSR1 As New System.IO.StreamReader(stCurrentDir & "\碁盤\枠線.txt", System.Text.Encoding.GetEncoding("shift-jis"))

        PictureBox1.Image = Nothing
        背景 = 0
        描画データ初期化()

        x = stSR1.ReadLine  '機能０行目読込
        a = x
        Dim remote_data1() As String = a.Split(","c)
        If remote_data1(0) <> "" Then
            回転角 = remote_data1(0)
        End If
        m = 1
        For z = 1 To Len(x) 'カンマ数
            If Mid$(x, z, 1) = "," Then
                m = m + 1
            End If
        Next
        If m = 2 Then
            サイクル = CInt(Val(remote_data1(1)))
        End If
        線情報() '線情報書き換え
        x = stSR1.ReadLine  'データ1行目読込
        i = 10000
        Do While Not IsNothing(x) '終わりがくるまでデータ読込み継続
            If Val(x) <> 0 Then
            Else
                GoTo 分離
            End If
            a = x
            remote_data1 = a.Split(","c)
            If remote_data1(0) <> "" Then
                data(1, i) = CSng(Val(remote_data1(1))) : data(2, i) = CSng(Val(remote_data1(2))) : data(3, i) = CSng(Val(remote_data1(3)))
                data(4, i) = CSng(Val(remote_data1(4))) : data(5, i) = CSng(Val(remote_data1(5))) : data(6, i) = CSng(Val(remote_data1(6)))
                data(7, i) = CSng(Val(remote_data1(7))) : data(8, i) = CSng(Val(remote_data1(8))) : data(9, i) = CSng(Val(remote_data1(9)))
                If data(5, i) = 60 Or data(5, i) = 61 Or data(5, i) = 70 Then
                    data(3, i) = 0 : data(4, i) = 0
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
                If data(5, i) = 50 Then
                    文字(i) = remote_data1(10)
                ElseIf data(5, i - 1) = 50 Then
                    フォント(i) = remote_data1(10)
                Else
                    data(10, i) = CSng(Val(remote_data1(10)))
                End If
            End If
分離:
            x = stSR1.ReadLine  'データ2行目読込
            i = i + 1
        Loop
        stSR1.Close()
        碁盤 = 1 : 赤 = 0 : 緑 = 0 : 青 = 0
        PictureBox6.BackColor = Color.FromArgb(赤, 緑, 青)
        M2赤 = 赤 : M2緑 = 緑 : M2青 = 青
        赤 = 255 : 緑 = 255 : 青 = 255
        PictureBox5.BackColor = Color.FromArgb(赤, 緑, 青)
        M1赤 = 赤 : M1緑 = 緑 : M1青 = 青
        太さ = 35 : NumericUpDown1.Value = 太さ
        PictureBox7.Refresh()
        描画タイプ = 2
        Me.Refresh()
        描画()
        赤 = 0 : 緑 = 0 : 青 = 0
    End Sub
    ''' <summary>
    ''' Repaints the form and switches to 描画タイプ 4, the mode in which 碁盤記録 pauses per record, then
    ''' redraws and calls 線情報.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Me.Refresh()
        描画タイプ = 4
        描画()
        線情報()
    End Sub
    ''' <summary>
    ''' Shifts the current image 10 pixels right into a new bitmap the size of the picture box; the
    ''' uncovered strip on the left stays empty and what moves past the edge is lost, so moving back
    ''' does not restore it. The old image is disposed only after it has been drawn.
    ''' </summary>
    Private Sub 右移動ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 右移動ToolStripMenuItem.Click
        Dim bmp As New Bitmap(PictureBox1.Width, PictureBox1.Height)
        Dim g1 As Graphics = Graphics.FromImage(bmp)
        Dim checkImg As Image = PictureBox1.Image
        g1.DrawImage(checkImg, 10, 0, checkImg.Width, checkImg.Height)
        checkImg.Dispose()
        g1.Dispose()
        PictureBox1.Image = bmp
    End Sub
    ''' <summary>
    ''' Same as the right move, but 10 pixels down.
    ''' </summary>
    Private Sub 下移動ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 下移動ToolStripMenuItem.Click
        Dim bmp As New Bitmap(PictureBox1.Width, PictureBox1.Height)
        Dim g1 As Graphics = Graphics.FromImage(bmp)
        Dim checkImg As Image = PictureBox1.Image
        g1.DrawImage(checkImg, 0, 10, checkImg.Width, checkImg.Height)
        checkImg.Dispose()
        g1.Dispose()
        PictureBox1.Image = bmp
    End Sub
    ''' <summary>
    ''' Same as the right move, but 10 pixels left.
    ''' </summary>
    Private Sub 左移動ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 左移動ToolStripMenuItem.Click
        Dim bmp As New Bitmap(PictureBox1.Width, PictureBox1.Height)
        Dim g1 As Graphics = Graphics.FromImage(bmp)
        Dim checkImg As Image = PictureBox1.Image
        g1.DrawImage(checkImg, -10, 0, checkImg.Width, checkImg.Height)
        checkImg.Dispose()
        g1.Dispose()
        PictureBox1.Image = bmp
    End Sub
    ''' <summary>
    ''' Same as the right move, but 10 pixels up.
    ''' </summary>
    Private Sub 上移動ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上移動ToolStripMenuItem.Click
        Dim bmp As New Bitmap(PictureBox1.Width, PictureBox1.Height)
        Dim g1 As Graphics = Graphics.FromImage(bmp)
        Dim checkImg As Image = PictureBox1.Image
        g1.DrawImage(checkImg, 0, -10, checkImg.Width, checkImg.Height)
        checkImg.Dispose()
        g1.Dispose()
        PictureBox1.Image = bmp
    End Sub
    ''' <summary>
    ''' Clears everything and loads a checklist: with 拡張設定 5 it goes straight to 画像呼び出し; otherwise
    ''' the user picks a file, with Sample.txt suggested. A name ending in 画像チェック.txt switches 拡張設定
    ''' to 4, marks both settings menu items gold and also loads the image.
    ''' </summary>
    Private Sub チェックリスト呼出ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles チェックリスト呼出ToolStripMenuItem.Click

        作業フォルダ = "\チェックリスト"
        全クリア()
        M1M2リセット()

        PictureBox1.Image = Nothing
        背景 = 0
        チェックリスト = 1
        描画データ初期化()
        If 拡張設定 = 5 Then
            画像呼び出し()
        Else

            OpenFileDialog1.FileName = "Sample.txt"
            ユーザー指定呼び出し()
            ' Right takes the last 10 characters, exactly the length of 画像チェック.txt, so any file
            ' name ending that way matches.
            If Microsoft.VisualBasic.Right(ファイル名, 10) = "画像チェック.txt" Then
                拡張設定 = 4 : 拡張設定ToolStripMenuItem.BackColor = Color.Gold : 拡張２設定ToolStripMenuItem.BackColor = Color.Gold
                画像呼び出し()
            End If
        End If

        NumericUpDown1.Value = 太さ
        PictureBox7.Refresh()
        赤 = 225 : 緑 = 225 : 青 = 225
        PictureBox6.BackColor = Color.FromArgb(赤, 緑, 青)
        M2赤 = 赤 : M2緑 = 緑 : M2青 = 青
        赤 = 255 : 緑 = 0 : 青 = 255
        PictureBox5.BackColor = Color.FromArgb(赤, 緑, 青)
        M1赤 = 赤 : M1緑 = 緑 : M1青 = 青
    End Sub
End Class
