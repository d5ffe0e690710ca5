' Handles each click on the main picture box by testing a fixed sequence of form-level mode flags,
' so earlier modes take precedence over later ones; most modes act and leave early, while plain
' drawing falls through and appends rows to the shared table data(column, row). In each row,
' columns 1–2 hold a start x,y, columns 3–4 an end x,y, column 5 a kind code (0 marks an unused
' row), column 6 the thickness, columns 7–9 red, green and blue, and column 10 an extra number,
' with suu as the current row. The flag ren links successive clicks: when it is 1, the next click
' starts a stroke with a kind 1 row, and when it is 2, the click adds a kind 2 row joined to the
' row before. New segments are painted at once on a Graphics from CreateGraphics, stepping colour
' and thickness between the two ends. The Finally block disposes that Graphics on every exit.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '---------------------------10------------------------------------------------------------------------------

    Private Sub PictureBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseClick

        ' Shapes drawn through g go straight onto the control's surface and are not kept by the
        ' control, so they last only until the next repaint, such as one caused by Me.Refresh().
        Dim i, j As Integer, g As Graphics = PictureBox1.CreateGraphics
        ' jj and kk are offsets subtracted from the click position to snap it to a grid; they stay
        ' 0 unless the go-board or checklist code sets them. miycolor becomes 1 on a right click
        ' so that no point row is added; 刻み is the pixel step used when filling a segment.
        Dim jj, kk, 刻み, miycolor As Integer
        Try

        ' A pending 連続線入力 uses up this click. It is cleared and ren is set to 1, so the click
        ' after this one starts a fresh stroke.
        If 連続線入力 <> 0 Then
            連続線入力 = 0
            ren = 1
            PictureBox1.Cursor = Cursors.Cross
            Exit Sub
        End If

        ' Refresh wipes whatever was painted directly, and setting suu to 0 makes the rows written
        ' by this click start again near the top of the table.
        If チェックリスト = 1 And 拡張設定 = 5 Then
            Me.Refresh()
            suu = 0
        End If

        If 連続線入力 = 1 Then Exit Sub

        ' In this folder a left click only redraws with draw type 3 and updates the line
        ' information; no row is added.
        If 作業フォルダ = "手書き風描画" And e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Refresh()
            描画タイプ = 3
            描画()
            線情報()
            Exit Sub
        End If

        ' A left click in data-append mode is handed to 行追加8. A right click leaves the mode: it
        ' restores the white highlights, resets Label5 to 0 and sets ren to 1, so the next drawing
        ' click starts a new stroke.
        If データ追加 = 1 And e.Button = Windows.Forms.MouseButtons.Left Then
            行追加8()
            Exit Sub
        ElseIf データ追加 = 1 And e.Button = Windows.Forms.MouseButtons.Right Then
            データ追加 = 0
            直前のデータを追加ToolStripMenuItem.BackColor = Color.White
            Label5.BackColor = Color.White
            ren = 1
            PictureBox1.Cursor = Cursors.Cross

            Label5.Text = 0
            Exit Sub
        End If

        ' Every click here toggles P移動 between 0 and 1, except a right click, which always sets it
        ' to 1. The cursor shows Default while P移動 is 1 and Cross while it is 0; Cursor.Show makes
        ' sure the pointer is visible in either state.
        If ピンポイント2 = 1 Then

            If e.Button = Windows.Forms.MouseButtons.Right Then
                P移動 = 1
                PictureBox1.Cursor = Cursors.Default
                Cursor.Show()
            ElseIf P移動 = 1 Then
                P移動 = 0
                PictureBox1.Cursor = Cursors.Cross
                Cursor.Show()
            Else
                P移動 = 1
                PictureBox1.Cursor = Cursors.Default
                Cursor.Show()
            End If

            Exit Sub
        End If

        ' In the MIDI folder the click is handled entirely here: settings 5 and 10 first load the
        ' player picture if none is attached, setting 8 moves to 9 and redraws from 開始 = 10000,
        ' and every other click goes to midi3.
        If 作業フォルダ = "\MIDI関係" Then
            If MIDI拡張設定 = 5 Or MIDI拡張設定 = 10 Then
                If 画像付 = 0 Then
                    PictureBox1.Image = Nothing
                    画像ファイル名 = stCurrentDir + "\スライドショー\" + "レコードプレーヤー" + ".jpg"
                    With PictureBox1
                        ' Scaling each side by the form-to-box ratio makes the box the size of the
                        ' form. For example, a width of 400 on a form 800 wide becomes 400 × (800
                        ' / 400) = 800.
                        .Size = New Size(.Size.Width * (Me.Width / .Width), .Size.Height * (Me.Height / .Height))
                        .SizeMode = PictureBoxSizeMode.Zoom
                    End With
                    ' Replacing backslashes with the platform's directory separator lets the same
                    ' literal path resolve where the separator is not a backslash. Image.FromFile
                    ' throws when the file is absent, and this Try has no Catch, so the exception
                    ' leaves the handler once Finally has run.
                    Dim img As Image = Image.FromFile(画像ファイル名.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
                    PictureBox1.Image = img
                    y_max = PictureBox1.Height - Me.Height
                End If
            End If
            If MIDI拡張設定 = 8 Then
                MIDI拡張設定 = 9
                開始 = 10000
                描画()
                Exit Sub
            End If

            midi3()
            Exit Sub
        End If

        ' In the slideshow folder, a right click or a click in the top 240 pixels steps back a
        ' frame; any other click redraws forward from the current 開始. The table is read here,
        ' never written.
        If 作業フォルダ = "\スライドショー" Then

            PictureBox1.Image = Nothing
            If e.Button = Windows.Forms.MouseButtons.Right Or e.Y < 240 Then
                ' Near the start (開始 below 16), stepping back wraps to the end. 開始 becomes the
                ' highest row whose kind is 70, because the loop keeps the last match, or stays at
                ' suu − 1 when no such row exists.
                If 開始 < 16 Then
                    開始 = suu - 1
                    For i = 1 To data_suu
                        If data(5, i) = 70 Then 開始 = i
                    Next
                    コマ送り = 1
                    Me.Refresh()
                    描画タイプ = 2
                    描画()
                    Exit Sub
                Else
                    開始 = suu - 1
                    If 従来描画 = 1 Then
                        描画()
                    Else
                        paint描画()
                    End If
                    ' The walk goes back from suu − 1 to the nearest earlier row of kind 70, and
                    ' the second walk goes back to the one before that. For example, with kind 70
                    ' rows at 20, 40 and 60 and suu = 71, the walks give 60 and then 40, and the
                    ' +1 below starts the display at row 41.
                    For i = 1 To 開始
                        If data(5, 開始 - i) = 70 Then
                            開始 = 開始 - i
                            Exit For
                        End If
                    Next
                    For i = 1 To 開始
                        If data(5, 開始 - i) = 70 Then
                            開始 = 開始 - i
                            Exit For
                        End If
                    Next
                    ' When the walk lands at row 16 or earlier, the show restarts from row 1
                    ' instead of from a marker.
                    If 開始 <= 16 Then
                        開始 = 1
                        コマ送り = 1
                        Me.Refresh()
                        描画タイプ = 2
                        If 従来描画 = 1 Then
                            描画()
                        Else
                            paint描画()
                        End If

                        Exit Sub
                    End If

                    開始 = 開始 + 1
                End If
            End If
            コマ送り = 1
            Me.Refresh()
            描画タイプ = 2
            If 従来描画 = 1 Then
                描画()
            Else
                paint描画()
            End If

            Exit Sub
        End If

        ' In ball-game mode a left click calls 同位置点, sets ren to 1 and lowers suu by one, so the
        ' row added later in this handler reuses the current index.
        If 碁盤 = 1 Or チェックリスト = 1 Or 球技 = 1 Then
            If 球技 = 1 And e.Button = Windows.Forms.MouseButtons.Left Then
                Call 同位置点()
                ren = 1
                PictureBox1.Cursor = Cursors.Cross
                suu = suu - 1
            End If
            If 碁盤 = 1 Then
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    ' The board uses 35-pixel cells, and subtracting jj snaps x to 20 pixels
                    ' inside the cell's left edge. For example, e.X = 100 gives Int(100 / 35) = 2
                    ' and jj = 100 − 70 − 20 = 10, so the point sits at x = 90 and is labelled
                    ' column 3; y is snapped the same way, 24 pixels inside the cell.
                    jj = e.X - Int(e.X / 35) * 35 - 20
                    kk = e.Y - Int(e.Y / 35) * 35 - 24
                    文字(suu + 1) = "◎ " + CStr(Int(e.X / 35) + 1) + "/" + CStr(Int(e.Y / 35) + 1)
                    赤 = 230
                    緑 = 148
                    青 = 66
                Else
                    ' The parity of suu picks the mark for a left click: ○ when suu is odd, ● when
                    ' it is even. The label goes into 文字(suu + 1) because this click's row is
                    ' written one index further on.
                    If suu <> Int(suu / 2) * 2 Then
                        jj = e.X - Int(e.X / 35) * 35 - 20
                        kk = e.Y - Int(e.Y / 35) * 35 - 24
                        文字(suu + 1) = "○ " + CStr(Int(e.X / 35) + 1) + "/" + CStr(Int(e.Y / 35) + 1)
                    Else

                        jj = e.X - Int(e.X / 35) * 35 - 20
                        kk = e.Y - Int(e.Y / 35) * 35 - 24
                        文字(suu + 1) = "● " + CStr(Int(e.X / 35) + 1) + "/" + CStr(Int(e.Y / 35) + 1)
                    End If
                End If
                ren = 1
            End If
        End If

        ' Calibration is a four-click state machine, 1 → 2 → 3 → 4 → 0. It clears the table first,
        ' writes one row per click into rows 1–4 as two segments (the first in M1 colours, the
        ' second in M2 colours) and prompts for the next point. Pressing Cancel in any prompt
        ' drops back to state 0.
        If キャリブレーション = 1 Then
            描画データ初期化()
            suu = 1
            data(1, suu) = e.X
            data(2, suu) = e.Y
            data(3, suu) = e.X
            data(4, suu) = e.Y
            data(5, suu) = 1
            data(6, suu) = 太さ
            data(7, suu) = M1赤
            data(8, suu) = M1緑
            data(9, suu) = M1青

            描画タイプ = 2
            描画()

            キャリブレーション = 2
            Dim myDia2 As DialogResult = MessageBox.Show("Ｘ２，Ｙ２ の基準座標をクリックしてください", "ガイド", System.Windows.Forms.MessageBoxButtons.OKCancel)
            If myDia2 = DialogResult.OK Then
                Exit Sub
            Else
                キャリブレーション = 0
                Exit Sub
            End If

        ElseIf キャリブレーション = 2 Then
            suu = 2
            data(1, suu) = 0
            data(2, suu) = 0
            data(3, suu) = e.X
            data(4, suu) = e.Y
            data(5, suu) = 2
            data(6, suu) = 太さ
            data(7, suu) = M1赤
            data(8, suu) = M1緑
            data(9, suu) = M1青

            描画タイプ = 2
            描画()

            キャリブレーション = 3
            Dim myDia2 As DialogResult = MessageBox.Show("Ｚ１，Ｙ１ の基準座標をクリックしてください", "ガイド", System.Windows.Forms.MessageBoxButtons.OKCancel)
            If myDia2 = DialogResult.OK Then
                Exit Sub
            Else
                キャリブレーション = 0
                Exit Sub
            End If

        ElseIf キャリブレーション = 3 Then
            suu = 3
            data(1, suu) = e.X
            data(2, suu) = e.Y
            data(3, suu) = e.X
            data(4, suu) = e.Y
            data(5, suu) = 1
            data(6, suu) = 太さ
            data(7, suu) = M2赤
            data(8, suu) = M2緑
            data(9, suu) = M2青

            描画タイプ = 2
            描画()

            キャリブレーション = 4
            Dim myDia2 As DialogResult = MessageBox.Show("Ｚ２，Ｙ２ の基準座標をクリックしてください", "ガイド", System.Windows.Forms.MessageBoxButtons.OKCancel)
            If myDia2 = DialogResult.OK Then
                Exit Sub
            Else
                キャリブレーション = 0
                Exit Sub
            End If

        ElseIf キャリブレーション = 4 Then
            suu = 4
            data(1, suu) = 0
            data(2, suu) = 0
            data(3, suu) = e.X
            data(4, suu) = e.Y
            data(5, suu) = 2
            data(6, suu) = 太さ
            data(7, suu) = M2赤
            data(8, suu) = M2緑
            data(9, suu) = M2青

            描画タイプ = 2
            描画()

            ' The ratio is the length of segment row 1 → row 2 divided by the length of row 3 →
            ' row 4. For example, (0,0)–(30,40) against (0,0)–(0,25) gives 50 / 25 = 2. If the
            ' second pair of clicks coincides, this Double division yields Infinity, or NaN when
            ' both lengths are 0.
            XZ比率 = Math.Sqrt((data(1, 1) - data(3, 2)) ^ 2 + (data(2, 1) - data(4, 2)) ^ 2) / Math.Sqrt((data(1, 3) - data(3, 4)) ^ 2 + (data(2, 3) - data(4, 4)) ^ 2)
            MsgBox("Ｘ／Ｚ＝" + CStr(XZ比率) + "　です。新規にファイルを読み込む時にＺ座標が変更されます。", vbExclamation, "ガイド")
            キャリブレーション = 0

            Exit Sub
        End If

        ' Free mode discards the last two rows by marking them kind 0 and moving suu back by two,
        ' before this click adds its own row.
        If free = 1 Then
            data(5, suu) = 0
            data(5, suu - 1) = 0
            suu = suu - 2
        End If

        ' Any click other than a right click moves the pinpoint to kx, ky, taken from mou_x and
        ' mou_y, and sets ren to 1. Mode 1 is then cleared after a single use. Any other nonzero
        ' mode becomes 2 and records the table's first point, read from row 2 when row 1 is of
        ' kind 60.
        If ピンポイント <> 0 Then
            If e.Button <> Windows.Forms.MouseButtons.Right Then
                kx = mou_x
                ky = mou_y
                Call ピンポイント移動()
                ren = 1
                PictureBox1.Cursor = Cursors.Cross
            End If
            If ピンポイント = 1 Then
                ピンポイント = 0
            Else
                If data(5, 1) = 60 Then
                    mx = data(1, 2)
                    my = data(2, 2)
                Else
                    mx = data(1, 1)
                    my = data(2, 1)
                End If
                ピンポイント = 2
            End If
            '---------色取得
        ElseIf 色取得 = 1 Then
            ' The click's control coordinates are passed straight to GetPixel. If the click lies
            ' outside the bitmap, or there is no image at all, the call throws, and the Catch
            ' leaves colour pick mode with a message.
            Dim bmp As Bitmap = CType(PictureBox1.Image, Bitmap)
            Try
                Dim c As Color = bmp.GetPixel(e.X, e.Y)
                赤 = c.R
                緑 = c.G
                青 = c.B

                色取得 = 0
                色変更()
            Catch ex As Exception
                色取得 = 0
                MsgBox("色の取得に失敗しました。", vbExclamation, "Error")
            End Try
        Else

            ' A right click ends free mode and sets miycolor, so no point is added. If the next
            ' click would have started a stroke, ren switches to 2 to continue the previous one;
            ' otherwise the stroke is closed, with rows of kinds 61 and 60 carrying the current
            ' pen appended first when polygon mode is on, and ren goes back to 1.
            If 碁盤 <> 1 Then
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    If free = 1 Then
                        free = 0

                        PictureBox7.BackColor = Color.Empty
                    End If
                    miycolor = 1

                    If ren = 1 Then
                        ren = 2
                        PictureBox1.Cursor = Cursors.Default
                    Else
                        If 多角形 = 1 Then
                            suu = suu + 1
                            data(5, suu) = 61
                            data(6, suu) = 太さ
                            data(7, suu) = 赤
                            data(8, suu) = 緑
                            data(9, suu) = 青

                            suu = suu + 1
                            data(5, suu) = 60
                            data(6, suu) = 太さ
                            data(7, suu) = 赤
                            data(8, suu) = 緑
                            data(9, suu) = 青
                            描画タイプ = 2
                            描画()
                        End If

                        ren = 1
                        PictureBox1.Cursor = Cursors.Cross
                    End If
                End If
            End If

            If miycolor = 0 Then

                If 多角形 = 1 Then

                    ' In polygon mode Label5 counts down the points still allowed; Str$ gives the
                    ' number with a leading space, which Val reads back without trouble. When the
                    ' count reaches 0 the mode ends and a kind 61 row is placed one index past suu
                    ' while suu itself stays unchanged.
                    Label5.Text = Str$(Val(Label5.Text) - 1)

                    If Val(Label5.Text) = 0 Then

                        MsgBox("指定範囲を超えましたのでペイントを終了します。", vbExclamation, "ガイド")

                        suu = suu + 1

                        多角形 = 0
                        data(5, suu) = 61
                        Label5.Text = 0
                        ren = 1
                        PictureBox1.Cursor = Cursors.Cross
                        suu = suu - 1
                        描画タイプ = 0
                        描画()
                    End If

                End If

                ' This increment allocates the row for the current click. Later branches, such as
                ' shooting mode, undo it when the click should leave no row behind.
                suu = suu + 1

                If 射撃 <> 1 And チェックリスト <> 1 Then

                    ' Starting a stroke writes a kind 1 row with both coordinate pairs set to the
                    ' snapped click. The next segment reads its start from columns 3–4, so both
                    ' pairs must be filled here.
                    If ren = 1 Then

                        data(1, suu) = e.X - jj
                        data(2, suu) = e.Y - kk
                        data(3, suu) = e.X - jj
                        data(4, suu) = e.Y - kk

                        data(5, suu) = 1
                        data(6, suu) = 太さ

                        ' After a row of kind 60, the new point takes the M2 colours, and an extra
                        ' kind 2 row one pixel right and down carries the current colour. The
                        ' stroke therefore opens with a 1-pixel step from M2 to the current pen.
                        If data(5, suu - 1) = 60 Then
                            data(7, suu) = M2赤
                            data(8, suu) = M2緑
                            data(9, suu) = M2青

                            suu = suu + 1

                            data(1, suu) = 0
                            data(2, suu) = 0

                            data(3, suu) = data(3, suu - 1) + 1
                            data(4, suu) = data(4, suu - 1) + 1
                            data(5, suu) = 2
                            data(6, suu) = 太さ
                            data(7, suu) = 赤
                            data(8, suu) = 緑
                            data(9, suu) = 青
                        Else
                            data(7, suu) = 赤
                            data(8, suu) = 緑
                            data(9, suu) = 青
                        End If

                        If ren = 1 Then
                            myBrush.Color = Color.FromArgb(data(7, suu), data(8, suu), data(9, suu))
                            ' Places a single dot of diameter 太さ centred on the point; subtracting
                            ' half the thickness converts the centre into the pie's top-left
                            ' corner.
                            g.FillPie(myBrush, data(1, suu) - data(6, suu) / 2, data(2, suu) - data(6, suu) / 2, data(6, suu), data(6, suu), 0, 360)
                        End If

                        ' ren = 2 makes the next click continue this stroke instead of starting a
                        ' new one.
                        ren = 2
                        PictureBox1.Cursor = Cursors.Default

                    Else

                        ' A continuation row leaves columns 1–2 at 0 and stores only its end
                        ' point; the segment runs from the previous row's end (columns 3–4) to
                        ' this one.
                        data(1, suu) = 0
                        data(2, suu) = 0

                        data(3, suu) = e.X - jj
                        data(4, suu) = e.Y - kk
                        data(5, suu) = 2
                        data(6, suu) = 太さ
                        data(7, suu) = 赤
                        data(8, suu) = 緑
                        data(9, suu) = 青

                        x1 = data(3, suu - 1)
                        y1 = data(4, suu - 1)
                        x2 = data(3, suu)
                        y2 = data(4, suu)
                        太1 = data(6, suu - 1)
                        太2 = data(6, suu)
                        R1 = data(7, suu - 1)
                        G1 = data(8, suu - 1)
                        B1 = data(9, suu - 1)
                        R2 = data(7, suu)
                        G2 = data(8, suu)
                        B2 = data(9, suu)

                        x = Math.Abs(x1 - x2)
                        y = Math.Abs(y1 - y2)

                        ' When the two ends coincide, a is 1 and xx, yy are 0, so the segment
                        ' draws just that point.
                        If x = 0 And y = 0 Then
                            a = 1
                            xx = 0
                            yy = 0
                        Else
                            ' a is the segment length truncated to whole pixels, and xx, yy are
                            ' the per-pixel step sizes as magnitudes. For example, (10,10) →
                            ' (40,50) gives x = 30, y = 40, a = 50, xx = 0.6 and yy = 0.8.
                            a = Int(Math.Sqrt(x ^ 2 + y ^ 2))
                            xx = x / a
                            yy = y / a
                        End If

                        If 太1 <= 太2 Then
                            j = 太1
                        Else
                            j = 太2
                        End If

                        ' The base step is one third of the thinner end, rounded and at least 1.
                        ' For example, thicknesses 9 and 12 give Int(3 + 0.5) = 3.
                        j = Int(j / 3 + 0.5)

                        If j < 1 Then j = 1

                        太さ調整 = -(太1 - 太2) / a
                        赤調整 = (R1 - R2) / a
                        緑調整 = (G1 - G2) / a
                        青調整 = (B1 - B2) / a

                        ' The draw type sets the spacing of the dots: type 0 uses the
                        ' thickness-based step, type 1 uses Label5's number plus 10, type 2 places
                        ' a dot at every pixel, and type 3 uses the pen thickness.
                        Select Case 描画タイプ
                            Case 0
                                刻み = j
                            Case 1
                                刻み = Val(Label5.Text) + 10
                            Case 2
                                刻み = 1
                            Case 3
                                刻み = 太さ
                        End Select

                        For i = 1 To a Step 刻み
                            ' The local i hides the form-level field of the same name, so the step
                            ' reached is copied into Me.i for code that reads that field.
                            Me.i = i

                            赤2 = Int(R1 - 赤調整 * i)
                            緑2 = Int(G1 - 緑調整 * i)
                            青2 = Int(B1 - 青調整 * i)

                            ' Color.FromArgb throws for any component outside 0–255, so each
                            ' interpolated value is clamped before use.
                            If 赤2 > 255 Then 赤2 = 255
                            If 赤2 < 0 Then 赤2 = 0
                            If 緑2 > 255 Then 緑2 = 255
                            If 緑2 < 0 Then 緑2 = 0
                            If 青2 > 255 Then 青2 = 255
                            If 青2 < 0 Then 青2 = 0

                            ' On the first step, the start point also gets a dot in the start
                            ' colour at the start thickness, but only when both of its coordinates
                            ' are nonzero.
                            If i = 1 Then

                                myBrush.Color = Color.FromArgb(R1, G1, B1)

                                If x1 <> 0 And y1 <> 0 Then
                                    g.FillPie(myBrush, x1 - 太1 / 2, y1 - 太1 / 2, 太1, 太1, 0, 360)
                                End If
                            End If

                            myBrush.Color = Color.FromArgb(赤2, 緑2, 青2)

                            ' Because xx and yy are magnitudes, each branch applies the signs for
                            ' one direction: up-right, up-left, down-left, straight left and
                            ' straight up. The Else covers every case where neither coordinate
                            ' decreases, which includes a zero-length segment.
                            If x1 < x2 And y1 > y2 Then
                                g.FillPie(myBrush, x1 + xx * i - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                            ElseIf x1 > x2 And y1 > y2 Then
                                g.FillPie(myBrush, x1 - xx * i - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                            ElseIf x1 > x2 And y1 < y2 Then
                                g.FillPie(myBrush, x1 - xx * i - (太1 + 太さ調整 * i) / 2, y1 + yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                            ElseIf y1 = y2 And x1 > x2 Then
                                g.FillPie(myBrush, x1 - xx * i - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                            ElseIf x1 = x2 And y1 > y2 Then
                                g.FillPie(myBrush, x1 - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                            Else
                                g.FillPie(myBrush, x1 + xx * i - (太1 + 太さ調整 * i) / 2, y1 + yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                            End If
                        Next
                    End If
                End If
            End If

            miycolor = 0
        End If

        ' Cycle mode counts left clicks in ポイント数. With auto-save on, reaching サイクル saves the
        ' table, clears it and resets for the next image; otherwise the count wraps back to 1 once
        ' it passes サイクル and is shown in Label5.
        If サイクル <> 0 Then
            If e.Button = Windows.Forms.MouseButtons.Left Then

                ポイント数 = ポイント数 + 1

                If ポイント数 >= サイクル And 自動保存 = 1 Then

                    保存回数 = 保存回数 + 1

                    Try

                        Me.i = 1

                        ' The end of the data is the first row, from 1 upward, whose kind is 0. If
                        ' no row has kind 0, the scan runs past the array, and the resulting
                        ' exception lands in the Catch below.
                        While data(5, Me.i) <> 0
                            Me.i = Me.i + 1
                        End While

                        最終行 = CStr(Me.i - 1)

                        ' Unless the last row is already of kind 70, a kind 70 row carrying the
                        ' current pen is appended after it; an existing one takes Label5's number
                        ' in its column 2 instead.
                        If data(5, 最終行) <> 70 Then 'No.*****ファイルは連続保存を考慮せず
                            data(1, 最終行 + 1) = 0
                            data(2, 最終行 + 1) = 0
                            data(3, 最終行 + 1) = 0
                            data(4, 最終行 + 1) = 0
                            data(5, 最終行 + 1) = 70
                            data(6, 最終行 + 1) = 太さ
                            data(7, 最終行 + 1) = 赤
                            data(8, 最終行 + 1) = 緑
                            data(9, 最終行 + 1) = 青

                            suu = suu + 1
                        Else
                            data(2, 最終行) = Val(Label5.Text)

                        End If

                        連続保存(保存回数)

                        MsgBox(CStr(保存回数) + ".txt を保存しました。次の画像を読込んでください。終了は[描画データ初期化]を行ってください。", vbExclamation, "ガイド")

                        ' CancelAsync stops any image load that LoadAsync still has in progress on
                        ' the box before the table is wiped.
                        PictureBox1.CancelAsync()

                        ' Clears every column 0–10 of rows 0 to data_suu, along with their text
                        ' and font entries, so the next image starts with an empty table.
                        For i = 0 To data_suu
                            For j = 0 To 10
                                data(j, i) = 0
                            Next
                            文字(i) = ""
                            フォント(i) = ""
                        Next

                        Me.Refresh()
                        ポイント数 = 0
                        suu = 0
                        ren = 1
                        PictureBox1.Cursor = Cursors.Cross
                        線情報()

                    Catch ex As Exception
                        MessageBox.Show("No " + (CStr(保存回数)) + "でエラーが発生しました。途中で終了します。", "Errer", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

                    ' The handler returns here whether the save succeeded or failed, so none of
                    ' the later blocks run for the click that triggers a save.
                    Exit Sub
                End If
                If ポイント数 > サイクル Then ポイント数 = 1
                Label5.Text = Str$(ポイント数)
            End If
        End If

        If Ｚ座標作成 = 1 Then
            ' Column 10 of the current row receives Label5's number in this mode.
            data(10, suu) = Val(Label5.Text)
        End If

        If 射撃 = 1 Then

            ' In shooting mode Label5 holds the elevation, which shifts the aim vertically.
            Dim 仰角 As Integer = Val(Label5.Text)

            If e.Button = Windows.Forms.MouseButtons.Right Then

                ' The first right click brings the cross cursor back. The second shows a message,
                ' and End then terminates the whole application.
                If マウス表示 = 0 Then

                    PictureBox1.Cursor = Cursors.Cross
                    Cursor.Show()
                    マウス表示 = 1
                    照準器描画 = 0
                Else


                    MsgBox("撃ち方止め！！", vbExclamation, "ガイド")

                    End
                    Cursor.Hide()
                    マウス表示 = 0
                    照準器描画 = 1
                End If

            Else

                If 射撃 = 1 Then

                    myBrush.Color = Color.FromArgb(255, 0, 0)

                    点位置X = 点X - (的X - e.X) * 200 / 太さ - 太さ / 2
                    点位置Y = 点Y - (的Y + 仰角 - e.Y) * 200 / 太さ - 太さ / 2

                    g.FillPie(myBrush, 点位置X, 点位置Y, 太さ, 太さ, 0, 360)

                    ' A click below 的Y − 40 and to the right of 40% of the box width counts as a
                    ' shot: it marks the click, moves the pointer 50 pixels up and to the right
                    ' through PointToScreen, and calls Class1's 発射音. Any other click only beeps.
                    If e.Y > 的Y - 40 And e.X > PictureBox1.Width / 2.5 Then

                        g.FillPie(myBrush, e.X - 3, e.Y - 仰角, 6, 6, 0, 360)

                        Dim pp As Point = New Point(e.X + 50, e.Y - 50)

                        Cursor.Position = PictureBox1.PointToScreen(pp)

                        Dim 効果音 As Class1 = New Class1
                        効果音.発射音(stCurrentDir)

                    Else

                        System.Media.SystemSounds.Beep.Play()

                    End If

                    If e.Y - 50 > 0 Then
                    End If
                End If

                ' Removes the row allocated for this click, so shots never remain in the table.
                data(5, suu) = 0
                suu = suu - 1

            End If

        End If

        線情報()

        ' While zoomed in on the checklist, a right click leaves the zoom. A left click moves 指定位置
        ' two slots on, through the odd values 1, 3, …, 139 and then back to 1.
        If チェックリスト = 1 And 拡大表示 = 1 Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                拡大表示 = 0
                Me.Refresh()
                描画()
                Exit Sub
            Else
                指定位置 = 指定位置 + 2
                If 指定位置 > 140 Then
                    指定位置 = 1
                End If
                Me.Refresh()
                描画()
                Exit Sub
            End If
        ElseIf チェックリスト = 1 And 拡大表示 = 0 Then
            If 拡張設定 = 3 Then
                ' e.X and e.Y are integers, so jj is 0 and kk is 5 here. The slot index is the
                ' column (330 pixels wide, 70 slots) times 70 plus the row in 10-pixel steps,
                ' pushed to the next odd number. For example, a click at (400, 105) gives kx =
                ' 400, ky = 100, 70 + 10 = 80, and so slot 81.
                jj = e.X - Int(e.X)
                kk = e.Y - Int(e.Y - 5)

                kx = e.X - jj
                ky = e.Y - kk
                指定位置 = Int(kx / 330) * 70 + Int(ky / 20 * 2)
                If 指定位置 - Int(指定位置 / 2) * 2 = 0 Then
                    指定位置 = 指定位置 + 1
                End If
                文字(指定位置) = TextBox1.Text
                TextBox1.Visible = False
                PictureBox7.Visible = True
                Me.Refresh()
                描画()
                Exit Sub
            ElseIf 拡張設定 = 4 Then
                jj = e.X - Int(e.X)
                kk = e.Y - Int(e.Y - 5)
            ElseIf 拡張設定 = 5 Then
                jj = e.X - Int(e.X)
                kk = e.Y - Int(e.Y - 5)

            Else
                ' By default x snaps to 16 pixels into a 331-pixel column, and y snaps to 14
                ' pixels below a 20-pixel band offset by 5. For example, e.Y = 47 gives Int(42 /
                ' 20) × 20 + 14 = 54.
                jj = e.X - Int(e.X / 331) * 331 - 16
                kk = e.Y - Int((e.Y - 5) / 20) * 20 - 14
            End If

            ' Setting 1 only zooms into the slot that was clicked, using the same slot arithmetic
            ' as setting 3, and adds no rows.
            If 拡張設定 = 1 Then

                拡大表示 = 1
                jj = e.X - Int(e.X)
                kk = e.Y - Int(e.Y - 5)
                kx = e.X - jj
                ky = e.Y - kk
                指定位置 = Int(kx / 330) * 70 + Int(ky / 20 * 2)
                If 指定位置 - Int(指定位置 / 2) * 2 = 0 Then
                    指定位置 = 指定位置 + 1
                End If
                Me.Refresh()
                描画()
                Exit Sub
            Else

                ren = 1
                PictureBox1.Cursor = Cursors.Cross

                ' A right click adds a three-row check mark built from fixed offsets around the
                ' snapped point: a start at (5,10), then a thick stroke to (11,19), then a thin
                ' one to (24,6), all shifted by −13. Drawing restarts at 開始 = suu − 3, and the pen
                ' then returns to the M1 colours.
                If 拡張設定 <> 5 Then
                    If e.Button = Windows.Forms.MouseButtons.Right Then
                        If 拡大表示 = 1 Then
                            赤 = M1赤
                            緑 = M1緑
                            青 = M1青
                        Else
                            赤 = M2赤
                            緑 = M2緑
                            青 = M2青
                        End If

                        suu = suu + 1
                        data(1, suu) = e.X - jj + 5 - 13
                        data(2, suu) = e.Y - kk + 10 - 13
                        data(3, suu) = e.X - jj + 5 - 13
                        data(4, suu) = e.Y - kk + 10 - 13
                        data(5, suu) = 1
                        data(6, suu) = 2
                        data(7, suu) = 赤
                        data(8, suu) = 緑
                        data(9, suu) = 青

                        suu = suu + 1

                        data(1, suu) = 0
                        data(2, suu) = 0

                        data(3, suu) = e.X - jj + 11 - 13
                        data(4, suu) = e.Y - kk + 19 - 13
                        data(5, suu) = 2
                        data(6, suu) = 5
                        data(7, suu) = 赤
                        data(8, suu) = 緑
                        data(9, suu) = 青

                        suu = suu + 1

                        data(1, suu) = 0
                        data(2, suu) = 0

                        data(3, suu) = e.X - jj + 24 - 13
                        data(4, suu) = e.Y - kk + 6 - 13
                        data(5, suu) = 2
                        data(6, suu) = 2
                        data(7, suu) = 赤
                        data(8, suu) = 緑
                        data(9, suu) = 青

                        開始 = suu - 3

                        描画()
                        赤 = M1赤
                        緑 = M1緑
                        青 = M1青

                    End If
                End If

                If e.Button = Windows.Forms.MouseButtons.Left Then
                    ' With setting 5, a left click adds a red vertical line from the click down to
                    ' e.Y + 195, because kk is 5 here. It uses the row already allocated and the
                    ' one after it, and leaves suu one past the last row written.
                    If 拡張設定 = 5 Then
                        data(1, suu) = e.X
                        data(2, suu) = e.Y
                        data(3, suu) = e.X
                        data(4, suu) = e.Y
                        data(5, suu) = 1
                        data(6, suu) = 2
                        data(7, suu) = 255
                        data(8, suu) = 0
                        data(9, suu) = 0

                        suu = suu + 1

                        data(1, suu) = 0
                        data(2, suu) = 0

                        data(3, suu) = e.X - jj
                        data(4, suu) = e.Y - kk + 200
                        data(5, suu) = 2
                        data(6, suu) = 2
                        data(7, suu) = 255
                        data(8, suu) = 0
                        data(9, suu) = 0

                        suu = suu + 1
                    Else
                        data(1, suu) = e.X - jj + 5 - 13
                        data(2, suu) = e.Y - kk + 10 - 13
                        data(3, suu) = e.X - jj + 5 - 13
                        data(4, suu) = e.Y - kk + 10 - 13
                        data(5, suu) = 1
                        data(6, suu) = 2
                        data(7, suu) = 赤
                        data(8, suu) = 緑
                        data(9, suu) = 青

                        suu = suu + 1

                        data(1, suu) = 0
                        data(2, suu) = 0

                        data(3, suu) = e.X - jj + 11 - 13
                        data(4, suu) = e.Y - kk + 19 - 13
                        data(5, suu) = 2
                        data(6, suu) = 5
                        data(7, suu) = 赤
                        data(8, suu) = 緑
                        data(9, suu) = 青

                        suu = suu + 1

                        data(1, suu) = 0
                        data(2, suu) = 0

                        data(3, suu) = e.X - jj + 24 - 13
                        data(4, suu) = e.Y - kk + 6 - 13
                        data(5, suu) = 2
                        data(6, suu) = 2
                        data(7, suu) = 赤
                        data(8, suu) = 緑
                        data(9, suu) = 青

                    End If

                    開始 = suu - 3

                    If 射撃 = 1 Or チェックリスト = 1 Then
                        描画()
                    Else
                        paint描画()
                    End If
                End If

                If 拡張設定 = 1 Then

                    拡大表示 = 1
                    jj = e.X - Int(e.X)
                    kk = e.Y - Int(e.Y - 5)
                    kx = e.X - jj
                    ky = e.Y - kk
                    指定位置 = Int(kx / 330) * 70 + Int(ky / 20 * 2)
                    If 指定位置 - Int(指定位置 / 2) * 2 = 0 Then
                        指定位置 = 指定位置 + 1
                    End If
                    Me.Refresh()
                    描画()
                    Exit Sub
                End If
            End If
        End If

        ' On the go board, after the move is recorded, the parity of suu sets the pen for the next
        ' stone: M1 colours with the Default cursor when suu is odd, M2 colours with the Cross
        ' cursor when it is even. A left click also sets ren to 1, so every stone starts its own
        ' stroke.
        If 碁盤 = 1 Then
            碁盤記録()

            If e.Button = Windows.Forms.MouseButtons.Right Then
                If suu <> Int(suu / 2) * 2 Then
                    赤 = M1赤
                    緑 = M1緑
                    青 = M1青
                    PictureBox1.Cursor = Cursors.Default
                Else
                    赤 = M2赤
                    緑 = M2緑
                    青 = M2青
                    PictureBox1.Cursor = Cursors.Cross
                End If
            Else
                If suu <> Int(suu / 2) * 2 Then
                    赤 = M1赤
                    緑 = M1緑
                    青 = M1青
                    PictureBox1.Cursor = Cursors.Default
                Else
                    赤 = M2赤
                    緑 = M2緑
                    青 = M2青
                    PictureBox1.Cursor = Cursors.Cross
                End If
                ren = 1
            End If

        End If

        If 入力時色替え = 1 And e.Button = Windows.Forms.MouseButtons.Left Then
            ' Each left click alternates between the M1 and M2 colour sets; any pen that is not
            ' exactly M1 switches to M1.
            If 赤 = M1赤 And 緑 = M1緑 And 青 = M1青 Then
                赤 = M2赤
                緑 = M2緑
                青 = M2青
            Else
                赤 = M1赤
                緑 = M1緑
                青 = M1青
            End If

            ' Column 10 receives Label5's number with a floor of 1, so empty or non-numeric text,
            ' which Val reads as 0, is stored as 1.
            If Val(Label5.Text) < 1 Then
                data(10, suu) = 1
            Else
                data(10, suu) = Val(Label5.Text)
            End If

        End If

        Finally
            ' Runs on every path out of the Try, including each Exit Sub and any exception, so the
            ' Graphics from CreateGraphics is always released.
            g.Dispose()
        End Try

    End Sub


End Class
