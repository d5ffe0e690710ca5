' Form1's keyboard handling: one KeyDown handler turns key presses into pen, drawing, navigation
' and mode actions, chosen by key, modifier flags, the 作業フォルダ string and the mode fields 拡張設定,
' MIDI拡張設定 and データ追加. Branches are tested in a fixed order, and many end with Exit Sub, so an
' earlier match hides later ones; branches without Exit Sub let one press fall through to further
' matches lower down. Most pen branches change the shared width 太さ or colour 赤/緑/青, copy the width
' into NumericUpDown1, refresh PictureBox7 and call 線情報, and stroke keys then call マウスクリック. The
' record array data, its last index suu and the step count kept as text in Label5 are read here
' and changed by the helpers these branches call. The 3D, MIDI and slideshow folders have their
' own sections, and the final section maps arrow and keypad keys to movement helpers according to
' the angle in 回転角.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Wired to the form's own KeyDown through Handles MyBase.KeyDown, despite the PictureBox1
    ''' name. Order matters throughout: moving a block above or below another changes which keys
    ''' reach it, because of the Exit Sub statements and the fall-through between blocks.
    ''' </summary>
    Private Sub PictureBox1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Ctrl+Backspace is caught before the plain Backspace branches further down, so it only
        ' calls 連続線削除 and never 一つ戻す or MIDI一つ戻す.
        If e.KeyCode = Keys.Back And e.Control = True Then

            連続線削除()
            Exit Sub
        End If

        ' Ctrl+X exits here so that the plain X branch further down, which calls 一つ戻す and does not
        ' test Control, is not also run for the same press.
        If e.KeyCode = Keys.X And e.Control = True And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            連続線削除()
            Exit Sub
        End If


        ' The two folder names are compared as literal strings, each with its own exact spelling,
        ' including the leading backslash or its absence. In these folders every numeric-keypad
        ' key exits inside this block, so the later keypad uses (width presets, data-add rows,
        ' movement) are never reached there.
        If 作業フォルダ = "\３Ｄ図形" Or 作業フォルダ = "手書き風描画" Then

            ' NumPad0 and NumPad5 differ from the other keypad keys in this block: they only set
            ' 開始 and call a rotation followed by ピンポイント移動, without the ZtoX/ZtoY and センタリング calls
            ' around it and without paint描画.
            If e.KeyCode = Keys.NumPad0 Then

                開始 = 1

                グラフィクス回転2()
                ピンポイント移動()

                Exit Sub


            End If


            ' Diagonal keys chain the two single-axis steps of their neighbours: NumPad7 runs the
            ' NumPad8 step (ZtoX with グラフィクス回転1) and then the NumPad4 step (ZtoY with グラフィクス回転2),
            ' with one paint描画 at the end.
            If e.KeyCode = Keys.NumPad7 Then


                ' Each rotation step follows the same pattern: an axis call, サイクル1 reset to 0 and
                ' センタリング both before and after the rotation, with 開始 set to 1 just before
                ' rotating. Keep the pairs together when editing, because the second axis step
                ' starts from the state the first one left.
                Call ZtoX()
                サイクル1 = 0
                Call センタリング()

                開始 = 1
                グラフィクス回転1()

                Call ZtoX()
                サイクル1 = 0
                Call センタリング()

                Call ZtoY()
                サイクル1 = 0
                Call センタリング()

                開始 = 1
                グラフィクス回転2()

                Call ZtoY()
                サイクル1 = 0
                Call センタリング()


                ' One repaint after both axis steps, so the intermediate orientation is never
                ' drawn.
                paint描画()
                Exit Sub

            End If

            ' NumPad8 is the single X-axis step with グラフィクス回転1. NumPad2 below is the same step
            ' with グラフィクス回転2.
            If e.KeyCode = Keys.NumPad8 Then

                Call ZtoX()
                サイクル1 = 0
                Call センタリング()

                開始 = 1
                グラフィクス回転1()

                Call ZtoX()
                サイクル1 = 0
                Call センタリング()

                paint描画()
                Exit Sub

            End If


            ' NumPad9 is the NumPad8 step followed by the NumPad6 step (ZtoY with グラフィクス回転1).
            If e.KeyCode = Keys.NumPad9 Then


                Call ZtoX()
                サイクル1 = 0
                Call センタリング()

                開始 = 1
                グラフィクス回転1()

                Call ZtoX()
                サイクル1 = 0
                Call センタリング()

                Call ZtoY()
                サイクル1 = 0
                Call センタリング()

                開始 = 1
                グラフィクス回転1()

                Call ZtoY()
                サイクル1 = 0
                Call センタリング()


                paint描画()
                Exit Sub

            End If


            ' NumPad4 is the single Y-axis step with グラフィクス回転2. NumPad6 uses グラフィクス回転1.
            If e.KeyCode = Keys.NumPad4 Then


                Call ZtoY()
                サイクル1 = 0
                Call センタリング()

                開始 = 1
                グラフィクス回転2()

                Call ZtoY()
                サイクル1 = 0
                Call センタリング()


                paint描画()
                Exit Sub

            End If


            ' Same short form as NumPad0, but with グラフィクス回転1.
            If e.KeyCode = Keys.NumPad5 Then

                開始 = 1

                グラフィクス回転1()
                ピンポイント移動()



                Exit Sub

            End If


            If e.KeyCode = Keys.NumPad6 Then


                Call ZtoY()
                サイクル1 = 0
                Call センタリング()

                開始 = 1
                グラフィクス回転1()

                Call ZtoY()
                サイクル1 = 0
                Call センタリング()


                paint描画()
                Exit Sub

            End If


            ' NumPad1 runs the NumPad4 step (ZtoY, 回転2) and then the NumPad2 step (ZtoX, 回転2). The
            ' Y step comes first here, unlike NumPad7 and NumPad9.
            If e.KeyCode = Keys.NumPad1 Then


                Call ZtoY()
                サイクル1 = 0
                Call センタリング()

                開始 = 1
                グラフィクス回転2()

                Call ZtoY()
                サイクル1 = 0
                Call センタリング()

                Call ZtoX()
                サイクル1 = 0
                Call センタリング()


                開始 = 1
                グラフィクス回転2()

                Call ZtoX()
                サイクル1 = 0
                Call センタリング()

                paint描画()
                Exit Sub

            End If


            If e.KeyCode = Keys.NumPad2 Then


                Call ZtoX()
                サイクル1 = 0
                Call センタリング()

                開始 = 1
                グラフィクス回転2()

                Call ZtoX()
                サイクル1 = 0
                Call センタリング()

                paint描画()
                Exit Sub

            End If


            ' NumPad3 runs the NumPad6 step (ZtoY, 回転1) and then the NumPad2 step (ZtoX, 回転2).
            If e.KeyCode = Keys.NumPad3 Then


                Call ZtoY()
                サイクル1 = 0
                Call センタリング()

                開始 = 1
                グラフィクス回転1()

                Call ZtoY()
                サイクル1 = 0
                Call センタリング()

                Call ZtoX()
                サイクル1 = 0
                Call センタリング()


                開始 = 1
                グラフィクス回転2()

                Call ZtoX()
                サイクル1 = 0
                Call センタリング()

                paint描画()
                Exit Sub

            End If

        End If

        ' In any folder, when 拡張設定 is 1 the arrow keys repeat the keypad rotations: Left is the
        ' NumPad4 step, Right NumPad6, Down NumPad2 and Up NumPad8. They exit, so in that mode
        ' Ctrl+arrow scrolling, the MIDI octave keys, slideshow navigation and the movement
        ' helpers are never reached.
        If e.KeyCode = Keys.Left And 拡張設定 = 1 Then


            Call ZtoY()
            サイクル1 = 0
            Call センタリング()

            開始 = 1
            グラフィクス回転2()

            Call ZtoY()
            サイクル1 = 0
            Call センタリング()


            paint描画()
            Exit Sub

        End If

        If e.KeyCode = Keys.Right And 拡張設定 = 1 Then

            Call ZtoY()
            サイクル1 = 0
            Call センタリング()

            開始 = 1
            グラフィクス回転1()

            Call ZtoY()
            サイクル1 = 0
            Call センタリング()

            paint描画()
            Exit Sub

        End If

        If e.KeyCode = Keys.Down And 拡張設定 = 1 Then


            Call ZtoX()
            サイクル1 = 0
            Call センタリング()

            開始 = 1
            グラフィクス回転2()

            Call ZtoX()
            サイクル1 = 0
            Call センタリング()


            paint描画()
            Exit Sub

        End If

        If e.KeyCode = Keys.Up And 拡張設定 = 1 Then

            Call ZtoX()
            サイクル1 = 0
            Call センタリング()

            開始 = 1
            グラフィクス回転1()

            Call ZtoX()
            サイクル1 = 0
            Call センタリング()


            paint描画()
            Exit Sub

        End If


        ' Ctrl+0 does not exit, so the D0 branch further down also runs; with 拡張設定 now 0, that
        ' branch only acts when data-add mode is on, by calling 行追加0.
        If e.KeyCode = Keys.D0 And e.Control = True Then

            拡張設定 = 0
            拡張設定ToolStripMenuItem.BackColor = Color.White
            拡張２設定ToolStripMenuItem.BackColor = Color.White

        End If


        ' Ctrl+1 toggles 拡張設定 between 1 and 0. Any other value (2 to 9) also becomes 1. Only the
        ' first menu item is highlighted in mode 1.
        If e.KeyCode = Keys.D1 And e.Control = True Then

            If 拡張設定 = 1 Then
                拡張設定 = 0
                拡張設定ToolStripMenuItem.BackColor = Color.White
                拡張２設定ToolStripMenuItem.BackColor = Color.White
            Else

                拡張設定 = 1
                拡張設定ToolStripMenuItem.BackColor = Color.Gold
                拡張２設定ToolStripMenuItem.BackColor = Color.White

            End If

            Exit Sub
        End If


        ' Ctrl+2 cycles the mode: 1 goes to 3, 3 and 2 go to 0, and every other value (0 or 4 to
        ' 9) goes to 2. Gold on both menu items marks mode 3; gold on the second item alone marks
        ' mode 2.
        If e.KeyCode = Keys.D2 And e.Control = True Then

            If 拡張設定 = 1 Then
                拡張設定 = 3
                拡張設定ToolStripMenuItem.BackColor = Color.Gold
                拡張２設定ToolStripMenuItem.BackColor = Color.Gold
            Else
                If 拡張設定 = 3 Then
                    拡張設定 = 0
                    拡張設定ToolStripMenuItem.BackColor = Color.White
                    拡張２設定ToolStripMenuItem.BackColor = Color.White
                Else
                    If 拡張設定 = 2 Then
                        拡張設定 = 0
                        拡張設定ToolStripMenuItem.BackColor = Color.White
                        拡張２設定ToolStripMenuItem.BackColor = Color.White
                    Else

                        拡張設定 = 2
                        拡張設定ToolStripMenuItem.BackColor = Color.White
                        拡張２設定ToolStripMenuItem.BackColor = Color.Gold
                    End If

                End If

            End If


            Exit Sub
        End If

        ' Ctrl+3 to Ctrl+9 set the mode and highlight both menu items but do not exit, so the
        ' matching digit branch further down runs afterwards with the new mode. For example,
        ' Ctrl+3 outside data-add mode reaches the D3 block with 拡張設定 = 3 and sets the width to
        ' 45.
        If e.KeyCode = Keys.D3 And e.Control = True Then

            拡張設定 = 3
            拡張設定ToolStripMenuItem.BackColor = Color.Gold
            拡張２設定ToolStripMenuItem.BackColor = Color.Gold

        End If

        If e.KeyCode = Keys.D4 And e.Control = True Then

            拡張設定 = 4
            拡張設定ToolStripMenuItem.BackColor = Color.Gold
            拡張２設定ToolStripMenuItem.BackColor = Color.Gold

        End If

        If e.KeyCode = Keys.D5 And e.Control = True Then

            拡張設定 = 5
            拡張設定ToolStripMenuItem.BackColor = Color.Gold
            拡張２設定ToolStripMenuItem.BackColor = Color.Gold

        End If

        If e.KeyCode = Keys.D6 And e.Control = True Then

            拡張設定 = 6
            拡張設定ToolStripMenuItem.BackColor = Color.Gold
            拡張２設定ToolStripMenuItem.BackColor = Color.Gold

        End If

        If e.KeyCode = Keys.D7 And e.Control = True Then

            拡張設定 = 7
            拡張設定ToolStripMenuItem.BackColor = Color.Gold
            拡張２設定ToolStripMenuItem.BackColor = Color.Gold

        End If

        If e.KeyCode = Keys.D8 And e.Control = True Then

            拡張設定 = 8
            拡張設定ToolStripMenuItem.BackColor = Color.Gold
            拡張２設定ToolStripMenuItem.BackColor = Color.Gold

        End If

        If e.KeyCode = Keys.D9 And e.Control = True Then

            拡張設定 = 9
            拡張設定ToolStripMenuItem.BackColor = Color.Gold
            拡張２設定ToolStripMenuItem.BackColor = Color.Gold

        End If

        ' Enter, in any non-zero mode and outside data-add mode, flips ren between 1 (cross
        ' cursor) and 2 (default cursor). Each arm exits at once, so the second test never sees
        ' the value the first just wrote. If ren is neither 1 nor 2, the press falls through.
        If e.KeyCode = Keys.Enter And データ追加 = 0 And 拡張設定 > 0 Then

            If ren = 1 Then
                ren = 2

                PictureBox1.Cursor = Cursors.Default
                Exit Sub
            End If

            If ren = 2 Then
                ren = 1

                PictureBox1.Cursor = Cursors.Cross

                Exit Sub

            End If
        End If


        ' In the slideshow folder, PageUp and PageDown only step the Label5 counter and exit
        ' before the general PageUp/PageDown branch, which would also apply the font wrap and call
        ' フォントスタイル.
        If 作業フォルダ = "\スライドショー" Then


            If e.KeyCode = Keys.Prior Then


                ' Str puts a leading space before non-negative numbers, and Val reads it back, so
                ' the label round-trips as a number. Nothing bounds it here; it can go below zero.
                Label5.Text = Str(Val(Label5.Text) + 1)

                Exit Sub

            End If

            If e.KeyCode = Keys.Next Then

                Label5.Text = Str(Val(Label5.Text) - 1)

                Exit Sub

            End If

        End If


        ' With MIDI拡張設定 above 7, the keypad plus key moves 太さ one rung up the ladder 3, 8, 12, 16,
        ' 24, 32, 48, 64, 96, 192, then back to 3. A width that is not on the ladder is left
        ' unchanged. These branches call 線情報 but do not update NumericUpDown1.
        If e.KeyCode = Keys.Add Then

            If MIDI拡張設定 > 7 Then

                ' The tests run from the largest value down so each value moves at most one rung
                ' per press: 8 becomes 12 at the 8 test, and the 12 test has already been passed.
                ' 192 cannot go straight to 3 because the 3 test comes later, so it parks on 193
                ' and the last line turns 193 into 3.
                If 太さ = 192 Then 太さ = 193
                If 太さ = 96 Then 太さ = 192
                If 太さ = 64 Then 太さ = 96
                If 太さ = 48 Then 太さ = 64
                If 太さ = 32 Then 太さ = 48
                If 太さ = 24 Then 太さ = 32
                If 太さ = 16 Then 太さ = 24
                If 太さ = 12 Then 太さ = 16
                If 太さ = 8 Then 太さ = 12
                If 太さ = 3 Then 太さ = 8
                If 太さ = 193 Then 太さ = 3

                線情報()
                Exit Sub
            End If

        End If

        ' The minus key walks the same ladder downward in ascending test order: 192, 96, 64, 48,
        ' 32, 24, 16, 12, 8, 3, then back to 192.
        If e.KeyCode = Keys.Subtract Then

            If MIDI拡張設定 > 7 Then


                ' 3 is first set to 1, a sentinel that the last test turns into 192. A width of
                ' exactly 1 on entry also jumps to 192. So 1 never survives this branch, and the
                ' wrap from 3 goes to the top rung.
                If 太さ = 3 Then 太さ = 1
                If 太さ = 8 Then 太さ = 3
                If 太さ = 12 Then 太さ = 8
                If 太さ = 16 Then 太さ = 12
                If 太さ = 24 Then 太さ = 16
                If 太さ = 32 Then 太さ = 24
                If 太さ = 48 Then 太さ = 32
                If 太さ = 64 Then 太さ = 48
                If 太さ = 96 Then 太さ = 64
                If 太さ = 192 Then 太さ = 96
                If 太さ = 1 Then 太さ = 192


                線情報()
                Exit Sub
            End If
        End If

        ' N, like the other stroke keys below, first sets 連続線入力 = 1 and leaves data-add mode. It
        ' tests no modifiers, so Shift+N and Ctrl+N behave the same. It has no Exit Sub and falls
        ' through to the rest of the handler.
        If e.KeyCode = Keys.N And MIDI拡張設定 = 0 And TextBox1.Visible = False Then


            連続線入力 = 1


            ' Leaving data-add mode also resets Label5 to 0. The integer is converted to the text
            ' "0", which makes the step gating below apply the change on every press.
            If データ追加 = 1 Then

                データ追加 = 0

                直前のデータを追加ToolStripMenuItem.BackColor = Color.White
                Label5.BackColor = Color.White
                Label5.Text = 0


            End If

            ' When Label5 holds a positive step count n, the width changes only on presses where
            ' suu is an exact multiple of n. With n = 3, suu = 9 gives Int(9/3)*3 = 9 and the
            ' width changes; suu = 7 gives 6 and it does not. A zero or negative count changes it
            ' every time.
            If Val(Label5.Text) > 0 Then
                If suu = Int(suu / Val(Label5.Text)) * Val(Label5.Text) Then 太さ = 太さ + 1
            Else
                太さ = 太さ + 1
            End If

            ' The floor keeps 太さ at 1 or more before it is assigned to NumericUpDown1. Assigning a
            ' value outside that control's Minimum to Maximum range throws, so increments that
            ' have no cap depend on that range.
            If 太さ < 1 Then 太さ = 1

            ' Order of the update tail: show the width, refresh the preview, then 線情報, then
            ' マウスクリック, so the click sees the new width.
            NumericUpDown1.Value = 太さ
            PictureBox7.Refresh()
            線情報()
            マウスクリック()


        End If

        ' Shift+H narrows the pen, floored at 1. When 拡張設定 is non-zero it also lightens the colour
        ' by 5 per channel, because Shift is held on this path. Ctrl+Shift+H matches both this
        ' branch and the Ctrl+H one below, since neither excludes the other's modifier.
        If e.KeyCode = Keys.H And e.Shift = True And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            連続線入力 = 1


            If データ追加 = 1 Then

                データ追加 = 0

                直前のデータを追加ToolStripMenuItem.BackColor = Color.White
                Label5.BackColor = Color.White
                Label5.Text = 0


            End If

            If 拡張設定 <> 0 Then
                If e.Shift = False Then


                    If 赤 < 251 Then 赤 = 赤 + 2
                    If 緑 < 251 Then 緑 = 緑 + 2
                    If 青 < 251 Then 青 = 青 + 2

                Else

                    ' A channel is raised only while it is below 251, so the highest reachable
                    ' value is 250 + 5 = 255 (or 250 + 2 = 252 with the +2 step). Values therefore
                    ' stay valid for Color.FromArgb in the F11 branch.
                    If 赤 < 251 Then 赤 = 赤 + 5
                    If 緑 < 251 Then 緑 = 緑 + 5
                    If 青 < 251 Then 青 = 青 + 5

                End If
            End If

            If Val(Label5.Text) > 0 Then
                If suu = Int(suu / Val(Label5.Text)) * Val(Label5.Text) Then 太さ = 太さ - 1
            Else
                太さ = 太さ - 1
            End If

            If 太さ < 1 Then 太さ = 1

            NumericUpDown1.Value = 太さ
            PictureBox7.Refresh()
            線情報()
            マウスクリック()


        End If

        ' Ctrl+H is the widening counterpart of Shift+H: the same data-add reset and colour
        ' lightening, then 太さ + 1 under the same step gating.
        If e.KeyCode = Keys.H And e.Control = True And MIDI拡張設定 = 0 And TextBox1.Visible = False Then
            連続線入力 = 1


            If データ追加 = 1 Then

                データ追加 = 0

                直前のデータを追加ToolStripMenuItem.BackColor = Color.White
                Label5.BackColor = Color.White
                Label5.Text = 0


            End If

            If 拡張設定 <> 0 Then
                If e.Shift = False Then


                    If 赤 < 251 Then 赤 = 赤 + 2
                    If 緑 < 251 Then 緑 = 緑 + 2
                    If 青 < 251 Then 青 = 青 + 2

                Else

                    If 赤 < 251 Then 赤 = 赤 + 5
                    If 緑 < 251 Then 緑 = 緑 + 5
                    If 青 < 251 Then 青 = 青 + 5

                End If
            End If

            If Val(Label5.Text) > 0 Then
                If suu = Int(suu / Val(Label5.Text)) * Val(Label5.Text) Then 太さ = 太さ + 1
            Else
                太さ = 太さ + 1
            End If
            If 太さ < 1 Then 太さ = 1

            NumericUpDown1.Value = 太さ
            PictureBox7.Refresh()
            線情報()
            マウスクリック()


        End If

        ' Plain H (no Shift, no Ctrl) leaves the width alone. It only lightens the colour when a
        ' mode is set, then calls マウスクリック, without 線情報 or a NumericUpDown1 update.
        If e.KeyCode = Keys.H And e.Shift = False And e.Control = False And MIDI拡張設定 = 0 And TextBox1.Visible = False Then
            連続線入力 = 1


            If データ追加 = 1 Then

                データ追加 = 0

                直前のデータを追加ToolStripMenuItem.BackColor = Color.White
                Label5.BackColor = Color.White
                Label5.Text = 0


            End If

            If 拡張設定 <> 0 Then
                If e.Shift = False Then


                    If 赤 < 251 Then 赤 = 赤 + 2
                    If 緑 < 251 Then 緑 = 緑 + 2
                    If 青 < 251 Then 青 = 青 + 2

                Else

                    If 赤 < 251 Then 赤 = 赤 + 5
                    If 緑 < 251 Then 緑 = 緑 + 5
                    If 青 < 251 Then 青 = 青 + 5

                End If
            End If
            マウスクリック()

        End If


        ' M narrows like Shift+H, but uses +2 lightening unless Shift is held, and handles the
        ' floor differently below.
        If e.KeyCode = Keys.M And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            連続線入力 = 1


            If データ追加 = 1 Then

                データ追加 = 0

                直前のデータを追加ToolStripMenuItem.BackColor = Color.White
                Label5.BackColor = Color.White
                Label5.Text = 0
            End If

            If 拡張設定 <> 0 Then
                If e.Shift = False Then


                    If 赤 < 251 Then 赤 = 赤 + 2
                    If 緑 < 251 Then 緑 = 緑 + 2
                    If 青 < 251 Then 青 = 青 + 2

                Else

                    If 赤 < 251 Then 赤 = 赤 + 5
                    If 緑 < 251 Then 緑 = 緑 + 5
                    If 青 < 251 Then 青 = 青 + 5

                End If
            End If

            If Val(Label5.Text) > 0 Then
                If suu = Int(suu / Val(Label5.Text)) * Val(Label5.Text) Then 太さ = 太さ - 1
            Else
                太さ = 太さ - 1
            End If


            ' If the width would drop below 1, M restores it to 1 and exits before the display
            ' update and マウスクリック, so a press at width 1 records nothing. Any colour change made
            ' above has already happened.
            If 太さ < 1 Then
                太さ = 1
                Exit Sub
            End If


            NumericUpDown1.Value = 太さ
            PictureBox7.Refresh()
            線情報()
            マウスクリック()

        End If


        ' F in mode 4 makes the width oscillate between the stored bounds 太Q and 太P, with 切替 as
        ' the phase: 0 shrinks and 1 grows. The colour swaps at the bottom turn.
        If e.KeyCode = Keys.F And 拡張設定 = 4 And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            連続線入力 = 1

            If データ追加 = 1 Then

                データ追加 = 0

                直前のデータを追加ToolStripMenuItem.BackColor = Color.White
                Label5.BackColor = Color.White
                Label5.Text = 0


            End If
            ' 切替 is shared with J, V, G, K and D, so switching keys mid-stroke carries the phase
            ' over. Any non-zero value, including the 2 that D sets, counts as the growing phase
            ' here.
            If 切替 = 0 Then

                If Val(Label5.Text) > 0 Then
                    If suu = Int(suu / Val(Label5.Text)) * Val(Label5.Text) Then 太さ = 太さ - 1
                Else
                    太さ = 太さ - 1
                End If

                ' Example with 太Q = 2, 太P = 5, starting from width 4 in phase 0 and no gating:
                ' presses give 3, then 2 (phase flips to 1 and the colour swaps), then 3, 4, 5
                ' (phase back to 0), then 4 again.
                If 太さ <= 太Q Then
                    切替 = 1

                    ' Swap between the two stored colours: if the pen currently matches M1 it
                    ' becomes M2; any other colour becomes M1.
                    If 赤 = M1赤 And 緑 = M1緑 And 青 = M1青 Then
                        赤 = M2赤
                        緑 = M2緑
                        青 = M2青
                    Else

                        赤 = M1赤
                        緑 = M1緑
                        青 = M1青

                    End If


                End If

                ' Clamp after the flip test, so a width that overshoots below 太Q is pulled back to
                ' 太Q itself.
                If 太さ < 太Q Then 太さ = 太Q

                NumericUpDown1.Value = 太さ
                PictureBox7.Refresh()
                線情報()
                マウスクリック()

            Else


                If Val(Label5.Text) > 0 Then
                    If suu = Int(suu / Val(Label5.Text)) * Val(Label5.Text) Then 太さ = 太さ + 1
                Else
                    太さ = 太さ + 1
                End If

                ' At 太P the phase returns to 0 but the width is not clamped, so a width already
                ' above 太P stays there until the next press starts shrinking.
                If 太さ >= 太P Then

                    切替 = 0

                End If

                NumericUpDown1.Value = 太さ
                PictureBox7.Refresh()
                線情報()
                マウスクリック()


            End If
            Exit Sub

        End If

        ' Mode 5 is the same oscillation as mode 4, except that the colour swap happens at the top
        ' turn (太P) instead of the bottom.
        If e.KeyCode = Keys.F And 拡張設定 = 5 And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            連続線入力 = 1

            If データ追加 = 1 Then

                データ追加 = 0

                直前のデータを追加ToolStripMenuItem.BackColor = Color.White
                Label5.BackColor = Color.White
                Label5.Text = 0


            End If
            If 切替 = 0 Then

                If Val(Label5.Text) > 0 Then
                    If suu = Int(suu / Val(Label5.Text)) * Val(Label5.Text) Then 太さ = 太さ - 1
                Else
                    太さ = 太さ - 1
                End If

                If 太さ <= 太Q Then
                    切替 = 1

                End If

                If 太さ < 太Q Then 太さ = 太Q

                NumericUpDown1.Value = 太さ
                PictureBox7.Refresh()
                線情報()
                マウスクリック()

            Else
                If Val(Label5.Text) > 0 Then
                    If suu = Int(suu / Val(Label5.Text)) * Val(Label5.Text) Then 太さ = 太さ + 1
                Else
                    太さ = 太さ + 1
                End If

                If 太さ >= 太P Then

                    切替 = 0

                    If 赤 = M1赤 And 緑 = M1緑 And 青 = M1青 Then
                        赤 = M2赤
                        緑 = M2緑
                        青 = M2青
                    Else

                        赤 = M1赤
                        緑 = M1緑
                        青 = M1青

                    End If

                End If


                NumericUpDown1.Value = 太さ
                PictureBox7.Refresh()
                線情報()
                マウスクリック()


            End If
            Exit Sub

        End If

        ' In mode 0, F only oscillates the width. The colour is reset to M1 whenever the bottom
        ' turn at 太Q is reached. In modes other than 0, 4 and 5, none of the three F branches
        ' match and the press falls through to the record-type check near the end.
        If e.KeyCode = Keys.F And 拡張設定 = 0 And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            連続線入力 = 1

            If データ追加 = 1 Then

                データ追加 = 0

                直前のデータを追加ToolStripMenuItem.BackColor = Color.White
                Label5.BackColor = Color.White
                Label5.Text = 0


            End If

            If 切替 = 0 Then


                If 拡張設定 <> 0 Then
                    If e.Shift = False Then


                        If 赤 < 251 Then 赤 = 赤 + 2
                        If 緑 < 251 Then 緑 = 緑 + 2
                        If 青 < 251 Then 青 = 青 + 2

                    Else

                        If 赤 < 251 Then 赤 = 赤 + 5
                        If 緑 < 251 Then 緑 = 緑 + 5
                        If 青 < 251 Then 青 = 青 + 5

                    End If
                End If
                If Val(Label5.Text) > 0 Then
                    If suu = Int(suu / Val(Label5.Text)) * Val(Label5.Text) Then 太さ = 太さ - 1
                Else
                    太さ = 太さ - 1
                End If

                ' Reaching or passing 太Q flips to the growing phase. The M1 reset is skipped only
                ' in mode 3.
                If 太さ <= 太Q Then
                    切替 = 1
                    If 拡張設定 <> 3 Then

                        赤 = M1赤
                        緑 = M1緑
                        青 = M1青
                    End If

                End If

                If 太さ < 太Q Then 太さ = 太Q

                NumericUpDown1.Value = 太さ
                PictureBox7.Refresh()
                線情報()
                マウスクリック()

            Else
                If 拡張設定 = 3 Then

                    If e.Shift = False Then


                        If 赤 > 5 Then 赤 = 赤 - 2
                        If 緑 > 5 Then 緑 = 緑 - 2
                        If 青 > 5 Then 青 = 青 - 2

                    Else

                        If 赤 > 5 Then 赤 = 赤 - 5
                        If 緑 > 5 Then 緑 = 緑 - 5
                        If 青 > 5 Then 青 = 青 - 5

                    End If
                End If
                If Val(Label5.Text) > 0 Then
                    If suu = Int(suu / Val(Label5.Text)) * Val(Label5.Text) Then 太さ = 太さ + 1
                Else
                    太さ = 太さ + 1
                End If

                If 太さ >= 太P Then

                    切替 = 0

                    If 拡張設定 <> 3 Then


                    End If

                End If

                NumericUpDown1.Value = 太さ
                PictureBox7.Refresh()
                線情報()
                マウスクリック()


            End If
            Exit Sub

        End If

        ' J uses the opposite phase convention from F: 切替 = 0 grows and flips to 1 at 太P; phase 1
        ' shrinks, flips back to 0 at 太Q and resets the colour to M1 unless the mode is 3. The
        ' width is clamped at 太Q.
        If e.KeyCode = Keys.J And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            連続線入力 = 1

            If データ追加 = 1 Then

                データ追加 = 0

                直前のデータを追加ToolStripMenuItem.BackColor = Color.White
                Label5.BackColor = Color.White
                Label5.Text = 0


            End If
            ' In mode 3 the growing phase darkens the colour and the shrinking phase lightens it,
            ' so the colour tracks the width in opposite directions.
            If 切替 = 0 Then

                If 拡張設定 = 3 Then

                    If e.Shift = False Then


                        ' A channel is lowered only while above 5, so it never goes below 1 with
                        ' the -5 step or 4 with the -2 step, and never below 0.
                        If 赤 > 5 Then 赤 = 赤 - 2
                        If 緑 > 5 Then 緑 = 緑 - 2
                        If 青 > 5 Then 青 = 青 - 2

                    Else

                        If 赤 > 5 Then 赤 = 赤 - 5
                        If 緑 > 5 Then 緑 = 緑 - 5
                        If 青 > 5 Then 青 = 青 - 5

                    End If
                End If

                If Val(Label5.Text) > 0 Then
                    If suu = Int(suu / Val(Label5.Text)) * Val(Label5.Text) Then 太さ = 太さ + 1
                Else
                    太さ = 太さ + 1
                End If

                If 太さ >= 太P Then

                    切替 = 1

                End If

                NumericUpDown1.Value = 太さ
                PictureBox7.Refresh()
                線情報()
                マウスクリック()

            Else


                If 拡張設定 <> 0 Then
                    If e.Shift = False Then


                        If 赤 < 251 Then 赤 = 赤 + 2
                        If 緑 < 251 Then 緑 = 緑 + 2
                        If 青 < 251 Then 青 = 青 + 2

                    Else

                        If 赤 < 251 Then 赤 = 赤 + 5
                        If 緑 < 251 Then 緑 = 緑 + 5
                        If 青 < 251 Then 青 = 青 + 5

                    End If
                End If
                If Val(Label5.Text) > 0 Then
                    If suu = Int(suu / Val(Label5.Text)) * Val(Label5.Text) Then 太さ = 太さ - 1
                Else
                    太さ = 太さ - 1
                End If
                If 太さ <= 太Q Then

                    切替 = 0

                    If 拡張設定 <> 3 Then
                        赤 = M1赤
                        緑 = M1緑
                        青 = M1青

                    End If
                End If

                If 太さ < 太Q Then 太さ = 太Q

                NumericUpDown1.Value = 太さ
                PictureBox7.Refresh()
                線情報()
                マウスクリック()


            End If
            Exit Sub

        End If

        ' V behaves exactly like J: same phase convention, colour steps and bounds.
        If e.KeyCode = Keys.V And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            連続線入力 = 1

            If データ追加 = 1 Then

                データ追加 = 0

                直前のデータを追加ToolStripMenuItem.BackColor = Color.White
                Label5.BackColor = Color.White
                Label5.Text = 0


            End If
            If 切替 = 0 Then

                If 拡張設定 = 3 Then

                    If e.Shift = False Then


                        If 赤 > 5 Then 赤 = 赤 - 2
                        If 緑 > 5 Then 緑 = 緑 - 2
                        If 青 > 5 Then 青 = 青 - 2

                    Else

                        If 赤 > 5 Then 赤 = 赤 - 5
                        If 緑 > 5 Then 緑 = 緑 - 5
                        If 青 > 5 Then 青 = 青 - 5

                    End If
                End If

                If Val(Label5.Text) > 0 Then
                    If suu = Int(suu / Val(Label5.Text)) * Val(Label5.Text) Then 太さ = 太さ + 1
                Else
                    太さ = 太さ + 1
                End If

                If 太さ >= 太P Then

                    切替 = 1

                End If

                NumericUpDown1.Value = 太さ
                PictureBox7.Refresh()
                線情報()
                マウスクリック()

            Else


                If 拡張設定 <> 0 Then
                    If e.Shift = False Then


                        If 赤 < 251 Then 赤 = 赤 + 2
                        If 緑 < 251 Then 緑 = 緑 + 2
                        If 青 < 251 Then 青 = 青 + 2

                    Else

                        If 赤 < 251 Then 赤 = 赤 + 5
                        If 緑 < 251 Then 緑 = 緑 + 5
                        If 青 < 251 Then 青 = 青 + 5

                    End If
                End If

                If Val(Label5.Text) > 0 Then
                    If suu = Int(suu / Val(Label5.Text)) * Val(Label5.Text) Then 太さ = 太さ - 1
                Else
                    太さ = 太さ - 1
                End If


                If 太さ <= 太Q Then

                    切替 = 0

                    If 拡張設定 <> 3 Then

                        赤 = M1赤
                        緑 = M1緑
                        青 = M1青

                    End If
                End If

                If 太さ < 太Q Then 太さ = 太Q

                NumericUpDown1.Value = 太さ
                PictureBox7.Refresh()
                線情報()
                マウスクリック()


            End If
            Exit Sub

        End If


        ' G grows in phase 0 and flips to phase 1 only once the width passes 太P (strictly
        ' greater), so it overshoots by one. For example, with 太P = 5, the presses go 5, then 6,
        ' where it flips.
        If e.KeyCode = Keys.G And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            連続線入力 = 1


            If データ追加 = 1 Then
                データ追加 = 0
                直前のデータを追加ToolStripMenuItem.BackColor = Color.White
                Label5.BackColor = Color.White
                Label5.Text = 0
            End If


            If 切替 = 0 Then

                If Val(Label5.Text) > 0 Then
                    If suu = Int(suu / Val(Label5.Text)) * Val(Label5.Text) Then 太さ = 太さ + 1
                Else
                    太さ = 太さ + 1
                End If

                If 太さ > 太P Then
                    切替 = 1
                End If

                NumericUpDown1.Value = 太さ
                PictureBox7.Refresh()
                線情報()
                マウスクリック()


            Else

                If 拡張設定 <> 0 Then
                    If e.Shift = False Then


                        If 赤 < 251 Then 赤 = 赤 + 2
                        If 緑 < 251 Then 緑 = 緑 + 2
                        If 青 < 251 Then 青 = 青 + 2

                    Else

                        If 赤 < 251 Then 赤 = 赤 + 5
                        If 緑 < 251 Then 緑 = 緑 + 5
                        If 青 < 251 Then 青 = 青 + 5

                    End If
                End If

                ' Phase 1 shrinks and lightens, but nothing in G sets 切替 back to 0. Once there, G
                ' keeps the width pinned at 太Q (with 太Q = 3, 3 becomes 2 and then 3 again) until
                ' another key resets the phase.
                If Val(Label5.Text) > 0 Then
                    If suu = Int(suu / Val(Label5.Text)) * Val(Label5.Text) Then 太さ = 太さ - 1
                Else
                    太さ = 太さ - 1
                End If
                If 太さ < 太Q Then 太さ = 太さ + 1
                If 太さ < 太Q Then 太さ = 太Q

                NumericUpDown1.Value = 太さ
                PictureBox7.Refresh()
                線情報()
                マウスクリック()


            End If
            Exit Sub

        End If


        ' K ramps the width up to 太P and then holds it: phase 1 never changes the width. It only
        ' returns to phase 0 when the width is at or below 太Q, and it clamps anything below 太Q.
        If e.KeyCode = Keys.K And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            連続線入力 = 1

            If データ追加 = 1 Then
                データ追加 = 0
                直前のデータを追加ToolStripMenuItem.BackColor = Color.White
                Label5.BackColor = Color.White
                Label5.Text = 0
            End If


            If 切替 = 0 Then

                If Val(Label5.Text) > 0 Then
                    If suu = Int(suu / Val(Label5.Text)) * Val(Label5.Text) Then 太さ = 太さ + 1
                Else
                    太さ = 太さ + 1
                End If

                If 太さ >= 太P Then
                    切替 = 1
                End If

                NumericUpDown1.Value = 太さ
                PictureBox7.Refresh()
                線情報()
                マウスクリック()


            Else


                If 太さ <= 太Q Then
                    切替 = 0
                End If

                If 太さ < 太Q Then 太さ = 太Q

                NumericUpDown1.Value = 太さ
                PictureBox7.Refresh()
                線情報()
                マウスクリック()


            End If
            Exit Sub

        End If


        ' Plain X steps back one record and falls through. Ctrl+X was handled at the top.
        If e.KeyCode = Keys.X And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            一つ戻す()

        End If


        ' D sets the width from the distance between the last record and the mouse. Without Shift,
        ' a short distance widens the pen and a long one narrows it; with Shift, the comparison is
        ' reversed.
        If e.KeyCode = Keys.D And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            連続線入力 = 1


            If データ追加 = 1 Then

                データ追加 = 0

                直前のデータを追加ToolStripMenuItem.BackColor = Color.White
                Label5.BackColor = Color.White
                Label5.Text = 0


            End If

            ' Keeps suu at 1 or more so the data(…, suu) reads below stay in range on an empty
            ' drawing.
            If suu < 1 Then suu = 1

            ' 切替 = 2 marks a width already above 太P. The growing arm below then holds the width
            ' instead of raising it, and clears the mark once the width is under 太P.
            If 太さ > 太P Then 切替 = 2

            ' The distance is measured only when there is an earlier record and the last one is
            ' not of type 1. Otherwise 移動距離 keeps the value left by the previous press. Example:
            ' last point (100,100), mouse (106,108): Int(Sqrt(36 + 64)) = 10.
            If suu > 1 And data(5, suu) <> 1 Then
                移動距離 = Int(Math.Sqrt((data(3, suu) - mou_x) ^ 2 + (data(4, suu) - mou_y) ^ 2))
            End If

            If e.Shift = False Then

                ' The threshold is the Label5 step count plus 5. With Label5 = 10, a distance of
                ' 10 is under 15 and widens the pen.
                If 移動距離 < Val(Label5.Text) + 5 Then


                    ' While the hold mark is set, this press only tests whether to clear it; the
                    ' width stays the same for that press.
                    If 切替 <> 2 Then

                        太さ = 太さ + 1

                        If 太さ > 1 Then
                            赤 = M1赤
                            緑 = M1緑
                            青 = M1青
                        End If


                        If 太さ > 太P Then 太さ = 太P

                    Else

                        ' Clears the hold once the width is below 太P, so the next short move
                        ' widens again.
                        If 太さ < 太P Then 切替 = 0

                    End If

                Else

                    太さ = 太さ - 1
                    If 太さ < 太Q Then 太さ = 太Q
                    ' Narrowing to exactly 1 switches to the M2 colour; widening past 1 switches
                    ' back to M1.
                    If 太さ = 1 Then
                        赤 = M2赤
                        緑 = M2緑
                        青 = M2青
                    End If


                End If

            Else

                ' With Shift, a distance greater than Label5 widens, capped at 太P, and anything
                ' else narrows, floored at a fixed 3 instead of 太Q.
                If 移動距離 > Val(Label5.Text) Then


                    太さ = 太さ + 1

                    If 太さ > 太P Then 太さ = 太P

                Else

                    太さ = 太さ - 1
                    If 太さ < 3 Then 太さ = 3

                End If

            End If

            ' When a mode is set, the colour follows the same distance test: close moves darken by
            ' 5 and far moves lighten by 5. The Shift arm uses the plain Label5 threshold, not
            ' Label5 + 5.
            If 拡張設定 <> 0 Then
                If e.Shift = False Then


                    If 移動距離 < Val(Label5.Text) Then
                        If 赤 > 5 Then 赤 = 赤 - 5
                        If 緑 > 5 Then 緑 = 緑 - 5
                        If 青 > 5 Then 青 = 青 - 5
                    Else
                        If 赤 < 251 Then 赤 = 赤 + 5
                        If 緑 < 251 Then 緑 = 緑 + 5
                        If 青 < 251 Then 青 = 青 + 5

                    End If

                Else

                    If 移動距離 > Val(Label5.Text) Then

                        If 赤 < 251 Then 赤 = 赤 + 5
                        If 緑 < 251 Then 緑 = 緑 + 5
                        If 青 < 251 Then 青 = 青 + 5

                    Else
                        If 赤 > 5 Then 赤 = 赤 - 5
                        If 緑 > 5 Then 緑 = 緑 - 5
                        If 青 > 5 Then 青 = 青 - 5

                    End If


                End If
            End If

            NumericUpDown1.Value = 太さ
            PictureBox7.Refresh()
            線情報()

            マウスクリック()


        End If


        ' L narrows with the usual lightening and gating. It exits at the end, so no later branch
        ' sees the L press.
        If e.KeyCode = Keys.L And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            連続線入力 = 1


            If データ追加 = 1 Then

                データ追加 = 0

                直前のデータを追加ToolStripMenuItem.BackColor = Color.White
                Label5.BackColor = Color.White
                Label5.Text = 0


            End If

            If 拡張設定 <> 0 Then
                If e.Shift = False Then


                    If 赤 < 251 Then 赤 = 赤 + 2
                    If 緑 < 251 Then 緑 = 緑 + 2
                    If 青 < 251 Then 青 = 青 + 2

                Else

                    If 赤 < 251 Then 赤 = 赤 + 5
                    If 緑 < 251 Then 緑 = 緑 + 5
                    If 青 < 251 Then 青 = 青 + 5

                End If
            End If

            If Val(Label5.Text) > 0 Then
                If suu = Int(suu / Val(Label5.Text)) * Val(Label5.Text) Then 太さ = 太さ - 1
            Else
                太さ = 太さ - 1
            End If

            ' In mode 2, reaching 太Q adds the step back, so the width holds at 太Q. With 太Q = 3, 3
            ' goes to 2 and then back to 3, and the press still records.
            If 太さ <= 太Q Then

                If 拡張設定 = 2 Then
                    太さ = 太さ + 1

                End If


            End If

            ' In other modes, falling below 太Q exits before the display update and マウスクリック. The
            ' lowered value stays in 太さ while NumericUpDown1 keeps showing the previous one.
            If 太さ < 太Q Then

                Exit Sub

            End If


            NumericUpDown1.Value = 太さ
            PictureBox7.Refresh()
            線情報()
            マウスクリック()

            Exit Sub

        End If


        ' C ends continuous line input: ren goes to 1 with the cross cursor, then the drawing is
        ' repainted.
        If e.KeyCode = Keys.C And MIDI拡張設定 = 0 And TextBox1.Visible = False Then


            連続線入力 = 0


            ren = 1
            PictureBox1.Cursor = Cursors.Cross
            paint描画()

            ' The background is redrawn only when record slot 10000 has a non-zero type, so data
            ' must be sized to hold index 10000.
            If data(5, 10000) <> 0 Then

                背景描画()

            End If

            Exit Sub


        End If


        ' Shift+letter stores the current width in that letter's slot, and the plain letter
        ' recalls it. The Shift branch must come first because the recall branch does not test
        ' Shift. 太Q and 太P double as the lower and upper bounds used by the F, J, V, G, K, D and L
        ' keys, so Shift+Q and Shift+P set that range.
        If e.KeyCode = Keys.Q And e.Shift = True And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            太Q = 太さ

            Exit Sub

        End If


        ' Recall updates the display and 線情報 but calls no マウスクリック, so choosing a preset records
        ' nothing.
        If e.KeyCode = Keys.Q And MIDI拡張設定 = 0 And TextBox1.Visible = False Then


            太さ = 太Q
            NumericUpDown1.Value = 太さ
            PictureBox7.Refresh()
            線情報()


            Exit Sub

        End If

        If e.KeyCode = Keys.W And e.Shift = True And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            太W = 太さ

            Exit Sub

        End If


        If e.KeyCode = Keys.W And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            太さ = 太W
            NumericUpDown1.Value = 太さ
            PictureBox7.Refresh()
            線情報()


            Exit Sub

        End If

        If e.KeyCode = Keys.E And e.Shift = True And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            太E = 太さ

            Exit Sub

        End If


        If e.KeyCode = Keys.E And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            太さ = 太E
            NumericUpDown1.Value = 太さ
            PictureBox7.Refresh()
            線情報()

            Exit Sub

        End If


        If e.KeyCode = Keys.R And e.Shift = True And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            太R = 太さ

            Exit Sub

        End If


        If e.KeyCode = Keys.R And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            太さ = 太R
            NumericUpDown1.Value = 太さ
            PictureBox7.Refresh()
            線情報()

            Exit Sub

        End If

        If e.KeyCode = Keys.T And e.Shift = True And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            太T = 太さ

            Exit Sub

        End If


        If e.KeyCode = Keys.T And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            太さ = 太T
            NumericUpDown1.Value = 太さ
            PictureBox7.Refresh()
            線情報()

            Exit Sub

        End If

        If e.KeyCode = Keys.Y And e.Shift = True And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            太Y = 太さ

            Exit Sub

        End If


        If e.KeyCode = Keys.Y And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            太さ = 太Y
            NumericUpDown1.Value = 太さ
            PictureBox7.Refresh()
            線情報()



            Exit Sub

        End If

        If e.KeyCode = Keys.U And e.Shift = True And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            太U = 太さ

            Exit Sub

        End If


        If e.KeyCode = Keys.U And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            太さ = 太U
            NumericUpDown1.Value = 太さ
            PictureBox7.Refresh()
            線情報()


            Exit Sub

        End If

        If e.KeyCode = Keys.I And e.Shift = True And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            太I = 太さ

            Exit Sub

        End If


        If e.KeyCode = Keys.I And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            太さ = 太I
            NumericUpDown1.Value = 太さ
            PictureBox7.Refresh()
            線情報()

            Exit Sub

        End If

        If e.KeyCode = Keys.O And e.Shift = True And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            太O = 太さ

            Exit Sub

        End If


        If e.KeyCode = Keys.O And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            太さ = 太O
            NumericUpDown1.Value = 太さ
            PictureBox7.Refresh()
            線情報()

            Exit Sub

        End If

        ' Shift+E above, and the E recall, both exit, so the later E branch (ren toggle and
        ' polygon close) is reached only when MIDI拡張設定 is non-zero.
        If e.KeyCode = Keys.P And e.Shift = True And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            太P = 太さ

            Exit Sub

        End If


        If e.KeyCode = Keys.P And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            太さ = 太P
            NumericUpDown1.Value = 太さ
            PictureBox7.Refresh()
            線情報()

            Exit Sub

        End If


        ' A and S step the width by one, floored at 1 and with no cap. They fall through, unlike
        ' the preset letters.
        If e.KeyCode = Keys.A And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            太さ = 太さ - 1

            If 太さ < 1 Then
                太さ = 1
            End If


            NumericUpDown1.Value = 太さ
            PictureBox7.Refresh()
            線情報()


        End If

        If e.KeyCode = Keys.S And MIDI拡張設定 = 0 And TextBox1.Visible = False Then

            太さ = 太さ + 1

            NumericUpDown1.Value = 太さ
            PictureBox7.Refresh()
            線情報()


        End If

        ' F1 and F2 without Shift jump to the two lowest ladder rungs, 3 and 8, when MIDI拡張設定 is
        ' above 7. Otherwise they step the width by one.
        If e.KeyCode = Keys.F1 And e.Shift = False Then

            If MIDI拡張設定 > 7 Then

                太さ = 3

                NumericUpDown1.Value = 太さ


                線情報()
                Exit Sub


            Else


                太さ = 太さ - 1

                If 太さ < 1 Then

                    太さ = 1
                End If


                NumericUpDown1.Value = 太さ
                PictureBox7.Refresh()
                線情報()


            End If

        End If

        If e.KeyCode = Keys.F2 And e.Shift = False Then


            If MIDI拡張設定 > 7 Then
                太さ = 8

                NumericUpDown1.Value = 太さ


                線情報()
                Exit Sub

            Else

                太さ = 太さ + 1

                NumericUpDown1.Value = 太さ
                PictureBox7.Refresh()
                線情報()

            End If

        End If


        ' Shift+F1 and Shift+F2 step by one within 1 to 500. The width is only raised while it is
        ' below 500, and the extra clamp keeps the result at 500 or below.
        If e.KeyCode = Keys.F1 And e.Shift = True Then
            If 太さ > 0 Then


                太さ = 太さ - 1

                If 太さ < 1 Then

                    太さ = 1
                End If


                NumericUpDown1.Value = 太さ
                PictureBox7.Refresh()
                線情報()

            End If


        End If

        If e.KeyCode = Keys.F2 And e.Shift = True Then

            If 太さ < 500 Then

                太さ = 太さ + 1

                If 太さ > 500 Then 太さ = 500

                NumericUpDown1.Value = 太さ
                PictureBox7.Refresh()
                線情報()

            End If
        End If

        ' PageUp and PageDown without modifiers step the Label5 counter. While Label1 reads
        ' "フォント", the counter wraps within 0 to 12: 13 becomes 0 going up, and -1 becomes 12 going
        ' down.
        If e.KeyCode = Keys.Prior And e.Control = False And e.Shift = False Then


            Label5.Text = Str(Val(Label5.Text) + 1)

            ' Upward presses call フォントスタイル in every mode; downward presses call it only in font
            ' mode.
            If Label1.Text = "フォント" And Val(Label5.Text) > 12 Then
                Label5.Text = Str(0)
            End If

            フォントスタイル()

        End If

        If e.KeyCode = Keys.Next And e.Control = False And e.Shift = False Then

            Label5.Text = Str(Val(Label5.Text) - 1)

            If Label1.Text = "フォント" Then

                If Val(Label5.Text) < 0 Then

                    Label5.Text = "12"
                Else
                    If Val(Label5.Text) < 0 Then
                        Label5.Text = "1"
                    End If


                End If


                フォントスタイル()



            End If

        End If

        ' Everything in the MIDI folder ends inside this block, so the digit, F11, scrolling, save
        ' and movement branches below never run there. Keys handled above, such as the letter
        ' presets, still apply.
        If 作業フォルダ = "\MIDI関係" Then

            ' k starts at 0 and gets a key code only when MIDI拡張設定 is at least 8, so in lower
            ' modes midi2 receives 0.
            Dim k As Integer


            If MIDI拡張設定 >= 8 Then

                k = e.KeyCode

                ' Pressing Shift arms a one-shot offset of 100 in the field shift. The next keypad
                ' digit adds it and clears it; non-keypad keys leave it armed. The Shift press
                ' itself continues down to midi2 with its own key code.
                If e.KeyCode = Keys.ShiftKey Then

                    shift = 100

                End If


                ' Keypad digits are NumPad0 = 96 to NumPad9 = 105, so k is 96 to 105, or 196 to
                ' 205 after Shift.
                If e.KeyCode = Keys.NumPad0 Then

                    k = 96 + shift
                    shift = 0

                End If


                If e.KeyCode = Keys.NumPad1 Then

                    k = 97 + shift
                    shift = 0

                End If

                If e.KeyCode = Keys.NumPad2 Then

                    k = 98 + shift
                    shift = 0

                End If


                If e.KeyCode = Keys.NumPad3 Then

                    k = 99 + shift
                    shift = 0

                End If

                If e.KeyCode = Keys.NumPad4 Then

                    k = 100 + shift
                    shift = 0

                End If


                If e.KeyCode = Keys.NumPad5 Then

                    k = 101 + shift
                    shift = 0

                End If

                If e.KeyCode = Keys.NumPad6 Then

                    k = 102 + shift
                    shift = 0

                End If

                If e.KeyCode = Keys.NumPad7 Then

                    k = 103 + shift
                    shift = 0

                End If


                If e.KeyCode = Keys.NumPad8 Then

                    k = 104 + shift
                    shift = 0

                End If

                If e.KeyCode = Keys.NumPad9 Then

                    k = 105 + shift
                    shift = 0

                End If



                ' The three codes are Shift followed by NumPad2 (98 + 100), NumPad6 (102 + 100)
                ' and NumPad9 (105 + 100). Those combinations are dropped without reaching midi2.
                If k = 198 Or k = 202 Or k = 205 Then

                    Exit Sub


                End If

            End If

            If e.KeyCode = Keys.Back And TextBox1.Visible = False Then

                MIDI一つ戻す()

                Exit Sub

            End If

            ' The Alt key press on its own is ignored, so pressing Alt before C does not send a
            ' note.
            If e.KeyCode = Keys.Menu Then

                Exit Sub

            End If

            ' Up and Down cycle オクターブ through 0 to 3 with wrap-around: 3 + 1 becomes 0, and 0 - 1
            ' becomes 3.
            If e.KeyCode = Keys.Up Then

                オクターブ = オクターブ + 1

                If オクターブ > 3 Then

                    オクターブ = 0

                End If


                Exit Sub

            End If

            If e.KeyCode = Keys.Down Then

                オクターブ = オクターブ - 1

                If オクターブ < 0 Then

                    オクターブ = 3

                End If


                Exit Sub

            End If

            If e.KeyCode = Keys.C And e.Alt Then

                背景クリア()

                Exit Sub
            End If


            ' When drawing data exists, key input goes to playback instead of midi2. Mode 8 is
            ' switched to 9 and redrawn from record 10000; other modes call midi3.
            If 描画データ = 1 Then

                ' Without a licence, a warning box is shown first, but the playback below still
                ' runs afterwards.
                If ライセンス = 0 Then
                    MsgBox("描画データが存在しますのでキー入力はできません。", vbExclamation, "ガイド")

                End If

                If MIDI拡張設定 = 8 Then

                    MIDI拡張設定 = 9
                    開始 = 10000

                    描画()


                Else

                    midi3()

                End If

                Exit Sub

            End If

            midi2(k)


            Exit Sub


        End If

        ' Slideshow navigation works on frames in data: a record of type 70 ends a frame, 開始 is
        ' the first record to draw, and コマ送り = 1 is set before each draw. Every key in this folder
        ' exits inside the block.
        If 作業フォルダ = "\スライドショー" Then

            Dim i As Integer, j As Integer, m As Integer, n As Integer


            ' Left restarts from record 1, the same as Home.
            If e.KeyCode = Keys.Left Then


                開始 = 1
                コマ送り = 1

                If 従来描画 = 1 Then


                    描画()


                Else
                    paint描画2()

                    ' After paint描画2, suu is reduced by one, and Right and Down then start
                    ' searching from suu - 1.
                    suu = suu - 1

                End If

                Exit Sub

            End If

            ' Right and Down advance one frame: from record suu - 1 they find the next type-70
            ' marker and start just after it. If no marker follows, 開始 ends at suu. If suu - 1 is
            ' below 1, they restart from the first frame instead.
            If e.KeyCode = Keys.Right Then

                開始 = suu - 1
                If 開始 < 1 Then

                    開始 = 1
                    コマ送り = 1

                    If 従来描画 = 1 Then


                        描画()


                    Else

                        paint描画2()

                        suu = suu - 1

                    End If

                    Exit Sub

                End If

                For i = 開始 To data_suu

                    If data(5, i) = 70 Then

                        開始 = i

                        Exit For

                    End If

                Next

                開始 = 開始 + 1

                コマ送り = 1

                If 従来描画 = 1 Then


                    描画()


                Else
                    paint描画2()

                    suu = suu - 1

                End If


                Exit Sub

            End If

            If e.KeyCode = Keys.Down Then

                開始 = suu - 1
                If 開始 < 1 Then

                    開始 = 1
                    コマ送り = 1


                    If 従来描画 = 1 Then


                        描画()


                    Else
                        paint描画2()

                        suu = suu - 1

                    End If

                    Exit Sub

                End If

                For j = 開始 To data_suu

                    If data(5, j) = 70 Then

                        開始 = j

                        Exit For

                    End If

                Next

                開始 = 開始 + 1

                コマ送り = 1

                If 従来描画 = 1 Then


                    描画()


                Else
                    paint描画2()

                    suu = suu - 1

                End If


                Exit Sub

            End If

            ' End jumps to the last frame, assuming equal-length frames. サイクル is the first
            ' marker's index minus one, and 開始 is the last marker's index minus サイクル. With markers
            ' at 5, 10 and 15: サイクル = 4 and 開始 = 11.
            If e.KeyCode = Keys.End Then


                開始 = suu - 1

                ' If no record has type 70, neither loop assigns anything, and サイクル and 開始 keep
                ' their previous values.
                For j = 1 To data_suu

                    If data(5, j) = 70 Then

                        サイクル = j

                        Exit For

                    End If

                Next

                サイクル = サイクル - 1


                For m = 1 To data_suu

                    If data(5, m) = 70 Then

                        開始 = m

                    End If

                Next

                開始 = 開始 - サイクル

                コマ送り = 1

                If 従来描画 = 1 Then


                    描画()


                Else
                    paint描画2()

                    suu = suu - 1

                End If


                Exit Sub

            End If

            If e.KeyCode = Keys.Home Then

                開始 = 1

                コマ送り = 1

                If 従来描画 = 1 Then


                    描画()


                Else
                    paint描画2()

                    suu = suu - 1

                End If


                Exit Sub

            End If

            ' Up goes back one frame from the current 開始 (not from suu) by subtracting サイクル + 1.
            ' With frames of 4 records plus a marker, 開始 = 11 becomes 6.
            If e.KeyCode = Keys.Up Then


                For n = 1 To data_suu

                    If data(5, n) = 70 Then

                        サイクル = n

                        Exit For

                    End If

                Next

                サイクル = サイクル - 1

                開始 = 開始 - サイクル
                開始 = 開始 - 1

                ' Going back past the first frame wraps to the last one, using the same
                ' last-marker calculation as End.
                If 開始 < サイクル Then

                    For n = 1 To data_suu

                        If data(5, n) = 70 Then

                            開始 = n

                        End If

                    Next

                    開始 = 開始 - サイクル

                End If

                コマ送り = 1

                If 従来描画 = 1 Then


                    描画()


                Else
                    paint描画2()

                    suu = suu - 1

                End If


                Exit Sub

            End If

            コマ送り = 1

            ' Any other key in the slideshow repaints and redraws with 描画タイプ 2.
            Me.Refresh()

            描画タイプ = 2

            描画()


            Exit Sub


        End If

        ' Insert calls カレンダー行追加 in any mode and falls through.
        If e.KeyCode = Keys.Insert Then

            カレンダー行追加()

        End If

        ' Top-row and keypad digits share one branch per digit and test no modifiers. In data-add
        ' mode they call the matching 行追加 helper; otherwise they pick a width preset for modes 1
        ' to 3. Mode 1 uses the digit itself (0 means 10), mode 2 uses 10 + 2 × digit (0 means
        ' 30), and mode 3 uses 35, 40, 45, 50, 60, 70, 80, 90, 100, 110.
        If e.KeyCode = Keys.NumPad1 Or e.KeyCode = Keys.D1 Then


            ' For digits 1, 3, 7 and 9, データ追加 is set to 2 for the duration of the call and
            ' restored to 1 afterwards. Digits 2, 4, 6, 8 and 0 call their helper with the mode
            ' left at 1.
            If データ追加 = 1 Then


                データ追加 = 2
                行追加1()
                データ追加 = 1


            Else


                ' Modes 0 and 4 to 9 have no preset, so the digit does nothing here. In mode 0 it
                ' can still reach the 同位置点 and movement branches further down.
                If 拡張設定 = 1 Then

                    太さ = 1

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()



                End If


                If 拡張設定 = 2 Then

                    太さ = 12

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()

                End If


                If 拡張設定 = 3 Then

                    太さ = 35

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()


                End If

            End If


        End If

        If e.KeyCode = Keys.NumPad2 Or e.KeyCode = Keys.D2 Then


            If データ追加 = 1 Then

                行追加2()


            Else

                If 拡張設定 = 1 Then

                    太さ = 2

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()


                End If


                If 拡張設定 = 2 Then

                    太さ = 14

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()

                End If


                If 拡張設定 = 3 Then

                    太さ = 40

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()


                End If

            End If

        End If


        If e.KeyCode = Keys.NumPad3 Or e.KeyCode = Keys.D3 Then

            If データ追加 = 1 Then

                データ追加 = 2
                行追加3()
                データ追加 = 1

            Else


                If 拡張設定 = 1 Then

                    太さ = 3

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()



                End If


                If 拡張設定 = 2 Then

                    太さ = 16

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()

                End If


                If 拡張設定 = 3 Then

                    太さ = 45

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()


                End If

            End If
        End If


        If e.KeyCode = Keys.NumPad4 Or e.KeyCode = Keys.D4 Then

            If データ追加 = 1 Then

                行追加4()

            Else

                If 拡張設定 = 1 Then

                    太さ = 4

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()



                End If


                If 拡張設定 = 2 Then

                    太さ = 18

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()

                End If


                If 拡張設定 = 3 Then

                    太さ = 50

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()


                End If
            End If
        End If


        ' In data-add mode, Space picks a 行追加 helper from the direction between records suu -
        ' Label5 - 1 and suu - 1. X increasing selects 3 (Y up) or 9 (Y down); otherwise 1 (Y up)
        ' or 7 (Y down). Equal Y values, or too few records, select 行追加5.
        If e.KeyCode = Keys.Space And データ追加 = 1 Then


            ' The direction is only tested once suu exceeds twice the step count, which keeps suu
            ' - Label5 - 1 at 1 or more for a non-negative step.
            If suu > Val(Label5.Text) * 2 Then


                ' Example: Label5 = 2 and suu = 10 compare records 7 and 9. Moving from (10,10) to
                ' (20,25) increases both X and Y, so 行追加3 is chosen.
                If data(3, suu - Val(Label5.Text) - 1) < data(3, suu - 1) Then

                    If data(4, suu - Val(Label5.Text) - 1) < data(4, suu - 1) Then

                        行追加3()
                        Exit Sub

                    Else
                        If data(4, suu - Val(Label5.Text) - 1) > data(4, suu - 1) Then

                            行追加9()
                            Exit Sub

                        End If

                    End If

                Else


                    If data(4, suu - Val(Label5.Text) - 1) < data(4, suu - 1) Then

                        行追加1()
                        Exit Sub

                    Else
                        If data(4, suu - Val(Label5.Text) - 1) > data(4, suu - 1) Then

                            行追加7()
                            Exit Sub

                        End If
                    End If


                End If

            End If

            行追加5()
            ' Exiting here keeps a data-add Space press from also reaching the later Space branch
            ' that calls マウスクリック.
            Exit Sub

        ElseIf e.KeyCode = Keys.NumPad5 Or e.KeyCode = Keys.D5 Then

            If データ追加 = 1 Then

                行追加5()


            Else

                If 拡張設定 = 1 Then

                    太さ = 5

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()



                End If


                If 拡張設定 = 2 Then

                    太さ = 20

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()

                End If


                If 拡張設定 = 3 Then

                    太さ = 60

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()


                End If
            End If


        ElseIf e.KeyCode = Keys.Space Then


            ' Space outside data-add mode uses the same presets as digit 5: 5, 20 or 60 for modes
            ' 1 to 3.
            If データ追加 = 1 Then

                行追加5()


            Else

                If 拡張設定 = 1 Then

                    太さ = 5

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()



                End If


                If 拡張設定 = 2 Then

                    太さ = 20

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()

                End If


                If 拡張設定 = 3 Then

                    太さ = 60

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()


                End If
            End If

        End If


        If e.KeyCode = Keys.NumPad6 Or e.KeyCode = Keys.D6 Then

            If データ追加 = 1 Then

                行追加6()


            Else

                If 拡張設定 = 1 Then

                    太さ = 6

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()



                End If


                If 拡張設定 = 2 Then

                    太さ = 22

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()

                End If


                If 拡張設定 = 3 Then

                    太さ = 70

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()


                End If
            End If

        End If

        If e.KeyCode = Keys.NumPad7 Or e.KeyCode = Keys.D7 Then
            If データ追加 = 1 Then

                データ追加 = 2
                行追加7()
                データ追加 = 1

            Else


                If 拡張設定 = 1 Then

                    太さ = 7

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()


                End If


                If 拡張設定 = 2 Then

                    太さ = 24

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()

                End If


                If 拡張設定 = 3 Then

                    太さ = 80

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()


                End If
            End If

        End If

        If e.KeyCode = Keys.NumPad8 Or e.KeyCode = Keys.D8 Then

            If データ追加 = 1 Then

                行追加8()


            Else

                If 拡張設定 = 1 Then

                    太さ = 8

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()


                End If


                If 拡張設定 = 2 Then

                    太さ = 26

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()

                End If


                If 拡張設定 = 3 Then

                    太さ = 90

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()


                End If
            End If

        End If

        If e.KeyCode = Keys.NumPad9 Or e.KeyCode = Keys.D9 Then

            If データ追加 = 1 Then
                データ追加 = 2
                行追加9()
                データ追加 = 1


            Else

                If 拡張設定 = 1 Then

                    太さ = 9

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()


                End If

                If 拡張設定 = 2 Then

                    太さ = 28

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()

                End If

                If 拡張設定 = 3 Then

                    太さ = 100

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()


                End If

            End If

        End If

        ' Digit 0 has no データ追加 = 2 wrapper, and in modes 1 to 3 its preset is the top entry of
        ' each table.
        If e.KeyCode = Keys.NumPad0 Or e.KeyCode = Keys.D0 Then

            If データ追加 = 1 Then
                行追加0()


            Else

                If 拡張設定 = 1 Then

                    太さ = 10

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()


                End If


                If 拡張設定 = 2 Then

                    太さ = 30

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()

                End If


                If 拡張設定 = 3 Then

                    太さ = 110

                    NumericUpDown1.Value = 太さ
                    線情報()
                    マウスクリック()


                End If
            End If

        End If


        '==============================

        If e.KeyCode = Keys.Multiply Then


            ' Keypad multiply and divide change the Label5 step count by one with no bounds, so it
            ' can reach zero or go negative. The step gating treats both of those as "change on
            ' every press".
            Label5.Text = Str(Val(Label5.Text) + 1)
        End If

        If e.KeyCode = Keys.Divide Then


            Label5.Text = Str(Val(Label5.Text) - 1)
        End If

        ' Generic plus and minus step the width by one, with a floor of 1 on minus. They are
        ' reached only when MIDI拡張設定 is 7 or less, because the ladder branches exit first.
        If e.KeyCode = Keys.Add Then


            太さ = 太さ + 1
            NumericUpDown1.Value = 太さ
            PictureBox7.Refresh()
            線情報()
        End If

        If e.KeyCode = Keys.Subtract Then
            太さ = 太さ - 1
            If 太さ < 1 Then
                太さ = 1
            End If

            NumericUpDown1.Value = 太さ
            PictureBox7.Refresh()
            線情報()
        End If


        ' The keypad decimal key toggles data-add mode. Turning it on highlights the menu item,
        ' and Label5's background shows the mode: gold for 0, sky blue for 1, blue for 2, pink for
        ' 3. Modes 4 to 9 leave Label5's colour as it was.
        If e.KeyCode = Keys.Decimal Then
            If データ追加 = 0 Then

                データ追加 = 1

                直前のデータを追加ToolStripMenuItem.BackColor = Color.Gold

                If 拡張設定 = 0 Then
                    Label5.BackColor = Color.Gold
                End If

                If 拡張設定 = 1 Then
                    Label5.BackColor = Color.LightSkyBlue
                End If
                If 拡張設定 = 2 Then
                    Label5.BackColor = Color.Blue
                End If
                If 拡張設定 = 3 Then
                    Label5.BackColor = Color.HotPink

                End If

            Else

                データ追加 = 0
                直前のデータを追加ToolStripMenuItem.BackColor = Color.White
                Label5.BackColor = Color.White

            End If

        End If


        ' F acts here only when none of the F oscillation branches above matched, and only if the
        ' record before the last one is of type 15.
        If suu > 1 Then
            If e.KeyCode = Keys.F And data(5, suu - 1) = 15 Then

                行追加()

            End If

        End If

        ' Ctrl+PageUp and Ctrl+PageDown scale PictureBox1 by 1.1 and 0.9 with stretching. The
        ' Double sizes are rounded to whole pixels when converted, so zooming in and then out does
        ' not restore the size: a width of 1000 becomes 1100 and then 990.
        If e.KeyCode = Keys.Prior And e.Control = True And e.Shift = False Then


            With PictureBox1

                .SizeMode = PictureBoxSizeMode.StretchImage
                .Size = New Size(.Size.Width * 1.1, .Size.Height * 1.1)

            End With

            ' x_max and y_max hold how far the picture extends past the form. They are negative
            ' when it is smaller, and they are the limits for Ctrl+Right and Ctrl+Down scrolling
            ' below.
            x_max = PictureBox1.Width - Me.Width
            y_max = PictureBox1.Height - Me.Height


        End If


        If e.KeyCode = Keys.Next And e.Control = True And e.Shift = False Then

            With PictureBox1

                .SizeMode = PictureBoxSizeMode.StretchImage
                .Size = New Size(.Size.Width * 0.9, .Size.Height * 0.9)

            End With

            x_max = PictureBox1.Width - Me.Width
            y_max = PictureBox1.Height - Me.Height

        End If

        ' F11 opens the colour dialog seeded with the current pen colour. The dialog result is not
        ' checked, so Cancel hands back the seeded colour and the channels stay the same.
        If e.KeyCode = Keys.F11 Then

            ColorDialog1.Color = Color.FromArgb(赤, 緑, 青)
            ColorDialog1.ShowDialog()
            赤 = ColorDialog1.Color.R
            緑 = ColorDialog1.Color.G
            青 = ColorDialog1.Color.B


            色変更()
            線情報()

        End If


        ' Home opens a new, non-modal Helpe window owned by the form on every press. The slideshow
        ' folder's Home exits before this point.
        If e.KeyCode = Keys.Home Then

            Dim hhh As Helpe

            hhh = New Helpe

            hhh.Owner = Me

            hhh.Show()


        End If


        ' Ctrl+arrows scroll PictureBox1 in steps of 10 through the offsets Gx and Gy. Left and Up
        ' move only while the offset is -10 or lower, so it never becomes positive. From Gx = -25,
        ' presses give -15 and then -5, after which Left stops.
        If e.KeyCode = Keys.Left Then

            If e.Control = True Then

                If Gx <= -10 Then

                    Gx = Gx + 10


                End If

                PictureBox1.Location = New Point(Gx, Gy)


            End If
        End If


        If e.KeyCode = Keys.Right Then

            If e.Control = True Then


                ' Scrolling right only happens while the picture is wider than the form and the
                ' offset has not yet reached x_max. Scrolling down allows an extra 60 pixels
                ' beyond y_max.
                If Me.Width < PictureBox1.Width And x_max > Math.Abs(Gx) Then

                    Gx = Gx - 10

                End If

                PictureBox1.Location = New Point(Gx, Gy)


            End If
        End If

        If e.KeyCode = Keys.Up Then

            If e.Control = True And e.Shift = False Then

                If Gy <= -10 Then

                    Gy = Gy + 10


                End If

                PictureBox1.Location = New Point(Gx, Gy)

            End If
        End If


        If e.KeyCode = Keys.Down Then

            If e.Control = True And e.Shift = False Then


                If Me.Height < PictureBox1.Height And y_max + 60 > Math.Abs(Gy) Then

                    Gy = Gy - 10

                End If

                PictureBox1.Location = New Point(Gx, Gy)

            End If
        End If


        ' This E branch runs only when MIDI拡張設定 is non-zero, because both earlier E branches exit
        ' when it is 0. It toggles ren; switching back to ren = 1 closes a polygon first when 多角形
        ' is 1.
        If e.KeyCode = Keys.E And TextBox1.Visible = False Then

            If ren = 1 Then
                ren = 2

                PictureBox1.Cursor = Cursors.Default
            Else

                If 多角形 = 1 Then

                    ' Two records are appended after the last one: type 61 and then type 60, both
                    ' carrying the current colour in slots 7 to 9. suu ends on the type-60 record
                    ' before the redraw.
                    suu = suu + 1
                    data(5, suu) = 61
                    data(7, suu) = 赤
                    data(8, suu) = 緑
                    data(9, suu) = 青

                    suu = suu + 1
                    data(5, suu) = 60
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

        ' Space outside data-add mode calls マウスクリック. The slideshow folder has already exited by
        ' this point.
        If e.KeyCode = Keys.Space And TextBox1.Visible = False Then


            If 作業フォルダ = "\スライドショー" Then

                コマ送り = 1

                Me.Refresh()

                描画タイプ = 2

                描画()

            Else

                マウスクリック()

            End If


        End If

        ' Plain Backspace and Escape both undo one step. Ctrl+Backspace and the MIDI folder's
        ' Backspace are handled earlier.
        If e.KeyCode = Keys.Back And TextBox1.Visible = False Then

            一つ戻す()


        End If

        If e.KeyCode = Keys.Escape Then

            一つ戻す()


        End If


        ' 同位置点 writes its pair from suu and ends one past it, as the ball games' click needs; here
        ' suu is the last record, so the pair goes after it and suu ends on it.
        If e.KeyCode = Keys.F3 Then

            suu += 1
            同位置点()
            suu -= 1

        End If

        ' The keypad 5 and top-row 5 add a coincident point only in mode 0 outside data-add mode,
        ' where the digit branch above had no preset to apply.
        If e.KeyCode = Keys.NumPad5 And データ追加 <> 1 And 拡張設定 = 0 And TextBox1.Visible = False Then


            suu += 1
            同位置点()
            suu -= 1

        End If

        If e.KeyCode = Keys.D5 And データ追加 <> 1 And 拡張設定 = 0 And TextBox1.Visible = False Then


            suu += 1
            同位置点()
            suu -= 1

        End If

        ' Shift+F9 overwrites the current file after a Yes in the confirmation box. Without a
        ' licence, only a notice is shown.
        If e.KeyCode = Keys.F9 And e.Shift = True Then

            If ライセンス = 1 Then

                Dim button As Integer

                button = MsgBox("上書き保存しますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "確認")

                If button = vbYes Then

                    上書き保存()

                End If

            Else

                MsgBox("ライセンス登録をお願いします。", vbExclamation, "注意")

            End If

        End If
        ' The last section remaps movement keys by the drawing angle. 回転角 is parsed with Val and
        ' compared for exact equality with multiples of 45; any other value, including 0, uses the
        ' unrotated mapping.
        Dim cyuu As Double


        cyuu = Val(回転角)


        ' At angle 0, the arrows need no mode checks, while keypad movement needs Control off,
        ' data-add mode off and mode 0. Everything exits, so only Ctrl+arrows reach the G helpers
        ' at the end.
        If cyuu = 0 Then

            If e.KeyCode = Keys.Left And e.Control = False Then


                左移動()


                Exit Sub

            End If

            If e.KeyCode = Keys.Right And e.Control = False Then

                右移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.Up And e.Control = False Then

                上移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.Down And e.Control = False Then


                下移動()
                Exit Sub

            End If


            ' At angle 0 the keypad digits move in their own layout directions: 4 left, 6 right, 8
            ' up, 2 down, and the corner keys diagonally.
            If e.KeyCode = Keys.NumPad4 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then


                左移動()


                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad6 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                右移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad8 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                上移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad2 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then


                下移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad7 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                左上移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad9 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                右上移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad3 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then


                右下移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad1 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                左下移動()

                Exit Sub


            End If


        ElseIf cyuu = 45 Then

            ' At 45, each arrow turns one compass step counter-clockwise (Left becomes down-left,
            ' Up becomes up-left) and needs data-add mode off and mode 0. The keypad keys turn one
            ' step clockwise: 4 becomes up-left, 8 becomes up-right.
            If e.KeyCode = Keys.Left And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                左下移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.Right And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                右上移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.Up And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                左上移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.Down And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                右下移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad4 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then


                左上移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad6 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                右下移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad8 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                右上移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad2 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then


                左下移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad7 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                上移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad9 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                右移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad3 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then


                下移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad1 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                左移動()

                Exit Sub


            End If


        ElseIf cyuu = 90 Then

            ' At 90, the arrows turn a quarter counter-clockwise: Left moves down, Up moves left,
            ' Right up and Down right.
            If e.KeyCode = Keys.Left And e.Control = False Then


                下移動()


                Exit Sub

            End If

            If e.KeyCode = Keys.Right And e.Control = False Then

                上移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.Up And e.Control = False Then

                左移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.Down And e.Control = False Then


                右移動()
                Exit Sub

            End If


            ' The keypad mapping at 90 turns the same quarter: 8 moves left, 4 down, 6 up and 2
            ' right. The 135 keypad table below is identical to this one.
            If e.KeyCode = Keys.NumPad1 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then


                右下移動()


                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad2 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                右移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad3 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                右上移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad4 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then


                下移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad6 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                上移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad7 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                左下移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad8 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then


                左移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad9 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                左上移動()

                Exit Sub


            End If


        ElseIf cyuu = 135 Then

            ' At 135, the arrows turn three compass steps counter-clockwise: Left becomes
            ' down-right and Up becomes down-left.
            If e.KeyCode = Keys.Left And e.Control = False Then


                右下移動()


                Exit Sub

            End If

            If e.KeyCode = Keys.Right And e.Control = False Then

                左上移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.Up And e.Control = False Then

                左下移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.Down And e.Control = False Then


                右上移動()
                Exit Sub

            End If


            If e.KeyCode = Keys.NumPad1 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then


                右下移動()


                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad2 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                右移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad3 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                右上移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad4 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then


                下移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad6 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                上移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad7 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                左下移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad8 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then


                左移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad9 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                左上移動()

                Exit Sub


            End If


        ElseIf cyuu = 180 Then

            ' From 180 onward only the arrows are remapped. Keypad keys have no branch at these
            ' angles and fall through to the Ctrl checks below with no effect.
            If e.KeyCode = Keys.Left And e.Control = False Then


                右移動()


                Exit Sub

            End If

            If e.KeyCode = Keys.Right And e.Control = False Then

                左移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.Up And e.Control = False Then

                下移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.Down And e.Control = False Then


                上移動()
                Exit Sub

            End If

        ElseIf cyuu = 225 Then

            ' 225, 270 and 315 continue the same counter-clockwise turn: Left becomes up-right at
            ' 225, up at 270 and up-left at 315.
            If e.KeyCode = Keys.Left And e.Control = False Then


                右上移動()


                Exit Sub

            End If

            If e.KeyCode = Keys.Right And e.Control = False Then

                左下移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.Up And e.Control = False Then

                右下移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.Down And e.Control = False Then


                左上移動()
                Exit Sub

            End If


        ElseIf cyuu = 270 Then

            If e.KeyCode = Keys.Left And e.Control = False Then


                上移動()


                Exit Sub

            End If

            If e.KeyCode = Keys.Right And e.Control = False Then

                下移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.Up And e.Control = False Then

                右移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.Down And e.Control = False Then


                左移動()
                Exit Sub

            End If


        ElseIf cyuu = 315 Then

            If e.KeyCode = Keys.Left And e.Control = False Then


                左上移動()


                Exit Sub

            End If

            If e.KeyCode = Keys.Right And e.Control = False Then

                右下移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.Up And e.Control = False Then

                右上移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.Down And e.Control = False Then


                左下移動()
                Exit Sub

            End If

        Else

            ' Angles not listed above use the same mapping as 0, including the keypad keys.
            If e.KeyCode = Keys.Left And e.Control = False Then


                左移動()


                Exit Sub

            End If

            If e.KeyCode = Keys.Right And e.Control = False Then

                右移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.Up And e.Control = False Then

                上移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.Down And e.Control = False Then


                下移動()
                Exit Sub

            End If


            If e.KeyCode = Keys.NumPad4 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then


                左移動()


                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad6 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                右移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad8 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                上移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad2 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then


                下移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad7 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                左上移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad9 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                右上移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad3 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then


                右下移動()
                Exit Sub

            End If

            If e.KeyCode = Keys.NumPad1 And e.Control = False And データ追加 <> 1 And 拡張設定 = 0 Then

                左下移動()

                Exit Sub


            End If

        End If

        ' Only presses with Control held reach this point. Ctrl+arrows call the G helpers here
        ' after the PictureBox1 scrolling above, so one press does both. Ctrl+Shift+Up and
        ' Ctrl+Shift+Down skip the scroll but still call G上 and G下.
        If e.KeyCode = Keys.Left And e.Control = True Then G左()


        If e.KeyCode = Keys.Right And e.Control = True Then G右()


        If e.KeyCode = Keys.Up And e.Control = True Then G上()


        If e.KeyCode = Keys.Down And e.Control = True Then G下()


    End Sub


End Class
