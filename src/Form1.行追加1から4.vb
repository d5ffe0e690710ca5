' Appends copies of the first s records of the shared data table, with s read from Label5, into
' the first free slots and places them relative to the point held in mou_x and mou_y. 行追加1 and
' 行追加3 reflect each copy through that point, pass the block four times to グラフィクス回転1_2 or
' グラフィクス回転2_2, and then translate it so its reference point lands on the mouse point. 行追加2
' reflects the copies but does not rotate them, and 行追加4 translates them and calls グラフィクス回転3 once
' with データ追加 set to 4. When 拡張設定 is 1 or 3, the block is then mirrored left to right about the
' centre of PictureBox1 and anchored on the mouse point again. When 拡張設定 is above 1, fields 7 to 9
' get the M1 or M2 values. The shared field 開始 holds the first slot of the new block for the
' called routines and is set again before each call, and each routine ends by calling 描画.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Expects mou_x and mou_y to hold the target point and a 0 in data(5, n) to mark slot n as
    ''' free; every step below finds the block through 開始 or through the scan for a type-0 record.
    ''' </summary>
    Public Sub 行追加1()

        Dim cou As Integer
        Dim d, x, mou_z_suu, mou_x_suu, mou_y_suu As Integer
        Dim s As Integer

        ' Val takes the leading number of the label text, so text with no number gives 0 and no
        ' copy is made; a fractional value is rounded when it is stored in the Integer, and "3"
        ' copies records 1 to 3.
        s = Val(Label5.Text)

        '前位置　ズレ量
        If data(1, 1) = 0 And data(2, 1) = 0 Then
            ' Record 1 has 0 in both fields 1 and 2, so record 2 supplies the reference point; for
            ' example, record 1 at (0,0) and record 2 at (120,80) give a reference of (120,80).
            mou_x_suu = data(1, 2)
            mou_y_suu = data(2, 2)
        Else
            mou_x_suu = data(1, 1)
            mou_y_suu = data(2, 1)
        End If
        ' Each pass rescans from slot 1, so copies fill the lowest free slots; because slots are
        ' occupied only while the scan runs, slot data_suu itself can still be used.
        For x = 1 To s
            'データ追加
            cou = 1
            While data(5, cou) <> 0
                ' With no free slot up to data_suu a message says so and the copy stops; the copies
                ' already written stay.
                If cou >= data_suu Then MsgBox("最大数を超えましたので追加できません。", MsgBoxStyle.Exclamation, "ガイド") : Exit Sub
                cou = cou + 1
            End While
            ' mou_z_suu ends the loop holding the slot of the last copy, and 開始 is later worked
            ' out from it as mou_z_suu - s + 1; that is the first copy only when the s copies
            ' landed in consecutive slots.
            mou_z_suu = cou

            ' All ten fields are copied first, so the branches below only rewrite coordinates; a
            ' record of type 3, 0 or below matches none of them and keeps the source coordinates.
            For d = 1 To 10
                data(d, mou_z_suu) = data(d, x)
            Next

            If data(5, mou_z_suu) = 1 Then
                ' Each offset from the reference point is negated around the mouse point: with the
                ' mouse at (300,200), the reference at (100,50) and a source point at (130,70),
                ' the copy lands at (300-30, 200-20) = (270,180).
                data(1, mou_z_suu) = mou_x - (data(1, x) - mou_x_suu)
                data(2, mou_z_suu) = mou_y - (data(2, x) - mou_y_suu)

                data(3, mou_z_suu) = mou_x - (data(3, x) - mou_x_suu)
                data(4, mou_z_suu) = mou_y - (data(4, x) - mou_y_suu)

            End If
            If data(5, mou_z_suu) > 3 Then
                data(1, mou_z_suu) = mou_x - (data(1, x) - mou_x_suu)
                data(2, mou_z_suu) = mou_y - (data(2, x) - mou_y_suu)

                data(3, mou_z_suu) = mou_x - (data(3, x) - mou_x_suu)
                data(4, mou_z_suu) = mou_y - (data(4, x) - mou_y_suu)
            End If
            ' Fields 3 and 4 are reflected as for the other types, but fields 1 and 2 depend on
            ' the record just before the new slot, which is the last existing record for the first
            ' copy and the previous copy after that: below type 3 they are zeroed, otherwise they
            ' keep the source values untransformed.
            If data(5, mou_z_suu) = 2 Then '１を書き込んでいた場合

                If data(5, mou_z_suu - 1) < 3 Then
                    data(1, mou_z_suu) = 0
                    data(2, mou_z_suu) = 0
                Else
                    data(1, mou_z_suu) = data(1, x)
                    data(2, mou_z_suu) = data(2, x)
                End If

                data(3, mou_z_suu) = mou_x - (data(3, x) - mou_x_suu)
                data(4, mou_z_suu) = mou_y - (data(4, x) - mou_y_suu)

            End If
            ' Types 60 and 61 are also above 3, so the branch above has already moved their
            ' points; these lines then clear all four coordinates.
            If data(5, x) = 60 Then
                data(1, mou_z_suu) = 0
                data(2, mou_z_suu) = 0
                data(3, mou_z_suu) = 0
                data(4, mou_z_suu) = 0
            End If
            If data(5, x) = 61 Then
                data(1, mou_z_suu) = 0
                data(2, mou_z_suu) = 0
                data(3, mou_z_suu) = 0
                data(4, mou_z_suu) = 0
            End If

            文字(mou_z_suu) = 文字(x)
            フォント(mou_z_suu) = フォント(x)

        Next


        'データが最後の位置にある
        開始 = mou_z_suu - s + 1

        グラフィクス回転1_2()


        開始 = mou_z_suu - s + 1

        グラフィクス回転1_2()

        開始 = mou_z_suu - s + 1

        グラフィクス回転1_2()

        開始 = mou_z_suu - s + 1


        グラフィクス回転1_2()

        '位置合わせ

        開始 = mou_z_suu - s + 1
        ' s is read from Label5 again after the four rotation calls, and the alignment loop below
        ' covers that many slots starting at 開始.
        s = Val(Label5.Text)

        ' The reference point is now taken from the first copy, or from the copy after it when
        ' that copy's point was zeroed, so the translation below moves the block until that point
        ' sits on the mouse point; a reference at (270,180) with the mouse at (300,200) moves a
        ' point at (250,160) to (280,180).
        If data(1, 開始) = 0 And data(2, 開始) = 0 Then
            mou_x_suu = data(1, 開始 + 1)
            mou_y_suu = data(2, 開始 + 1)
        Else
            mou_x_suu = data(1, 開始)
            mou_y_suu = data(2, 開始)
        End If
        ' The loop covers slots 開始 to 開始 + s - 1, so it reaches exactly the copies only when they
        ' are consecutive.
        For x = 開始 To 開始 + s - 1
            If data(5, x) = 1 Then

                data(1, x) = mou_x + (data(1, x) - mou_x_suu)
                data(2, x) = mou_y + (data(2, x) - mou_y_suu)

                data(3, x) = mou_x + (data(3, x) - mou_x_suu)
                data(4, x) = mou_y + (data(4, x) - mou_y_suu)

            End If
            If data(5, x) > 3 Then
                data(1, x) = mou_x + (data(1, x) - mou_x_suu)
                data(2, x) = mou_y + (data(2, x) - mou_y_suu)

                data(3, x) = mou_x + (data(3, x) - mou_x_suu)
                data(4, x) = mou_y + (data(4, x) - mou_y_suu)
            End If
            ' A type-2 record with a predecessor of type 3 or above keeps fields 1 and 2 as they
            ' are, untranslated; only fields 3 and 4 follow the block.
            If data(5, x) = 2 Then '1を書き込んでいた場合

                If data(5, x - 1) < 3 Then
                    data(1, x) = 0
                    data(2, x) = 0
                End If

                data(3, x) = mou_x + (data(3, x) - mou_x_suu)
                data(4, x) = mou_y + (data(4, x) - mou_y_suu)

            End If
            ' Runs after the type-above-3 branch, so a type 60 or 61 record ends with all four
            ' coordinates zero even though it was translated.
            If data(5, x) = 60 Then
                data(1, x) = 0
                data(2, x) = 0
                data(3, x) = 0
                data(4, x) = 0
            End If
            If data(5, x) = 61 Then
                data(1, x) = 0
                data(2, x) = 0
                data(3, x) = 0
                data(4, x) = 0
            End If
            文字(x) = 文字(x)
            フォント(x) = フォント(x)

            ' Records of type 1 get the M1 values in fields 7 to 9, and every other record in the
            ' block gets the M2 values, including zeroed and type-0 records.
            If 拡張設定 > 1 Then
                If data(5, x) = 1 Then
                    data(7, x) = M1赤
                    data(8, x) = M1緑
                    data(9, x) = M1青
                Else
                    data(7, x) = M2赤
                    data(8, x) = M2緑
                    data(9, x) = M2青
                End If
            End If


        Next

        開始 = mou_z_suu - s + 1

        ' The mirror runs only for 拡張設定 1 or 3 and comes after the alignment, so it sees the
        ' copies already placed on the mouse point.
        If 拡張設定 = 1 Or 拡張設定 = 3 Then

            ' The centre is stored in an Integer, so an odd width is rounded: 401 gives 200.5,
            ' which becomes 200 under banker's rounding; a mirrored x is then 2 × 200 - x, so 150
            ' becomes 250.
            mou_x_suu = PictureBox1.Width / 2

            cou = 開始
            ' This walk and the next one stop at the first type-0 record, so they also change any
            ' occupied records that directly follow the new block.
            While data(5, cou) <> 0

                ' Coordinates left at 0 stay 0 so cleared points are not moved to 2 × centre, and
                ' field 1 of a type-2 record is not mirrored.
                If data(1, cou) <> 0 And data(5, cou) <> 2 Then data(1, cou) = (mou_x_suu + mou_x_suu) - data(1, cou)
                ' A record that follows a type-50 record gets 360 minus its field 2, so 90 becomes
                ' 270; for the first record the test looks at slot 開始 - 1, which is outside the
                ' block.
                If data(5, cou - 1) = 50 Then

                    data(2, cou) = 360 - data(2, cou)
                End If

                If data(3, cou) <> 0 Then data(3, cou) = (mou_x_suu + mou_x_suu) - data(3, cou)
                cou = cou + 1
            End While

            cou = 開始
            While data(5, cou) <> 0

                ' For types 10 to 39, this record's field 3 takes the next record's field 3, and
                ' the next record's field 3 takes this record's field 1; the previous value of
                ' this record's field 3 is dropped.
                If data(5, cou) > 9 And data(5, cou) < 40 Then

                    x1 = data(1, cou)
                    x2 = data(3, cou + 1)

                    data(3, cou) = x2
                    data(3, cou + 1) = x1

                    ' Uses the next record's unchanged field 2: fields 1 and 2 of 30 and 60 give
                    ' 180 - 30 - 60 = 90.
                    data(1, cou + 1) = 180 - data(1, cou + 1) - data(2, cou + 1)


                End If

                cou = cou + 1
            End While

            ' Mirroring moved the block about the PictureBox1 centre, so the reference point is
            ' taken again and the block is translated back onto the mouse point.
            If data(1, 開始) = 0 And data(2, 開始) = 0 Then
                mou_x_suu = data(1, 開始 + 1)
                mou_y_suu = data(2, 開始 + 1)
            Else
                mou_x_suu = data(1, 開始)
                mou_y_suu = data(2, 開始)
            End If
            For x = 開始 To 開始 + s - 1
                If data(5, x) = 1 Then
                    ' The first record of the block, when it has type 1, is pinned straight to the
                    ' mouse point with both endpoints equal, while every later record keeps its
                    ' offset from the reference point.
                    If x = 開始 Then
                        data(1, x) = mou_x
                        data(2, x) = mou_y
                        data(3, x) = mou_x
                        data(4, x) = mou_y
                    Else
                        data(1, x) = mou_x + (data(1, x) - mou_x_suu)
                        data(2, x) = mou_y + (data(2, x) - mou_y_suu)

                        data(3, x) = mou_x + (data(3, x) - mou_x_suu)
                        data(4, x) = mou_y + (data(4, x) - mou_y_suu)
                    End If

                End If
                If data(5, x) > 3 Then
                    data(1, x) = mou_x + (data(1, x) - mou_x_suu)
                    data(2, x) = mou_y + (data(2, x) - mou_y_suu)

                    data(3, x) = mou_x + (data(3, x) - mou_x_suu)
                    data(4, x) = mou_y + (data(4, x) - mou_y_suu)
                End If
                If data(5, x) = 2 Then '1を書き込んでいた場合

                    If data(5, x - 1) < 3 Then
                        data(1, x) = 0
                        data(2, x) = 0
                    End If

                    data(3, x) = mou_x + (data(3, x) - mou_x_suu)
                    data(4, x) = mou_y + (data(4, x) - mou_y_suu)

                End If
                If data(5, x) = 60 Then
                    data(1, x) = 0
                    data(2, x) = 0
                    data(3, x) = 0
                    data(4, x) = 0
                End If
                If data(5, x) = 61 Then
                    data(1, x) = 0
                    data(2, x) = 0
                    data(3, x) = 0
                    data(4, x) = 0
                End If
                文字(x) = 文字(x)
                フォント(x) = フォント(x)


            Next


        End If


        ' Leaves 開始 on the first slot of the block for the code that runs after this routine, then
        ' redraws.
        mou_z_suu = mou_z_suu - s + 1
        開始 = mou_z_suu

        描画()

    End Sub
    ''' <summary>
    ''' Copies and reflects the records like 行追加1 but calls no rotation and has no alignment pass
    ''' before the mirror; without the mirror setting, the copies stay reflected through the mouse
    ''' point with their reference point on it.
    ''' </summary>
    Public Sub 行追加2()

        Dim cou As Integer
        Dim d, x, mou_z_suu, mou_x_suu, mou_y_suu As Integer
        Dim s As Integer

        s = Val(Label5.Text)

        '前位置　ズレ量
        If data(1, 1) = 0 And data(2, 1) = 0 Then
            mou_x_suu = data(1, 2)
            mou_y_suu = data(2, 2)
        Else
            mou_x_suu = data(1, 1)
            mou_y_suu = data(2, 1)
        End If
        For x = 1 To s
            'データ追加
            cou = 1
            While data(5, cou) <> 0
                ' Exiting here also skips the mirror step and 描画 and leaves 開始 unchanged.
                If cou >= data_suu Then MsgBox("最大数を超えましたので追加できません。", MsgBoxStyle.Exclamation, "ガイド") : Exit Sub
                cou = cou + 1
            End While
            mou_z_suu = cou

            For d = 1 To 10
                data(d, mou_z_suu) = data(d, x)
            Next

            If data(5, mou_z_suu) = 1 Then
                ' Example: mouse at (300,200), reference at (100,50) and source at (160,90) give
                ' (240,160).
                data(1, mou_z_suu) = mou_x - (data(1, x) - mou_x_suu)
                data(2, mou_z_suu) = mou_y - (data(2, x) - mou_y_suu)

                data(3, mou_z_suu) = mou_x - (data(3, x) - mou_x_suu)
                data(4, mou_z_suu) = mou_y - (data(4, x) - mou_y_suu)

            End If
            If data(5, mou_z_suu) > 3 Then
                data(1, mou_z_suu) = mou_x - (data(1, x) - mou_x_suu)
                data(2, mou_z_suu) = mou_y - (data(2, x) - mou_y_suu)

                data(3, mou_z_suu) = mou_x - (data(3, x) - mou_x_suu)
                data(4, mou_z_suu) = mou_y - (data(4, x) - mou_y_suu)
            End If
            If data(5, mou_z_suu) = 2 Then '１を書き込んでいた場合

                ' For the first copy, the record before the slot is the last record that was
                ' already stored.
                If data(5, mou_z_suu - 1) < 3 Then
                    data(1, mou_z_suu) = 0
                    data(2, mou_z_suu) = 0
                Else
                    data(1, mou_z_suu) = data(1, x)
                    data(2, mou_z_suu) = data(2, x)
                End If

                data(3, mou_z_suu) = mou_x - (data(3, x) - mou_x_suu)
                data(4, mou_z_suu) = mou_y - (data(4, x) - mou_y_suu)

            End If
            If data(5, x) = 60 Then
                data(1, mou_z_suu) = 0
                data(2, mou_z_suu) = 0
                data(3, mou_z_suu) = 0
                data(4, mou_z_suu) = 0
            End If
            If data(5, x) = 61 Then
                data(1, mou_z_suu) = 0
                data(2, mou_z_suu) = 0
                data(3, mou_z_suu) = 0
                data(4, mou_z_suu) = 0
            End If

            文字(mou_z_suu) = 文字(x)
            フォント(mou_z_suu) = フォント(x)

            ' Fields 7 to 9 are set while copying here, not in a later pass, so a failed scan
            ' leaves every copy already written with its new values.
            If 拡張設定 > 1 Then
                If data(5, mou_z_suu) = 1 Then
                    data(7, mou_z_suu) = M1赤
                    data(8, mou_z_suu) = M1緑
                    data(9, mou_z_suu) = M1青
                Else
                    data(7, mou_z_suu) = M2赤
                    data(8, mou_z_suu) = M2緑
                    data(9, mou_z_suu) = M2青
                End If
            End If

        Next

        '位置合わせ

        開始 = mou_z_suu - s + 1

        ' Runs only for 拡張設定 1 or 3; the two walks and the re-anchor below match those in 行追加1.
        If 拡張設定 = 1 Or 拡張設定 = 3 Then

            mou_x_suu = PictureBox1.Width / 2

            cou = 開始
            While data(5, cou) <> 0

                ' Zero x values are skipped so cleared points stay at 0.
                If data(1, cou) <> 0 And data(5, cou) <> 2 Then data(1, cou) = (mou_x_suu + mou_x_suu) - data(1, cou)
                If data(5, cou - 1) = 50 Then

                    data(2, cou) = 360 - data(2, cou)
                End If

                If data(3, cou) <> 0 Then data(3, cou) = (mou_x_suu + mou_x_suu) - data(3, cou)
                cou = cou + 1
            End While

            cou = 開始
            While data(5, cou) <> 0

                ' The swap involves record cou + 1, so that record can be the first type-0 record
                ' after the block.
                If data(5, cou) > 9 And data(5, cou) < 40 Then

                    x1 = data(1, cou)
                    x2 = data(3, cou + 1)

                    data(3, cou) = x2
                    data(3, cou + 1) = x1

                    data(1, cou + 1) = 180 - data(1, cou + 1) - data(2, cou + 1)


                End If

                cou = cou + 1
            End While

            ' After mirroring, the reference point comes from the first record of the block, or
            ' from the next one when the first is zeroed.
            If data(1, 開始) = 0 And data(2, 開始) = 0 Then
                mou_x_suu = data(1, 開始 + 1)
                mou_y_suu = data(2, 開始 + 1)
            Else
                mou_x_suu = data(1, 開始)
                mou_y_suu = data(2, 開始)
            End If
            For x = 開始 To 開始 + s - 1
                If data(5, x) = 1 Then
                    ' Only a type-1 record in slot 開始 is collapsed onto the mouse point; the other
                    ' records are shifted by the same offset.
                    If x = 開始 Then
                        data(1, x) = mou_x
                        data(2, x) = mou_y
                        data(3, x) = mou_x
                        data(4, x) = mou_y
                    Else
                        data(1, x) = mou_x + (data(1, x) - mou_x_suu)
                        data(2, x) = mou_y + (data(2, x) - mou_y_suu)

                        data(3, x) = mou_x + (data(3, x) - mou_x_suu)
                        data(4, x) = mou_y + (data(4, x) - mou_y_suu)
                    End If

                End If
                If data(5, x) > 3 Then
                    data(1, x) = mou_x + (data(1, x) - mou_x_suu)
                    data(2, x) = mou_y + (data(2, x) - mou_y_suu)

                    data(3, x) = mou_x + (data(3, x) - mou_x_suu)
                    data(4, x) = mou_y + (data(4, x) - mou_y_suu)
                End If
                If data(5, x) = 2 Then '1を書き込んでいた場合

                    If data(5, x - 1) < 3 Then
                        data(1, x) = 0
                        data(2, x) = 0
                    End If

                    data(3, x) = mou_x + (data(3, x) - mou_x_suu)
                    data(4, x) = mou_y + (data(4, x) - mou_y_suu)

                End If
                If data(5, x) = 60 Then
                    data(1, x) = 0
                    data(2, x) = 0
                    data(3, x) = 0
                    data(4, x) = 0
                End If
                If data(5, x) = 61 Then
                    data(1, x) = 0
                    data(2, x) = 0
                    data(3, x) = 0
                    data(4, x) = 0
                End If
                文字(x) = 文字(x)
                フォント(x) = フォント(x)


            Next


        End If


        ' Sets 開始 to the first slot of the block before the redraw.
        mou_z_suu = mou_z_suu - s + 1
        開始 = mou_z_suu

        描画()

    End Sub
    ''' <summary>
    ''' Follows the same steps as 行追加1, but the block goes four times through グラフィクス回転2_2.
    ''' </summary>
    Public Sub 行追加3()

        Dim cou As Integer
        Dim d, x, mou_z_suu, mou_x_suu, mou_y_suu As Integer
        Dim s As Integer

        s = Val(Label5.Text)

        '行追加3　時間順逆

        '前位置　ズレ量
        If data(1, 1) = 0 And data(2, 1) = 0 Then
            mou_x_suu = data(1, 2)
            mou_y_suu = data(2, 2)
        Else
            mou_x_suu = data(1, 1)
            mou_y_suu = data(2, 1)
        End If
        ' Each source index x runs from 1 to s, so the originals are read from the start of the
        ' table while the copies are written at the first free slots.
        For x = 1 To s
            'データ追加
            cou = 1
            While data(5, cou) <> 0
                ' When the scan reaches data_suu without a free slot, a message says so and the copy
                ' stops.
                If cou >= data_suu Then MsgBox("最大数を超えましたので追加できません。", MsgBoxStyle.Exclamation, "ガイド") : Exit Sub
                cou = cou + 1
            End While
            mou_z_suu = cou

            For d = 1 To 10
                data(d, mou_z_suu) = data(d, x)
            Next

            If data(5, mou_z_suu) = 1 Then
                data(1, mou_z_suu) = mou_x - (data(1, x) - mou_x_suu)
                data(2, mou_z_suu) = mou_y - (data(2, x) - mou_y_suu)

                data(3, mou_z_suu) = mou_x - (data(3, x) - mou_x_suu)
                data(4, mou_z_suu) = mou_y - (data(4, x) - mou_y_suu)

            End If
            If data(5, mou_z_suu) > 3 Then
                data(1, mou_z_suu) = mou_x - (data(1, x) - mou_x_suu)
                data(2, mou_z_suu) = mou_y - (data(2, x) - mou_y_suu)

                data(3, mou_z_suu) = mou_x - (data(3, x) - mou_x_suu)
                data(4, mou_z_suu) = mou_y - (data(4, x) - mou_y_suu)
            End If
            ' The choice between zeroing and copying fields 1 and 2 depends on the type of the
            ' record just before the new slot, not on the source record.
            If data(5, mou_z_suu) = 2 Then '１を書き込んでいた場合

                If data(5, mou_z_suu - 1) < 3 Then
                    data(1, mou_z_suu) = 0
                    data(2, mou_z_suu) = 0
                Else
                    data(1, mou_z_suu) = data(1, x)
                    data(2, mou_z_suu) = data(2, x)
                End If

                data(3, mou_z_suu) = mou_x - (data(3, x) - mou_x_suu)
                data(4, mou_z_suu) = mou_y - (data(4, x) - mou_y_suu)

            End If
            If data(5, x) = 60 Then
                data(1, mou_z_suu) = 0
                data(2, mou_z_suu) = 0
                data(3, mou_z_suu) = 0
                data(4, mou_z_suu) = 0
            End If
            If data(5, x) = 61 Then
                data(1, mou_z_suu) = 0
                data(2, mou_z_suu) = 0
                data(3, mou_z_suu) = 0
                data(4, mou_z_suu) = 0
            End If

            文字(mou_z_suu) = 文字(x)
            フォント(mou_z_suu) = フォント(x)
        Next


        開始 = mou_z_suu - s + 1
        グラフィクス回転2_2()


        開始 = mou_z_suu - s + 1

        グラフィクス回転2_2()

        開始 = mou_z_suu - s + 1

        グラフィクス回転2_2()


        開始 = mou_z_suu - s + 1

        グラフィクス回転2_2()


        '位置合わせ

        開始 = mou_z_suu - s + 1
        ' s is read again after the rotation calls to set how many slots the alignment covers.
        s = Val(Label5.Text)

        If data(1, 開始) = 0 And data(2, 開始) = 0 Then
            mou_x_suu = data(1, 開始 + 1)
            mou_y_suu = data(2, 開始 + 1)
        Else
            mou_x_suu = data(1, 開始)
            mou_y_suu = data(2, 開始)
        End If
        ' Translation keeps each offset from the first copy's point: mou_x + (x - reference).
        For x = 開始 To 開始 + s - 1
            If data(5, x) = 1 Then

                data(1, x) = mou_x + (data(1, x) - mou_x_suu)
                data(2, x) = mou_y + (data(2, x) - mou_y_suu)

                data(3, x) = mou_x + (data(3, x) - mou_x_suu)
                data(4, x) = mou_y + (data(4, x) - mou_y_suu)

            End If
            If data(5, x) > 3 Then
                data(1, x) = mou_x + (data(1, x) - mou_x_suu)
                data(2, x) = mou_y + (data(2, x) - mou_y_suu)

                data(3, x) = mou_x + (data(3, x) - mou_x_suu)
                data(4, x) = mou_y + (data(4, x) - mou_y_suu)
            End If
            If data(5, x) = 2 Then '1を書き込んでいた場合

                If data(5, x - 1) < 3 Then
                    data(1, x) = 0
                    data(2, x) = 0
                End If

                data(3, x) = mou_x + (data(3, x) - mou_x_suu)
                data(4, x) = mou_y + (data(4, x) - mou_y_suu)

            End If
            If data(5, x) = 60 Then
                data(1, x) = 0
                data(2, x) = 0
                data(3, x) = 0
                data(4, x) = 0
            End If
            If data(5, x) = 61 Then
                data(1, x) = 0
                data(2, x) = 0
                data(3, x) = 0
                data(4, x) = 0
            End If
            文字(x) = 文字(x)
            フォント(x) = フォント(x)

            If 拡張設定 > 1 Then
                If data(5, x) = 1 Then
                    data(7, x) = M1赤
                    data(8, x) = M1緑
                    data(9, x) = M1青
                Else
                    data(7, x) = M2赤
                    data(8, x) = M2緑
                    data(9, x) = M2青
                End If
            End If


        Next

        開始 = mou_z_suu - s + 1

        ' The mirror and re-anchor only apply for 拡張設定 1 or 3; otherwise the block keeps the
        ' alignment above.
        If 拡張設定 = 1 Or 拡張設定 = 3 Then

            ' With a width of 600, the centre is 300, so an x of 120 mirrors to 480.
            mou_x_suu = PictureBox1.Width / 2

            cou = 開始
            While data(5, cou) <> 0

                If data(1, cou) <> 0 And data(5, cou) <> 2 Then data(1, cou) = (mou_x_suu + mou_x_suu) - data(1, cou)
                If data(5, cou - 1) = 50 Then

                    data(2, cou) = 360 - data(2, cou)
                End If

                If data(3, cou) <> 0 Then data(3, cou) = (mou_x_suu + mou_x_suu) - data(3, cou)
                cou = cou + 1
            End While

            cou = 開始
            While data(5, cou) <> 0

                ' Types 10 to 39 rewrite field 3 of this record and fields 1 and 3 of the record
                ' after it.
                If data(5, cou) > 9 And data(5, cou) < 40 Then

                    x1 = data(1, cou)
                    x2 = data(3, cou + 1)

                    data(3, cou) = x2
                    data(3, cou + 1) = x1

                    ' Example: 45 and 90 give 180 - 45 - 90 = 45.
                    data(1, cou + 1) = 180 - data(1, cou + 1) - data(2, cou + 1)


                End If

                cou = cou + 1
            End While

            If data(1, 開始) = 0 And data(2, 開始) = 0 Then
                mou_x_suu = data(1, 開始 + 1)
                mou_y_suu = data(2, 開始 + 1)
            Else
                mou_x_suu = data(1, 開始)
                mou_y_suu = data(2, 開始)
            End If
            ' The first type-1 record gets the mouse point for both its endpoints.
            For x = 開始 To 開始 + s - 1
                If data(5, x) = 1 Then
                    If x = 開始 Then
                        data(1, x) = mou_x
                        data(2, x) = mou_y
                        data(3, x) = mou_x
                        data(4, x) = mou_y
                    Else
                        data(1, x) = mou_x + (data(1, x) - mou_x_suu)
                        data(2, x) = mou_y + (data(2, x) - mou_y_suu)

                        data(3, x) = mou_x + (data(3, x) - mou_x_suu)
                        data(4, x) = mou_y + (data(4, x) - mou_y_suu)
                    End If

                End If
                If data(5, x) > 3 Then
                    data(1, x) = mou_x + (data(1, x) - mou_x_suu)
                    data(2, x) = mou_y + (data(2, x) - mou_y_suu)

                    data(3, x) = mou_x + (data(3, x) - mou_x_suu)
                    data(4, x) = mou_y + (data(4, x) - mou_y_suu)
                End If
                If data(5, x) = 2 Then '1を書き込んでいた場合

                    If data(5, x - 1) < 3 Then
                        data(1, x) = 0
                        data(2, x) = 0
                    End If

                    data(3, x) = mou_x + (data(3, x) - mou_x_suu)
                    data(4, x) = mou_y + (data(4, x) - mou_y_suu)

                End If
                If data(5, x) = 60 Then
                    data(1, x) = 0
                    data(2, x) = 0
                    data(3, x) = 0
                    data(4, x) = 0
                End If
                If data(5, x) = 61 Then
                    data(1, x) = 0
                    data(2, x) = 0
                    data(3, x) = 0
                    data(4, x) = 0
                End If
                文字(x) = 文字(x)
                フォント(x) = フォント(x)


            Next


        End If


        ' Resets 開始 to the first slot of the block before the redraw.
        mou_z_suu = mou_z_suu - s + 1
        開始 = mou_z_suu

        描画()

    End Sub
    ''' <summary>
    ''' Copies the records translated rather than reflected, keeps each offset from the reference
    ''' point, runs グラフィクス回転3 once with データ追加 at 4, and then aligns, recolours, mirrors and redraws;
    ''' unlike 行追加1 to 3, it does not reset mou_z_suu and 開始 at the end.
    ''' </summary>
    Public Sub 行追加4()

        Dim cou As Integer
        Dim d, x, mou_z_suu, mou_x_suu, mou_y_suu As Integer
        Dim s As Integer

        s = Val(Label5.Text)

        '行追加4　時間順

        '前位置　ズレ量
        If data(1, 1) = 0 And data(2, 1) = 0 Then
            mou_x_suu = data(1, 2)
            mou_y_suu = data(2, 2)
        Else
            mou_x_suu = data(1, 1)
            mou_y_suu = data(2, 1)
        End If
        For x = 1 To s
            'データ追加
            cou = 1
            While data(5, cou) <> 0
                ' On overflow, the copies made so far stay, while グラフィクス回転3 and 描画 do not run and
                ' データ追加 keeps its value.
                If cou >= data_suu Then MsgBox("最大数を超えましたので追加できません。", MsgBoxStyle.Exclamation, "ガイド") : Exit Sub
                cou = cou + 1
            End While
            mou_z_suu = cou

            For d = 1 To 10
                data(d, mou_z_suu) = data(d, x)
            Next

            If data(5, mou_z_suu) = 1 Then
                ' Offsets keep their sign: mouse at (300,200), reference at (100,50) and source at
                ' (130,70) give (330,220).
                data(1, mou_z_suu) = mou_x + (data(1, x) - mou_x_suu)
                data(2, mou_z_suu) = mou_y + (data(2, x) - mou_y_suu)

                data(3, mou_z_suu) = mou_x + (data(3, x) - mou_x_suu)
                data(4, mou_z_suu) = mou_y + (data(4, x) - mou_y_suu)

            End If
            If data(5, mou_z_suu) > 3 Then
                data(1, mou_z_suu) = mou_x + (data(1, x) - mou_x_suu)
                data(2, mou_z_suu) = mou_y + (data(2, x) - mou_y_suu)

                data(3, mou_z_suu) = mou_x + (data(3, x) - mou_x_suu)
                data(4, mou_z_suu) = mou_y + (data(4, x) - mou_y_suu)
            End If
            If data(5, mou_z_suu) = 2 Then '１を書き込んでいた場合

                ' A predecessor below type 3 zeroes fields 1 and 2; otherwise the source values
                ' are kept without the translation.
                If data(5, mou_z_suu - 1) < 3 Then
                    data(1, mou_z_suu) = 0
                    data(2, mou_z_suu) = 0
                Else
                    data(1, mou_z_suu) = data(1, x)
                    data(2, mou_z_suu) = data(2, x)
                End If

                data(3, mou_z_suu) = mou_x + (data(3, x) - mou_x_suu)
                data(4, mou_z_suu) = mou_y + (data(4, x) - mou_y_suu)

            End If
            If data(5, x) = 60 Then
                data(1, mou_z_suu) = 0
                data(2, mou_z_suu) = 0
                data(3, mou_z_suu) = 0
                data(4, mou_z_suu) = 0
            End If
            If data(5, x) = 61 Then
                data(1, mou_z_suu) = 0
                data(2, mou_z_suu) = 0
                data(3, mou_z_suu) = 0
                data(4, mou_z_suu) = 0
            End If

            文字(mou_z_suu) = 文字(x)
            フォント(mou_z_suu) = フォント(x)
        Next


        '最後の位置にある
        開始 = mou_z_suu - s + 1
        データ追加 = 4
        グラフィクス回転3()
        データ追加 = 1

        '----------------------------------------------------------------

        開始 = mou_z_suu - s + 1
        ' Re-reads s after グラフィクス回転3, which ran with データ追加 set to 4; データ追加 was set back to 1
        ' before this point.
        s = Val(Label5.Text)

        If data(1, 開始) = 0 And data(2, 開始) = 0 Then
            mou_x_suu = data(1, 開始 + 1)
            mou_y_suu = data(2, 開始 + 1)
        Else
            mou_x_suu = data(1, 開始)
            mou_y_suu = data(2, 開始)
        End If
        For x = 開始 To 開始 + s - 1
            If data(5, x) = 1 Then
                ' This alignment already pins a type-1 record in slot 開始 onto the mouse point,
                ' which the first alignment in 行追加1 and 行追加3 does not do.
                If x = 開始 Then
                    data(1, x) = mou_x
                    data(2, x) = mou_y
                    data(3, x) = mou_x
                    data(4, x) = mou_y
                Else
                    data(1, x) = mou_x + (data(1, x) - mou_x_suu)
                    data(2, x) = mou_y + (data(2, x) - mou_y_suu)

                    data(3, x) = mou_x + (data(3, x) - mou_x_suu)
                    data(4, x) = mou_y + (data(4, x) - mou_y_suu)
                End If

            End If
            If data(5, x) > 3 Then
                data(1, x) = mou_x + (data(1, x) - mou_x_suu)
                data(2, x) = mou_y + (data(2, x) - mou_y_suu)

                data(3, x) = mou_x + (data(3, x) - mou_x_suu)
                data(4, x) = mou_y + (data(4, x) - mou_y_suu)
            End If
            If data(5, x) = 2 Then '1を書き込んでいた場合

                If data(5, x - 1) < 3 Then
                    data(1, x) = 0
                    data(2, x) = 0
                End If

                data(3, x) = mou_x + (data(3, x) - mou_x_suu)
                data(4, x) = mou_y + (data(4, x) - mou_y_suu)

            End If
            If data(5, x) = 60 Then
                data(1, x) = 0
                data(2, x) = 0
                data(3, x) = 0
                data(4, x) = 0
            End If
            If data(5, x) = 61 Then
                data(1, x) = 0
                data(2, x) = 0
                data(3, x) = 0
                data(4, x) = 0
            End If
            文字(x) = 文字(x)
            フォント(x) = フォント(x)

            ' Type-1 records take the M1 values and all others take the M2 values when 拡張設定 is
            ' above 1.
            If 拡張設定 > 1 Then
                If data(5, x) = 1 Then
                    data(7, x) = M1赤
                    data(8, x) = M1緑
                    data(9, x) = M1青
                Else
                    data(7, x) = M2赤
                    data(8, x) = M2緑
                    data(9, x) = M2青
                End If
            End If


        Next

        開始 = mou_z_suu - s + 1

        ' 開始 still holds the first slot of the block here and is not changed again before 描画.
        If 拡張設定 = 1 Or 拡張設定 = 3 Then

            mou_x_suu = PictureBox1.Width / 2

            cou = 開始
            While data(5, cou) <> 0

                ' A type-2 record keeps field 1, and its field 3 is mirrored only when it is not
                ' 0.
                If data(1, cou) <> 0 And data(5, cou) <> 2 Then data(1, cou) = (mou_x_suu + mou_x_suu) - data(1, cou)
                If data(5, cou - 1) = 50 Then

                    data(2, cou) = 360 - data(2, cou)
                End If

                If data(3, cou) <> 0 Then data(3, cou) = (mou_x_suu + mou_x_suu) - data(3, cou)
                cou = cou + 1
            End While

            cou = 開始
            While data(5, cou) <> 0

                If data(5, cou) > 9 And data(5, cou) < 40 Then

                    x1 = data(1, cou)
                    x2 = data(3, cou + 1)

                    data(3, cou) = x2
                    data(3, cou + 1) = x1

                    ' Under this rule, fields 1 and 2 of 10 and 20 become 180 - 10 - 20 = 150 in
                    ' field 1.
                    data(1, cou + 1) = 180 - data(1, cou + 1) - data(2, cou + 1)


                End If

                cou = cou + 1
            End While

            If data(1, 開始) = 0 And data(2, 開始) = 0 Then
                mou_x_suu = data(1, 開始 + 1)
                mou_y_suu = data(2, 開始 + 1)
            Else
                mou_x_suu = data(1, 開始)
                mou_y_suu = data(2, 開始)
            End If
            ' The re-anchor repeats the first pass on the mirrored block so that its reference
            ' point returns to the mouse point.
            For x = 開始 To 開始 + s - 1
                If data(5, x) = 1 Then
                    If x = 開始 Then
                        data(1, x) = mou_x
                        data(2, x) = mou_y
                        data(3, x) = mou_x
                        data(4, x) = mou_y
                    Else
                        data(1, x) = mou_x + (data(1, x) - mou_x_suu)
                        data(2, x) = mou_y + (data(2, x) - mou_y_suu)

                        data(3, x) = mou_x + (data(3, x) - mou_x_suu)
                        data(4, x) = mou_y + (data(4, x) - mou_y_suu)
                    End If

                End If
                If data(5, x) > 3 Then
                    data(1, x) = mou_x + (data(1, x) - mou_x_suu)
                    data(2, x) = mou_y + (data(2, x) - mou_y_suu)

                    data(3, x) = mou_x + (data(3, x) - mou_x_suu)
                    data(4, x) = mou_y + (data(4, x) - mou_y_suu)
                End If
                If data(5, x) = 2 Then '1を書き込んでいた場合

                    If data(5, x - 1) < 3 Then
                        data(1, x) = 0
                        data(2, x) = 0
                    End If

                    data(3, x) = mou_x + (data(3, x) - mou_x_suu)
                    data(4, x) = mou_y + (data(4, x) - mou_y_suu)

                End If
                ' Types 60 and 61 are cleared after their translation, so they reach 描画 with all
                ' four coordinates at 0.
                If data(5, x) = 60 Then
                    data(1, x) = 0
                    data(2, x) = 0
                    data(3, x) = 0
                    data(4, x) = 0
                End If
                If data(5, x) = 61 Then
                    data(1, x) = 0
                    data(2, x) = 0
                    data(3, x) = 0
                    data(4, x) = 0
                End If
                文字(x) = 文字(x)
                フォント(x) = フォント(x)


            Next


        End If

        描画()

    End Sub

End Class
