' Appends repeated copies of the most recent pair of rows in the shared `data` table, shifted in
' one of eight directions, and routes mouse movement over PictureBox1 to the active drawing mode.
' Each direction method runs the same steps. It first bumps `suu`, equalises column 6 of the last
' two rows and gives an all-zero start point its end point. It then reads the repeat count from
' Label5 and writes one shifted pair per repeat, calling G描画 after each pair. `suu` is shared with
' the rest of Form1: it enters and leaves each method pointing at the last used row, so calls can
' follow one another and keep extending the table. The mouse handler stores the pointer, may call
' ピンポイント移動 or 自由曲線 depending on the mode flags, and always refreshes PictureBox7 and calls 線情報.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '直線用----------------------------------------------------
    Public P移動 As Integer
    ''' <summary>
    ''' Set by each direction method from Label5 and kept at 1 or more before its loop runs.
    ''' </summary>
    Public 回数 As Integer
    Public 点位置X As Single
    Public 点位置Y As Single
    ''' <summary>
    ''' Set on each mouse move in 射撃 or P移動 mode to columns 1 and 2 of row 1.
    ''' </summary>
    Public mx As Single
    Public my As Single
    '直線用----------------------------------------------------

    ''' <summary>
    ''' Copies the last pair of rows 回数 times, each copy 太さ × 0.6 further left than the one before.
    ''' Columns 1 and 3 get the horizontal shift, 2 and 4 stay, 5 marks a copy's first (1) or second
    ''' (2) row, and 6 to 9 are carried over. With suu = 10 on entry and 回数 = 1, rows 11 and 12 are
    ''' built from rows 9 and 10 and suu ends at 12. With 回数 = 3 it ends at 16.
    ''' </summary>
    Public Sub G左()

        suu = suu + 1

        ' Runs for entry suu of at least 1.
        If suu > 1 Then
            ' Both rows end with the larger column 6 value, so 3 and 5 both become 5 and every
            ' copy carries the same value.
            If data(6, suu - 1) <> data(6, suu - 2) Then
                If data(6, suu - 1) > data(6, suu - 2) Then
                    data(6, suu - 2) = data(6, suu - 1)
                Else
                    data(6, suu - 1) = data(6, suu - 2)
                End If
            End If

            ' A previous row whose columns 1 and 2 are both exactly zero takes its columns 3 and 4
            ' as columns 1 and 2, so a start of (0, 0) is replaced.
            If data(1, suu - 2) = 0 And data(2, suu - 2) = 0 Then
                data(1, suu - 2) = data(3, suu - 2)
                data(2, suu - 2) = data(4, suu - 2)
            End If
        End If

        ' With both flags set, suu becomes 1, the loop's suu > 2 test fails every time, and the
        ' final decrement leaves suu at 0.
        If チェックリスト = 1 And 拡張設定 = 5 Then
            suu = 1
        End If
        ' The offset is 太さ × 0.6, so without this a zero width would stack every copy on its
        ' source. With 太さ 1 each copy moves 0.6.
        If 太さ = 0 Then
            太さ = 1   '1から0なる時があるため
        End If
        回数 = Math.Abs(Val(Label5.Text))
        ' Val reads the leading number, so "-3" gives 3 and text with no number gives 0, which
        ' becomes 1. A fractional result is rounded when stored in the Integer.
        If 回数 = 0 Then
            回数 = 1
        End If
        ' Each pass reads the pair the previous pass wrote, so the offsets add up: with 太さ 5 the
        ' third copy sits 9 units left of the source pair.
        For i = 1 To 回数
            ' suu must be over 2 here, so nothing is copied or drawn unless suu was at least 2 on
            ' entry.
            If suu > 2 Then                                                         '思案------
                ' This row is the first of the new pair. It copies row suu - 2, which is the first
                ' row of the pair before it.
                data(1, suu) = data(1, suu - 2) - 太さ * 0.6
                data(2, suu) = data(2, suu - 2)
                data(3, suu) = data(3, suu - 2) - 太さ * 0.6
                data(4, suu) = data(4, suu - 2)
                data(5, suu) = 1
                data(6, suu) = data(6, suu - 2)
                data(7, suu) = data(7, suu - 2)
                data(8, suu) = data(8, suu - 2)
                data(9, suu) = data(9, suu - 2)

                ' Only columns 3 to 9 are written for the second row, so its columns 1 and 2 keep
                ' whatever the table already held at that index.
                data(3, suu + 1) = data(3, suu - 1) - 太さ * 0.6
                data(4, suu + 1) = data(4, suu - 1)
                data(5, suu + 1) = 2
                data(6, suu + 1) = data(6, suu - 1)
                data(7, suu + 1) = data(7, suu - 1)
                data(8, suu + 1) = data(8, suu - 1)
                data(9, suu + 1) = data(9, suu - 1)

                ' suu now points one past the new pair when G描画 runs.
                suu = suu + 2

                G描画()

            End If
        Next
        ' Takes back the extra step so suu names the last written row. With entry 10 and 回数 3, suu
        ' goes 11, then 17, then ends at 16.
        suu = suu - 1

    End Sub

    ''' <summary>
    ''' Runs the rightward copy from the menu, using the current Label5 count.
    ''' </summary>
    Private Sub 右ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 右ToolStripMenuItem1.Click
        G右()
    End Sub
    ''' <summary>
    ''' Works like G左, with the same preparation, flag reset and suu handling, but adds 太さ × 0.6 to
    ''' columns 1 and 3 of each copy. With x = 100 and 太さ 10, the copies sit at 106, 112 and so on.
    ''' </summary>
    Public Sub G右()

        suu = suu + 1

        If suu > 1 Then
            If data(6, suu - 1) <> data(6, suu - 2) Then
                If data(6, suu - 1) > data(6, suu - 2) Then
                    data(6, suu - 2) = data(6, suu - 1)
                Else
                    data(6, suu - 1) = data(6, suu - 2)
                End If
            End If
            If data(1, suu - 2) = 0 And data(2, suu - 2) = 0 Then
                data(1, suu - 2) = data(3, suu - 2)
                data(2, suu - 2) = data(4, suu - 2)
            End If
        End If

        ' Same early reset as G左: with these flags nothing is copied and suu ends at 0.
        If チェックリスト = 1 And 拡張設定 = 5 Then
            suu = 1
        End If
        If 太さ = 0 Then
            太さ = 1   '1から0なる時があるため
        End If
        回数 = Math.Abs(Val(Label5.Text))
        If 回数 = 0 Then
            回数 = 1
        End If
        For i = 1 To 回数
            If suu > 2 Then

                ' The first row of the new pair is taken from the first row of the previous pair,
                ' two rows back.
                data(1, suu) = data(1, suu - 2) + 太さ * 0.6
                data(2, suu) = data(2, suu - 2)
                data(3, suu) = data(3, suu - 2) + 太さ * 0.6
                data(4, suu) = data(4, suu - 2)
                data(5, suu) = 1
                data(6, suu) = data(6, suu - 2)
                data(7, suu) = data(7, suu - 2)
                data(8, suu) = data(8, suu - 2)
                data(9, suu) = data(9, suu - 2)

                ' The second row gets columns 3 to 9 only, as in G左.
                data(3, suu + 1) = data(3, suu - 1) + 太さ * 0.6
                data(4, suu + 1) = data(4, suu - 1)
                data(5, suu + 1) = 2
                data(6, suu + 1) = data(6, suu - 1)
                data(7, suu + 1) = data(7, suu - 1)
                data(8, suu + 1) = data(8, suu - 1)
                data(9, suu + 1) = data(9, suu - 1)

                suu = suu + 2

                G描画()

            End If
        Next
        ' Leaves suu on the last written row, ready for the next call.
        suu = suu - 1

    End Sub

    ''' <summary>
    ''' Menu entry for the upward copy.
    ''' </summary>
    Private Sub 上ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上ToolStripMenuItem1.Click
        G上()
    End Sub
    ''' <summary>
    ''' Same steps as G左, but the copies move on columns 2 and 4: each copy is 太さ × 0.6 lower there,
    ''' and columns 1 and 3 are unchanged. With y = 50 and 太さ 10, the copies sit at 44, 38 and so
    ''' on.
    ''' </summary>
    Public Sub G上()

        suu = suu + 1

        If suu > 1 Then
            If data(6, suu - 1) <> data(6, suu - 2) Then
                If data(6, suu - 1) > data(6, suu - 2) Then
                    data(6, suu - 2) = data(6, suu - 1)
                Else
                    data(6, suu - 1) = data(6, suu - 2)
                End If
            End If
            If data(1, suu - 2) = 0 And data(2, suu - 2) = 0 Then
                data(1, suu - 2) = data(3, suu - 2)
                data(2, suu - 2) = data(4, suu - 2)
            End If
        End If

        ' The flag reset also applies here: no copies are made and suu ends at 0.
        If チェックリスト = 1 And 拡張設定 = 5 Then
            suu = 1
        End If
        If 太さ = 0 Then
            太さ = 1   '1から0なる時があるため
        End If
        回数 = Math.Abs(Val(Label5.Text))
        If 回数 = 0 Then
            回数 = 1
        End If
        For i = 1 To 回数
            If suu > 2 Then
                data(1, suu) = data(1, suu - 2)
                ' Only the second and fourth columns change. This keeps each copy directly aligned
                ' on columns 1 and 3.
                data(2, suu) = data(2, suu - 2) - 太さ * 0.6
                data(3, suu) = data(3, suu - 2)
                data(4, suu) = data(4, suu - 2) - 太さ * 0.6
                data(5, suu) = 1
                data(6, suu) = data(6, suu - 2)
                data(7, suu) = data(7, suu - 2)
                data(8, suu) = data(8, suu - 2)
                data(9, suu) = data(9, suu - 2)

                data(3, suu + 1) = data(3, suu - 1)
                data(4, suu + 1) = data(4, suu - 1) - 太さ * 0.6
                data(5, suu + 1) = 2
                data(6, suu + 1) = data(6, suu - 1)
                data(7, suu + 1) = data(7, suu - 1)
                data(8, suu + 1) = data(8, suu - 1)
                data(9, suu + 1) = data(9, suu - 1)

                suu = suu + 2

                G描画()

            End If
        Next

        ' Returns suu to the index of the last row written.
        suu = suu - 1

    End Sub

    Private Sub 下ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 下ToolStripMenuItem1.Click
        G下()
    End Sub
    ''' <summary>
    ''' Mirror of G上: columns 2 and 4 grow by 太さ × 0.6 per copy, and columns 1 and 3 are kept. The
    ''' preparation, flag reset and suu rules are the same.
    ''' </summary>
    Public Sub G下()

        suu = suu + 1

        If suu > 1 Then
            If data(6, suu - 1) <> data(6, suu - 2) Then
                If data(6, suu - 1) > data(6, suu - 2) Then
                    data(6, suu - 2) = data(6, suu - 1)
                Else
                    data(6, suu - 1) = data(6, suu - 2)
                End If
            End If
            If data(1, suu - 2) = 0 And data(2, suu - 2) = 0 Then
                data(1, suu - 2) = data(3, suu - 2)
                data(2, suu - 2) = data(4, suu - 2)
            End If
        End If

        If チェックリスト = 1 And 拡張設定 = 5 Then
            suu = 1
        End If
        If 太さ = 0 Then
            太さ = 1   '1から0なる時があるため
        End If
        回数 = Math.Abs(Val(Label5.Text))
        If 回数 = 0 Then
            回数 = 1
        End If
        For i = 1 To 回数
            If suu > 2 Then
                data(1, suu) = data(1, suu - 2)
                ' With y = 50 and 太さ 10, successive copies land at 56, 62 and so on.
                data(2, suu) = data(2, suu - 2) + 太さ * 0.6
                data(3, suu) = data(3, suu - 2)
                data(4, suu) = data(4, suu - 2) + 太さ * 0.6
                data(5, suu) = 1
                data(6, suu) = data(6, suu - 2)
                data(7, suu) = data(7, suu - 2)
                data(8, suu) = data(8, suu - 2)
                data(9, suu) = data(9, suu - 2)

                data(3, suu + 1) = data(3, suu - 1)
                ' As in the other directions, the second row of the pair gets no columns 1 or 2.
                data(4, suu + 1) = data(4, suu - 1) + 太さ * 0.6
                data(5, suu + 1) = 2
                data(6, suu + 1) = data(6, suu - 1)
                data(7, suu + 1) = data(7, suu - 1)
                data(8, suu + 1) = data(8, suu - 1)
                data(9, suu + 1) = data(9, suu - 1)

                suu = suu + 2

                G描画()

            End If

        Next
        suu = suu - 1

    End Sub

    ''' <summary>
    ''' Menu entry for the diagonal copy that lowers all four coordinates.
    ''' </summary>
    Private Sub 左上ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 左上ToolStripMenuItem.Click
        G左上()
    End Sub
    ''' <summary>
    ''' Like the four straight moves, it reads the last pair only when suu &gt; 1, so with nothing
    ''' drawn it does nothing. The copies go after the existing rows: with suu = 10 and 回数 = 1,
    ''' rows 11 and 12 are built from rows 9 and 10 and suu ends at 12. The チェックリスト and 拡張設定
    ''' reset is not applied here. Columns 1 to 4 all decrease by 太さ × 0.6 per copy.
    ''' </summary>
    Public Sub G左上()

        suu = suu + 1
        If suu > 1 Then
            If data(6, suu - 1) <> data(6, suu - 2) Then
                If data(6, suu - 1) > data(6, suu - 2) Then
                    data(6, suu - 2) = data(6, suu - 1)
                Else
                    data(6, suu - 1) = data(6, suu - 2)
                End If
            End If
            If data(1, suu - 2) = 0 And data(2, suu - 2) = 0 Then
                data(1, suu - 2) = data(3, suu - 2)
                data(2, suu - 2) = data(4, suu - 2)
            End If
        End If
        If 太さ = 0 Then
            太さ = 1   '1から0なる時があるため
        End If
        回数 = Math.Abs(Val(Label5.Text))
        If 回数 = 0 Then
            回数 = 1
        End If
        For i = 1 To 回数
            If suu > 2 Then
                ' Both axes move by the same amount, so with 太さ 10 each copy shifts 6 on columns 1
                ' and 3 and 6 on columns 2 and 4.
                data(1, suu) = data(1, suu - 2) - 太さ * 0.6
                data(2, suu) = data(2, suu - 2) - 太さ * 0.6
                data(3, suu) = data(3, suu - 2) - 太さ * 0.6
                data(4, suu) = data(4, suu - 2) - 太さ * 0.6
                data(5, suu) = 1
                data(6, suu) = data(6, suu - 2)
                data(7, suu) = data(7, suu - 2)
                data(8, suu) = data(8, suu - 2)
                data(9, suu) = data(9, suu - 2)

                data(3, suu + 1) = data(3, suu - 1) - 太さ * 0.6
                data(4, suu + 1) = data(4, suu - 1) - 太さ * 0.6
                data(5, suu + 1) = 2
                data(6, suu + 1) = data(6, suu - 1)
                data(7, suu + 1) = data(7, suu - 1)
                data(8, suu + 1) = data(8, suu - 1)
                data(9, suu + 1) = data(9, suu - 1)

                suu = suu + 2

                G描画()

            End If
        Next

        ' Keeps the convention that suu names the last written row.
        suu = suu - 1

    End Sub

    Private Sub 右上ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 右上ToolStripMenuItem.Click
        G右上()
    End Sub
    ''' <summary>
    ''' Diagonal copy: columns 1 and 3 grow by 太さ × 0.6 and columns 2 and 4 shrink by the same
    ''' amount. Like G左上, it skips the チェックリスト and 拡張設定 reset, so the copies run even with those
    ''' flags set.
    ''' </summary>
    Public Sub G右上()

        suu = suu + 1
        If suu > 1 Then
            If data(6, suu - 1) <> data(6, suu - 2) Then
                If data(6, suu - 1) > data(6, suu - 2) Then
                    data(6, suu - 2) = data(6, suu - 1)
                Else
                    data(6, suu - 1) = data(6, suu - 2)
                End If
            End If
            If data(1, suu - 2) = 0 And data(2, suu - 2) = 0 Then
                data(1, suu - 2) = data(3, suu - 2)
                data(2, suu - 2) = data(4, suu - 2)
            End If
        End If
        If 太さ = 0 Then
            太さ = 1   '1から0なる時があるため
        End If
        回数 = Math.Abs(Val(Label5.Text))
        If 回数 = 0 Then
            回数 = 1
        End If
        For i = 1 To 回数
            If suu > 2 Then
                ' With 太さ 5, each copy moves +3 on columns 1 and 3 and -3 on columns 2 and 4.
                data(1, suu) = data(1, suu - 2) + 太さ * 0.6
                data(2, suu) = data(2, suu - 2) - 太さ * 0.6
                data(3, suu) = data(3, suu - 2) + 太さ * 0.6
                data(4, suu) = data(4, suu - 2) - 太さ * 0.6
                data(5, suu) = 1
                data(6, suu) = data(6, suu - 2)
                data(7, suu) = data(7, suu - 2)
                data(8, suu) = data(8, suu - 2)
                data(9, suu) = data(9, suu - 2)

                data(3, suu + 1) = data(3, suu - 1) + 太さ * 0.6
                data(4, suu + 1) = data(4, suu - 1) - 太さ * 0.6
                data(5, suu + 1) = 2
                data(6, suu + 1) = data(6, suu - 1)
                data(7, suu + 1) = data(7, suu - 1)
                data(8, suu + 1) = data(8, suu - 1)
                data(9, suu + 1) = data(9, suu - 1)

                suu = suu + 2

                G描画()

            End If
        Next
        ' Restores suu to the last written row.
        suu = suu - 1

    End Sub

    Private Sub 右下ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 右下ToolStripMenuItem.Click
        G右下()
    End Sub
    ''' <summary>
    ''' Diagonal copy that adds 太さ × 0.6 to all four coordinate columns. It uses the same
    ''' preparation as the other diagonals and has no flag reset.
    ''' </summary>
    Public Sub G右下()

        suu = suu + 1
        If suu > 1 Then
            If data(6, suu - 1) <> data(6, suu - 2) Then
                If data(6, suu - 1) > data(6, suu - 2) Then
                    data(6, suu - 2) = data(6, suu - 1)
                Else
                    data(6, suu - 1) = data(6, suu - 2)
                End If
            End If
            If data(1, suu - 2) = 0 And data(2, suu - 2) = 0 Then
                data(1, suu - 2) = data(3, suu - 2)
                data(2, suu - 2) = data(4, suu - 2)
            End If
        End If
        If 太さ = 0 Then
            太さ = 1   '1から0なる時があるため
        End If
        回数 = Math.Abs(Val(Label5.Text))
        If 回数 = 0 Then
            回数 = 1
        End If
        For i = 1 To 回数
            If suu > 2 Then
                ' With 太さ 10, each copy is 6 larger on every coordinate than the pair before it.
                data(1, suu) = data(1, suu - 2) + 太さ * 0.6
                data(2, suu) = data(2, suu - 2) + 太さ * 0.6
                data(3, suu) = data(3, suu - 2) + 太さ * 0.6
                data(4, suu) = data(4, suu - 2) + 太さ * 0.6
                data(5, suu) = 1
                data(6, suu) = data(6, suu - 2)
                data(7, suu) = data(7, suu - 2)
                data(8, suu) = data(8, suu - 2)
                data(9, suu) = data(9, suu - 2)

                data(3, suu + 1) = data(3, suu - 1) + 太さ * 0.6
                data(4, suu + 1) = data(4, suu - 1) + 太さ * 0.6
                data(5, suu + 1) = 2
                data(6, suu + 1) = data(6, suu - 1)
                data(7, suu + 1) = data(7, suu - 1)
                data(8, suu + 1) = data(8, suu - 1)
                data(9, suu + 1) = data(9, suu - 1)

                suu = suu + 2

                G描画()

            End If
        Next
        ' Leaves suu on the last written row.
        suu = suu - 1

    End Sub

    Private Sub 左下ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 左下ToolStripMenuItem.Click
        G左下()
    End Sub
    ''' <summary>
    ''' Diagonal copy: columns 1 and 3 shrink and columns 2 and 4 grow by 太さ × 0.6 per copy. It has
    ''' no flag reset, as in the other diagonals.
    ''' </summary>
    Public Sub G左下()

        suu = suu + 1
        If suu > 1 Then
            If data(6, suu - 1) <> data(6, suu - 2) Then
                If data(6, suu - 1) > data(6, suu - 2) Then
                    data(6, suu - 2) = data(6, suu - 1)
                Else
                    data(6, suu - 1) = data(6, suu - 2)
                End If
            End If
            If data(1, suu - 2) = 0 And data(2, suu - 2) = 0 Then
                data(1, suu - 2) = data(3, suu - 2)
                data(2, suu - 2) = data(4, suu - 2)
            End If
        End If
        If 太さ = 0 Then
            太さ = 1   '1から0なる時があるため
        End If
        回数 = Math.Abs(Val(Label5.Text))
        If 回数 = 0 Then
            回数 = 1
        End If
        For i = 1 To 回数
            If suu > 2 Then
                ' With 太さ 5, each copy moves -3 on columns 1 and 3 and +3 on columns 2 and 4.
                data(1, suu) = data(1, suu - 2) - 太さ * 0.6
                data(2, suu) = data(2, suu - 2) + 太さ * 0.6
                data(3, suu) = data(3, suu - 2) - 太さ * 0.6
                data(4, suu) = data(4, suu - 2) + 太さ * 0.6
                data(5, suu) = 1
                data(6, suu) = data(6, suu - 2)
                data(7, suu) = data(7, suu - 2)
                data(8, suu) = data(8, suu - 2)
                data(9, suu) = data(9, suu - 2)

                data(3, suu + 1) = data(3, suu - 1) - 太さ * 0.6
                data(4, suu + 1) = data(4, suu - 1) + 太さ * 0.6
                data(5, suu + 1) = 2
                data(6, suu + 1) = data(6, suu - 1)
                data(7, suu + 1) = data(7, suu - 1)
                data(8, suu + 1) = data(8, suu - 1)
                data(9, suu + 1) = data(9, suu - 1)

                suu = suu + 2

                G描画()

            End If

        Next
        ' Puts suu back on the last row written.
        suu = suu - 1

    End Sub

    ''' <summary>
    ''' Handles each pointer move over PictureBox1: it stores the position, calls ピンポイント移動 in 射撃 or
    ''' P移動 mode, and calls 自由曲線 while dragging in free mode. It then refreshes PictureBox7 and
    ''' calls 線情報 on every move.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove   'マウス移動
        Dim g As Graphics
        g = PictureBox1.CreateGraphics

        ' The pointer position is stored on every move, whatever mode is active.
        mou_x = e.X
        mou_y = e.Y
        If 射撃 = 1 Or P移動 = 1 Then
            myBrush.Color = Color.FromArgb(255, 0, 0)

            ' Row 1's columns 1 and 2 are read into mx and my before kx and ky take the pointer
            ' position.
            mx = data(1, 1)
            my = data(2, 1)
            kx = e.X
            ky = e.Y
            ' When 射撃 and P移動 are both 1, this branch wins, so the position limit below applies.
            If 射撃 = 1 Then
                ' Both limits must hold: a pointer at (40, 200) or (80, 90) triggers nothing,
                ' while (60, 120) does.
                If kx > 50 And ky > 100 Then
                    ピンポイント移動()
                End If
            Else
                ピンポイント移動()
            End If
        End If

        ' Free drawing runs only while the left button is held, so plain hovering in free mode
        ' draws nothing.
        If free = 1 Then
            If e.Button = System.Windows.Forms.MouseButtons.Left Then
                自由曲線()
            End If
        End If
        ' Runs on every move, including when no mode is active.
        PictureBox7.Refresh()
        線情報()
    End Sub
End Class
