' Menu handlers and helpers that read and rewrite the shared data table. Each row holds two
' coordinate pairs in columns 1–4, a type code in column 5, a width in 6, an RGB colour in 7–9 and
' an extra value in 10, and the first row whose type is 0 ends the list. The conversions rewrite
' the rows whose type is below 50, then set 描画タイプ and call 描画 to redraw. Axis fixing shifts each
' block of サイクル rows so that a chosen point lands on the centre of PictureBox1. The two importers
' fill the table from older Shift-JIS text formats, then scale, centre and redraw. The scans share
' the form-level counters i and suu, so their values change whenever these methods run.
Imports System.Drawing.Imaging
Imports System.Math
Imports System.IO
Imports System.Text
Imports System.Drawing.Drawing2D


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both frame-advance handlers set this to 1 before they redraw, and the Ctrl+Space guide is
    ''' shown only while it is not yet 1.
    ''' </summary>
    Public コマ送り As Integer

    ''' <summary>
    ''' Makes sure the table ends with a type 70 row. If the last row is not type 70, a new row is
    ''' appended with zero coordinates, column 2 from NumericUpDown1, and the current 太さ and 赤/緑/青.
    ''' Otherwise that last row's column 2 takes the number shown in Label5.
    ''' </summary>
    Sub 最終行のみ変換()
        i = 1
        ' The scan stops at the first type 0 row, so i ends one past the last data row. The method
        ' relies on a zero-type row always following the data.
        Do While data(5, i) <> 0
            i = i + 1
        Loop
        最終行 = i - 1 '最後のデータ行
        If data(5, 最終行) <> 70 Then
            data(1, 最終行 + 1) = 0
            data(2, 最終行 + 1) = NumericUpDown1.Value
            data(3, 最終行 + 1) = 0
            data(4, 最終行 + 1) = 0
            data(5, 最終行 + 1) = 70
            data(6, 最終行 + 1) = 太さ
            data(7, 最終行 + 1) = 赤
            data(8, 最終行 + 1) = 緑
            data(9, 最終行 + 1) = 青
            ' ポイント描画 leaves suu equal to the last row index, and this increment keeps that count
            ' in step with the appended row.
            suu = suu + 1
        Else    ' 終点の場合
            data(2, 最終行) = Val(Label5.Text)
        End If
    End Sub


    ''' <summary>
    ''' Unlike 最終行のみ変換, this handler touches only the type 70 rows before the last data row. It
    ''' writes the Label5 number into column 2 of each and reports whether any such row was found.
    ''' zz starts at 0 and becomes 1 on the first match.
    ''' </summary>
    Private Sub 中間のみ変換ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 中間のみ変換ToolStripMenuItem.Click
        Dim z As Integer
        Dim zz As Integer
        i = 1
        Do While data(5, i) <> 0
            i = i + 1
        Loop
        最終行 = i - 1 '最後のデータ行
        ' Example: with data in rows 1–7 and type 70 at rows 3 and 7, only row 3 changes, because
        ' row 7 is the last row and is left to 最終行のみ変換.
        For z = 1 To 最終行 - 1
            If data(5, z) = 70 Then
                data(2, z) = Val(Label5.Text)
                zz = 1
            End If
        Next
        If zz = 1 Then
            MsgBox("中間のみのみ変更しました。", vbExclamation, "ガイド")
        Else
            MsgBox("中間に[描画後クリア]の設定はありませんでした。", vbExclamation, "ガイド")
        End If
    End Sub

    ''' <summary>
    ''' Treats the table as blocks of サイクル rows, each followed by one separator row. For each block
    ''' it shifts every x so that the block's 基準ポイント-th row has its second x (column 3) at half the
    ''' PictureBox1 width. Example: width 400 and that row's column 3 at 260 give ずれ量 = 60, so each
    ''' point in the block moves left by 60.
    ''' </summary>
    Sub X軸固定(ByVal 基準ポイント)
        Dim ずれ量 As Single
        Dim Jj As Integer
        Dim Pm As Integer
        Jj = PictureBox1.Width / 2
        i = 1
        Do While data(5, i) <> 0
            ずれ量 = data(3, i + 基準ポイント - 1) - Jj
            For Pm = 0 To サイクル - 1
                ' Type 2 rows use only their second pair, so only column 3 moves. Other points
                ' move both pairs.
                If data(5, i + Pm) = 2 Then            ' 終点
                    data(3, i + Pm) = data(3, i + Pm) - ずれ量
                ElseIf data(5, i + Pm) < 50 Then    ' 通常
                    data(1, i + Pm) = data(1, i + Pm) - ずれ量
                    data(3, i + Pm) = data(3, i + Pm) - ずれ量
                End If
            Next
            ' Steps over the サイクル block rows plus one separator row. If the table loses that
            ' layout, later reference rows are read from the wrong place. Rows of type 50 or
            ' higher inside a block are left unmoved.
            i = i + サイクル + 1
        Loop
        描画タイプ = 4
        描画()
    End Sub
    ''' <summary>
    ''' Same layout as X軸固定 but on the vertical centre, and the result is then re-centred.
    ''' </summary>
    Sub Y軸固定(ByVal 基準ポイント)
        Dim ずれ量 As Single
        Dim Jj As Integer
        Dim Pm As Integer
        Jj = PictureBox1.Height / 2
        i = 1
        Do While data(5, i) <> 0
            ずれ量 = data(4, i + 基準ポイント - 1) - Jj
            For Pm = 0 To サイクル - 1
                If data(5, i + Pm) = 2 Then            ' 終点
                    data(4, i + Pm) = data(4, i + Pm) - ずれ量
                ElseIf data(5, i + Pm) < 50 Then    ' 通常
                    data(2, i + Pm) = data(2, i + Pm) - ずれ量
                    data(4, i + Pm) = data(4, i + Pm) - ずれ量
                End If
            Next
            i = i + サイクル + 1
        Loop
        センタリング()
        描画タイプ = 4
        描画()
    End Sub
    ''' <summary>
    ''' Draws each row of type below 50 directly onto PictureBox1 as a disc centred on its second
    ''' point (columns 3–4), with diameter from column 6. The disc is filled with the row's colour
    ''' and ringed by a 3-pixel outline in the M2 colour. Example: width 20 at (100, 50) fills the
    ''' 20×20 box starting at (90, 40).
    ''' </summary>
    Private Sub ポイント描画ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ポイント描画ToolStripMenuItem.Click
        Dim G, 内部太さ As Integer
        Dim g1 As Graphics = PictureBox1.CreateGraphics
        G = Val(Label5.Text)
        Application.DoEvents()
        ' Refreshing first gives the dots a freshly repainted control; anything drawn through
        ' CreateGraphics is lost on the next repaint.
        Me.Refresh()
        suu = 1
        Do While data(5, suu) <> 0
            内部太さ = data(6, suu) / 2

            If data(5, suu) < 50 Then
                myBrush.Color = Color.FromArgb(data(7, suu), data(8, suu), data(9, suu))
                g1.FillPie(myBrush, data(3, suu) - 内部太さ, data(4, suu) - 内部太さ, data(6, suu), data(6, suu), 0, 360)

                myPen.Color = Color.FromArgb(M2赤, M2緑, M2青)
                myPen.Width = 3
                g1.DrawArc(myPen, data(3, suu) - 内部太さ, data(4, suu) - 内部太さ, data(6, suu), data(6, suu), 0, 360)

            End If
            suu = suu + 1
        Loop
        ' Leaves suu at the index of the last data row, which 最終行のみ変換 increments when it appends a
        ' row.
        suu = suu - 1
        g1.Dispose()
    End Sub
    ''' <summary>
    ''' Same drawing as the menu handler, without the DoEvents call, for use from other code.
    ''' </summary>
    Sub ポイント描画()
        Dim G, 内部太さ As Integer
        Dim g1 As Graphics = PictureBox1.CreateGraphics
        G = Val(Label5.Text)
        Me.Refresh()
        suu = 1
        Do While data(5, suu) <> 0
            内部太さ = data(6, suu) / 2

            If data(5, suu) < 50 Then
                myBrush.Color = Color.FromArgb(data(7, suu), data(8, suu), data(9, suu))
                g1.FillPie(myBrush, data(3, suu) - 内部太さ, data(4, suu) - 内部太さ, data(6, suu), data(6, suu), 0, 360)
                myPen.Color = Color.FromArgb(M2赤, M2緑, M2青)
                myPen.Width = 3
                g1.DrawArc(myPen, data(3, suu) - 内部太さ, data(4, suu) - 内部太さ, data(6, suu), data(6, suu), 0, 360)

            End If
            suu = suu + 1
        Loop
        suu = suu - 1
        g1.Dispose()
    End Sub
    ''' <summary>
    ''' Collapses each row of type below 50 to a single point by copying the second pair into the
    ''' first and setting type 1, then redraws with 描画タイプ 2. Example: a type 2 row with second point
    ''' (30, 40) becomes type 1 with both pairs at (30, 40). Rows of type 70 are untouched.
    ''' </summary>
    Private Sub 点ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 点ToolStripMenuItem.Click

        suu = 1
        Do While data(5, suu) <> 0
            If data(5, suu) < 50 Then
                data(1, suu) = data(3, suu)
                data(2, suu) = data(4, suu)
                data(5, suu) = 1
            End If
            suu = suu + 1
        Loop
        Application.DoEvents()
        Me.Refresh()
        描画タイプ = 2
        描画()
    End Sub
    ''' <summary>
    ''' Same collapse as 点, but each point is also widened by the Label5 number and recoloured with
    ''' the M2 colour.
    ''' </summary>
    Private Sub 影付き点ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 影付き点ToolStripMenuItem.Click

        MsgBox("影はM2色で、サイズは [PgUp / PgDown] で変更されます。", vbExclamation, "ガイド")
        suu = 1
        Do While data(5, suu) <> 0
            If data(5, suu) < 50 Then
                data(1, suu) = data(3, suu)
                data(2, suu) = data(4, suu)
                data(5, suu) = 1
                ' The width grows on every run: width 10 with Label5 showing 4 becomes 14, then
                ' 18.
                data(6, suu) = data(6, suu) + Val(Label5.Text)
                data(7, suu) = M2赤
                data(8, suu) = M2緑
                data(9, suu) = M2青
            End If
            suu = suu + 1
        Loop
        Application.DoEvents()
        Me.Refresh()
        描画タイプ = 2
        描画()
    End Sub
    ''' <summary>
    ''' Same collapse to single points, but with type 80. Later passes that handle only rows below
    ''' 50, including the conversions and ポイント描画 here, therefore skip these rows.
    ''' </summary>
    Private Sub 円ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 円ToolStripMenuItem.Click
        MsgBox("囲いの円はM2色、太さは [PgUp / PgDown] で変更されます。", vbExclamation, "ガイド")
        suu = 1
        Do While data(5, suu) <> 0
            If data(5, suu) < 50 Then
                data(1, suu) = data(3, suu)
                data(2, suu) = data(4, suu)
                data(5, suu) = 80
            End If
            suu = suu + 1
        Loop
        Application.DoEvents()
        Me.Refresh()
        描画タイプ = 2
        描画()
    End Sub
    ''' <summary>
    ''' Centres, scales, then centres twice more before redrawing. 従来描画 picks the renderer: 描画 when
    ''' it is 1, paint描画 otherwise.
    ''' </summary>
    Private Sub 拡大縮小ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 拡大縮小ToolStripMenuItem.Click

        センタリング()
        拡大縮小()
        センタリング()
        センタリング()
        If 従来描画 = 1 Then
            描画()
        Else
            paint描画()

        End If

    End Sub

    ''' <summary>
    ''' Swaps the x values with column 10 in rows below type 50. Normal rows get the old column 10
    ''' in both x columns, and column 10 takes the old first x; type 2 rows swap only column 3.
    ''' Example: x1 5, x3 8, column 10 at 0 becomes 100, 100, 5, and a second run gives 5, 5, 100.
    ''' </summary>
    Sub ZtoX()
        Dim 全域 As Single
        suu = 1
        Do While data(5, suu) <> 0
            ' This default applies to every row, including marker rows of type 50 or higher.
            If data(10, suu) = 0 Then
                data(10, suu) = 100
            End If
            If data(5, suu) < 50 Then
                If data(5, suu) <> 2 Then ' 中間点以外の場合
                    全域 = data(1, suu)
                    data(1, suu) = data(10, suu)
                    data(3, suu) = data(10, suu)
                    data(10, suu) = 全域
                Else
                    全域 = data(3, suu)
                    data(3, suu) = data(10, suu)
                    data(10, suu) = 全域
                End If

            End If
            suu = suu + 1
        Loop
    End Sub
    ''' <summary>
    ''' The same swap as ZtoX, applied to the y columns 2 and 4.
    ''' </summary>
    Sub ZtoY()
        Dim 全域 As Single
        suu = 1
        Do While data(5, suu) <> 0
            If data(10, suu) = 0 Then
                data(10, suu) = 100
            End If
            If data(5, suu) < 50 Then
                If data(5, suu) <> 2 Then ' 中間点以外の場合
                    全域 = data(2, suu)
                    data(2, suu) = data(10, suu)
                    data(4, suu) = data(10, suu)
                    data(10, suu) = 全域
                Else
                    全域 = data(4, suu)
                    data(4, suu) = data(10, suu)
                    data(10, suu) = 全域
                End If
            End If
            suu = suu + 1
        Loop
    End Sub
    ''' <summary>
    ''' Sets コマ送り to 1 and redraws with 描画タイプ 2, without the key guide that コマ送り描画 shows.
    ''' </summary>
    Private Sub サイクル描画ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        コマ送り = 1
        Me.Refresh()
        描画タイプ = 2
        描画()
    End Sub
    Private Sub コマ送り描画ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コマ送り描画ToolStripMenuItem.Click
        ' The guide appears only while frame-advance is off and the working folder is not the
        ' slideshow one. Because コマ送り is then set to 1, it is not shown again on later clicks.
        If コマ送り <> 1 And 作業フォルダ <> "\スライドショー" Then
            MessageBox.Show("Ctrl ＋ Space ｷｰ で次の画面に移行します。", "ガイド")
        End If
        コマ送り = 1
        Application.DoEvents()
        Me.Refresh()
        描画タイプ = 2
        描画()
    End Sub

    ' 旧形式のスティックピクチャーを開く
    Private Sub 旧呼出ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 旧呼出ToolStripMenuItem.Click

        Dim myStream As System.IO.StreamReader

        Dim Line As String
        Dim Lin() As String

        MsgBox("太さを変更するとサイズを調整できます。", vbExclamation, "太さ調整")

        If ライセンス = 0 Then
        End If


        OpenFileDialog1.InitialDirectory = stCurrentDir
        OpenFileDialog1.Filter = "描画 Files (*.mem)|*.mem|All Files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        ' The .mem format has a first line whose first field is the rotation angle (0 when empty).
        ' Each later line that starts with a nonzero number becomes one row, with fields 1–9
        ' mapped to columns 1–9.
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ファイル名 = OpenFileDialog1.FileName

            myStream = New System.IO.StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("shift-jis"))
            Using myStream
            Me.Refresh()


            描画データ初期化()
            Line = myStream.ReadLine

            Lin = Split(Line, ",")
            If Lin(0) <> "" Then
                回転角 = Lin(0)
            Else
                回転角 = 0
            End If
            線情報()


            Line = myStream.ReadLine
            i = 1

            Do While IsNothing(Line) <> True
                ' Val reads only the leading number of the whole line, so lines starting with 0 or
                ' with text are skipped.
                If Val(Line) <> 0 Then
                    Lin = Line.Split(",")
                    If Lin(1) <> "" Then
                        data(1, i) = Val(Lin(1))
                        data(2, i) = Val(Lin(2))
                        data(3, i) = Val(Lin(3))
                        data(4, i) = Val(Lin(4))
                        data(5, i) = Val(Lin(5))
                        ' Old type 3 alternates between types: it becomes 2 when the previous row
                        ' is 10, otherwise 10. A run of 3s therefore reads 10, 2, 10, 2.
                        If data(5, i) = 3 Then
                            If data(5, i - 1) = 10 Then
                                data(5, i) = 2
                            Else
                                data(5, i) = 10
                            End If
                        End If
                        ' Old type 4 becomes 2, unless the previous row is already 2. In that case
                        ' it stays 4, and the type filter below drops it.
                        If data(5, i) = 4 Then
                            If data(5, i - 1) = 2 Then
                            Else
                                data(5, i) = 2
                            End If
                        End If
                    End If
                    data(6, i) = Val(Lin(6))
                    data(7, i) = Val(Lin(7))
                    data(8, i) = Val(Lin(8))
                    data(9, i) = Val(Lin(9))

                    ' Coordinates are divided by 14, and widths are scaled by 太さ/70 with a floor
                    ' of 3. For example, x 1400 becomes 100, and width 140 with 太さ 10 becomes 20.
                    ' Zero or negative values are not scaled.
                    If data(1, i) > 0 Then data(1, i) = data(1, i) / 14
                    If data(2, i) > 0 Then data(2, i) = data(2, i) / 14
                    If data(3, i) > 0 Then data(3, i) = data(3, i) / 14
                    If data(4, i) > 0 Then data(4, i) = data(4, i) / 14
                    If data(6, i) > 0 Then data(6, i) = data(6, i) / 70 * 太さ
                    If data(6, i) < 3 Then data(6, i) = 3

                    If data(7, i) > 255 Then data(7, i) = 255
                    If data(8, i) > 255 Then data(8, i) = 255
                    If data(9, i) > 255 Then data(9, i) = 255

                    ' Type 2 rows carry only a second point, so their first pair is zeroed.
                    If data(5, i) = 2 Then
                        data(2, i) = 0
                    End If

                End If
                ' The next line is read before the filters so that Continue Do still moves through
                ' the file.
                Line = myStream.ReadLine
                If data(5, i) = 2 Then
                    data(1, i) = 0
                    data(2, i) = 0
                End If

                ' Only types 1, 2 and 10 are kept. Any other row stays where it is, so the next line
                ' overwrites it.
                If data(5, i) <> 1 And data(5, i) <> 2 And data(5, i) <> 10 Then Continue Do
                ' Two type 1 rows in a row both get width 1.
                If data(5, i) = 1 And data(5, i - 1) = 1 Then
                    data(6, i - 1) = 1
                    data(6, i) = 1
                End If
                ' For two consecutive type 10 rows, both get width 1 and i steps back one. The
                ' next kept line then lands on the second row of the pair.
                If data(5, i) = 10 And data(5, i - 1) = 10 Then
                    data(6, i - 1) = 1
                    data(6, i) = 1
                    i = i - 1
                End If
                If data(7, i) = 256 And data(8, i) = 256 And data(9, i) = 256 Then
                End If
                If data(3, i) = data(3, i - 1) Then
                Else
                End If
                ' A row whose second point equals the previous row's is not kept. i stays where it
                ' is, so the next line overwrites that row.
                If data(3, i) = data(3, i - 1) And data(4, i) = data(4, i - 1) Then
                    i = i - 1
                End If

                i = i + 1
            Loop
            ' A dropped last row is not overwritten by a later line, so it is cleared here.
            data(5, i) = 0
            End Using
            拡大縮小()
            センタリング()

            センタリング()
            センタリング()
            描画タイプ = 2
            描画()

        End If

    End Sub
    ' 旧形式のスティックピクチャーを開く
    Private Sub 旧ｽﾃｨｯｸﾋﾟｸﾁｬｰToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 旧ｽﾃｨｯｸﾋﾟｸﾁｬｰToolStripMenuItem.Click

        Dim myStream As System.IO.StreamReader
        Dim Line As String
        Dim Lin() As String
        Dim renn As Integer
        Dim j As Integer
        Dim z As Integer
        Dim 色 As Integer
        ' Opens .2D or .3D files from the 旧スティックピクチャー subfolder of the current directory.
        OpenFileDialog1.InitialDirectory = stCurrentDir & "\旧スティックピクチャー"
        OpenFileDialog1.Filter = "描画 Files (*.2D *.3D)|*.2D;*.3D|All Files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ファイル名 = OpenFileDialog1.FileName

            myStream = New System.IO.StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("shift-jis"))
            Using myStream
            Me.Refresh()


            描画データ初期化()

            ' The first eight lines are header and are skipped. The ninth line's first field sets
            ' サイクル, the number of points in each frame.
            For j = 1 To 8
                Line = myStream.ReadLine
            Next
            Line = myStream.ReadLine
            Lin = Split(Line, ",")
            If Lin(0) <> "" Then
                サイクル = Lin(0)
            Else
                サイクル = 0
            End If
            線情報()
            Line = myStream.ReadLine
            i = 1
            j = 0
            Do While IsNothing(Line) <> True
                If Val(Line) <> 0 Then
                    If Line <> "e" Then
                        Lin = Line.Split(",")
                        ' renn counts the fields as commas plus one. With three fields, the third
                        ' value goes into column 10 and into 文字.
                        renn = 1
                        For z = 1 To Len(Line)
                            If Mid(Line, z, 1) = "," Then
                                renn = renn + 1
                            End If
                        Next
                        ' A line starting with 0,0 marks a break. The following line is consumed
                        ' here and becomes a type 1 start point.
                        If Val(Lin(0)) = 0 And Val(Lin(1)) = 0 Then
                            Line = myStream.ReadLine
                            Lin = Line.Split(",")
                            色 = 0

                            ren = 1
                            data(1, i) = Val(Lin(0))
                            data(2, i) = Val(Lin(1))
                            If renn = 3 Then
                                data(10, i) = Val(Lin(2))
                                文字(i) = Lin(2)
                            End If
                            data(5, i) = ren
                        ElseIf i = 1 Then
                            ren = 1
                            data(1, i) = Val(Lin(0))
                            data(2, i) = Val(Lin(1))
                            If renn = 3 Then
                                data(10, i) = Val(Lin(2))
                                文字(i) = Lin(2)
                            End If
                            data(5, i) = ren
                        Else
                            色 = 色 + 40
                            If 色 > 255 Then
                                色 = 0
                            End If

                            ren = 2
                            data(5, i) = ren
                        End If

                        data(3, i) = Val(Lin(0))
                        data(4, i) = Val(Lin(1))
                        If renn = 3 Then
                            data(10, i) = Val(Lin(2))
                            文字(i) = Lin(2)
                        End If
                        ' The colour is derived from 色 as (255 − 色, 色, 255 − 色), so 色 0 gives
                        ' magenta and 240 gives (15, 240, 15).
                        data(7, i) = 255 - 色
                        data(8, i) = 色
                        data(9, i) = 255 - 色
                        ' The first row of each frame (j = 0) is forced to type 1 with its first
                        ' pair set, so every frame starts a new stroke.
                        If j = 0 Then
                            ren = 1
                            data(1, i) = Val(Lin(0))
                            data(2, i) = Val(Lin(1))
                            If renn = 3 Then
                                data(10, i) = Val(Lin(2))
                                文字(i) = Lin(2)
                            End If
                            data(5, i) = ren
                        End If

                        i = i + 1
                        j = j + 1
                        ' After サイクル points, a type 70 separator row is appended and the colour
                        ' resets. This produces the block-plus-separator layout that X軸固定 walks.
                        ' Example: サイクル 9 gives points in rows 1–9, the separator at 10, and the
                        ' next frame from row 11.
                        If j = サイクル Then
                            data(1, i) = 0
                            data(2, i) = 0
                            data(3, i) = 0
                            data(4, i) = 0
                            data(5, i) = 70
                            data(10, i) = 0
                            文字(i) = ""
                            色 = 0
                            i = i + 1
                            j = 0
                        End If

                    End If
                End If
                Line = myStream.ReadLine
            Loop
            End Using

            Do While data(5, i) <> 0
                data(6, i) = 10
                i = i + 1
            Loop

            拡大縮小()
            センタリング()
            ' Assigns widths by position in the frame: 10, 30, 20, 40, 50, 40, 20, 30, 10 for
            ' positions 1–9. Positions beyond 9 keep the last 太さ set. Colours are redone with the
            ' same 40-step cycle. j wraps after サイクル + 1 rows, so the separator row also takes a
            ' width. The shared 太さ is left holding the last value assigned.
            i = 1
            j = 1
            Do While data(5, i) <> 0
                If j = 1 Then 太さ = 10 : data(7, i) = 255 - 色 : data(8, i) = 色 : data(9, i) = 255 - 色 : 色 = 色 + 40 : If 色 > 255 Then 色 = 0
                If j = 2 Then 太さ = 30 : data(7, i) = 255 - 色 : data(8, i) = 色 : data(9, i) = 255 - 色 : 色 = 色 + 40 : If 色 > 255 Then 色 = 0
                If j = 3 Then 太さ = 20 : data(7, i) = 255 - 色 : data(8, i) = 色 : data(9, i) = 255 - 色 : 色 = 色 + 40 : If 色 > 255 Then 色 = 0
                If j = 4 Then 太さ = 40 : data(7, i) = 255 - 色 : data(8, i) = 色 : data(9, i) = 255 - 色 : 色 = 色 + 40 : If 色 > 255 Then 色 = 0
                If j = 5 Then 太さ = 50 : data(7, i) = 255 - 色 : data(8, i) = 色 : data(9, i) = 255 - 色 : 色 = 色 + 40 : If 色 > 255 Then 色 = 0
                If j = 6 Then 太さ = 40 : data(7, i) = 255 - 色 : data(8, i) = 色 : data(9, i) = 255 - 色 : 色 = 色 + 40 : If 色 > 255 Then 色 = 0
                If j = 7 Then 太さ = 20 : data(7, i) = 255 - 色 : data(8, i) = 色 : data(9, i) = 255 - 色 : 色 = 色 + 40 : If 色 > 255 Then 色 = 0
                If j = 8 Then 太さ = 30 : data(7, i) = 255 - 色 : data(8, i) = 色 : data(9, i) = 255 - 色 : 色 = 色 + 40 : If 色 > 255 Then 色 = 0
                If j = 9 Then 太さ = 10 : data(7, i) = 255 - 色 : data(8, i) = 色 : data(9, i) = 255 - 色 : 色 = 色 + 40 : If 色 > 255 Then 色 = 0
                data(6, i) = 太さ
                If j = サイクル + 1 Then j = 0 : 色 = 0
                j = j + 1
                i = i + 1
            Loop
            描画タイプ = 4
            描画()
            描画タイプ = 4
            描画()
            描画タイプ = 4
            描画()
            描画タイプ = 0
            描画()
            ' Pins each frame's fifth point to the horizontal centre. The redraws after End If run
            ' even when the dialog is cancelled.
            X軸固定(5)
        End If
        描画タイプ = 4
        描画()
        描画タイプ = 4
        描画()
        描画タイプ = 4
        描画()
    End Sub

End Class
