' Edits the drawing held in the shared record table data. Column 5 of each record is a kind code,
' and the first 0 ends the list; columns 1 and 3 are x values and 2 and 4 are y values, and a 0
' there is treated as unset. Menu handlers undo the last entry, mirror or duplicate the drawing
' about the canvas centre, centre it, shift it around a turn, level or upright the last lines, and
' set line widths. Each command changes data in place, then calls センタリング or 線情報 as needed and
' redraws through 描画 or paint描画, chosen by 従来描画. Several finish with 背景描画 when record 10000 has a
' nonzero kind, and the counter suu, the index i and the flags 拡張設定, データ追加 and ren are shared with
' the rest of the form.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Kept in step with the number shown in Label5 by 一つ戻す: it is reset to 0 with the label when
    ''' the whole list is wiped, and lowered by one with it when サイクル is positive.
    ''' </summary>
    Public ポイント数 As Integer
    ''' <summary>
    ''' Set by 下コピー and 右コピー to the record count before copying; 真横 and 真縦 declare a local j of
    ''' their own instead.
    ''' </summary>
    Public j As Integer

    ''' <summary>
    ''' Undoes the latest entry. When suu is below 4 it wipes the whole list; otherwise it finds the
    ''' last record and clears it along with its companions: one more record when the last kind is
    ''' 4, 5 or 6, and four more when the record four places back has kind 8 or 9. Clearing stops at
    ''' index 9999, so record 10000, which is checked at the end for the background, survives.
    ''' </summary>
    Private Sub 一つ戻す()
        Dim h As Integer
        Dim v As Integer
        Dim z As Integer
        Dim k As Integer
        If suu < 4 Then
            If ポイント数 > 0 Then
                ' Label5 is reset only when ポイント数 is positive; the 多角形 step below then adds 1 to
                ' whatever the label holds.
                Label5.Text = Str(0)
                ポイント数 = 0
            End If
            Me.Refresh()
            suu = 0
            ' Starting from suu = 0, records 0 to 9999 lose fields 1 to 9, while field 10 keeps
            ' its value.
            For k = suu To 9999
                i = k
                data(1, i) = 0
                data(2, i) = 0
                data(3, i) = 0
                data(4, i) = 0
                data(5, i) = 0
                data(6, i) = 0
                data(7, i) = 0
                data(8, i) = 0
                data(9, i) = 0
            Next k
            If 多角形 = 1 Then
                Label5.Text = Str(Val(Label5.Text) + 1)
            End If
            ren = 1
        Else
            ' Scans to the first record of kind 0, and one less gives the last used index.
            ' Example: with kinds set at 1 to 6 and record 7 empty, suu becomes 6.
            suu = 1
            While data(5, suu) <> 0
                suu = suu + 1
            End While
            suu = suu - 1
            If suu <> 0 Then
                ' Continuing the example, if record 6 has kind 5 then suu drops to 5; since 5 > 4,
                ' record 1 is checked next, and if it has kind 8 or 9, suu drops to 1 and
                ' everything from record 1 on is removed.
                If data(5, suu) = 4 Or data(5, suu) = 5 Or data(5, suu) = 6 Then
                    suu = suu - 1
                End If
                If suu > 4 Then
                    If data(5, suu - 4) = 8 Or data(5, suu - 4) = 9 Then
                        suu = suu - 4
                    End If
                End If
                v = CInt(data(7, suu - 1))
                h = CInt(data(8, suu - 1))
                z = CInt(data(9, suu - 1))
                ' Everything from suu to 9999 is zeroed, so suu ends as the first free slot.
                For k = suu To 9999
                    i = k
                    data(1, i) = 0
                    data(2, i) = 0
                    data(3, i) = 0
                    data(4, i) = 0
                    data(5, i) = 0
                    data(6, i) = 0
                    data(7, i) = 0
                    data(8, i) = 0
                    data(9, i) = 0

                Next k
                If 多角形 = 1 Then
                    Label5.Text = Str(Val(Label5.Text) + 1)
                End If
                ' When サイクル and ポイント数 are both positive, the label and the counter drop by one
                ' together.
                If サイクル > 0 And ポイント数 > 0 Then
                    Label5.Text = Str(Val(Label5.Text) - 1)
                    ポイント数 = ポイント数 - 1
                End If
                ' With 碁盤 set, one more record goes. The first empty slot k is found, the kind of
                ' record k − 1 is zeroed, and suu ends at k − 2. Example: records 1 to 5 left
                ' gives k = 6, record 5 is dropped and suu becomes 4.
                If 碁盤 = 1 Then
                    For k = 1 To 9999
                        If data(5, k) = 0 Then
                            suu = k
                            suu = suu - 1
                            data(5, suu) = 0
                            suu = suu - 1
                            Exit For
                        End If
                    Next
                End If
                ' 拡張設定 1 selects 描画タイプ 1. Under 拡張設定 2 the canvas is not redrawn, and a message
                ' reports the removal instead.
                If 拡張設定 = 1 Then
                    描画タイプ = 1
                Else
                    描画タイプ = 0
                End If
                If 拡張設定 <> 2 Then
                    If 従来描画 = 1 Then
                        描画()
                    Else
                        paint描画()
                    End If
                Else
                    MsgBox("最後のデータを削除しました。")
                End If
                線情報()
            End If
        End If
        If data(5, 10000) <> 0 Then 背景描画()
    End Sub

    ''' <summary>
    ''' Walks suu back to the nearest record of kind 1, then zeroes the kind of every later record
    ''' up to the end of the list, keeping the kind-1 record itself. Only column 5 is cleared; the
    ''' other fields stay in place behind the new end marker. A kind-1 record is needed at or before
    ''' suu, and suu is left at the old end of the list.
    ''' </summary>
    Public Sub 連続線削除()
        While data(5, suu) <> 1
            suu = suu - 1
        End While
        suu = suu + 1
        While data(5, suu) <> 0
            data(5, suu) = 0
            suu = suu + 1
        End While
        paint描画()
        ren = 2
        PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub 一つ戻すToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 一つ戻すToolStripMenuItem.Click
        一つ戻す()
    End Sub

    Private Sub センタリングToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles センタリングToolStripMenuItem.Click
        Me.Refresh()
        センタリング()
        If 従来描画 = 1 Then
            描画()
        Else
            paint描画()
        End If
    End Sub

    Private Sub 拡大ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 拡大ToolStripMenuItem.Click
        拡大()
    End Sub

    Private Sub 縮小ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 縮小ToolStripMenuItem.Click
        縮小()
    End Sub

    ''' <summary>
    ''' Mirrors the drawing top to bottom about the canvas's middle line: each nonzero y in fields 2
    ''' and 4 becomes 2·fy − y, except field 2 of kind-2 records. Example: a canvas 400 high gives
    ''' fy = 200, so y = 150 becomes 250.
    ''' </summary>
    Private Sub 下反転ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 下反転ToolStripMenuItem.Click
        Dim fy As Integer
        fy = CInt(PictureBox1.Height / 2)
        i = 1
        While data(5, i) <> 0
            If data(2, i) <> 0 And data(5, i) <> 2 Then
                data(2, i) = (fy + fy) - data(2, i)
            End If
            ' For the record right after a kind-50 record, field 2 is then replaced by 180 minus
            ' itself, on top of any mirroring just done.
            If data(5, i - 1) = 50 Then
                data(2, i) = 180 - data(2, i)
            End If
            If data(4, i) <> 0 Then
                data(4, i) = (fy + fy) - data(4, i)
            End If
            i = i + 1
        End While
        ' Second pass for kinds 10 to 39. Record i's fields 2 and 4 both take the next record's
        ' field 4, and that field takes record i's old field 2. The next record's field 1 becomes
        ' 360 minus its own fields 1 and 2.
        i = 1
        While data(5, i) <> 0
            If data(5, i) > 9 And data(5, i) < 40 Then
                y1 = data(2, i)
                y2 = data(4, i + 1)
                data(2, i) = y2
                data(4, i) = y2
                data(4, i + 1) = y1
                data(1, i + 1) = 360 - data(1, i + 1) - data(2, i + 1)
            End If
            i = i + 1
        End While
        ' Centring after the flip brings the result back to the middle of the canvas before 線情報
        ' and the redraw.
        Me.Refresh()
        センタリング()
        線情報()
        If 従来描画 = 1 Then
            描画()
        Else
            paint描画()
        End If
    End Sub

    ''' <summary>
    ''' Same two passes as 下反転, but left to right. Nonzero x in fields 1 and 3 becomes 2·fx − x,
    ''' records after a kind-50 record get 360 minus field 2, and kinds 10 to 39 swap x values with
    ''' the next record, whose field 1 becomes 180 minus its fields 1 and 2. Example: width 600
    ''' gives fx = 300, so x = 120 becomes 480.
    ''' </summary>
    Private Sub 右反転ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 右反転ToolStripMenuItem.Click
        Dim fx As Integer
        fx = CInt(PictureBox1.Width / 2)
        i = 1
        While data(5, i) <> 0
            If data(1, i) <> 0 And data(5, i) <> 2 Then
                data(1, i) = (fx + fx) - data(1, i)
            End If
            If data(5, i - 1) = 50 Then
                data(2, i) = 360 - data(2, i)
            End If
            If data(3, i) <> 0 Then
                data(3, i) = (fx + fx) - data(3, i)
            End If
            i = i + 1
        End While
        i = 1
        While data(5, i) <> 0
            If data(5, i) > 9 And data(5, i) < 40 Then
                x1 = data(1, i)
                x2 = data(3, i + 1)
                data(1, i) = x2
                data(3, i) = x2
                data(3, i + 1) = x1
                data(1, i + 1) = 180 - data(1, i + 1) - data(2, i + 1)
            End If
            i = i + 1
        End While
        Me.Refresh()
        センタリング()
        線情報()
        If 従来描画 = 1 Then
            描画()
        Else
            paint描画()
        End If
    End Sub

    ''' <summary>
    ''' Adds a mirrored copy of the drawing below itself. After centring it finds the largest x and
    ''' y, starting from 0, and shifts every coordinate so those maxima sit 太さ short of the canvas
    ''' centre. Each record i is then copied to i + suu with y mirrored about the centre line,
    ''' leaving a gap of 2·太さ. Example: height 400 (cy 200), largest y 260 and 太さ 2 give fy1 = 62,
    ''' so that y moves to 198 and its copy lands at 202.
    ''' </summary>
    Private Sub 下コピーToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 下コピーToolStripMenuItem1.Click
        センタリング()
        Dim fx As Integer
        Dim fy As Integer
        Dim k As Integer
        Dim cx As Integer = CInt(PictureBox1.Width / 2)
        Dim cy As Integer = CInt(PictureBox1.Height / 2)
        i = 1
        While data(5, i) <> 0
            If data(1, i) > fx And data(5, i) <> 2 Then
                fx = CInt(data(1, i))
            End If
            If data(2, i) > fy And data(5, i) <> 2 Then
                fy = CInt(data(2, i))
            End If

            If data(3, i) > fx Then
                fx = CInt(data(3, i))
            End If
            If data(4, i) > fy Then
                fy = CInt(data(4, i))
            End If
            i = i + 1
        End While
        Dim fx1 As Integer = fx - cx + 太さ
        Dim fy1 As Integer = fy - cy + 太さ
        i = 1
        While data(5, i) <> 0
            If data(1, i) <> 0 And data(5, i) <> 2 Then
                data(1, i) = data(1, i) - fx1
            End If
            If data(2, i) <> 0 And data(5, i) <> 2 Then
                data(2, i) = data(2, i) - fy1
            End If
            If data(3, i) <> 0 Then
                data(3, i) = data(3, i) - fx1
            End If
            If data(4, i) <> 0 Then
                data(4, i) = data(4, i) - fy1
            End If
            i = i + 1
        End While
        ' suu and j hold the original record count, and the copies fill slots suu + 1 to 2·suu;
        ' the shared suu keeps this original count after the command ends.
        suu = i - 1
        j = suu
        For k = 1 To suu
            i = k
            If data(1, i) <> 0 And data(5, i) <> 2 Then
                data(1, i + suu) = data(1, i)
            End If
            ' Text is copied from the kind-50 record itself, at index i − 1, while the font is
            ' copied from the record after it, at index i, both shifted by the same offset.
            If data(5, i - 1) = 50 Then
                文字(i + suu - 1) = 文字(i - 1)
                フォント(i + suu) = フォント(i)
            End If
            If data(2, i) <> 0 And data(5, i) <> 2 Then
                data(2, i + suu) = (cy + cy) - data(2, i)
            End If
            ' A record after a kind-50 record keeps its field 1, and its field 2 becomes 180 minus
            ' the original instead of being mirrored.
            If data(5, i - 1) = 50 Then
                data(1, i + suu) = data(1, i)
                data(2, i + suu) = 180 - data(2, i)
            End If
            If data(3, i) <> 0 Then
                data(3, i + suu) = data(3, i)
            End If
            If data(4, i) <> 0 Then
                data(4, i + suu) = (cy + cy) - data(4, i)
            End If
            ' Fields 5 to 10 are copied unchanged, so each copy keeps its kind, its field 6 and
            ' its other settings.
            data(5, i + suu) = data(5, i)
            data(6, i + suu) = data(6, i)
            data(7, i + suu) = data(7, i)
            data(8, i + suu) = data(8, i)
            data(9, i + suu) = data(9, i)
            data(10, i + suu) = data(10, i)
        Next
        ' Starts at j, the last original record, so that record is checked too. Kinds 10 to 39
        ' swap y values with the next record as in 下反転, but field 1 is left as it is.
        i = j
        While data(5, i) <> 0
            If data(5, i) > 9 And data(5, i) < 40 Then
                y1 = data(2, i)
                y2 = data(4, i + 1)
                data(2, i) = y2
                data(4, i) = y2
                data(4, i + 1) = y1
            End If
            i = i + 1
        End While
        Me.Refresh()
        線情報()
        センタリング()
        If 従来描画 = 1 Then
            描画()
        Else
            paint描画()
        End If
    End Sub
    Private Sub 右コピーToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 右コピーToolStripMenuItem1.Click
        右コピー()
    End Sub
    ''' <summary>
    ''' Right-hand version of 下コピー. Local i and suu hide the form's fields here, so the shared suu
    ''' is not changed, but j is still set. The x margin is Val(Label5.Text) rather than 太さ.
    ''' Example: width 600 (cx 300), largest x 420 and Label5 at 5 give fx1 = 125, so x 420 moves to
    ''' 295 and its copy lands at 305.
    ''' </summary>
    Sub 右コピー()
        センタリング()
        Dim fx As Integer
        Dim fy As Integer
        Dim i As Integer
        Dim suu As Integer
        Dim cx As Integer = CInt(PictureBox1.Width / 2)
        Dim cy As Integer = CInt(PictureBox1.Height / 2)
        i = 1
        While data(5, i) <> 0
            If data(1, i) > fx And data(5, i) <> 2 Then
                fx = CInt(data(1, i))
            End If
            If data(2, i) > fy And data(5, i) <> 2 Then
                fy = CInt(data(2, i))
            End If
            If data(3, i) > fx Then
                fx = CInt(data(3, i))
            End If
            If data(4, i) > fy Then
                fy = CInt(data(4, i))
            End If
            i = i + 1
        End While
        Dim fx1 As Integer = CInt(fx - cx + Val(Label5.Text))
        Dim fy1 As Integer = fy - cy + 太さ
        i = 1
        While data(5, i) <> 0
            If data(1, i) <> 0 And data(5, i) <> 2 Then
                data(1, i) = data(1, i) - fx1
            End If
            If data(2, i) <> 0 And data(5, i) <> 2 Then
                data(2, i) = data(2, i) - fy1
            End If
            If data(3, i) <> 0 Then
                data(3, i) = data(3, i) - fx1
            End If
            If data(4, i) <> 0 Then
                data(4, i) = data(4, i) - fy1
            End If
            i = i + 1
        End While
        suu = i - 1
        j = suu
        For i = 1 To suu
            If data(1, i) <> 0 And data(5, i) <> 2 Then
                data(1, i + suu) = (cx + cx) - data(1, i)
            End If
            If data(5, i - 1) = 50 Then
                文字(i + suu - 1) = 文字(i - 1)
                フォント(i + suu) = フォント(i)
            End If
            If data(2, i) <> 0 And data(5, i) <> 2 Then
                data(2, i + suu) = data(2, i)
            End If
            ' A record after a kind-50 record keeps its field 1, and its field 2 becomes 360 minus
            ' the original.
            If data(5, i - 1) = 50 Then
                data(1, i + suu) = data(1, i)
                data(2, i + suu) = 360 - data(2, i)
            End If
            If data(3, i) <> 0 Then
                data(3, i + suu) = (cx + cx) - data(3, i)
            End If
            If data(4, i) <> 0 Then
                data(4, i + suu) = data(4, i)
            End If
            data(5, i + suu) = data(5, i)
            data(6, i + suu) = data(6, i)
            data(7, i + suu) = data(7, i)
            data(8, i + suu) = data(8, i)
            data(9, i + suu) = data(9, i)
            data(10, i + suu) = data(10, i)
        Next
        ' As in 下コピー, the pass starts at the last original record; kinds 10 to 39 swap x values
        ' with the next record, and field 1 is left as it is.
        i = j
        While data(5, i) <> 0
            If data(5, i) > 9 And data(5, i) < 40 Then
                x1 = data(1, i)
                x2 = data(3, i + 1)
                data(1, i) = x2
                data(3, i) = x2
                data(3, i + 1) = x1
            End If
            i = i + 1
        End While
        Me.Refresh()
        線情報()
        センタリング()
        If 従来描画 = 1 Then
            描画()
        Else
            paint描画()
        End If
    End Sub

    ''' <summary>
    ''' Centres the drawing's bounding box on the canvas. It first sets the shared suu to the first
    ''' empty slot, which is the record count plus one. It then measures the smallest and largest
    ''' nonzero x and y and shifts each such field by one common offset.
    ''' </summary>
    Sub センタリング()
        Dim fx As Single
        Dim fy As Single
        ' The minimum starts at the largest Single and the maximum at the smallest, so a drawing
        ' left off the canvas by a turn is measured too. With no records, both loops do nothing.
        Dim ax As Single = Single.MaxValue
        Dim ay As Single = Single.MaxValue
        fx = Single.MinValue
        fy = Single.MinValue
        i = 1
        suu = 1
        While data(5, suu) <> 0
            suu = suu + 1
        End While
        While data(5, i) <> 0
            ' Kind-100 records are neither measured nor moved. Kinds 60, 61 and 70 have fields 3
            ' and 4 forced to 0, and fields 1 and 2 of any kind of 60 or more are ignored, so
            ' those three kinds keep their place.
            If data(5, i) <> 100 Then
                If data(5, i) = 60 Or data(5, i) = 61 Or data(5, i) = 70 Then
                    data(3, i) = 0
                    data(4, i) = 0
                End If
                If data(1, i) <> 0 And data(5, i) <> 2 And data(5, i) < 60 Then
                    If ax > data(1, i) Then
                        ax = data(1, i)
                    End If
                End If
                If data(2, i) <> 0 And data(5, i) <> 2 And data(5, i) < 60 Then
                    If ay > data(2, i) Then
                        ay = data(2, i)
                    End If
                End If
                If data(3, i) <> 0 Then
                    If ax > data(3, i) Then
                        ax = data(3, i)
                    End If
                End If
                If data(4, i) <> 0 Then
                    If ay > data(4, i) Then
                        ay = data(4, i)
                    End If
                End If
                If data(1, i) > fx And data(5, i) <> 2 And data(5, i) < 60 Then
                    fx = data(1, i)
                End If
                If data(2, i) > fy And data(5, i) <> 2 And data(5, i) < 60 Then
                    fy = data(2, i)
                End If
                If data(3, i) > fx Then
                    fx = data(3, i)
                End If
                If data(4, i) > fy Then
                    fy = data(4, i)
                End If
            End If
            i = i + 1
        End While
        i = 1
        ' fx1 is where the left edge must go for the box to straddle the centre. Example: width
        ' 600, ax = 100 and fx = 300 give fx1 = 300 − 100 = 200, so x = 100 moves to 200 and x =
        ' 300 moves to 400, centred on 300.
        Dim fx1 As Single = ((PictureBox1.Width) / 2) - ((fx - ax) / 2)
        Dim fy1 As Single = ((PictureBox1.Height) / 2) - ((fy - ay) / 2)
        While data(5, i) <> 0
            If data(5, i) <> 100 Then
                If data(1, i) <> 0 And data(5, i) <> 2 And data(5, i) < 60 Then
                    data(1, i) = data(1, i) - ax + fx1
                    ' A result of exactly 0 is nudged to 0.01, because the passes in this file
                    ' treat a 0 coordinate as unset and would skip it from then on.
                    If data(1, i) = 0 Then data(1, i) = data(1, i) + 0.01
                End If
                If data(2, i) <> 0 And data(5, i) <> 2 And data(5, i) < 60 Then
                    data(2, i) = data(2, i) - ay + fy1
                    If data(2, i) = 0 Then data(2, i) = data(2, i) + 0.01
                End If
                If data(3, i) <> 0 Then
                    data(3, i) = data(3, i) - ax + fx1
                    If data(3, i) = 0 Then data(3, i) = data(3, i) + 0.01
                End If
                If data(4, i) <> 0 Then
                    data(4, i) = data(4, i) - ay + fy1
                    If data(4, i) = 0 Then data(4, i) = data(4, i) + 0.01
                End If
                If data(5, i) = 60 Or data(5, i) = 61 Or data(5, i) = 70 Then
                    data(3, i) = 0
                    data(4, i) = 0
                End If
            End If
            i = i + 1
        End While
        線情報()
    End Sub
    ''' <summary>
    ''' Shifts every nonzero coordinate by minus half the form's size, which moves the form's centre
    ''' to the origin; 回転センタリング2 with a zero angle adds the same halves back. It measures Me.Width
    ''' and Me.Height, not the PictureBox that センタリング uses.
    ''' </summary>
    Sub 回転センタリング()
        Dim fx As Single
        Dim fy As Single
        fy = (-Me.Height) / 2
        fx = (-Me.Width) / 2
        i = 1
        While data(5, i) <> 0
            If data(1, i) <> 0 And data(5, i) <> 2 Then
                data(1, i) = data(1, i) + fx
            End If
            If data(2, i) <> 0 And data(5, i) <> 2 Then
                data(2, i) = data(2, i) + fy
            End If
            If data(3, i) <> 0 Then
                data(3, i) = data(3, i) + fx
            End If
            If data(4, i) <> 0 Then
                data(4, i) = data(4, i) + fy
            End If
            i = i + 1
        End While
        Me.Refresh()
        線情報()
    End Sub
    Sub 回転センタリング2()
        Dim fx As Single
        Dim fy As Single
        ' 回転角 is a String, converted to a number here, and it must hold a numeric string. The shift
        ' is the form's centre turned back by 回転角, so the replay's turn puts the drawing there.
        Dim 角度 As Double = 回転角 * Math.PI / 180
        ' Example: 回転角 "0" gives fx = Width/2 and fy = Height/2, which exactly reverses 回転センタリング;
        ' "90" gives about fx = Height/2 and fy = −Width/2.
        fx = Me.Width / 2 * Math.Cos(角度) + Me.Height / 2 * Math.Sin(角度)
        fy = (-Me.Width) / 2 * Math.Sin(角度) + Me.Height / 2 * Math.Cos(角度)
        If 太さ = 0 Then 太さ = 1
        i = 1
        While data(5, i) <> 0
            ' As in センタリング, a shifted value of 0 becomes 0.01 so it is not treated as unset
            ' afterwards.
            If data(1, i) <> 0 And data(5, i) <> 2 Then
                data(1, i) = data(1, i) + fx
                If data(1, i) = 0 Then data(1, i) = data(1, i) + 0.01
            End If
            If data(2, i) <> 0 And data(5, i) <> 2 Then
                data(2, i) = data(2, i) + fy
                If data(2, i) = 0 Then data(2, i) = data(2, i) + 0.01
            End If
            If data(3, i) <> 0 Then
                data(3, i) = data(3, i) + fx
                If data(3, i) = 0 Then data(3, i) = data(3, i) + 0.01
            End If
            If data(4, i) <> 0 Then
                data(4, i) = data(4, i) + fy
                If data(4, i) = 0 Then data(4, i) = data(4, i) + 0.01
            End If
            i = i + 1
        End While
        Me.Refresh()
        線情報()
    End Sub

    Private Sub 再描画ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 再描画ToolStripMenuItem7.Click
        If 従来描画 = 1 Then
            描画()
        Else
            paint描画()
        End If
        線情報()
    End Sub


    ''' <summary>
    ''' Forces 描画タイプ 1 and always uses 描画, whatever 従来描画 holds. DoEvents lets pending messages run
    ''' before the refresh.
    ''' </summary>
    Private Sub 間隔ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 間隔ToolStripMenuItem7.Click
        Application.DoEvents()
        Me.Refresh()
        描画タイプ = 1
        描画()
        線情報()
        If data(5, 10000) <> 0 Then 背景描画()
    End Sub

    ''' <summary>
    ''' Makes lines level, with the mode taken from 拡張設定. Modes 1 and 2 copy or pin y values across
    ''' blocks of Label5 records, mode 3 levels the run after the latest kind-1 record, and any
    ''' other value levels only the last record against the one before it. Local i, j, k, l and m
    ''' hide the form's fields, and nothing except the background check runs unless suu exceeds 1.
    ''' </summary>
    Private Sub 真横ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 真横ToolStripMenuItem.Click
        Dim fy As Integer
        Dim i As Integer
        Dim k As Integer
        Dim l As Integer
        Dim j As Integer
        Dim m As Integer
        Me.Refresh()
        If suu > 1 Then
            If 拡張設定 = 1 And Val(Label5.Text) <> 0 Then
                MsgBox("真横に変換します。", , "編　集")
                l = CInt(Val(Label5.Text))
                i = 1
                While data(5, i) <> 0
                    i = i + 1
                End While
                k = i - 1
                ' CInt rounds k / l to the nearest whole number, with halves going to even, and
                ' Math.Min(l, k − m·l) stops at the last record. Example: k = 10 and l = 4 give j
                ' = 2, so block 1 fills records 5 to 8 and block 2 only records 9 and 10.
                j = CInt(k / l)
                For m = 1 To j
                    For i = 1 To Math.Min(l, k - m * l)
                        ' Every later block takes the y values of the matching record in the first
                        ' block, and kind-2 records in those blocks have fields 1 and 2 cleared.
                        data(2, i + m * l) = data(2, i)
                        data(4, i + m * l) = data(4, i)
                        If data(5, i + m * l) = 2 Then
                            data(1, i + m * l) = 0
                            data(2, i + m * l) = 0
                        End If
                    Next
                Next
                拡張設定 = 0
                拡張設定ToolStripMenuItem.BackColor = Color.White
                拡張２設定ToolStripMenuItem.BackColor = Color.White
                ' The one-shot settings are cleared afterwards: 拡張設定 goes back to 0 and, when set,
                ' データ追加 too, with their menu items and Label5 turned white.
                If データ追加 = 1 Then
                    データ追加 = 0
                    Label5.BackColor = Color.White
                    直前のデータを追加ToolStripMenuItem.BackColor = Color.White
                End If
            ElseIf 拡張設定 = 2 And Val(Label5.Text) <> 0 Then
                MsgBox("横軸を固定して真横に変換します。", , "編　集")
                l = CInt(Val(Label5.Text))
                ' fy is the end y of the first record in the second block. For each first-block
                ' record of kind 1, the matching later record gets field 4 set to fy and field 2
                ' lowered to fy when it is larger. The kind test reads the first-block record, not
                ' the one being changed.
                fy = CInt(data(4, l + 1))
                i = 1
                While data(5, i) <> 0
                    i = i + 1
                End While
                k = i - 1
                j = CInt(k / l)
                For m = 1 To j
                    For i = 1 To Math.Min(l, k - m * l)
                        If data(5, i) = 1 Then
                            If data(2, i + m * l) > fy Then data(2, i + m * l) = fy
                            data(4, i + m * l) = fy
                        End If
                        If data(5, i + m * l) = 2 Then
                            data(1, i + m * l) = 0
                            data(2, i + m * l) = 0
                        End If
                    Next
                Next
                拡張設定 = 0
                拡張設定ToolStripMenuItem.BackColor = Color.White
                拡張２設定ToolStripMenuItem.BackColor = Color.White
                If データ追加 = 1 Then
                    データ追加 = 0
                    Label5.BackColor = Color.White
                    直前のデータを追加ToolStripMenuItem.BackColor = Color.White
                End If
            ElseIf 拡張設定 = 3 Then
                MsgBox("一連の横軸を固定して真横に変換します。", , "編　集")
                ' Same walk as 連続線削除: back to the latest kind-1 record, whose end y then becomes
                ' field 4 of every later record. This path redraws only with paint描画 and returns
                ' before 線情報 and the background check.
                While data(5, suu) <> 1
                    suu = suu - 1
                End While
                y = data(4, suu)
                suu = suu + 1
                While data(5, suu) <> 0
                    data(4, suu) = y
                    suu = suu + 1
                End While
                paint描画()
                ren = 2
                PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
                拡張設定 = 0
                拡張設定ToolStripMenuItem.BackColor = Color.White
                拡張２設定ToolStripMenuItem.BackColor = Color.White
                Exit Sub
            Else
                ' Default mode: the last record's end y takes the previous record's end y, and
                ' when its end x is smaller than the previous one, 0.00001 is subtracted so the
                ' two end y values differ slightly.
                If data(3, suu) < data(3, suu - 1) Then
                    data(4, suu) = data(4, suu - 1) - 0.00001
                Else
                    data(4, suu) = data(4, suu - 1)
                End If
            End If
            If 従来描画 = 1 Then
                描画()
            Else
                paint描画()
            End If
            線情報()
            ren = 2
            PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        End If
        ' Runs even when suu is 1 or less.
        If data(5, 10000) <> 0 Then 背景描画()
    End Sub

    ''' <summary>
    ''' Upright version of 真横, working on x fields 1 and 3 with the same block count and bounds.
    ''' Mode 2 takes fx from the first record of the second block and sets both x fields of the
    ''' matching later records without clamping. Mode 3 copies the kind-1 record's field 3 onward,
    ''' and the default copies the previous end x into the last record with no offset.
    ''' </summary>
    Private Sub 真縦ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 真縦ToolStripMenuItem1.Click
        Dim fx As Integer
        Dim i As Integer
        Dim k As Integer
        Dim l As Integer
        Dim j As Integer
        Dim m As Integer
        Me.Refresh()
        If suu > 1 Then
            If 拡張設定 = 1 And Val(Label5.Text) <> 0 Then
                MsgBox("真縦に変換します。", , "編　集")
                l = CInt(Val(Label5.Text))
                i = 1
                While data(5, i) <> 0
                    i = i + 1
                End While
                k = i - 1
                j = CInt(k / l)
                For m = 1 To j
                    For i = 1 To Math.Min(l, k - m * l)
                        data(1, i + m * l) = data(1, i)
                        data(3, i + m * l) = data(3, i)
                        If data(5, i + m * l) = 2 Then
                            data(1, i + m * l) = 0
                            data(2, i + m * l) = 0
                        End If
                    Next
                Next
                拡張設定 = 0
                拡張設定ToolStripMenuItem.BackColor = Color.White
                拡張２設定ToolStripMenuItem.BackColor = Color.White
                If データ追加 = 1 Then
                    データ追加 = 0
                    Label5.BackColor = Color.White
                    直前のデータを追加ToolStripMenuItem.BackColor = Color.White
                End If
            ElseIf 拡張設定 = 2 And Val(Label5.Text) <> 0 Then
                MsgBox("縦軸を固定して真縦に変換します。", , "編　集")
                l = CInt(Val(Label5.Text))
                fx = CInt(data(1, l + 1))
                i = 1
                While data(5, i) <> 0
                    i = i + 1
                End While
                k = i - 1
                j = CInt(k / l)
                For m = 1 To j
                    For i = 1 To Math.Min(l, k - m * l)
                        If data(5, i) = 1 Then
                            data(1, i + m * l) = fx
                            data(3, i + m * l) = fx
                        End If
                        If data(5, i + m * l) = 2 Then
                            data(1, i + m * l) = 0
                            data(2, i + m * l) = 0
                        End If
                    Next
                Next
                拡張設定 = 0
                拡張設定ToolStripMenuItem.BackColor = Color.White
                拡張２設定ToolStripMenuItem.BackColor = Color.White
                If データ追加 = 1 Then
                    データ追加 = 0
                    Label5.BackColor = Color.White
                    直前のデータを追加ToolStripMenuItem.BackColor = Color.White
                End If
            Else
                ' Mode 3 is tested inside the Else, so modes 1 or 2 with Label5 at 0 fall through
                ' to the default one-record path.
                If 拡張設定 = 3 Then
                    MsgBox("一連の縦軸を固定して真縦に変換します。", , "編　集")
                    While data(5, suu) <> 1
                        suu = suu - 1
                    End While
                    x = data(3, suu)
                    suu = suu + 1
                    While data(5, suu) <> 0
                        data(3, suu) = x
                        suu = suu + 1
                    End While
                    paint描画()
                    ren = 2
                    PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
                    拡張設定 = 0
                    拡張設定ToolStripMenuItem.BackColor = Color.White
                    拡張２設定ToolStripMenuItem.BackColor = Color.White
                    Exit Sub
                End If
                data(3, suu) = data(3, suu - 1)
            End If
            If 従来描画 = 1 Then
                描画()
            Else
                paint描画()
            End If
            線情報()
            ren = 2
            PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        End If
        If data(5, 10000) <> 0 Then 背景描画()
    End Sub

    ''' <summary>
    ''' With MIDI拡張設定 at 8 or more, only the width setting changes: 太さ and NumericUpDown1 become 16
    ''' and no record is touched. Otherwise, when there is more than one record, データ追加 = 1 writes
    ''' the current 太さ into field 6 of every kind-1 record. Any other value sets field 6 of record
    ''' suu − 1 to 1 before the redraw.
    ''' </summary>
    Private Sub 入りToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 入りToolStripMenuItem1.Click
        If MIDI拡張設定 >= 8 Then
            太さ = 16
            NumericUpDown1.Value = 16
            線情報()
            Exit Sub
        End If
        If suu <= 1 Then Exit Sub
        If データ追加 = 1 Then
            i = 1
            While data(5, i) <> 0
                If data(5, i) = 1 Then
                    data(6, i) = 太さ
                End If
                i = i + 1
            End While
        Else
            data(6, suu - 1) = 1
        End If
        If 従来描画 = 1 Then
            描画()
        Else
            paint描画()
        End If
    End Sub

End Class
