' Replays a picture on PictureBox1 by walking the form-level table data from record 開始 until a
' record whose type, data(5, n), is 0. The type picks one Select branch: types 1 to 4 paint disks
' and blended strokes, 10 to 50 draw shapes, lines and text using the type 2 record after them, 60
' and 61 bracket a filled polygon, 70 pauses, 80 turns the rest into circles, and 90 to 100 handle
' background images, repaints and MIDI. The local cha records what came last, which decides what
' each type 2 record does. A normal end resets 開始 and 描画タイプ and restores the colours.
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs from the record at 開始 to the 0 terminator. A record n holds its type in data(5, n), a
    ''' start point in data(1, n), data(2, n), an end point in data(3, n), data(4, n), a size in
    ''' data(6, n) and red, green, blue in data(7, n) to data(9, n); 文字(n) and フォント(n) hold text and
    ''' font names. Several branches read these slots differently, as noted at each Case. Exit Sub,
    ''' End and GoTo 飛ぶ leave without the steps after the loop.
    ''' </summary>
    Private Sub 描画()

        '変数を宣言する?
        Dim x96 As Integer
        ' x96, x98 and x99 keep the colour held in 赤, 緑, 青 on entry; several Cases overwrite those
        ' fields, and the end of the method puts the saved values back. x97 is only read, as the
        ' left edge of the enlarged text lines in Case 50.
        Dim x97 As Integer
        Dim x98 As Integer
        Dim x99 As Integer
        ' Graphics1 draws straight onto PictureBox1's screen surface rather than into
        ' PictureBox1.Image, so whatever it paints is lost when the control repaints, as after the
        ' Me.Refresh calls in several Cases.
        Dim Graphics1 As Graphics = PictureBox1.CreateGraphics()


        ' 開始 = 0 is treated as the first record, so records are counted from 1; several branches
        ' still read suu - 1 and suu - 2, which reach index 0 or below near the start.
        If 開始 = 0 Then
            開始 = 1
        End If


        Dim ii As Single
        ' cha is local, so it is 0 at the start of every call: a type 2 or 4 record met before any
        ' point, line or shape record in this call draws nothing.
        Dim cha As Integer
        Dim c As Integer
        Dim e As Integer
        ' 待ち時間 is local too; Case 2 loads it from the record's data(2) and its pause loop may
        ' scale it in place, while Case 70 computes its own value.
        Dim 待ち時間 As Integer
        ' shuu, set by a type 60 record, marks where polygon vertices start. Being local, the 60
        ' record must be read in the same call as the 61 record that fills the polygon; otherwise
        ' shuu is 0.
        Dim shuu As Integer

        Dim HB1 As HatchBrush
        Dim LGB As LinearGradientBrush
        Dim k As Integer
        Dim 文字フォント1 As Font
        Dim 文字フォント2 As Font
        Dim 文字フォント3 As Font
        Dim 文字フォント4 As Font
        Dim 文字フォント5 As Font
        Dim 文字フォント6 As Font
        Dim 文字フォント7 As Font
        Dim 文字フォント8 As Font
        Dim 文字フォント9 As Font
        Dim 文字フォント10 As Font
        Dim 文字フォント11 As Font
        Dim 文字フォント12 As Font
        Dim 文字フォント13 As Font
        Dim 文字フォント14 As Font
        Dim 文字フォント15 As Font
        Dim 文字フォント16 As Font
        Dim 文字フォント17 As Font
        Dim 倍率 As Integer
        Dim qqq As StringFormat
        Dim bb2 As TextureBrush
        Dim p7 As Point
        Dim p10 As Point
        Dim fillstring As String
        Dim aaa As Integer
        Dim w2 As Integer
        Dim S1 As Integer
        Dim S2 As Integer

        Dim 指定数max As Integer
        Dim 指定数min As Integer


        'int(x/10)*10 10ずつ数える
        x96 = 赤
        ' Together with x96 above, these copies are written back to 赤, 緑, 青 after the loop,
        ' undoing the changes made by Cases 10, 11, 13, 14, 20, 21, 23, 24, 40, 41 and 50.
        x98 = 緑
        x99 = 青
        ' suu is a form-level field, so the routines called from inside the loop and any code
        ' running after this method see the record it points at.
        suu = 開始 '書き始めの値
        ' This rotation applies to everything drawn through Graphics1. Records 13 and 50 call
        ' ResetTransform after their own transform and then set 回転角 again.
        Graphics1.RotateTransform(回転角)

        ' A record whose type is 0 ends the table. suu is advanced only at the tuginohakaki label
        ' at the bottom, except in Case 80, which moves it itself.
        While data(5, suu) <> 0

            ' With 碁盤 = 1, 碁盤記録 runs once for each record before any other test, including the
            ' record the サイクル check then stops on.
            If 碁盤 = 1 Then
                碁盤記録()
            End If


            ' In 描画タイプ 3 a type 2 record's data(2) is the pause used by Case 2, so for each type 2
            ' record that follows a record of type below 10 it is overwritten with 太さ, except when
            ' 作業フォルダ is "手書き風描画", where the recorded value is kept. The overwrite changes the
            ' table itself, not only this pass.
            If 描画タイプ = 3 And data(5, suu) = 2 And data(5, suu - 1) < 10 Then
                If 作業フォルダ = "手書き風描画" Then
                Else
                    data(2, suu) = 太さ
                End If
            End If

            ' Frame stepping: with コマ送り = 1 a type 70 record is a stop point. 開始 is moved past it
            ' so the next call resumes with the following record. With 拡張設定 = 2 the stop is
            ' ignored and the record is handled as an ordinary pause by Case 70, after a repaint
            ' unless 背景 = 1; 開始 is then reset to 1 after the loop anyway.
            If コマ送り = 1 And data(5, suu) = 70 Then
                開始 = suu + 1
                If 拡張設定 = 2 Then
                    If 背景 = 1 Then
                    Else
                        Me.Refresh()
                    End If
                Else
                    ' Jumps to the very end, skipping the post-loop steps: コマ送り stays 1, 開始 keeps
                    ' the resume index, suu stays on this record, and 赤, 緑, 青 and 描画タイプ keep their
                    ' current values.
                    GoTo 飛ぶ
                End If
            End If

            ' サイクル1 = 1 limits the run: the loop stops when suu reaches サイクル - 1, before drawing
            ' it. With サイクル = 10, records up to 8 are drawn, and the post-loop step leaves suu at
            ' 8.
            If サイクル1 = 1 And サイクル = suu + 1 Then
                Exit While
            End If

            ' Shape, line and text records (10 to 50) draw only when the next record has type 2;
            ' they read its end point and extra values and set cha to their own type, which makes
            ' Case 2 draw nothing for that partner record.
            Select Case data(5, suu)
                ' Type 100 starts MIDI handling. Unless suu is 1 or MIDI拡張設定 is 10, instrument
                ' codes are taken from 文字 of neighbouring type 101 and 102 records, looked for at
                ' suu + 1, suu + 2 and then at suu - 2, suu - 1; when both places hold them, the
                ' earlier records win because they are read last.
                Case 100
                    If suu > 1 Then
                        If MIDI拡張設定 <> 10 Then
                            If data(5, suu + 1) = 101 Then
                                楽器コード1 = 文字(suu + 1)
                            End If
                            If data(5, suu + 2) = 102 Then
                                楽器コード2 = 文字(suu + 2)
                            End If
                            If data(5, suu - 2) = 101 Then
                                楽器コード1 = 文字(suu - 2)
                            End If
                            If data(5, suu - 1) = 102 Then
                                楽器コード2 = 文字(suu - 1)
                            End If
                        End If
                    End If
                    ' MIDI拡張設定 = 4 ends the whole application here with End, after the instrument
                    ' codes have been read.
                    If MIDI拡張設定 = 4 Then
                        End
                    End If
                    ' The remaining MIDI steps run only when 描画タイプ is above 1. With 作業フォルダ
                    ' "\MIDI関係" and setting 6 the method returns at once, leaving 描画タイプ, 開始 and
                    ' the colours as they are.
                    If 描画タイプ > 1 Then
                        If 作業フォルダ = "\MIDI関係" And MIDI拡張設定 = 6 Then
                            Exit Sub
                        End If
                        ' Setting 8 calls midi1 and setting 9 calls midi, each followed by a
                        ' repaint; after the loop a setting of 9 drops to 8, so 9 holds for one
                        ' run only.
                        If MIDI拡張設定 = 8 Then
                            midi1()
                            Me.Refresh()
                        End If
                        If MIDI拡張設定 = 9 Then
                            midi()
                            Me.Refresh()
                        End If
                        ' In the slide-show folder midi runs whatever the setting, also after
                        ' midi1 or midi above, and the repaint is skipped when 鍵盤位置表示停止 = 1.
                        If 作業フォルダ = "\スライドショー" Then
                            midi()
                            If 鍵盤位置表示停止 = 1 Then
                            Else
                                Me.Refresh()
                            End If
                        End If

                    End If
                ' Type 90 loads a background image into PictureBox1.Image. With MIDI拡張設定 4 or 6
                ' nothing is loaded; the jump goes to p at the end of this branch.
                Case 90
                    If MIDI拡張設定 = 4 Then
                        GoTo p
                    End If
                    If MIDI拡張設定 = 6 Then
                        GoTo p
                    End If
                    ' Unless 従来描画 = 1 the old image is dropped and the form repainted first, so
                    ' the box shows no image until the new one is set.
                    If 従来描画 = 1 Then
                    Else
                        PictureBox1.Image = Nothing
                        Me.Refresh()
                    End If
                    ' An empty 作業フォルダ falls back to "\スライドショー", and the change stays in the field
                    ' for later records and calls.
                    If 作業フォルダ = "" Then
                        作業フォルダ = "\スライドショー"
                    End If

                    ' With 従来描画 = 1 the file is 鍵盤＋指.jpg whatever 鍵盤位置表示停止 holds; otherwise the
                    ' record's 文字 gives the file name inside 作業フォルダ under stCurrentDir.
                    If 従来描画 = 1 Then
                        If 鍵盤位置表示停止 = 0 Then
                            画像ファイル名 = stCurrentDir & 作業フォルダ & "\鍵盤＋指.jpg"
                        Else
                            画像ファイル名 = stCurrentDir & 作業フォルダ & "\鍵盤＋指.jpg"
                        End If
                    Else
                        画像ファイル名 = stCurrentDir & 作業フォルダ & "\" & 文字(suu)
                    End If
                    ' Any MIDI拡張設定 above 7 replaces that choice with 鍵盤.jpg.
                    If MIDI拡張設定 > 7 Then
                        画像ファイル名 = stCurrentDir & 作業フォルダ & "\鍵盤.jpg"
                    End If
                    If MIDI拡張設定 = 8 And オカリナ <> 1 Then
                        画像ファイル名 = stCurrentDir & 作業フォルダ & "\鍵盤.jpg"
                    End If

                    ' Paths are built with backslashes and converted to the platform's separator
                    ' here. A missing or unreadable file makes Image.FromFile throw, and no
                    ' handler in this method catches it, so the exception leaves the whole call.
                    Dim img As Image = Image.FromFile(画像ファイル名.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
                    ' The previous image is disposed before the new one is assigned, which also
                    ' releases the file that Image.FromFile keeps open for it.
                    If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
                    PictureBox1.Image = img
                    ' x_max and y_max are how far PictureBox1 exceeds the form in each direction;
                    ' they are negative when the box is smaller.
                    x_max = (PictureBox1.Width - Me.Width)
                    y_max = (PictureBox1.Height - Me.Height)
                    ' With 拡張設定 = 3 the image is turned 90 degrees clockwise. RotateFlip changes
                    ' the bitmap in place, and assigning it back to .Image makes the PictureBox
                    ' take the new dimensions and redraw.
                    If 拡張設定 = 3 Then
                        With PictureBox1
                            .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                            .Image = .Image
                        End With
                    End If

                    '処理がすべて終了してから画像を表示する
                    Me.Refresh()
' p marks the end of the type 90 branch; control leaves the Select from here and does not run the
' type 91 code below.
p:
                ' Type 91 loads 文字(suu) from 作業フォルダ, then stretches PictureBox1 to the form's size
                ' and centres the image in it. An empty 作業フォルダ skips the record; unlike type 90
                ' there is no default folder.
                Case 91
                    If 作業フォルダ = "" Then
                    Else
                        画像ファイル名 = stCurrentDir & 作業フォルダ & "\" & 文字(suu)

                        Dim img2 As Image = Image.FromFile(画像ファイル名.Replace("\"c, System.IO.Path.DirectorySeparatorChar))

                        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
                        PictureBox1.Image = img2

                        ' x_max and y_max are taken before the box is resized below, so they
                        ' reflect its old size.
                        x_max = (PictureBox1.Width - Me.Width)
                        y_max = (PictureBox1.Height - Me.Height)

                        ' PictureBox1に表示されている画像を拡大する

                        With PictureBox1
                            ' Width times Me.Width / Width gives Me.Width: a 400 by 300 box on an
                            ' 800 by 600 form becomes 800 by 600. The division is done in floating
                            ' point and CInt rounds the result.
                            .Size = New System.Drawing.Size( _
                                     CInt(.Size.Width * (Me.Width / .Width)), _
                                     CInt(.Size.Height * (Me.Height / .Height)))
                            ' CenterImage draws the image at its own size in the middle of the box
                            ' without scaling, so an image larger than the box is cropped on its
                            ' edges.
                            .SizeMode = PictureBoxSizeMode.CenterImage
                            If 拡張設定 = 3 Then
                                .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                                .Image = .Image
                            End If

                        End With
                        Me.Refresh()
                    End If
                ' Type 96 removes the background image and repaints, which also clears anything
                ' drawn through Graphics1 so far.
                Case 96
                    PictureBox1.Image = Nothing
                    Me.Refresh()
                ' Type 97 only repaints the form, twice in a row.
                Case 97
                    Me.Refresh()
                    Me.Refresh()
                Case 80
p1:
                    ' Record 80 consumes every following record, whatever its type, as a circle
                    ' centred on data(3), data(4) with diameter data(6), until the 0 terminator.
                    ' Each circle is filled in its record's colour and outlined in M2赤, M2緑, M2青.
                    ' At the terminator suu steps back, so the step after the Select lands on it.
                    If data(5, suu) = 0 Then
                        suu = suu - 1
                        Exit Select
                    End If
                    Dim r2 As Integer
                    ' r2 is an Integer, so odd diameters lose half a pixel: a diameter of 25 gives
                    ' 12.5, which the conversion rounds to the even 12, and the circle box starts
                    ' 12 pixels left of and above its centre.
                    r2 = data(6, suu) / 2
                    myBrush.Color = Color.FromArgb(data(7, suu), data(8, suu), data(9, suu))
                    Graphics1.FillPie(myBrush, data(3, suu) - r2, data(4, suu) - r2, data(6, suu), data(6, suu), 0, 360)
                    myPen.Color = Color.FromArgb(M2赤, M2緑, M2青)
                    ' The outline width comes from Label5's text through Val, so a label that does
                    ' not start with a number gives width 0.
                    myPen.Width = Val(Label5.Text)
                    Graphics1.DrawArc(myPen, data(3, suu) - r2, data(4, suu) - r2, data(6, suu), data(6, suu), 0, 360)
                    suu = suu + 1
                    ' The jump goes back to p1 without returning to the While, so the records it
                    ' consumes skip the 碁盤記録, コマ送り and サイクル checks, and any record type, including
                    ' 70 or 90, is drawn as a circle.
                    GoTo p1
                ' Type 70 is a pause. In 描画タイプ 3 the wait is the record's data(2) times 100 ms, so
                ' data(2) = 5 sleeps 500 ms, then the form is repainted.
                Case 70
kkk:
                    If 描画タイプ = 3 Then
                        待ち時間 = data(2, suu) * 100
                        Threading.Thread.Sleep(待ち時間)
                        Me.Refresh()
                    End If
                    ' In 描画タイプ 4 the wait comes from Label5 instead: a label of 3 gives 300 ms, or
                    ' 30 ms when 球技 = 1, and a label of 0 gives no wait. Thread.Sleep blocks the
                    ' thread running this method, so nothing else on it runs during the pause.
                    If 描画タイプ = 4 Then
                        If Label5.Text = 0 Then
                        Else
                            待ち時間 = Val(Label5.Text) * 100
                            If 球技 = 1 Then
                                待ち時間 = Val(Label5.Text) * 10
                            End If
                            Threading.Thread.Sleep(待ち時間)
                        End If
                        ' 背景 = 1 suppresses the repaint, so what was drawn through Graphics1 stays
                        ' on screen.
                        If 背景 = 1 Then
                        Else
                            Me.Refresh()
                        End If
                    End If
                ' Type 1 starts a stroke: it paints a disk of diameter data(6) centred on its own
                ' point data(1), data(2) and sets cha = 1, so the type 2 records that follow are
                ' joined to it.
                Case 1

                    ' In 描画タイプ 3 the first point of a stroke, one not preceded by another type 1
                    ' record, waits before painting. The base value w2 is the gap from the
                    ' previous record's end point, or 太さ when the branches below choose it.
                    If 描画タイプ = 3 And data(5, suu - 1) <> 1 Then
                        If suu > 1 Then

                            ' Two records back being a type 50 text record, with no text record
                            ' next, uses 太さ; two records back below 10 uses the measured gap;
                            ' anything else, or suu = 1, uses 太さ.
                            If data(5, suu - 2) = 50 And data(5, suu + 1) <> 50 Then
                                w2 = 太さ
                            Else
                                If data(5, suu - 2) < 10 Then
                                    ' Straight-line distance from data(3), data(4) of the previous
                                    ' record to this point: a gap of 30 across and 40 down gives
                                    ' 50. w2 is an Integer, so the root is rounded.
                                    w2 = Math.Sqrt(((data(1, suu) - data(3, suu - 1)) ^ 2) + ((data(2, suu) - data(4, suu - 1)) ^ 2))
                                Else
                                    w2 = 太さ

                                End If
                            End If
                        Else
                            w2 = 太さ
                        End If

                        ' A positive Label5 shrinks the wait: w2 = 50 with Label5 = 4 gives 50 / 5
                        ' / 2 = 5. The label text is converted to a number for both the comparison
                        ' and the arithmetic.
                        If Label5.Text > 0 Then
                            w2 = (w2 / (Label5.Text + 1)) / 2
                        End If
                        ' The sleep is w2 times the previous record's data(2), divided by 3, in
                        ' milliseconds: w2 = 5 and data(2) = 6 give 10 ms.
                        Threading.Thread.Sleep(w2 * data(2, suu - 1) / 3)
                    End If

                    ' Any exception while painting the disk is swallowed without a message; cha =
                    ' 1 is then still set at the end of the second block unless that one fails
                    ' too.
                    Try
                        ' With 従来描画 = 1 this disk is not painted; the second block draws marks for
                        ' sizes 20 and 30 instead.
                        If 従来描画 = 1 Then
                        Else
                            myBrush.Color = Color.FromArgb(data(7, suu), data(8, suu), data(9, suu))
                            Graphics1.FillPie(myBrush, data(1, suu) - data(6, suu) / 2, data(2, suu) - data(6, suu) / 2, data(6, suu), data(6, suu), 0, 360)
                        End If
                        cha = 1
                    Catch ex As Exception
                    End Try
                    If 描画タイプ = 4 And data(5, suu - 1) <> 1 Then

                    End If

                    ' In 従来描画 mode only records of size 20 or 30 draw anything here; other sizes
                    ' only set cha. Failures in this block show an error box.
                    Try
                        If 従来描画 = 1 Then
                            ' Size 20: unless オカリナ = 1, a black bar 8 by 60 is drawn just right of
                            ' the point and two 45 by 10 bars in a fixed colour 131 pixels above
                            ' and 28 below it; the brush is then set back to the record's colour.
                            If data(6, suu) = 20 Then
                                If オカリナ = 1 Then
                                Else
                                    myBrush.Color = Color.FromArgb(0, 0, 0)
                                    Graphics1.FillRectangle(myBrush, data(1, suu) + 5, data(2, suu) - 45, 8, 60)
                                    myBrush.Color = Color.FromArgb(255, 255, 213)
                                    Graphics1.FillRectangle(myBrush, data(1, suu) - 25, data(2, suu) - 131, 45, 10)
                                    myBrush.Color = Color.FromArgb(255, 255, 213)
                                    Graphics1.FillRectangle(myBrush, data(1, suu) - 25, data(2, suu) + 28, 45, 10)
                                    myBrush.Color = Color.FromArgb(data(7, suu), data(8, suu), data(9, suu))
                                End If
                                ' With 鍵盤位置表示停止 = 0 the disk is white and shifted 3 pixels left;
                                ' otherwise it uses whatever colour myBrush holds, which is the
                                ' record's colour unless オカリナ = 1 skipped the bars.
                                If 鍵盤位置表示停止 = 0 Then
                                    myBrush.Color = Color.FromArgb(255, 255, 255)
                                    Graphics1.FillPie(myBrush, data(1, suu) - data(6, suu) / 2 - 3, data(2, suu) - data(6, suu) / 2, data(6, suu), data(6, suu), 0, 360)
                                Else
                                    Graphics1.FillPie(myBrush, data(1, suu) - data(6, suu) / 2, data(2, suu) - data(6, suu) / 2, data(6, suu), data(6, suu), 0, 360)
                                End If

                            End If
                            ' Size 30: unless オカリナ = 1, one 54 by 10 bar in the fixed colour 70
                            ' pixels below the point, then a disk in the record's colour, except
                            ' with オカリナ = 1 and 鍵盤位置表示停止 not 0, where myBrush keeps its previous
                            ' colour.
                            If data(6, suu) = 30 Then
                                If オカリナ = 1 Then
                                Else
                                    myBrush.Color = Color.FromArgb(255, 255, 213)
                                    Graphics1.FillRectangle(myBrush, data(1, suu) - 27, data(2, suu) + 70, 54, 10)
                                    myBrush.Color = Color.FromArgb(data(7, suu), data(8, suu), data(9, suu))
                                End If
                                If 鍵盤位置表示停止 = 0 Then
                                    myBrush.Color = Color.FromArgb(data(7, suu), data(8, suu), data(9, suu))
                                    Graphics1.FillPie(myBrush, data(1, suu) - data(6, suu) / 2, data(2, suu) - data(6, suu) / 2, data(6, suu), data(6, suu), 0, 360)
                                Else
                                    Graphics1.FillPie(myBrush, data(1, suu) - data(6, suu) / 2, data(2, suu) - data(6, suu) / 2, data(6, suu), data(6, suu), 0, 360)
                                End If
                            End If

                        End If
                        cha = 1
                    Catch ex As Exception
                        MessageBox.Show("エラーが発生しました。", "Errer", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

                ' Type 2 continues whatever cha says came before. After a point (cha = 1) it
                ' paints a run of disks from the previous record's end point to its own, blending
                ' size and colour; after a line record (cha 40 or 41) it draws a straight line;
                ' after a shape or text record it draws nothing.
                Case 2
                    If cha = 1 Then
                        ' The segment starts at the previous record's end point data(3), data(4),
                        ' and takes its starting size and colour from that record too.
                        x1 = data(3, suu - 1)
                        y1 = data(4, suu - 1)
                        x2 = data(3, suu)
                        y2 = data(4, suu)
                        太1 = data(6, (suu - 1))
                        太2 = data(6, suu)
                        R1 = data(7, suu - 1)
                        G1 = data(8, suu - 1)
                        B1 = data(9, suu - 1)
                        R2 = data(7, suu)
                        G2 = data(8, suu)
                        B2 = data(9, suu)
                        ' The condition always holds inside this branch; 待ち時間 takes this record's
                        ' data(2), which the pause test in the loop compares with the previous
                        ' record's data(2).
                        If data(5, suu) = 2 Then
                            待ち時間 = data(2, suu)
                        End If

                        ' x and y are absolute distances, and the branches below restore the
                        ' direction. a is the whole-pixel length: (0,0) to (30,40) gives a = 50,
                        ' xx = 0.6, yy = 0.8. When both points coincide, a is 1 and xx, yy are 0,
                        ' so the segment draws just that point.
                        x = Math.Abs(x1 - x2)
                        y = Math.Abs(y1 - y2)
                        If x = 0 And y = 0 Then
                            a = 1
                            xx = 0
                            yy = 0
                        Else
                            a = Int((Math.Sqrt(x ^ 2 + y ^ 2)))
                            xx = x / a
                            yy = y / a
                        End If
                        ' e, the smaller of the two sizes divided by 3 and rounded half up with a
                        ' floor of 1, is the step in 描画タイプ 0. Sizes 7 and 12 give Int(7 / 3 + 0.5)
                        ' = 2; a size of 1 gives Int(0.83) = 0, raised to 1.
                        If 太1 <= 太2 Then
                            '初期の太さは小さい方に合わせる
                            e = 太1
                        Else
                            e = 太2
                        End If
                        e = Int(e / 3 + 1 / 2)
                        If e < 1 Then
                            e = 1
                        End If
                        太さ調整 = -(太1 - 太2) / a
                        赤調整 = (R1 - R2) / a
                        緑調整 = (G1 - G2) / a
                        青調整 = (B1 - B2) / a
                        ' Size and colour change per pixel of length a: from size 10 to 20 over a
                        ' = 50, 太さ調整 is 0.2, so the disk at i = 25 is 15 wide. The Select picks
                        ' the step between disks: e in mode 0, Label5 + 10 pixels in mode 1, every
                        ' pixel in modes 2 and 3, every 10 pixels in mode 4.
                        Select Case 描画タイプ
                            Case 0
                                c = e
                            Case 1
                                c = Val(Label5.Text) + 10
                            Case 2
                                c = 1
                            Case 3
                                c = 1
                            Case 4
                                c = 10
                        End Select
                        ' ii runs from 1 up to a in steps of c, so the last disk can fall short of
                        ' the end point: a = 50 with c = 10 paints at 1, 11, 21, 31 and 41. A step
                        ' larger than a paints only the disk at 1.
                        For ii = 1 To a Step c

                            ' Mode 3 pauses inside the stroke when i is a multiple of 10 and the
                            ' previous record's data(2) equals 待ち時間. A positive Label5 scales the
                            ' wait by (Label5 + 1) * 2, so 10 ms with Label5 = 4 becomes 100 ms.
                            If 描画タイプ = 3 And data(5, suu) <> 1 Then
                                If Int(i / 10) * 10 = i Then
条件1:
                                    If data(2, suu - 1) = 待ち時間 Then
                                        If Label5.Text > 0 Then
                                            待ち時間 = 待ち時間 * (Label5.Text + 1) * 2
                                        End If
                                        Threading.Thread.Sleep(待ち時間)
                                    End If
                                End If
                            End If

                            ' Colours move from the previous record's toward this one's by the
                            ' per-pixel amounts: red 200 to 100 over a = 50 gives 赤調整 = 2, so i =
                            ' 25 uses 150.
                            i = ii
                            赤2 = Int(R1 - 赤調整 * i)
                            緑2 = Int(G1 - 緑調整 * i)
                            青2 = Int(B1 - 青調整 * i)

                            ' Each channel is kept within 0 to 255 because Color.FromArgb throws
                            ' for values outside that range, and Int rounds down, which can take a
                            ' channel just below 0.
                            If 赤2 > 255 Then
                                赤2 = 255
                            End If
                            If 赤2 < 0 Then
                                赤2 = 0
                            End If
                            If 緑2 > 255 Then
                                緑2 = 255
                            End If
                            If 緑2 < 0 Then
                                緑2 = 0
                            End If
                            If 青2 > 255 Then
                                青2 = 255
                            End If
                            If 青2 < 0 Then
                                青2 = 0
                            End If
                            ' At i = 1 a full disk in the start size and colour is painted on the
                            ' start point itself, so the stroke starts round and exactly on the
                            ' previous end point; a failure there is reported in a message box.
                            If i = 1 Then
                                Try
                                    myBrush.Color = Color.FromArgb(R1, G1, B1)
                                    Graphics1.FillPie(myBrush, x1 - 太1 / 2, y1 - 太1 / 2, 太1, 太1, 0, 360)
                                Catch ex As Exception
                                    MessageBox.Show("エラーが発生しました。", "Errer", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                            End If
                            myBrush.Color = Color.FromArgb(赤2, 緑2, 青2)
                            ' xx and yy have no sign, so these branches choose the signs from
                            ' where the end point lies. From (100, 100) to (70, 140): x = 30, y =
                            ' 40, a = 50, and the x1 > x2, y1 < y2 branch moves by (-0.6, +0.8)
                            ' per pixel, reaching (70, 140) at i = 50. The last Else covers right,
                            ' down, down-right and the zero-length case.
                            If x1 < x2 And y1 > y2 Then
                                Graphics1.FillPie(myBrush, x1 + xx * i - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                            Else
                                If x1 > x2 And y1 > y2 Then
                                    Graphics1.FillPie(myBrush, x1 - xx * i - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                Else
                                    If x1 > x2 And y1 < y2 Then
                                        Graphics1.FillPie(myBrush, x1 - xx * i - (太1 + 太さ調整 * i) / 2, y1 + yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                    Else
                                        If y1 = y2 And x1 > x2 Then
                                            Graphics1.FillPie(myBrush, x1 - xx * i - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                        Else
                                            If x1 = x2 And y1 > y2 Then
                                                Graphics1.FillPie(myBrush, x1 - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                            Else
                                                Graphics1.FillPie(myBrush, x1 + xx * i - (太1 + 太さ調整 * i) / 2, y1 + yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                        Next
                    End If
                    ' A line started by a type 40 record continues here: cha = 40 stays set, so
                    ' each type 2 record draws a plain line from the previous type 2 record's end
                    ' point, in that record's colour and this record's width. The partner right
                    ' after the type 40 record draws nothing, because its previous record is not
                    ' type 2.
                    If cha = 40 Then
                        If data(5, suu - 1) = 2 Then
                            x1 = data(3, suu - 1)
                            y1 = data(4, suu - 1)
                            x2 = data(3, suu)
                            y2 = data(4, suu)
                            赤 = data(7, suu - 1)
                            緑 = data(8, suu - 1)
                            青 = data(9, suu - 1)
                            myPen.Width = data(6, suu)
                            myPen.Color = Color.FromArgb(赤, 緑, 青)
                            Graphics1.DrawLine(myPen, x1, y1, x2, y2)
                        End If
                    End If
                    ' The same chain for type 41, with a pen whose colour blends from the previous
                    ' record's colour into light grey over a 10-pixel diagonal; the gradient brush
                    ' repeats that band along the line.
                    If cha = 41 Then
                        If data(5, suu - 1) = 2 Then
                            x1 = data(3, suu - 1)
                            y1 = data(4, suu - 1)
                            x2 = data(3, suu)
                            y2 = data(4, suu)
                            赤 = data(7, suu - 1)
                            緑 = data(8, suu - 1)
                            青 = data(9, suu - 1)
                            p7.X = 0
                            p7.Y = 0
                            p10.X = 10
                            p10.Y = 10
                            Dim LGB1 As LinearGradientBrush
                            LGB1 = New LinearGradientBrush(p7, p10, Color.FromArgb(赤, 緑, 青), Color.LightGray)
                            Dim pen1 As Pen
                            pen1 = New Pen(LGB1, data(6, suu))
                            Graphics1.DrawLine(pen1, x1, y1, x2, y2)
                        End If
                    End If
                ' Type 3 paints a single disk like type 1, without any wait or 従来描画 handling, and
                ' also lets following type 2 or 4 records join to it.
                Case 3
                    myBrush.Color = Color.FromArgb(data(7, suu), data(8, suu), data(9, suu))
                    Graphics1.FillPie(myBrush, data(1, suu) - data(6, suu) / 2, data(2, suu) - data(6, suu) / 2, data(6, suu), data(6, suu), 0, 360)
                    cha = 1
                ' Type 4 is a stroke segment like type 2 without the pauses or error boxes, and in
                ' 描画タイプ 4 it draws nothing at all. Its line chains (cha 40 or 41) still need the
                ' previous record to be type 2, not 4.
                Case 4
                    If 描画タイプ = 4 Then

                    Else

                        If cha = 1 Then
                            x1 = data(3, suu - 1)
                            y1 = data(4, suu - 1)
                            x2 = data(3, suu)
                            y2 = data(4, suu)
                            太1 = data(6, (suu - 1))
                            太2 = data(6, suu)
                            R1 = data(7, suu - 1)
                            G1 = data(8, suu - 1)
                            B1 = data(9, suu - 1)
                            R2 = data(7, suu)
                            G2 = data(8, suu)
                            B2 = data(9, suu)
                            x = Math.Abs(x1 - x2)
                            y = Math.Abs(y1 - y2)
                            If x = 0 And y = 0 Then
                                a = 1
                                xx = 0
                                yy = 0
                            Else
                                a = Int((Math.Sqrt(x ^ 2 + y ^ 2)))
                                xx = x / a
                                yy = y / a
                            End If
                            If 太1 <= 太2 Then
                                '初期の太さは小さい方に合わせる
                                e = 太1
                            Else
                                e = 太2
                            End If
                            e = Int(e / 3 + 1 / 2)
                            If e < 1 Then
                                e = 1
                            End If
                            太さ調整 = -(太1 - 太2) / a
                            赤調整 = (R1 - R2) / a
                            緑調整 = (G1 - G2) / a
                            青調整 = (B1 - B2) / a
                            ' The step differs from Case 2 only in 描画タイプ 3, which steps by 太さ.
                            Select Case 描画タイプ
                                Case 0
                                    c = e
                                Case 1
                                    c = Val(Label5.Text) + 10
                                Case 2
                                    c = 1
                                Case 3
                                    c = 太さ
                            End Select
                            ' With c = 太さ in mode 3 and 太さ = 5, a = 50 paints at 1, 6, 11 and so
                            ' on up to 46.
                            For ii = 1 To a Step c

                                i = ii
                                赤2 = Int(R1 - 赤調整 * i)
                                緑2 = Int(G1 - 緑調整 * i)
                                青2 = Int(B1 - 青調整 * i)

                                If 赤2 > 255 Then
                                    赤2 = 255
                                End If
                                If 赤2 < 0 Then
                                    赤2 = 0
                                End If
                                If 緑2 > 255 Then
                                    緑2 = 255
                                End If
                                If 緑2 < 0 Then
                                    緑2 = 0
                                End If
                                If 青2 > 255 Then
                                    青2 = 255
                                End If
                                If 青2 < 0 Then
                                    青2 = 0
                                End If
                                If i = 1 Then
                                    myBrush.Color = Color.FromArgb(R1, G1, B1)
                                    Graphics1.FillPie(myBrush, x1 - 太1 / 2, y1 - 太1 / 2, 太1, 太1, 0, 360)
                                End If
                                myBrush.Color = Color.FromArgb(赤2, 緑2, 青2)
                                If x1 < x2 And y1 > y2 Then
                                    Graphics1.FillPie(myBrush, x1 + xx * i - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                Else
                                    If x1 > x2 And y1 > y2 Then
                                        Graphics1.FillPie(myBrush, x1 - xx * i - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                    Else
                                        If x1 > x2 And y1 < y2 Then
                                            Graphics1.FillPie(myBrush, x1 - xx * i - (太1 + 太さ調整 * i) / 2, y1 + yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                        Else
                                            If y1 = y2 And x1 > x2 Then
                                                Graphics1.FillPie(myBrush, x1 - xx * i - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                            Else
                                                If x1 = x2 And y1 > y2 Then
                                                    Graphics1.FillPie(myBrush, x1 - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                                Else
                                                    Graphics1.FillPie(myBrush, x1 + xx * i - (太1 + 太さ調整 * i) / 2, y1 + yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If
                        ' A type 4 record extends a type 40 line only when the record before it is
                        ' type 2, so of several type 4 records in a row only the first can draw.
                        If cha = 40 Then
                            If data(5, suu - 1) = 2 Then
                                x1 = data(3, suu - 1)
                                y1 = data(4, suu - 1)
                                x2 = data(3, suu)
                                y2 = data(4, suu)
                                赤 = data(7, suu - 1)
                                緑 = data(8, suu - 1)
                                青 = data(9, suu - 1)
                                myPen.Width = data(6, suu)
                                myPen.Color = Color.FromArgb(赤, 緑, 青)
                                Graphics1.DrawLine(myPen, x1, y1, x2, y2)
                            End If
                        End If
                        If cha = 41 Then
                            If data(5, suu - 1) = 2 Then
                                x1 = data(3, suu - 1)
                                y1 = data(4, suu - 1)
                                x2 = data(3, suu)
                                y2 = data(4, suu)
                                赤 = data(7, suu - 1)
                                緑 = data(8, suu - 1)
                                青 = data(9, suu - 1)
                                p10.X = 0
                                p10.Y = 0
                                p7.X = 10
                                p7.Y = 10

                                Dim LGB1 As LinearGradientBrush
                                LGB1 = New LinearGradientBrush(p10, p7, Color.FromArgb(赤, 緑, 青), Color.LightGray)
                                Dim pen1 As Pen
                                pen1 = New Pen(LGB1, data(6, suu))
                                Graphics1.DrawLine(pen1, x1, y1, x2, y2)
                            End If
                        End If
                    End If

                ' Type 10 draws an elliptical arc outline. The bounding box runs from this
                ' record's data(1), data(2) to the partner's data(3), data(4); the partner's
                ' data(1) and data(2) are the start and sweep angles in degrees, and this record's
                ' data(6) is the pen width.
                Case 10
                    If data(5, suu + 1) = 2 Then
                        x1 = data(1, suu)
                        y1 = data(2, suu)
                        x2 = data(3, suu + 1)
                        y2 = data(4, suu + 1)
                        赤 = data(7, suu)
                        緑 = data(8, suu)
                        青 = data(9, suu)
                        開始角度 = data(1, suu + 1)

                        描画角度 = data(2, suu + 1)
                        ' Both angles 0 is read as a full 360 degree sweep, so a whole ellipse
                        ' needs no stored angle.
                        If 開始角度 = 0 And 描画角度 = 0 Then
                            描画角度 = 360
                        End If
                        ' The corners are reordered so x1, y1 is the top-left: (200, 150) and
                        ' (100, 50) swap both, (100, 150) and (200, 50) swap only y, each giving a
                        ' box at (100, 50) of 100 by 100. xx and yy serve as swap temporaries
                        ' here, the same fields the stroke code uses as step sizes.
                        If x1 >= x2 And y1 >= y2 Then
                            xx = x1
                            x1 = x2
                            x2 = xx
                            yy = y1
                            y1 = y2
                            y2 = yy
                        Else
                            If x1 <= x2 And y1 >= y2 Then
                                yy = y1
                                y1 = y2
                                y2 = yy
                            Else
                                If x1 >= x2 And y1 <= y2 Then
                                    xx = x1
                                    x1 = x2
                                    x2 = xx
                                End If
                            End If
                        End If

                        myPen.Color = Color.FromArgb(赤, 緑, 青)
                        myPen.Width = data(6, suu)
                        Graphics1.DrawArc(myPen, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2), 開始角度, 描画角度)
                        cha = 10
                    End If
                ' Type 11 takes the same box and angles as type 10 and fills the pie slice in this
                ' record's colour.
                Case 11
                    If data(5, suu + 1) = 2 Then
                        x1 = data(1, suu)
                        y1 = data(2, suu)
                        x2 = data(3, suu + 1)
                        y2 = data(4, suu + 1)
                        赤 = data(7, suu)
                        緑 = data(8, suu)
                        青 = data(9, suu)
                        開始角度 = data(1, suu + 1)

                        描画角度 = data(2, suu + 1)
                        If 開始角度 = 0 And 描画角度 = 0 Then
                            描画角度 = 360
                        End If
                        If x1 >= x2 And y1 >= y2 Then
                            xx = x1
                            x1 = x2
                            x2 = xx
                            yy = y1
                            y1 = y2
                            y2 = yy
                        Else
                            If x1 <= x2 And y1 >= y2 Then
                                yy = y1
                                y1 = y2
                                y2 = yy
                            Else
                                If x1 >= x2 And y1 <= y2 Then
                                    xx = x1
                                    x1 = x2
                                    x2 = xx
                                End If
                            End If
                        End If
                        myBrush.Color = Color.FromArgb(赤, 緑, 青)
                        Graphics1.FillPie(myBrush, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2), 開始角度, 描画角度)
                        cha = 11
                    End If
                ' Type 12 fills the pie slice with a woven hatch, foreground from this record's
                ' colour and background from the partner's.
                Case 12
                    If data(5, suu + 1) = 2 Then
                        x1 = data(1, suu)
                        y1 = data(2, suu)
                        x2 = data(3, suu + 1)
                        y2 = data(4, suu + 1)
                        R1 = data(7, suu)
                        G1 = data(8, suu)
                        B1 = data(9, suu)
                        R2 = data(7, suu + 1)
                        G2 = data(8, suu + 1)
                        B2 = data(9, suu + 1)
                        開始角度 = data(1, suu + 1)

                        描画角度 = data(2, suu + 1)
                        If 開始角度 = 0 And 描画角度 = 0 Then
                            描画角度 = 360
                        End If
                        If x1 >= x2 And y1 >= y2 Then
                            xx = x1
                            x1 = x2
                            x2 = xx
                            yy = y1
                            y1 = y2
                            y2 = yy
                        Else
                            If x1 <= x2 And y1 >= y2 Then
                                yy = y1
                                y1 = y2
                                y2 = yy
                            Else
                                If x1 >= x2 And y1 <= y2 Then
                                    xx = x1
                                    x1 = x2
                                    x2 = xx
                                End If
                            End If
                        End If

                        HB1 = New HatchBrush(HatchStyle.Weave, Color.FromArgb(R1, G1, B1), Color.FromArgb(R2, G2, B2))

                        Graphics1.FillPie(HB1, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2), 開始角度, 描画角度)
                        cha = 12
                    End If

                ' Type 13 draws the arc with the grey-blend gradient pen, turned by an extra
                ' rotation equal to the partner's data(2), which is also the sweep angle.
                ' RotateTransform turns about the PictureBox origin, not the arc's centre, and
                ' adds to 回転角, so the arc also moves across the box.
                Case 13
                    If data(5, suu + 1) = 2 Then
                        x1 = data(1, suu)
                        y1 = data(2, suu)
                        x2 = data(3, suu + 1)
                        y2 = data(4, suu + 1)
                        赤 = data(7, suu)
                        緑 = data(8, suu)
                        青 = data(9, suu)
                        開始角度 = data(1, suu + 1)

                        描画角度 = data(2, suu + 1)
                        If 開始角度 = 0 And 描画角度 = 0 Then
                            描画角度 = 360
                        End If
                        If x1 >= x2 And y1 >= y2 Then
                            xx = x1
                            x1 = x2
                            x2 = xx
                            yy = y1
                            y1 = y2
                            y2 = yy
                        Else
                            If x1 <= x2 And y1 >= y2 Then
                                yy = y1
                                y1 = y2
                                y2 = yy
                            Else
                                If x1 >= x2 And y1 <= y2 Then
                                    xx = x1
                                    x1 = x2
                                    x2 = xx
                                End If
                            End If
                        End If
                        Graphics1.ScaleTransform(1, 1)
                        Graphics1.RotateTransform(data(2, suu + 1))
                        p10.X = 0
                        p10.Y = 0
                        p7.X = 10
                        p7.Y = 10
                        LGB = New LinearGradientBrush(p10, p7, Color.FromArgb(赤, 緑, 青), Color.LightGray)
                        Dim pen1 As Pen
                        pen1 = New Pen(LGB, data(6, suu))
                        Graphics1.DrawArc(pen1, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2), 開始角度, 描画角度)
                        ' This also clears 回転角, which is set again for the records that follow.
                        Graphics1.ResetTransform()
                        Graphics1.RotateTransform(回転角)
                        cha = 13
                    End If
                ' Type 14 fills an ellipse in the normalized box by tiling PictureBox2's image;
                ' the tiles line up with the drawing origin, not with the ellipse.
                Case 14
                    If data(5, suu + 1) = 2 Then
                        x1 = data(1, suu)
                        y1 = data(2, suu)
                        x2 = data(3, suu + 1)
                        y2 = data(4, suu + 1)
                        赤 = data(7, suu)
                        緑 = data(8, suu)
                        青 = data(9, suu)
                        If x1 >= x2 And y1 >= y2 Then
                            xx = x1
                            x1 = x2
                            x2 = xx
                            yy = y1
                            y1 = y2
                            y2 = yy
                        Else
                            If x1 <= x2 And y1 >= y2 Then
                                yy = y1
                                y1 = y2
                                y2 = yy
                            Else
                                If x1 >= x2 And y1 <= y2 Then
                                    xx = x1
                                    x1 = x2
                                    x2 = xx
                                End If
                            End If
                        End If
                        bb2 = New TextureBrush(PictureBox2.Image)
                        Graphics1.FillEllipse(bb2, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2))
                        cha = 14
                    End If
                ' Type 15 fills an ellipse with a linear gradient from the top-left to the
                ' bottom-right corner of its box. Colours are swapped whenever the y branch swaps,
                ' so when the y values differ the start colour belongs to the record whose corner
                ' is higher; with equal y the partner's colour comes first.
                Case 15
                    If data(5, suu + 1) = 2 Then
                        x1 = data(1, suu)
                        y1 = data(2, suu)
                        x2 = data(3, suu + 1)
                        y2 = data(4, suu + 1)
                        R1 = data(7, suu)
                        G1 = data(8, suu)
                        B1 = data(9, suu)
                        R2 = data(7, suu + 1)
                        G2 = data(8, suu + 1)
                        B2 = data(9, suu + 1)
                        If x1 >= x2 And y1 >= y2 Then
                            xx = x1
                            x1 = x2
                            x2 = xx
                            yy = y1
                            y1 = y2
                            y2 = yy
                            R1 = data(7, suu + 1)
                            G1 = data(8, suu + 1)
                            B1 = data(9, suu + 1)
                            R2 = data(7, suu)
                            G2 = data(8, suu)
                            B2 = data(9, suu)
                        Else
                            If x1 <= x2 And y1 >= y2 Then
                                yy = y1
                                y1 = y2
                                y2 = yy
                                R1 = data(7, suu + 1)
                                G1 = data(8, suu + 1)
                                B1 = data(9, suu + 1)
                                R2 = data(7, suu)
                                G2 = data(8, suu)
                                B2 = data(9, suu)
                            Else
                                If x1 >= x2 And y1 <= y2 Then
                                    xx = x1
                                    x1 = x2
                                    x2 = xx
                                End If
                            End If
                        End If

                        Dim p1 As Point = New Point(x1, y1)
                        Dim p2 As Point = New Point(x2, y2)

                        Dim LGB1 As LinearGradientBrush
                        LGB1 = New LinearGradientBrush(p1, p2, Color.FromArgb(R1, G1, B1), Color.FromArgb(R2, G2, B2))


                        Graphics1.FillEllipse(LGB1, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2))
                        cha = 15

                    End If
                ' Type 20 outlines the normalized box in this record's colour with data(6) as pen
                ' width.
                Case 20
                    If data(5, suu + 1) = 2 Then
                        x1 = data(1, suu)
                        y1 = data(2, suu)
                        x2 = data(3, suu + 1)
                        y2 = data(4, suu + 1)
                        赤 = data(7, suu)
                        緑 = data(8, suu)
                        青 = data(9, suu)
                        If x1 >= x2 And y1 >= y2 Then
                            xx = x1
                            x1 = x2
                            x2 = xx
                            yy = y1
                            y1 = y2
                            y2 = yy
                        Else
                            If x1 <= x2 And y1 >= y2 Then
                                yy = y1
                                y1 = y2
                                y2 = yy
                            Else
                                If x1 >= x2 And y1 <= y2 Then
                                    xx = x1
                                    x1 = x2
                                    x2 = xx
                                End If
                            End If
                        End If
                        myPen.Color = Color.FromArgb(赤, 緑, 青)
                        myPen.Width = data(6, suu)
                        Graphics1.DrawRectangle(myPen, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2))
                        cha = 20
                    End If

                ' Type 21 fills the same box solid in this record's colour.
                Case 21
                    If data(5, suu + 1) = 2 Then
                        x1 = data(1, suu)
                        y1 = data(2, suu)
                        x2 = data(3, suu + 1)
                        y2 = data(4, suu + 1)
                        赤 = data(7, suu)
                        緑 = data(8, suu)
                        青 = data(9, suu)
                        If x1 >= x2 And y1 >= y2 Then
                            xx = x1
                            x1 = x2
                            x2 = xx
                            yy = y1
                            y1 = y2
                            y2 = yy
                        Else
                            If x1 <= x2 And y1 >= y2 Then
                                yy = y1
                                y1 = y2
                                y2 = yy
                            Else
                                If x1 >= x2 And y1 <= y2 Then
                                    xx = x1
                                    x1 = x2
                                    x2 = xx
                                End If
                            End If
                        End If
                        myBrush.Color = Color.FromArgb(赤, 緑, 青)
                        Graphics1.FillRectangle(myBrush, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2))
                        cha = 21
                    End If
                ' Type 22 fills the box with the woven hatch of this record's and the partner's
                ' colours.
                Case 22
                    If data(5, suu + 1) = 2 Then
                        x1 = data(1, suu)
                        y1 = data(2, suu)
                        x2 = data(3, suu + 1)
                        y2 = data(4, suu + 1)
                        R1 = data(7, suu)
                        G1 = data(8, suu)
                        B1 = data(9, suu)
                        R2 = data(7, suu + 1)
                        G2 = data(8, suu + 1)
                        B2 = data(9, suu + 1)
                        If x1 >= x2 And y1 >= y2 Then
                            xx = x1
                            x1 = x2
                            x2 = xx
                            yy = y1
                            y1 = y2
                            y2 = yy
                        Else
                            If x1 <= x2 And y1 >= y2 Then
                                yy = y1
                                y1 = y2
                                y2 = yy
                            Else
                                If x1 >= x2 And y1 <= y2 Then
                                    xx = x1
                                    x1 = x2
                                    x2 = xx
                                End If
                            End If
                        End If

                        HB1 = New HatchBrush(HatchStyle.Weave, Color.FromArgb(R1, G1, B1), Color.FromArgb(R2, G2, B2))
                        Graphics1.FillRectangle(HB1, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2))
                        cha = 22
                    End If
                ' Type 23 outlines the box with a pen that blends this record's colour into light
                ' grey every 10 pixels diagonally, with data(6) as width.
                Case 23
                    If data(5, suu + 1) = 2 Then
                        x1 = data(1, suu)
                        y1 = data(2, suu)
                        x2 = data(3, suu + 1)
                        y2 = data(4, suu + 1)

                        赤 = data(7, suu)
                        緑 = data(8, suu)
                        青 = data(9, suu)
                        If x1 >= x2 And y1 >= y2 Then
                            xx = x1
                            x1 = x2
                            x2 = xx
                            yy = y1
                            y1 = y2
                            y2 = yy
                        Else
                            If x1 <= x2 And y1 >= y2 Then
                                yy = y1
                                y1 = y2
                                y2 = yy
                            Else
                                If x1 >= x2 And y1 <= y2 Then
                                    xx = x1
                                    x1 = x2
                                    x2 = xx
                                End If
                            End If
                        End If
                        p10.X = 0
                        p10.Y = 0
                        p7.X = 10
                        p7.Y = 10
                        LGB = New LinearGradientBrush(p10, p7, Color.FromArgb(赤, 緑, 青), Color.LightGray)
                        Dim pen1 As Pen
                        pen1 = New Pen(LGB, data(6, suu))
                        Graphics1.DrawRectangle(pen1, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2))
                        cha = 23
                    End If
                ' Type 24 fills the box by tiling PictureBox2's image.
                Case 24
                    If data(5, suu + 1) = 2 Then
                        x1 = data(1, suu)
                        y1 = data(2, suu)
                        x2 = data(3, suu + 1)
                        y2 = data(4, suu + 1)

                        赤 = data(7, suu)
                        緑 = data(8, suu)
                        青 = data(9, suu)
                        If x1 >= x2 And y1 >= y2 Then
                            xx = x1
                            x1 = x2
                            x2 = xx
                            yy = y1
                            y1 = y2
                            y2 = yy
                        Else
                            If x1 <= x2 And y1 >= y2 Then
                                yy = y1
                                y1 = y2
                                y2 = yy
                            Else
                                If x1 >= x2 And y1 <= y2 Then
                                    xx = x1
                                    x1 = x2
                                    x2 = xx
                                End If
                            End If
                        End If
                        bb2 = New TextureBrush(PictureBox2.Image)
                        Graphics1.FillRectangle(bb2, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2))
                        cha = 24
                    End If

                ' Type 30 fills a rectangle with a vertical gradient, its two colours chosen by
                ' the same swap rule as type 15.
                Case 30
                    If data(5, suu + 1) = 2 Then
                        x1 = data(1, suu)
                        y1 = data(2, suu)
                        x2 = data(3, suu + 1)
                        y2 = data(4, suu + 1)
                        R1 = data(7, suu)
                        G1 = data(8, suu)
                        B1 = data(9, suu)
                        R2 = data(7, suu + 1)
                        G2 = data(8, suu + 1)
                        B2 = data(9, suu + 1)
                        If x1 >= x2 And y1 >= y2 Then
                            xx = x1
                            x1 = x2
                            x2 = xx
                            yy = y1
                            y1 = y2
                            y2 = yy
                            R1 = data(7, suu + 1)
                            G1 = data(8, suu + 1)
                            B1 = data(9, suu + 1)
                            R2 = data(7, suu)
                            G2 = data(8, suu)
                            B2 = data(9, suu)
                        Else
                            If x1 <= x2 And y1 >= y2 Then
                                yy = y1
                                y1 = y2
                                y2 = yy
                                R1 = data(7, suu + 1)
                                G1 = data(8, suu + 1)
                                B1 = data(9, suu + 1)
                                R2 = data(7, suu)
                                G2 = data(8, suu)
                                B2 = data(9, suu)
                            Else
                                If x1 >= x2 And y1 <= y2 Then
                                    xx = x1
                                    x1 = x2
                                    x2 = xx
                                End If
                            End If
                        End If
                        ' The gradient runs from the top of PictureBox1 to its bottom, not across
                        ' the rectangle, so a rectangle whose top sits halfway down the box starts
                        ' with a half-and-half blend; its colours depend on where it is drawn.
                        p10.X = 0
                        p10.Y = 0
                        p7.X = 0
                        p7.Y = PictureBox1.Height
                        Dim LGB1 As LinearGradientBrush
                        LGB1 = New LinearGradientBrush(p10, p7, Color.FromArgb(R1, G1, B1), Color.FromArgb(R2, G2, B2))
                        Graphics1.FillRectangle(LGB1, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2))
                        cha = 30
                    End If
                ' Type 40 starts a line chain: a straight line from this record's data(3), data(4)
                ' to the partner's, in this record's colour and width. Each later type 2 record
                ' adds a segment in Case 2 while cha stays 40.
                Case 40
                    If data(5, suu + 1) = 2 Then
                        x1 = data(3, suu)
                        y1 = data(4, suu)
                        x2 = data(3, suu + 1)
                        y2 = data(4, suu + 1)
                        赤 = data(7, suu)
                        緑 = data(8, suu)
                        青 = data(9, suu)
                        myPen.Width = data(6, suu)
                        myPen.Color = Color.FromArgb(赤, 緑, 青)
                        Graphics1.DrawLine(myPen, x1, y1, x2, y2)
                        cha = 40
                    End If
                ' Type 41 is the same chain drawn with the grey-blend gradient pen.
                Case 41
                    If data(5, suu + 1) = 2 Then
                        x1 = data(3, suu)
                        y1 = data(4, suu)
                        x2 = data(3, suu + 1)
                        y2 = data(4, suu + 1)
                        赤 = data(7, suu)
                        緑 = data(8, suu)
                        青 = data(9, suu)
                        p10.X = 0
                        p10.Y = 0
                        p7.X = 10
                        p7.Y = 10
                        Dim LGB1 As LinearGradientBrush
                        LGB1 = New LinearGradientBrush(p10, p7, Color.FromArgb(赤, 緑, 青), Color.LightGray)
                        Dim pen1 As Pen
                        pen1 = New Pen(LGB1, data(6, suu))
                        Graphics1.DrawLine(pen1, x1, y1, x2, y2)
                        cha = 41
                    End If
                ' Type 50 draws the text 文字(suu). In check-list enlarged mode it instead fills the
                ' view with 文字(指定位置) and ends the whole call.
                Case 50
                    ' The length of 文字(指定位置) picks one band: 倍率 is the line pitch, 指定数max the
                    ' number of lines, 指定数min the characters per line, S1 the offset before the
                    ' first line and S2 the font size from 太さ. Lines times characters equals each
                    ' band's top length (9 × 13 = 117, 8 × 12 = 96), so nothing is cut except
                    ' beyond 920 characters in the first band.
                    If チェックリスト = 1 And 拡大表示 = 1 Then

                        myBrush.Color = Color.FromArgb(赤, 緑, 青)
                        '文字分割　長さで判断

                        If Len(文字(指定位置)) > 200 Then
                            倍率 = 30
                            指定数max = 23
                            指定数min = 40
                            ' With 倍率 = 30, S1 = -20, so line aaa sits at y = -20 + 30 × aaa: 10,
                            ' 40, 70 and so on. S2 = 太さ / 10 × 23, so 太さ = 10 gives 23-point text,
                            ' rounded to an Integer.
                            S1 = 10 - 倍率
                            '倍率　太さ
                            S2 = 太さ / 10 * 23

                            文字フォント8 = New Font(フォント(指定位置 + 1), S2, FontStyle.Bold)
                            For aaa = 1 To 指定数max Step 1
                                fillstring = Mid(文字(指定位置), 1 + 指定数min * (aaa - 1), 指定数min * aaa)

                                ' Each line starts at x97 across and goes through the same
                                ' Graphics1, so the 回転角 rotation applies to it as well.
                                Graphics1.DrawString(Mid(fillstring, 1, 指定数min), 文字フォント8, myBrush, (x97), (S1 + 倍率 * aaa))

                            Next aaa
                        End If

                        If Len(文字(指定位置)) > 117 And Len(文字(指定位置)) < 201 Then
                            倍率 = 70
                            指定数max = 10
                            指定数min = 20
                            S1 = 5 - 倍率
                            S2 = 太さ / 10 * 46
                            文字フォント7 = New Font(フォント(指定位置 + 1), S2, FontStyle.Bold)
                            For aaa = 1 To 指定数max Step 1
                                fillstring = Mid(文字(指定位置), 1 + 指定数min * (aaa - 1), 指定数min * aaa)
                                Graphics1.DrawString(Mid(fillstring, 1, 指定数min), 文字フォント7, myBrush, (x97), (S1 + 倍率 * aaa))
                            Next aaa
                        End If
                        If Len(文字(指定位置)) > 96 And Len(文字(指定位置)) < 118 Then
                            倍率 = 75
                            指定数max = 9
                            指定数min = 13
                            S1 = 0 - 倍率
                            S2 = 太さ / 10 * 62
                            文字フォント6 = New Font(フォント(指定位置 + 1), S2, FontStyle.Bold)
                            For aaa = 1 To 指定数max Step 1
                                fillstring = Mid(文字(指定位置), 1 + 指定数min * (aaa - 1), 指定数min * aaa)
                                Graphics1.DrawString(Mid(fillstring, 1, 指定数min), 文字フォント6, myBrush, (x97), (S1 + 倍率 * aaa))
                            Next aaa
                        End If
                        If Len(文字(指定位置)) > 77 And Len(文字(指定位置)) < 97 Then
                            倍率 = 85
                            指定数max = 8
                            指定数min = 12
                            S1 = 0 - 倍率
                            S2 = 太さ / 10 * 70
                            文字フォント5 = New Font(フォント(指定位置 + 1), S2, FontStyle.Bold)
                            For aaa = 1 To 指定数max Step 1
                                fillstring = Mid(文字(指定位置), 1 + 指定数min * (aaa - 1), 指定数min * aaa)
                                Graphics1.DrawString(Mid(fillstring, 1, 指定数min), 文字フォント5, myBrush, (x97), (S1 + 倍率 * aaa))
                            Next aaa
                        End If
                        If Len(文字(指定位置)) > 60 And Len(文字(指定位置)) < 78 Then
                            倍率 = 100
                            指定数max = 7
                            指定数min = 11
                            S1 = 0 - 倍率
                            S2 = 太さ / 10 * 74
                            文字フォント4 = New Font(フォント(指定位置 + 1), S2, FontStyle.Bold)
                            For aaa = 1 To 指定数max Step 1
                                fillstring = Mid(文字(指定位置), 1 + 指定数min * (aaa - 1), 指定数min * aaa)
                                Graphics1.DrawString(Mid(fillstring, 1, 指定数min), 文字フォント4, myBrush, (x97), (S1 + 倍率 * aaa))
                            Next aaa
                        End If
                        If Len(文字(指定位置)) > 50 And Len(文字(指定位置)) < 61 Then
                            倍率 = 115
                            指定数max = 6
                            指定数min = 10
                            S1 = 10 - 倍率
                            S2 = 太さ / 10 * 85
                            文字フォント3 = New Font(フォント(指定位置 + 1), S2, FontStyle.Bold)
                            For aaa = 1 To 指定数max Step 1
                                fillstring = Mid(文字(指定位置), 1 + 指定数min * (aaa - 1), 指定数min * aaa)
                                Graphics1.DrawString(Mid(fillstring, 1, 指定数min), 文字フォント3, myBrush, (x97), (S1 + 倍率 * aaa))
                            Next aaa
                        End If
                        ' A 45-character text falls here: five lines of 10 at y = 10, 150, 290,
                        ' 430 and 570, the last holding characters 41 to 45.
                        If Len(文字(指定位置)) > 40 And Len(文字(指定位置)) < 51 Then
                            倍率 = 140
                            指定数max = 5
                            指定数min = 10
                            S1 = 10 - 倍率
                            S2 = 太さ / 10 * 85
                            文字フォント2 = New Font(フォント(指定位置 + 1), S2, FontStyle.Bold)

                            For aaa = 1 To 指定数max Step 1
                                fillstring = Mid(文字(指定位置), 1 + 指定数min * (aaa - 1), 指定数min * aaa)
                                Graphics1.DrawString(Mid(fillstring, 1, 指定数min), 文字フォント2, myBrush, (x97), (S1 + 倍率 * aaa))
                            Next aaa
                        End If
                        If Len(文字(指定位置)) > 30 And Len(文字(指定位置)) < 41 Then
                            倍率 = 150
                            指定数max = 4
                            指定数min = 10
                            S1 = 50 - 倍率
                            S2 = 太さ / 10 * 85
                            文字フォント1 = New Font(フォント(指定位置 + 1), S2, FontStyle.Bold)
                            For aaa = 1 To 指定数max Step 1
                                fillstring = Mid(文字(指定位置), 1 + 指定数min * (aaa - 1), 指定数min * aaa)
                                Graphics1.DrawString(Mid(fillstring, 1, 指定数min), 文字フォント1, myBrush, (x97), (S1 + 倍率 * aaa))
                            Next aaa
                        End If
                        If Len(文字(指定位置)) > 20 And Len(文字(指定位置)) < 31 Then
                            倍率 = 200
                            指定数max = 3
                            指定数min = 10
                            S1 = 100 - 倍率
                            S2 = 太さ / 10 * 85
                            文字フォント16 = New Font(フォント(指定位置 + 1), S2, FontStyle.Bold)
                            For aaa = 1 To 指定数max Step 1
                                fillstring = Mid(文字(指定位置), 1 + 指定数min * (aaa - 1), 指定数min * aaa)
                                Graphics1.DrawString(Mid(fillstring, 1, 指定数min), 文字フォント16, myBrush, (x97), (S1 + 倍率 * aaa))
                            Next aaa
                        End If
                        If Len(文字(指定位置)) > 10 And Len(文字(指定位置)) < 21 Then
                            倍率 = 200
                            指定数max = 2
                            指定数min = 10
                            S1 = 200 - 倍率
                            S2 = 太さ / 10 * 85
                            文字フォント17 = New Font(フォント(指定位置 + 1), S2, FontStyle.Bold)
                            For aaa = 1 To 指定数max Step 1
                                fillstring = Mid(文字(指定位置), 1 + 指定数min * (aaa - 1), 指定数min * aaa)
                                Graphics1.DrawString(Mid(fillstring, 1, 指定数min), 文字フォント17, myBrush, (x97), (S1 + 倍率 * aaa))
                            Next aaa
                        End If
                        ' Texts of 10 characters or fewer, including an empty one, go on a single
                        ' line at (0, 250) in a slightly larger size, 太さ / 10 × 90.
                        If Len(文字(指定位置)) > 10 Then


                        Else

                            S2 = 太さ / 10 * 90

                            文字フォント9 = New Font(フォント(指定位置 + 1), S2, FontStyle.Bold)
                            Graphics1.DrawString(文字(指定位置), 文字フォント9, myBrush, 0, 250)

                        End If
                        ' Ends the whole call here, so no later record is drawn and restoring 赤,
                        ' 緑, 青, 描画タイプ and 開始 after the loop is skipped.
                        Exit Sub
                    End If
                    ' cha is set before the partner check, so even an unpaired text record ends
                    ' any stroke or line chain in progress.
                    cha = 50
                    If data(5, suu + 1) = 2 Then

                        x1 = data(1, suu)
                        y1 = data(2, suu)
                        x2 = data(3, suu + 1)
                        y2 = data(4, suu + 1)
                        赤 = data(7, suu)
                        緑 = data(8, suu)
                        青 = data(9, suu)
                        myBrush.Color = Color.FromArgb(赤, 緑, 青)
                        ' The origin moves to this record's data(1), data(2) and then turns by the
                        ' partner's data(2) degrees; both are prepended to the 回転角 rotation, so
                        ' the text, drawn at (0, 0), turns about its own anchor point.
                        Graphics1.TranslateTransform(x1, y1)
                        Graphics1.ScaleTransform(1, 1)
                        Graphics1.RotateTransform(data(2, suu + 1))
                        ' The partner's data(1) chooses the style: 0 plain, 1 bold, 2 italic, 3
                        ' bold italic, 4 underline, 5 bold underline, 6 italic underline, 7 all
                        ' three, 8 strikeout, 9 to 11 strikeout with bold, italic or both, and 12
                        ' bold vertical text. Font name and size come from フォント(suu + 1) and the
                        ' partner's data(6); other style values draw nothing.
                        Select Case (data(1, suu + 1))
                            Case 0

                                文字フォント10 = New Font(フォント(suu + 1), data(6, suu + 1))

                                ' At size 14.25 in check-list mode the plain and bold styles show
                                ' only the first 15 characters.
                                If data(6, suu + 1) = 14.25 And チェックリスト = 1 Then
                                    Graphics1.DrawString(Mid(文字(suu), 1, 15), 文字フォント10, myBrush, 0, 0)
                                Else
                                    Graphics1.DrawString(文字(suu), 文字フォント10, myBrush, 0, 0)
                                End If

                            Case 1
                                文字フォント11 = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Bold)
                                If data(6, suu + 1) = 14.25 And チェックリスト = 1 Then
                                    Graphics1.DrawString(Mid(文字(suu), 1, 15), 文字フォント11, myBrush, 0, 0)
                                Else
                                    Graphics1.DrawString(文字(suu), 文字フォント11, myBrush, 0, 0)
                                End If

                            Case 2
                                文字フォント12 = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Italic)
                                Graphics1.DrawString(文字(suu), 文字フォント12, myBrush, 0, 0)


                            Case 3
                                文字フォント13 = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Bold Or FontStyle.Italic)
                                Graphics1.DrawString(文字(suu), 文字フォント13, myBrush, 0, 0)

                            Case 4
                                文字フォント14 = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Underline)
                                Graphics1.DrawString(文字(suu), 文字フォント14, myBrush, 0, 0)

                            Case 5
                                文字フォント15 = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Bold Or FontStyle.Underline)
                                Graphics1.DrawString(文字(suu), 文字フォント15, myBrush, 0, 0)
                            Case 6
                                文字フォント12 = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Italic Or FontStyle.Underline)
                                Graphics1.DrawString(文字(suu), 文字フォント12, myBrush, 0, 0)
                            Case 7
                                文字フォント15 = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                                Graphics1.DrawString(文字(suu), 文字フォント15, myBrush, 0, 0)
                            Case 8
                                文字フォント11 = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Strikeout)
                                Graphics1.DrawString(文字(suu), 文字フォント11, myBrush, 0, 0)
                            Case 9
                                文字フォント15 = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Bold Or FontStyle.Strikeout)
                                Graphics1.DrawString(文字(suu), 文字フォント15, myBrush, 0, 0)
                            Case 10
                                文字フォント15 = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Italic Or FontStyle.Strikeout)
                                Graphics1.DrawString(文字(suu), 文字フォント15, myBrush, 0, 0)
                            Case 11
                                文字フォント15 = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Bold Or FontStyle.Italic Or FontStyle.Strikeout)
                                Graphics1.DrawString(文字(suu), 文字フォント15, myBrush, 0, 0)
                            Case 12
                                ' DirectionVertical lays the characters out top to bottom from the
                                ' anchor point.
                                qqq = New StringFormat(StringFormatFlags.DirectionVertical)
                                文字フォント1 = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Bold)
                                Graphics1.DrawString(文字(suu), 文字フォント1, myBrush, 0, 0, qqq)
                        End Select

                        ' This also clears 回転角, which is set again for the records that follow.
                        Graphics1.ResetTransform()
                        Graphics1.RotateTransform(回転角)
                    End If
                ' Type 60 marks the record after it as the first polygon vertex; it draws nothing
                ' itself.
                Case 60
                    shuu = suu + 1
                ' Type 61 closes the polygon: the vertices are the end points data(3), data(4) of
                ' records shuu to suu - 1, and the fill colour is that of record shuu. With 60 at
                ' record 10, vertices 11 to 15 and 61 at 16, shuu = 11, k = 15 and there are five
                ' vertices.
                Case 61
                    ' ペイント描画 = 1 skips the fill and goes straight to the step to the next record.
                    If ペイント描画 = 1 Then
                        'ペイント無しにした。
                        GoTo tuginohakaki
                    End If
                    Dim j2 As Integer
                    Dim 赤3 As Integer, 緑3 As Integer, 青3 As Integer
                    ' patternx and patterny use slots 1 to 角max; slot 0 is left unused.
                    Dim patternx(角max) As Single, patterny(角max) As Single
                    ' k is the last vertex record, the one just before this type 61 record.
                    k = suu - 1
                    Dim bt As Bitmap
                    bt = New Bitmap(PictureBox1.Width, PictureBox1.Height)
                    赤3 = data(7, shuu)
                    緑3 = data(8, shuu)
                    青3 = data(9, shuu)
                    i = 1
                    ' With more than 角max vertices, a notice is shown and only the first 角max
                    ' are used.
                    If 角max <= k - shuu Then
                        MessageBox.Show("最大数を超えましたので一部塗りつぶします。", "ガイド", MessageBoxButtons.OK, MessageBoxIcon.None)
                        ' Slot i holds vertex record shuu + i - 1; a copy that fails still
                        ' advances i, so later vertices keep their slots.
                        For j2 = shuu To shuu + 角max - 1
                            Try
                                patternx(i) = data(3, j2)
                                patterny(i) = data(4, j2)
                            Catch ex As Exception
                                MessageBox.Show("エラーが発生しました。", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try
                            i = i + 1
                        Next
                        ' Unused slots up to 角max repeat the last vertex, so the extra points sit
                        ' on one spot and add no area to the fill. In the example above, slots 6
                        ' onward all hold record 15's point.
                        For j2 = i To 角max
                            patternx(j2) = data(3, k)
                            patterny(j2) = data(4, k)
                        Next
                    Else
                        i = 1
                        ' Fewer vertices than 角max: every record from shuu to k is copied in
                        ' order, starting at slot 1.
                        For j2 = shuu To k
                            patternx(i) = data(3, j2)
                            patterny(i) = data(4, j2)
                            i = i + 1
                        Next
                        For j2 = i To 角max
                            patternx(j2) = data(3, k)
                            patterny(j2) = data(4, k)
                        Next
                    End If
                    ' pts takes slots 1 to 300 as a fixed list of 300 points, so padded slots
                    ' become repeated end points and FillPolygon joins the last point back to the
                    ' first.
                    Dim pts(299) As Point
                    pts(0) = New Point(patternx(1), patterny(1))
                    pts(1) = New Point(patternx(2), patterny(2))
                    pts(2) = New Point(patternx(3), patterny(3))
                    pts(3) = New Point(patternx(4), patterny(4))
                    pts(4) = New Point(patternx(5), patterny(5))
                    pts(5) = New Point(patternx(6), patterny(6))
                    pts(6) = New Point(patternx(7), patterny(7))
                    pts(7) = New Point(patternx(8), patterny(8))
                    pts(8) = New Point(patternx(9), patterny(9))
                    pts(9) = New Point(patternx(10), patterny(10))
                    pts(10) = New Point(patternx(11), patterny(11))
                    pts(11) = New Point(patternx(12), patterny(12))
                    pts(12) = New Point(patternx(13), patterny(13))
                    pts(13) = New Point(patternx(14), patterny(14))
                    pts(14) = New Point(patternx(15), patterny(15))
                    pts(15) = New Point(patternx(16), patterny(16))
                    pts(16) = New Point(patternx(17), patterny(17))
                    pts(17) = New Point(patternx(18), patterny(18))
                    pts(18) = New Point(patternx(19), patterny(19))
                    pts(19) = New Point(patternx(20), patterny(20))
                    pts(20) = New Point(patternx(21), patterny(21))
                    pts(21) = New Point(patternx(22), patterny(22))
                    pts(22) = New Point(patternx(23), patterny(23))
                    pts(23) = New Point(patternx(24), patterny(24))
                    pts(24) = New Point(patternx(25), patterny(25))
                    pts(25) = New Point(patternx(26), patterny(26))
                    pts(26) = New Point(patternx(27), patterny(27))
                    pts(27) = New Point(patternx(28), patterny(28))
                    pts(28) = New Point(patternx(29), patterny(29))
                    pts(29) = New Point(patternx(30), patterny(30))
                    pts(30) = New Point(patternx(31), patterny(31))
                    pts(31) = New Point(patternx(32), patterny(32))
                    pts(32) = New Point(patternx(33), patterny(33))
                    pts(33) = New Point(patternx(34), patterny(34))
                    pts(34) = New Point(patternx(35), patterny(35))
                    pts(35) = New Point(patternx(36), patterny(36))
                    pts(36) = New Point(patternx(37), patterny(37))
                    pts(37) = New Point(patternx(38), patterny(38))
                    pts(38) = New Point(patternx(39), patterny(39))
                    pts(39) = New Point(patternx(40), patterny(40))
                    pts(40) = New Point(patternx(41), patterny(41))
                    pts(41) = New Point(patternx(42), patterny(42))
                    pts(42) = New Point(patternx(43), patterny(43))
                    pts(43) = New Point(patternx(44), patterny(44))
                    pts(44) = New Point(patternx(45), patterny(45))
                    pts(45) = New Point(patternx(46), patterny(46))
                    pts(46) = New Point(patternx(47), patterny(47))
                    pts(47) = New Point(patternx(48), patterny(48))
                    pts(48) = New Point(patternx(49), patterny(49))
                    pts(49) = New Point(patternx(50), patterny(50))
                    pts(50) = New Point(patternx(51), patterny(51))
                    pts(51) = New Point(patternx(52), patterny(52))
                    pts(52) = New Point(patternx(53), patterny(53))
                    pts(53) = New Point(patternx(54), patterny(54))
                    pts(54) = New Point(patternx(55), patterny(55))
                    pts(55) = New Point(patternx(56), patterny(56))
                    pts(56) = New Point(patternx(57), patterny(57))
                    pts(57) = New Point(patternx(58), patterny(58))
                    pts(58) = New Point(patternx(59), patterny(59))
                    pts(59) = New Point(patternx(60), patterny(60))
                    pts(60) = New Point(patternx(61), patterny(61))
                    pts(61) = New Point(patternx(62), patterny(62))
                    pts(62) = New Point(patternx(63), patterny(63))
                    pts(63) = New Point(patternx(64), patterny(64))
                    pts(64) = New Point(patternx(65), patterny(65))
                    pts(65) = New Point(patternx(66), patterny(66))
                    pts(66) = New Point(patternx(67), patterny(67))
                    pts(67) = New Point(patternx(68), patterny(68))
                    pts(68) = New Point(patternx(69), patterny(69))
                    pts(69) = New Point(patternx(70), patterny(70))
                    pts(70) = New Point(patternx(71), patterny(71))
                    pts(71) = New Point(patternx(72), patterny(72))
                    pts(72) = New Point(patternx(73), patterny(73))
                    pts(73) = New Point(patternx(74), patterny(74))
                    pts(74) = New Point(patternx(75), patterny(75))
                    pts(75) = New Point(patternx(76), patterny(76))
                    pts(76) = New Point(patternx(77), patterny(77))
                    pts(77) = New Point(patternx(78), patterny(78))
                    pts(78) = New Point(patternx(79), patterny(79))
                    pts(79) = New Point(patternx(80), patterny(80))
                    pts(80) = New Point(patternx(81), patterny(81))
                    pts(81) = New Point(patternx(82), patterny(82))
                    pts(82) = New Point(patternx(83), patterny(83))
                    pts(83) = New Point(patternx(84), patterny(84))
                    pts(84) = New Point(patternx(85), patterny(85))
                    pts(85) = New Point(patternx(86), patterny(86))
                    pts(86) = New Point(patternx(87), patterny(87))
                    pts(87) = New Point(patternx(88), patterny(88))
                    pts(88) = New Point(patternx(89), patterny(89))
                    pts(89) = New Point(patternx(90), patterny(90))
                    pts(90) = New Point(patternx(91), patterny(91))
                    pts(91) = New Point(patternx(92), patterny(92))
                    pts(92) = New Point(patternx(93), patterny(93))
                    pts(93) = New Point(patternx(94), patterny(94))
                    pts(94) = New Point(patternx(95), patterny(95))
                    pts(95) = New Point(patternx(96), patterny(96))
                    pts(96) = New Point(patternx(97), patterny(97))
                    pts(97) = New Point(patternx(98), patterny(98))
                    pts(98) = New Point(patternx(99), patterny(99))
                    pts(99) = New Point(patternx(100), patterny(100))
                    pts(100) = New Point(patternx(101), patterny(101))
                    pts(101) = New Point(patternx(102), patterny(102))
                    pts(102) = New Point(patternx(103), patterny(103))
                    pts(103) = New Point(patternx(104), patterny(104))
                    pts(104) = New Point(patternx(105), patterny(105))
                    pts(105) = New Point(patternx(106), patterny(106))
                    pts(106) = New Point(patternx(107), patterny(107))
                    pts(107) = New Point(patternx(108), patterny(108))
                    pts(108) = New Point(patternx(109), patterny(109))
                    pts(109) = New Point(patternx(110), patterny(110))
                    pts(110) = New Point(patternx(111), patterny(111))
                    pts(111) = New Point(patternx(112), patterny(112))
                    pts(112) = New Point(patternx(113), patterny(113))
                    pts(113) = New Point(patternx(114), patterny(114))
                    pts(114) = New Point(patternx(115), patterny(115))
                    pts(115) = New Point(patternx(116), patterny(116))
                    pts(116) = New Point(patternx(117), patterny(117))
                    pts(117) = New Point(patternx(118), patterny(118))
                    pts(118) = New Point(patternx(119), patterny(119))
                    pts(119) = New Point(patternx(120), patterny(120))
                    pts(120) = New Point(patternx(121), patterny(121))
                    pts(121) = New Point(patternx(122), patterny(122))
                    pts(122) = New Point(patternx(123), patterny(123))
                    pts(123) = New Point(patternx(124), patterny(124))
                    pts(124) = New Point(patternx(125), patterny(125))
                    pts(125) = New Point(patternx(126), patterny(126))
                    pts(126) = New Point(patternx(127), patterny(127))
                    pts(127) = New Point(patternx(128), patterny(128))
                    pts(128) = New Point(patternx(129), patterny(129))
                    pts(129) = New Point(patternx(130), patterny(130))
                    pts(130) = New Point(patternx(131), patterny(131))
                    pts(131) = New Point(patternx(132), patterny(132))
                    pts(132) = New Point(patternx(133), patterny(133))
                    pts(133) = New Point(patternx(134), patterny(134))
                    pts(134) = New Point(patternx(135), patterny(135))
                    pts(135) = New Point(patternx(136), patterny(136))
                    pts(136) = New Point(patternx(137), patterny(137))
                    pts(137) = New Point(patternx(138), patterny(138))
                    pts(138) = New Point(patternx(139), patterny(139))
                    pts(139) = New Point(patternx(140), patterny(140))
                    pts(140) = New Point(patternx(141), patterny(141))
                    pts(141) = New Point(patternx(142), patterny(142))
                    pts(142) = New Point(patternx(143), patterny(143))
                    pts(143) = New Point(patternx(144), patterny(144))
                    pts(144) = New Point(patternx(145), patterny(145))
                    pts(145) = New Point(patternx(146), patterny(146))
                    pts(146) = New Point(patternx(147), patterny(147))
                    pts(147) = New Point(patternx(148), patterny(148))
                    pts(148) = New Point(patternx(149), patterny(149))
                    pts(149) = New Point(patternx(150), patterny(150))
                    pts(150) = New Point(patternx(151), patterny(151))
                    pts(151) = New Point(patternx(152), patterny(152))
                    pts(152) = New Point(patternx(153), patterny(153))
                    pts(153) = New Point(patternx(154), patterny(154))
                    pts(154) = New Point(patternx(155), patterny(155))
                    pts(155) = New Point(patternx(156), patterny(156))
                    pts(156) = New Point(patternx(157), patterny(157))
                    pts(157) = New Point(patternx(158), patterny(158))
                    pts(158) = New Point(patternx(159), patterny(159))
                    pts(159) = New Point(patternx(160), patterny(160))
                    pts(160) = New Point(patternx(161), patterny(161))
                    pts(161) = New Point(patternx(162), patterny(162))
                    pts(162) = New Point(patternx(163), patterny(163))
                    pts(163) = New Point(patternx(164), patterny(164))
                    pts(164) = New Point(patternx(165), patterny(165))
                    pts(165) = New Point(patternx(166), patterny(166))
                    pts(166) = New Point(patternx(167), patterny(167))
                    pts(167) = New Point(patternx(168), patterny(168))
                    pts(168) = New Point(patternx(169), patterny(169))
                    pts(169) = New Point(patternx(170), patterny(170))
                    pts(170) = New Point(patternx(171), patterny(171))
                    pts(171) = New Point(patternx(172), patterny(172))
                    pts(172) = New Point(patternx(173), patterny(173))
                    pts(173) = New Point(patternx(174), patterny(174))
                    pts(174) = New Point(patternx(175), patterny(175))
                    pts(175) = New Point(patternx(176), patterny(176))
                    pts(176) = New Point(patternx(177), patterny(177))
                    pts(177) = New Point(patternx(178), patterny(178))
                    pts(178) = New Point(patternx(179), patterny(179))
                    pts(179) = New Point(patternx(180), patterny(180))
                    pts(180) = New Point(patternx(181), patterny(181))
                    pts(181) = New Point(patternx(182), patterny(182))
                    pts(182) = New Point(patternx(183), patterny(183))
                    pts(183) = New Point(patternx(184), patterny(184))
                    pts(184) = New Point(patternx(185), patterny(185))
                    pts(185) = New Point(patternx(186), patterny(186))
                    pts(186) = New Point(patternx(187), patterny(187))
                    pts(187) = New Point(patternx(188), patterny(188))
                    pts(188) = New Point(patternx(189), patterny(189))
                    pts(189) = New Point(patternx(190), patterny(190))
                    pts(190) = New Point(patternx(191), patterny(191))
                    pts(191) = New Point(patternx(192), patterny(192))
                    pts(192) = New Point(patternx(193), patterny(193))
                    pts(193) = New Point(patternx(194), patterny(194))
                    pts(194) = New Point(patternx(195), patterny(195))
                    pts(195) = New Point(patternx(196), patterny(196))
                    pts(196) = New Point(patternx(197), patterny(197))
                    pts(197) = New Point(patternx(198), patterny(198))
                    pts(198) = New Point(patternx(199), patterny(199))
                    pts(199) = New Point(patternx(200), patterny(200))
                    pts(200) = New Point(patternx(201), patterny(201))
                    pts(201) = New Point(patternx(202), patterny(202))
                    pts(202) = New Point(patternx(203), patterny(203))
                    pts(203) = New Point(patternx(204), patterny(204))
                    pts(204) = New Point(patternx(205), patterny(205))
                    pts(205) = New Point(patternx(206), patterny(206))
                    pts(206) = New Point(patternx(207), patterny(207))
                    pts(207) = New Point(patternx(208), patterny(208))
                    pts(208) = New Point(patternx(209), patterny(209))
                    pts(209) = New Point(patternx(210), patterny(210))
                    pts(210) = New Point(patternx(211), patterny(211))
                    pts(211) = New Point(patternx(212), patterny(212))
                    pts(212) = New Point(patternx(213), patterny(213))
                    pts(213) = New Point(patternx(214), patterny(214))
                    pts(214) = New Point(patternx(215), patterny(215))
                    pts(215) = New Point(patternx(216), patterny(216))
                    pts(216) = New Point(patternx(217), patterny(217))
                    pts(217) = New Point(patternx(218), patterny(218))
                    pts(218) = New Point(patternx(219), patterny(219))
                    pts(219) = New Point(patternx(220), patterny(220))
                    pts(220) = New Point(patternx(221), patterny(221))
                    pts(221) = New Point(patternx(222), patterny(222))
                    pts(222) = New Point(patternx(223), patterny(223))
                    pts(223) = New Point(patternx(224), patterny(224))
                    pts(224) = New Point(patternx(225), patterny(225))
                    pts(225) = New Point(patternx(226), patterny(226))
                    pts(226) = New Point(patternx(227), patterny(227))
                    pts(227) = New Point(patternx(228), patterny(228))
                    pts(228) = New Point(patternx(229), patterny(229))
                    pts(229) = New Point(patternx(230), patterny(230))
                    pts(230) = New Point(patternx(231), patterny(231))
                    pts(231) = New Point(patternx(232), patterny(232))
                    pts(232) = New Point(patternx(233), patterny(233))
                    pts(233) = New Point(patternx(234), patterny(234))
                    pts(234) = New Point(patternx(235), patterny(235))
                    pts(235) = New Point(patternx(236), patterny(236))
                    pts(236) = New Point(patternx(237), patterny(237))
                    pts(237) = New Point(patternx(238), patterny(238))
                    pts(238) = New Point(patternx(239), patterny(239))
                    pts(239) = New Point(patternx(240), patterny(240))
                    pts(240) = New Point(patternx(241), patterny(241))
                    pts(241) = New Point(patternx(242), patterny(242))
                    pts(242) = New Point(patternx(243), patterny(243))
                    pts(243) = New Point(patternx(244), patterny(244))
                    pts(244) = New Point(patternx(245), patterny(245))
                    pts(245) = New Point(patternx(246), patterny(246))
                    pts(246) = New Point(patternx(247), patterny(247))
                    pts(247) = New Point(patternx(248), patterny(248))
                    pts(248) = New Point(patternx(249), patterny(249))
                    pts(249) = New Point(patternx(250), patterny(250))
                    pts(250) = New Point(patternx(251), patterny(251))
                    pts(251) = New Point(patternx(252), patterny(252))
                    pts(252) = New Point(patternx(253), patterny(253))
                    pts(253) = New Point(patternx(254), patterny(254))
                    pts(254) = New Point(patternx(255), patterny(255))
                    pts(255) = New Point(patternx(256), patterny(256))
                    pts(256) = New Point(patternx(257), patterny(257))
                    pts(257) = New Point(patternx(258), patterny(258))
                    pts(258) = New Point(patternx(259), patterny(259))
                    pts(259) = New Point(patternx(260), patterny(260))
                    pts(260) = New Point(patternx(261), patterny(261))
                    pts(261) = New Point(patternx(262), patterny(262))
                    pts(262) = New Point(patternx(263), patterny(263))
                    pts(263) = New Point(patternx(264), patterny(264))
                    pts(264) = New Point(patternx(265), patterny(265))
                    pts(265) = New Point(patternx(266), patterny(266))
                    pts(266) = New Point(patternx(267), patterny(267))
                    pts(267) = New Point(patternx(268), patterny(268))
                    pts(268) = New Point(patternx(269), patterny(269))
                    pts(269) = New Point(patternx(270), patterny(270))
                    pts(270) = New Point(patternx(271), patterny(271))
                    pts(271) = New Point(patternx(272), patterny(272))
                    pts(272) = New Point(patternx(273), patterny(273))
                    pts(273) = New Point(patternx(274), patterny(274))
                    pts(274) = New Point(patternx(275), patterny(275))
                    pts(275) = New Point(patternx(276), patterny(276))
                    pts(276) = New Point(patternx(277), patterny(277))
                    pts(277) = New Point(patternx(278), patterny(278))
                    pts(278) = New Point(patternx(279), patterny(279))
                    pts(279) = New Point(patternx(280), patterny(280))
                    pts(280) = New Point(patternx(281), patterny(281))
                    pts(281) = New Point(patternx(282), patterny(282))
                    pts(282) = New Point(patternx(283), patterny(283))
                    pts(283) = New Point(patternx(284), patterny(284))
                    pts(284) = New Point(patternx(285), patterny(285))
                    pts(285) = New Point(patternx(286), patterny(286))
                    pts(286) = New Point(patternx(287), patterny(287))
                    pts(287) = New Point(patternx(288), patterny(288))
                    pts(288) = New Point(patternx(289), patterny(289))
                    pts(289) = New Point(patternx(290), patterny(290))
                    pts(290) = New Point(patternx(291), patterny(291))
                    pts(291) = New Point(patternx(292), patterny(292))
                    pts(292) = New Point(patternx(293), patterny(293))
                    pts(293) = New Point(patternx(294), patterny(294))
                    pts(294) = New Point(patternx(295), patterny(295))
                    pts(295) = New Point(patternx(296), patterny(296))
                    pts(296) = New Point(patternx(297), patterny(297))
                    pts(297) = New Point(patternx(298), patterny(298))
                    pts(298) = New Point(patternx(299), patterny(299))
                    pts(299) = New Point(patternx(300), patterny(300))

                    myBrush.Color = Color.FromArgb(赤3, 緑3, 青3)

                    ' Alternate fill mode leaves regions crossed an even number of times unfilled
                    ' where the outline overlaps itself.
                    Graphics1.FillPolygon(myBrush, pts, FillMode.Alternate)
                    bt.Dispose()
            End Select
' Every record, including one skipped by GoTo tuginohakaki, reaches this label; advancing suu here
' is what moves the loop on.
tuginohakaki:
            suu = suu + 1
        End While

        ' Releases the Graphics made by CreateGraphics; what it drew stays on screen until the
        ' next repaint.
        Graphics1.Dispose()
        ' A finished run clears コマ送り, so stepping has to be turned on again before another type 70
        ' record acts as a stop point.
        If コマ送り = 1 Then
            コマ送り = 0
        End If
        ' Steps back from the terminator, or from the record the サイクル test stopped on, so suu
        ' names the last record handled. The lines after it reset 描画タイプ to 2 and 開始 to 1, so the
        ' next call starts from the first record in mode 2 unless the caller sets them again.
        suu = suu - 1
        描画タイプ = 2
        赤 = x96
        緑 = x98
        青 = x99
        開始 = 1
        ' Setting 9 holds for a single run; it drops to 8 here.
        If MIDI拡張設定 = 9 Then
            MIDI拡張設定 = 8
        End If
飛ぶ:
    End Sub

End Class
