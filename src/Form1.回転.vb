' Handles the rotation presets, the solid and brush marking of line records, fit-to-view scaling,
' text placement, the freehand toggle, two record conversions and small stepwise rotations, all by
' editing the shared `data` table in place. Each record is a column of `data`; field 5 holds a
' type code, and a code of 0 ends the list, so every loop walks the shared counter `i` from record
' 1 until it meets that code. Most handlers change `data`, call `Refresh` to clear the surface,
' set `描画タイプ` and then call `描画`, which repaints from the edited table. The rotation routines turn
' points about the centre of `PictureBox1`. Unless `データ追加` is set, they then reset `ren`, call
' `センタリング` and reload `mx`/`my` from the first drawn record.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "回転 動作ボタン"
    ''' <summary>
    ''' Sets `回転角` to 1 and redraws. Unlike the angle presets below, it calls none of the centring
    ''' routines and skips the text-record check.
    ''' </summary>
    Private Sub 回転ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 回転ToolStripMenuItem1.Click
        Refresh()
        回転角 = 1
        描画タイプ = 0
        描画()
    End Sub

    ''' <summary>
    ''' Marks as code 40 each code-1 record whose field 6 equals the next record's field 6. For the
    ''' last record, that comparison reads the terminator's field 6.
    ''' </summary>
    Private Sub ソリッドToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ソリッドToolStripMenuItem.Click
        i = 1
        Do While data(5, i) <> 0
            If data(5, i) = 1 And data(6, i) = data(6, i + 1) Then
                data(5, i) = 40
            End If
            i = i + 1
        Loop
        Refresh()
        描画タイプ = 0
        描画()
    End Sub

    ''' <summary>
    ''' Same scan as the solid marking, but it writes 41. A record already at 40 is no longer code
    ''' 1, so it keeps its 40.
    ''' </summary>
    Private Sub ブラシToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ブラシToolStripMenuItem3.Click
        i = 1
        Do While data(5, i) <> 0
            If data(5, i) = 1 And data(6, i) = data(6, i + 1) Then
                data(5, i) = 41
            End If
            i = i + 1
        Loop
        Refresh()
        描画タイプ = 0
        描画()
    End Sub

    ''' <summary>
    ''' Returns every 40 or 41 record to code 1, undoing both markings. Records with other codes are
    ''' not touched.
    ''' </summary>
    Private Sub 戻すToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 戻すToolStripMenuItem.Click
        i = 1
        Do While data(5, i) <> 0
            If data(5, i) = 40 Or data(5, i) = 41 Then
                data(5, i) = 1
            End If
            i = i + 1
        Loop
        Refresh()
        描画タイプ = 0
        描画()
    End Sub

    ''' <summary>
    ''' Each angle preset follows one pattern: set `回転角`, run the three centring routines, warn if
    ''' any code-50 record exists, then redraw. This one sets 0, so the warning shows only if those
    ''' routines leave `回転角` above zero.
    ''' </summary>
    Private Sub 度ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 度ToolStripMenuItem7.Click
        Refresh()
        回転角 = 0
        センタリング()
        回転センタリング()
        回転センタリング2()
        ' Used as a 0/1 flag. It starts at 0 and becomes 1 once any code-50 record is seen;
        ' nothing is counted.
        Dim 文字数 As Integer
        i = 1
        Do While data(5, i) <> 0
            If data(5, i) = 50 Then
                文字数 = 1
            End If
            i = i + 1
        Loop
        ' `回転角` is read after the centring calls, so it is whatever those calls leave behind.
        If 回転角 > 0 And 文字数 = 1 Then
            ' Style 48 shows the exclamation icon with an OK button. The text warns that drawing
            ' done after text will come out offset.
            MsgBox("文字描画後の描画はずれますのでご注意下さい。", 48, "重要")
        End If

        描画タイプ = 0
        描画()

    End Sub

    Private Sub 度ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 度ToolStripMenuItem.Click
        Refresh()
        回転角 = 45
        センタリング()
        回転センタリング()
        回転センタリング2()
        Dim 文字数 As Integer
        i = 1
        Do While data(5, i) <> 0
            If data(5, i) = 50 Then
                文字数 = 1
            End If
            i = i + 1
        Loop
        If 回転角 > 0 And 文字数 = 1 Then
            MsgBox("文字描画後の描画はずれますのでご注意下さい。", 48, "重要")
        End If

        描画タイプ = 0
        描画()
    End Sub

    Private Sub 度ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 度ToolStripMenuItem1.Click
        Refresh()
        回転角 = 90
        センタリング()
        回転センタリング()
        回転センタリング2()
        Dim 文字数 As Integer
        i = 1
        Do While data(5, i) <> 0
            If data(5, i) = 50 Then
                文字数 = 1
            End If
            i = i + 1
        Loop
        If 回転角 > 0 And 文字数 = 1 Then
            MsgBox("文字描画後の描画はずれますのでご注意下さい。", 48, "重要")
        End If

        描画タイプ = 0
        描画()
    End Sub

    Private Sub 度ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 度ToolStripMenuItem2.Click
        Refresh()
        回転角 = 135
        センタリング()
        回転センタリング()
        回転センタリング2()
        Dim 文字数 As Integer
        i = 1
        Do While data(5, i) <> 0
            If data(5, i) = 50 Then
                文字数 = 1
            End If
            i = i + 1
        Loop
        If 回転角 > 0 And 文字数 = 1 Then
            MsgBox("文字描画後の描画はずれますのでご注意下さい。", 48, "重要")
        End If

        描画タイプ = 0
        描画()
    End Sub

    ''' <summary>
    ''' Here `センタリング` runs before `回転角` is set to 180, whereas the other presets set the angle
    ''' first.
    ''' </summary>
    Private Sub 度ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 度ToolStripMenuItem3.Click
        Refresh()
        センタリング()
        回転角 = 180
        回転センタリング()
        回転センタリング2()
        Dim 文字数 As Integer
        i = 1
        Do While data(5, i) <> 0
            If data(5, i) = 50 Then
                文字数 = 1
            End If
            i = i + 1
        Loop
        If 回転角 > 0 And 文字数 = 1 Then
            MsgBox("文字描画後の描画はずれますのでご注意下さい。", 48, "重要")
        End If

        描画タイプ = 0
        描画()
    End Sub

    Private Sub 度ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 度ToolStripMenuItem4.Click
        Refresh()
        回転角 = 225
        センタリング()
        回転センタリング()
        回転センタリング2()
        Dim 文字数 As Integer
        i = 1
        Do While data(5, i) <> 0
            If data(5, i) = 50 Then
                文字数 = 1
            End If
            i = i + 1
        Loop
        If 回転角 > 0 And 文字数 = 1 Then
            MsgBox("文字描画後の描画はずれますのでご注意下さい。", 48, "重要")
        End If

        描画タイプ = 0
        描画()
    End Sub

    Private Sub 度ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 度ToolStripMenuItem5.Click
        Refresh()
        回転角 = 270
        センタリング()
        回転センタリング()
        回転センタリング2()
        Dim 文字数 As Integer
        i = 1
        Do While data(5, i) <> 0
            If data(5, i) = 50 Then
                文字数 = 1
            End If
            i = i + 1
        Loop
        If 回転角 > 0 And 文字数 = 1 Then
            MsgBox("文字描画後の描画はずれますのでご注意下さい。", 48, "重要")
        End If

        描画タイプ = 0
        描画()
    End Sub

    Private Sub 度ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 度ToolStripMenuItem6.Click
        Refresh()
        回転角 = 315
        センタリング()
        回転センタリング()
        回転センタリング2()
        Dim 文字数 As Integer
        i = 1
        Do While data(5, i) <> 0
            If data(5, i) = 50 Then
                文字数 = 1
            End If
            i = i + 1
        Loop
        If 回転角 > 0 And 文字数 = 1 Then
            MsgBox("文字描画後の描画はずれますのでご注意下さい。", 48, "重要")
        End If

        描画タイプ = 0
        描画()
    End Sub

    ''' <summary>
    ''' Uses the current line thickness `太さ` as the rotation angle, then takes the same steps as the
    ''' fixed presets.
    ''' </summary>
    Private Sub 太さを角度指定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 太さを角度指定ToolStripMenuItem.Click
        Refresh()
        回転角 = 太さ
        センタリング()
        回転センタリング()
        回転センタリング2()
        Dim 文字数 As Integer
        i = 1
        Do While data(5, i) <> 0
            If data(5, i) = 50 Then
                文字数 = 1
            End If
            i = i + 1
        Loop
        If 回転角 > 0 And 文字数 = 1 Then
            MsgBox("文字描画後の描画はずれますのでご注意下さい。", 48, "重要")
        End If

        描画タイプ = 0
        描画()
    End Sub
#End Region

#Region "拡大縮小"
    ''' <summary>
    ''' Scales all coordinates so the drawing's extent fits `PictureBox1`. A first pass finds the
    ''' minimum and maximum coordinates, the smaller of the width and height ratios becomes the
    ''' factor, and a second pass multiplies each non-zero field. Zero means unused and is never
    ''' scaled or counted. It ends with `センタリング`.
    ''' </summary>
    Sub 拡大縮小()
        Dim 画面幅, 画面高さ As Single
        Dim 拡大率 As Single
        Dim x計, y計, xy計 As Single

        画面幅 = PictureBox1.Width
        画面高さ = PictureBox1.Height

        x計 = 0
        y計 = 0
        xy計 = 0
        i = 1
        Do Until data(5, i) = 0

            If data(5, i) <> 100 Then
                ' For codes 60, 61 and 70, fields 3 and 4 are zeroed before measuring. These
                ' records therefore add nothing to the extent through those fields.
                If data(5, i) = 60 Or data(5, i) = 61 Or data(5, i) = 70 Then
                    data(3, i) = 0
                    data(4, i) = 0
                End If
                ' Fields 1 and 2 count only for codes other than 2 and below 60. Code-2 records
                ' reuse field 1 and field 2 for other values, as `TextBox1_KeyPress` shows.
                If data(1, i) <> 0 And data(5, i) <> 2 And data(5, i) < 60 Then
                    ' The minimum starts at the box size, so it can never exceed it. With a width
                    ' of 400 and every x at 500 or more, the minimum stays at 400.
                    If 画面幅 > data(1, i) Then
                        画面幅 = data(1, i)
                    End If
                End If
                If data(2, i) <> 0 And data(5, i) <> 2 And data(5, i) < 60 Then
                    If 画面高さ > data(2, i) Then
                        画面高さ = data(2, i)
                    End If
                End If

                If data(3, i) <> 0 Then
                    If 画面幅 > data(3, i) Then
                        画面幅 = data(3, i)
                    End If
                End If
                If data(4, i) <> 0 Then
                    If 画面高さ > data(4, i) Then
                        画面高さ = data(4, i)
                    End If
                End If

                ' The maximum starts at 0 and only rises, so `x計` ends as the largest x among the
                ' counted fields.
                If data(1, i) > x計 And data(5, i) <> 2 And data(5, i) < 60 Then
                    x計 = data(1, i)
                End If
                If data(3, i) > x計 Then
                    x計 = data(3, i)
                End If

                If data(2, i) > y計 And data(5, i) <> 2 And data(5, i) < 60 Then
                    y計 = data(2, i)
                End If
                If data(4, i) > y計 Then
                    y計 = data(4, i)
                End If

            End If
            i = i + 1
        Loop
        i = 1

        ' Worked example: a 400×300 box with x from 100 to 300 and y from 50 to 150 gives a =
        ' 400/200 = 2 and b = 300/100 = 3, so the factor is 2. A zero extent makes the Single
        ' quotient infinite.
        Dim a As Single = PictureBox1.Width / (x計 - 画面幅)
        Dim b As Single = PictureBox1.Height / (y計 - 画面高さ)

        If a > b Then
            拡大率 = b
        Else
            拡大率 = a
        End If
        ' A non-zero `Label5` enlarges the factor by 5% per unit. For example, "4" gives 1 +
        ' (4/2)/10 = 1.2.
        If Val(Label5.Text) <> 0 Then
            Dim 変換 As Single
            変換 = 1 + ((Val(Label5.Text) / 2) / 10)
            拡大率 *= 変換
        End If
        i = 1
        ' Values are multiplied about the origin (0,0), not about the minimum, so the drawing also
        ' shifts. The following `センタリング` call comes after this.
        Do Until data(5, i) = 0
            If data(5, i) <> 100 Then
                If data(1, i) <> 0 And data(5, i) <> 2 And data(5, i) < 60 Then
                    data(1, i) = data(1, i) * 拡大率
                End If
                If data(2, i) <> 0 And data(5, i) <> 2 And data(5, i) < 60 Then
                    data(2, i) = data(2, i) * 拡大率
                End If

                If data(3, i) <> 0 Then
                    data(3, i) = data(3, i) * 拡大率
                End If
                If data(4, i) <> 0 Then
                    data(4, i) = data(4, i) * 拡大率
                End If
                ' Field 6 is scaled too, so line thickness, and the font size stored on the record
                ' after a text record, grow with the drawing. Field 10 is scaled the same way.
                If data(6, i) <> 0 Then
                    data(6, i) = data(6, i) * 拡大率
                End If
                If data(10, i) <> 0 Then
                    data(10, i) = data(10, i) * 拡大率
                End If
                ' Fields 3 and 4 of codes 60, 61 and 70 are zeroed again after scaling, keeping
                ' them empty.
                If data(5, i) = 60 Or data(5, i) = 61 Or data(5, i) = 70 Then
                    data(3, i) = 0
                    data(4, i) = 0
                End If

            End If
            i = i + 1
        Loop

        センタリング()
    End Sub

    ''' <summary>
    ''' Same fit as `拡大縮小`, with two differences. The extent counts fields 1 and 2 only below code
    ''' 50, so text records do not widen it. The factor is always reduced to 90% instead of
    ''' following `Label5`.
    ''' </summary>
    Sub 拡大縮小2()
        Dim 画面幅, 画面高さ As Single
        Dim 拡大率 As Single
        Dim x計, y計, xy計 As Single

        画面幅 = PictureBox1.Width
        画面高さ = PictureBox1.Height

        x計 = 0
        y計 = 0
        xy計 = 0
        i = 1
        Do Until data(5, i) = 0

            If data(5, i) <> 100 Then
                If data(5, i) = 60 Or data(5, i) = 61 Or data(5, i) = 70 Then
                    data(3, i) = 0
                    data(4, i) = 0
                End If
                ' The extent uses `< 50`, but the scaling pass below still multiplies codes 50 to
                ' 59.
                If data(1, i) <> 0 And data(5, i) <> 2 And data(5, i) < 50 Then
                    If 画面幅 > data(1, i) Then
                        画面幅 = data(1, i)
                    End If
                End If
                If data(2, i) <> 0 And data(5, i) <> 2 And data(5, i) < 50 Then
                    If 画面高さ > data(2, i) Then
                        画面高さ = data(2, i)
                    End If
                End If

                If data(3, i) <> 0 Then
                    If 画面幅 > data(3, i) Then
                        画面幅 = data(3, i)
                    End If
                End If
                If data(4, i) <> 0 Then
                    If 画面高さ > data(4, i) Then
                        画面高さ = data(4, i)
                    End If
                End If

                If data(1, i) > x計 And data(5, i) <> 2 And data(5, i) < 50 Then
                    x計 = data(1, i)
                End If
                If data(3, i) > x計 Then
                    x計 = data(3, i)
                End If

                If data(2, i) > y計 And data(5, i) <> 2 And data(5, i) < 50 Then
                    y計 = data(2, i)
                End If
                If data(4, i) > y計 Then
                    y計 = data(4, i)
                End If

            End If
            i = i + 1
        Loop
        i = 1

        Dim a As Single = PictureBox1.Width / (x計 - 画面幅)
        Dim b As Single = PictureBox1.Height / (y計 - 画面高さ)
        If a > b Then
            拡大率 = b

        Else
            拡大率 = a

        End If
        ' A fixed 0.9 leaves a margin. With the factor-2 example above, the result is 1.8.
        Dim 変換 As Single
        変換 = 0.9
        拡大率 *= 変換

        i = 1
        Do Until data(5, i) = 0
            If data(5, i) <> 100 Then
                If data(1, i) <> 0 And data(5, i) <> 2 And data(5, i) < 60 Then
                    data(1, i) = data(1, i) * 拡大率
                End If
                If data(2, i) <> 0 And data(5, i) <> 2 And data(5, i) < 60 Then
                    data(2, i) = data(2, i) * 拡大率
                End If

                If data(3, i) <> 0 Then
                    data(3, i) = data(3, i) * 拡大率
                End If
                If data(4, i) <> 0 Then
                    data(4, i) = data(4, i) * 拡大率
                End If
                If data(6, i) <> 0 Then
                    data(6, i) = data(6, i) * 拡大率
                End If
                If data(10, i) <> 0 Then
                    data(10, i) = data(10, i) * 拡大率
                End If
                If data(5, i) = 60 Or data(5, i) = 61 Or data(5, i) = 70 Then
                    data(3, i) = 0
                    data(4, i) = 0
                End If

            End If
            i = i + 1
        Loop

        センタリング()
    End Sub
#End Region

#Region "初期条件"
    ''' <summary>
    ''' Clears both the form surface and `PictureBox1` to their back colours. Nothing in `data`
    ''' changes, so the next `描画` brings the drawing back.
    ''' </summary>
    Sub Cls()
        CreateGraphics.Clear(BackColor)
        PictureBox1.CreateGraphics.Clear(PictureBox1.BackColor)
    End Sub

    ''' <summary>
    ''' Enter places the typed text. An empty box reopens text entry. Fewer than two records asks
    ''' for a line first. Otherwise the last two records become a text record (code 50) followed by
    ''' a code-2 record holding its settings.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox1.Font = FontDialog1.Font
            If TextBox1.Text = "" Then
                PictureBox7.Visible = False
                TextBox1.Visible = True
                TextBox1.Focus()
                Label1.Text = "フォント"
                フォントスタイル()
                MsgBox("テキストボックスに文字を入力して再度文字列をクリックして下さい。[PgUp ／ PgDown]でフォントスタイルが変更できます。", 48, "ガイド")
            ElseIf suu < 2 Then
                MsgBox("線を指定して Enter キーを押して下さい。[PgUp ／ PgDown]でフォントスタイルが変更できます。", 48, "ガイド")
            Else
                Dim n As Integer
                ' Finds the first code-0 record up to `data_suu` and sets `suu` to the record
                ' before it, the last one in use. If none is found, `suu` keeps its earlier value.
                For n = 1 To data_suu
                    If data(5, n) = 0 Then
                        suu = n - 1
                        Exit For
                    End If
                Next
                ' Record `suu - 1` takes the text string and thickness. Record `suu` takes the
                ' font name, the `Label5` value in field 1, the angle in field 2 and the font size
                ' in field 6.
                data(5, suu - 1) = 50
                data(5, suu) = 2
                文字(suu - 1) = TextBox1.Text
                フォント(suu) = FontDialog1.Font.Name
                data(6, suu - 1) = 太さ

                ' `Label5.Text` is converted implicitly into field 1. Values above 12 are still
                ' stored, but `Label5` itself is reset to "0".
                data(1, suu) = Label5.Text
                If data(1, suu) > 12 Then
                    Label5.Text = "0"
                End If

                Dim a As Double
                ' Atan2 takes the X difference first, so the angle is measured from the Y axis;
                ' 180 / Math.PI converts radians to degrees.
                a = Math.Atan2((data(1, suu - 1) - data(3, suu)), (data(2, suu - 1) - data(4, suu)))
                ' The angle comes from `Atan2(dx, dy)` between the previous record's fields 1 and
                ' 2 and this record's fields 3 and 4. With dx = 10 and dy = 0, Atan2 gives 90°, so
                ' the result is 180, or 90 when field 1 is 12.
                If data(1, suu) = 12 Then
                    a = 90 - 180 / Math.PI * a + 90
                Else
                    a = 90 - 180 / Math.PI * a + 180
                End If
                ' The raw value lies between 0 and 450, so one subtraction of 360 brings it into 0
                ' to 360.
                If a > 360 Then
                    a -= 360
                End If
                ' `Int(a + 0.5)` rounds half up. For example, 179.5 is stored as 180.
                data(2, suu) = Int(a + 0.5)
                data(6, suu) = FontDialog1.Font.Size
                ren = 1
                PictureBox1.Cursor = Cursors.Cross
                ' `suu` moves past the new pair, so the next point goes into a fresh record.
                suu += 1
                PictureBox7.Visible = True
                TextBox1.Visible = False
                Label1.Text = "Ｋ数="
                paint描画()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles freehand mode. Turning it off after a drag leaves suu on the drag's last full 3/4
    ''' pair: a release click on the canvas left an unpaired 3 and its own record, and both go. The
    ''' blue tint on PictureBox7 marks the mode as on.
    ''' </summary>
    Private Sub 自由曲線ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自由曲線ToolStripMenuItem.Click
        If free = 1 Then
            free = 0
            If suu > 2 AndAlso data(5, suu - 1) = 3 Then
                data(5, suu) = 0
                data(5, suu - 1) = 0
                ' Example: with `suu` at 10 and record 9 at code 3, records 9 and 10 are cleared
                ' and `suu` drops to 8. If record 9 is code 4, only `suu` drops to 9.
                suu -= 2
            ElseIf suu > 2 AndAlso data(5, suu - 1) = 4 Then
                suu -= 1
            End If
            PictureBox7.BackColor = Color.Empty
        Else
            free = 1
            PictureBox7.BackColor = Color.FromArgb(28, Color.Blue)
        End If
        ' `ren` and the cross cursor are reset whichever way the mode flips, before `線情報` runs.
        ren = 1
        PictureBox1.Cursor = Cursors.Cross
        PictureBox7.Refresh()

        線情報()
    End Sub

    ''' <summary>
    ''' Makes record 1 code 1 and every later record up to the terminator code 2. This discards
    ''' earlier codes such as 40, 41 or 50, then redraws with `描画タイプ` 2.
    ''' </summary>
    Private Sub 線に変換ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 線に変換ToolStripMenuItem.Click
        data(5, 1) = 1
        i = 2
        Do While data(5, i) <> 0
            data(5, i) = 2
            i = i + 1
        Loop

        描画タイプ = 2
        Refresh()
        描画()
    End Sub

    ''' <summary>
    ''' Thins each record from record 2 onward by 0.8 times the mean length of its two neighbouring
    ''' segments in fields 3 and 4. Example: segments of 10 and 20 average 15, 12 is subtracted, and
    ''' a thickness of 20 becomes 8.
    ''' </summary>
    Private Sub 太さを変換ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 太さを変換ToolStripMenuItem.Click
        data(5, 1) = 1
        i = 2
        Do While data(5, i) <> 0
            ' `x1`, `y1`, `x2`, `y2` and `a` are form-level fields, so this loop overwrites their
            ' values. For the last record, the next-point read comes from the terminator.
            x1 = Math.Abs(data(3, i - 1) - data(3, i))
            y1 = Math.Abs(data(4, i - 1) - data(4, i))
            x2 = Math.Abs(data(3, i) - data(3, i + 1))
            y2 = Math.Abs(data(4, i) - data(4, i + 1))
            a = ((Math.Sqrt(x1 ^ 2 + y1 ^ 2) + Math.Sqrt(x2 ^ 2 + y2 ^ 2)) / 2)
            a *= 0.8
            data(6, i) = data(6, i) - a
            ' A negative result becomes 0.001. An exact 0 is left as 0.
            If data(6, i) < 0 Then
                data(6, i) = 0.001
            End If
            i = i + 1
        Loop

        描画タイプ = 2
        Refresh()
        描画()
    End Sub
#End Region
    ''' <summary>
    ''' Rotates every record from `開始` to the terminator by a small fixed angle about the centre of
    ''' `PictureBox1`, then copies each code-1 record's end point into its start point.
    ''' </summary>
    Private Sub グラフィクス回転1()
        Dim 変X As Single = PictureBox1.Width / 2
        Dim x As Single
        Dim 変Y As Single = PictureBox1.Height / 2
        Dim y As Single
        Dim 中心X As Single = 変X

        ' `kx`/`ky` take the starting point of `開始`, or of the next record when `開始` is code 60.
        If data(5, 開始) = 60 Then
            kx = data(1, 開始 + 1)
            ky = data(2, 開始 + 1)
        Else
            kx = data(1, 開始)
            ky = data(2, 開始)
        End If


        ' Angles are in radians for `Math.Cos`/`Math.Sin`. `拡張設定` = 1 uses a tenth of the step.
        ' `データ追加` = 1 overrides either choice with half of 0.1816.
        Dim 角度 As Double
        If 拡張設定 = 1 Then
            角度 = 0.1816 / 10
        Else
            角度 = 0.1816


        End If
        If データ追加 = 1 Then
            角度 = 0.0908
        End If
        i = 開始
        Do While data(5, i) <> 0
            ' `x` is captured before field 1 is overwritten, so the field-2 formula below uses the
            ' original x with the original y.
            x = data(1, i) - 変X
            If data(1, i) <> 0 And data(5, i) < 50 Then
                y = data(2, i) - 変Y
                ' The rotated value is left relative to the centre; 変X is not added back.
                data(1, i) = (Math.Cos(角度) * x) - (Math.Sin(角度) * y)
            End If
            If data(2, i) <> 0 And data(5, i) < 50 Then
                y = data(2, i) - 変Y
                data(2, i) = (Math.Sin(角度) * x) + (Math.Cos(角度) * y)
            ElseIf data(5, i - 1) = 50 Then
                data(2, i) = data(2, i) + 太さ
            End If

            x = data(3, i) - 変X
            If data(3, i) <> 0 And data(5, i) < 50 Then
                y = data(4, i) - 変Y
                data(3, i) = (Math.Cos(角度) * x) - (Math.Sin(角度) * y)
            End If
            If data(4, i) <> 0 And data(5, i) < 50 Then
                y = data(4, i) - 変Y

                data(4, i) = (Math.Sin(角度) * x) + (Math.Cos(角度) * y)
            End If
            i = i + 1
        Loop
        ' After the rotation, each code-1 record gets its start point (fields 1 and 2) set to its
        ' rotated end point (fields 3 and 4).
        i = 開始
        Do While data(5, i) <> 0
            If data(5, i) = 1 Then
                data(1, i) = data(3, i)
                data(2, i) = data(4, i)
            End If
            i = i + 1
        Loop

        ' With `データ追加` set, the caller gets the rotated points without the `ren` reset, centring
        ' or `mx`/`my` update.
        If データ追加 > 0 Then Exit Sub
        ren = 1
        センタリング()

        ' `mx`/`my` take the first drawn point, skipping a leading code-60 record.
        If data(5, 1) = 60 Then
            mx = data(1, 2)
            my = data(2, 2)
        Else
            mx = data(1, 1)
            my = data(2, 1)
        End If
    End Sub
    ''' <summary>
    ''' Rotates a fixed span, the Val(Label5.Text) records from 開始, without stopping at the
    ''' terminator; e.g. Label5 "5" with 開始 10 touches records 10 to 14. The angle is always 0.1816
    ''' and センタリング is not called.
    ''' </summary>
    Private Sub グラフィクス回転1_2()
        終了 = Val(Label5.Text) + 開始 - 1
        Dim 変X As Single = PictureBox1.Width / 2
        Dim x As Single
        Dim 変Y As Single = PictureBox1.Height / 2
        Dim y As Single
        Dim 中心X As Single = 変X

        If data(5, 開始) = 60 Then
            kx = data(1, 開始 + 1)
            ky = data(2, 開始 + 1)
        Else
            kx = data(1, 開始)
            ky = data(2, 開始)
        End If


        Dim 角度 As Double
        角度 = 0.1816 '度 * π / 180度.

        If データ追加 = 1 Then
            角度 = 0.1816
        End If
        i = 開始
        ' With `Label5` "0", `終了` is `開始` − 1, so both loops end at once and no record changes.
        Do Until i = 終了 + 1
            x = data(1, i) - 変X
            If data(1, i) <> 0 And data(5, i) < 50 Then
                y = data(2, i) - 変Y
                data(1, i) = (Math.Cos(角度) * x) - (Math.Sin(角度) * y)
            End If
            If data(2, i) <> 0 And data(5, i) < 50 Then
                y = data(2, i) - 変Y
                data(2, i) = (Math.Sin(角度) * x) + (Math.Cos(角度) * y)
            ElseIf data(5, i - 1) = 50 Then
                data(2, i) = data(2, i) + 太さ
            End If

            x = data(3, i) - 変X
            If data(3, i) <> 0 And data(5, i) < 50 Then
                y = data(4, i) - 変Y
                data(3, i) = (Math.Cos(角度) * x) - (Math.Sin(角度) * y)
            End If
            If data(4, i) <> 0 And data(5, i) < 50 Then
                y = data(4, i) - 変Y

                data(4, i) = (Math.Sin(角度) * x) + (Math.Cos(角度) * y)
            End If
            i = i + 1
        Loop
        i = 開始
        Do Until i = 終了 + 1
            If data(5, i) = 1 Then
                data(1, i) = data(3, i)
                data(2, i) = data(4, i)
            End If
            i = i + 1
        Loop

        ' With `データ追加` set, `ren` and `mx`/`my` stay as they were.
        If データ追加 > 0 Then Exit Sub
        ren = 1

        If data(5, 1) = 60 Then
            mx = data(1, 2)
            my = data(2, 2)
        Else
            mx = data(1, 1)
            my = data(2, 1)
        End If
    End Sub
    ''' <summary>
    ''' Mirror of `グラフィクス回転1`: it uses the same step choices but turns the other way, and it
    ''' subtracts `太さ` where that routine adds it.
    ''' </summary>
    Private Sub グラフィクス回転2()
        Dim 変X As Single = PictureBox1.Width / 2
        Dim x As Single
        Dim 変Y As Single = PictureBox1.Height / 2
        Dim y As Single
        If data(5, 開始) = 60 Then
            kx = data(1, 開始 + 1)
            ky = data(2, 開始 + 1)
        Else
            kx = data(1, 開始)
            ky = data(2, 開始)
        End If


        Dim 角度 As Double
        If 拡張設定 = 1 Then
            角度 = 0.1816 / 10
        Else
            角度 = 0.1816

        End If
        If データ追加 = 1 Then
            角度 = 0.0908
        End If
        i = 開始
        Do While data(5, i) <> 0
            x = data(1, i) - 変X
            If data(1, i) <> 0 And data(5, i) < 50 Then
                y = data(2, i) - 変Y
                ' `3.14 * 2 - 角度` is just short of a full turn, so each point moves by about −角度.
                data(1, i) = (Math.Cos(3.14 * 2 - 角度) * x) - (Math.Sin(3.14 * 2 - 角度) * y)
            End If
            If data(2, i) <> 0 And data(5, i) < 50 Then
                y = data(2, i) - 変Y
                data(2, i) = (Math.Sin(3.14 * 2 - 角度) * x) + (Math.Cos(3.14 * 2 - 角度) * y)
            ElseIf data(5, i - 1) = 50 Then
                ' Subtracting `太さ` reverses the addition that `グラフィクス回転1` makes to the field 2 of
                ' the record after a text record.
                data(2, i) = data(2, i) - 太さ
            End If
            x = data(3, i) - 変X
            If data(3, i) <> 0 And data(5, i) < 50 Then
                y = data(4, i) - 変Y
                data(3, i) = (Math.Cos(3.14 * 2 - 角度) * x) - (Math.Sin(3.14 * 2 - 角度) * y)
            End If
            If data(4, i) <> 0 And data(5, i) < 50 Then
                y = data(4, i) - 変Y
                data(4, i) = (Math.Sin(3.14 * 2 - 角度) * x) + (Math.Cos(3.14 * 2 - 角度) * y)

            End If
            i = i + 1
        Loop
        i = 開始
        Do While data(5, i) <> 0
            If data(5, i) = 1 Then
                data(1, i) = data(3, i)
                data(2, i) = data(4, i)
            End If
            i = i + 1
        Loop

        If データ追加 > 0 Then Exit Sub
        ren = 1
        センタリング()
        If data(5, 1) = 60 Then
            mx = data(1, 2)
            my = data(2, 2)
        Else
            mx = data(1, 1)
            my = data(2, 1)
        End If
    End Sub

End Class
