' Draws a shadow of the figure list held in data onto PictureBox1, filling every shape in the
' single colour M2赤, M2緑, M2青, by walking records from index 1 up to the first one whose row 5 is
' 0. Row 5 of a record picks the shape, and most shapes read the record that follows as a partner,
' which must have mode 2 and supplies the far corner, the arc angles or the font settings. 影 picks
' either one pass shifted down and right, or eight passes shifted toward eight directions, with
' the surface turned by a further 回転角 on each pass. i0 carries the last shape mode from one record
' to the next, so a mode 2 or 4 record can tell whether to draw a tapered stroke, a plain line or
' nothing. n carries a polygon's first vertex record from mode 60 to mode 61.
Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Nothing is drawn unless 影 is 1, 2 or 3. data needs a record with 0 in row 5 after the last
    ''' figure, because the scan stops only on that value. Label5.Text must hold a number, because
    ''' it is added to 3 and passed to Val for the shift, and it is read again as a pen width for
    ''' mode 80.
    ''' </summary>
    Public Sub 影描画()
        Dim g As Graphics '描画領域
        ' These locals start at 0 on each call. i0 is kept across records and across passes: it
        ' holds the mode of the last shape drawn, which is 1 after a circle or dot, 40 or 41 after
        ' a line, and the shape's own number after an arc, ellipse, rectangle or text. Mode 2 and
        ' 4 records test it to decide what to draw. i1 to i4 count the slot loops of mode 61, and
        ' n holds a polygon's first vertex record from mode 60 until mode 61.
        Dim k, i0, i1, i2, i4, i3, n As Integer
        ' Graphics from CreateGraphics draws straight onto the control's current surface and keeps
        ' nothing, so the next repaint of PictureBox1 paints over the shadow unless the caller
        ' draws it again.
        g = PictureBox1.CreateGraphics
        '-----------------------------------------------------------------------------------------------------
        g.RotateTransform(回転角)
        Dim ずらしX, ずらしY As Integer
        ' s is the counter of the stroke loops in modes 2 and 4. It runs from 1 to a, and i takes
        ' its value as a whole number on each step.
        Dim s As Single
        '-----------------------------------------------------------------------------------------------------
        '影描画のデータ作成 
        Dim 回転max As Integer
        ' 影 = 1 and 影 = 2 both give a single pass. 影 is also added into the offset of the mode 80
        ' circles, so the two values still differ there.
        If 影 = 1 Or 影 = 2 Then
            回転max = 1
        End If
        ' Any value of 影 other than 1, 2 or 3 leaves 回転max at 0, so the pass loop below does not
        ' run and the call only creates and releases the Graphics.
        If 影 = 3 Then
            回転max = 8
        End If
        ' imax is the pass number. It picks the direction of the shift below, and in the text case
        ' it sets how far the rotation is turned again after the reset.
        For imax = 1 To 回転max
            ' Each pass after the first adds another 回転角 on top of the current transform, so the
            ' rotations add up: with 回転角 = 5, pass 8 draws at 40 degrees. A text record calls
            ' ResetTransform and then sets this pass's rotation again.
            If 回転max = 8 And imax <> 1 Then
                g.RotateTransform(回転角)
            End If
            ' suu is a shared index, not a local, so each pass restarts it at record 1. When the
            ' method returns, suu holds the index of the terminating record.
            suu = 1
            ' Row 5 is the mode. The scan stops on the first record whose mode is 0, and nothing
            ' after it is read in this pass.
            While data(5, suu) <> 0 '終了インデックス(0)
                ' The shift d is Val(Label5.Text + 3): the text is added to 3 as a number before
                ' Val, so a label text of 2 gives d = 5. Passes 1 to 8 use (d, d), (d, 0), (0, d),
                ' (−d, d), (−d, 0), (−d, −d), (0, −d) and (d, −d), which is down-right, right,
                ' down, down-left, left, up-left, up and up-right along the turned axes. A
                ' single-pass run only uses (d, d).
                If imax = 1 Then
                    ずらしX = Val(Label5.Text + 3) '-ずらし量を設定 
                    ずらしY = Val(Label5.Text + 3)
                End If
                If imax = 2 Then
                    ずらしX = Val(Label5.Text + 3) '-ずらし量を設定 
                    ずらしY = 0
                End If
                If imax = 3 Then
                    ずらしX = 0 '-ずらし量を設定 
                    ずらしY = Val(Label5.Text + 3)
                End If
                ' The minus applies to the number Val returns, so with d = 5 the shift on this
                ' pass is (−5, 5).
                If imax = 4 Then
                    ずらしX = -Val(Label5.Text + 3) '-ずらし量を設定 
                    ずらしY = Val(Label5.Text + 3)
                End If
                If imax = 5 Then
                    ずらしX = -Val(Label5.Text + 3) '-ずらし量を設定 
                    ずらしY = 0
                End If
                If imax = 6 Then
                    ずらしX = -Val(Label5.Text + 3) '-ずらし量を設定 
                    ずらしY = -Val(Label5.Text + 3)
                End If
                If imax = 7 Then
                    ずらしX = 0 '-ずらし量を設定 
                    ずらしY = -Val(Label5.Text + 3)
                End If
                ' Pass 8 closes the ring of copies. With 回転角 = 5 it is shifted up and to the right
                ' and turned 35 degrees beyond pass 1.
                If imax = 8 Then
                    ずらしX = Val(Label5.Text + 3) '-ずらし量を設定 
                    ずらしY = -Val(Label5.Text + 3)
                End If
                ' A mode that is not listed below draws nothing for its record, and the scan moves
                ' on to the next record.
                Select Case data(5, suu)  '描画モード 
                    ' Mode 80 uses up every remaining record, up to the terminating 0, in its own
                    ' loop. Each record is drawn as a circle of diameter row 6 at rows 3 and 4,
                    ' and these circles ignore the pass shift. suu then steps back, so the step
                    ' after the Select lands on the 0.
                    Case 80  '-影描 
                        While data(5, suu) <> 0 'インデックス 
                            ' i4 is half the diameter in row 6 plus 影, rounded by CInt. It is
                            ' taken off the centre in rows 3 and 4 to place the bounding square.
                            ' With a diameter of 10 and 影 = 1, i4 = 6, so a circle centred at
                            ' (100, 100) is drawn in the square from (94, 94) with side 10. That
                            ' is one pixel up and to the left of a centred circle, and two pixels
                            ' with 影 = 2.
                            i4 = CInt(data(6, suu) / 2 + 影)
                            myBrush.Color = Color.FromArgb(M2赤, M2緑, M2青)
                            g.FillPie(myBrush, data(3, suu) - i4, data(4, suu) - i4, data(6, suu), data(6, suu), 0, 360)
                            myPen.Color = Color.FromArgb(M2赤, M2緑, M2青)
                            ' The outline pen width is Val of the label text itself, without the
                            ' +3 that the shift adds. A text of 2 therefore gives a 2-pixel ring
                            ' around each disc.
                            myPen.Width = Val(Label5.Text)
                            ' DrawArc from 0 through 360 degrees traces the full ellipse of the
                            ' same square, so each record yields a filled disc with a ring of the
                            ' same colour. In an eight-pass run these circles are drawn once per
                            ' pass, each time turned by that pass's rotation.
                            g.DrawArc(myPen, data(3, suu) - i4, data(4, suu) - i4, data(6, suu), data(6, suu), 0, 360)
                            suu = suu + 1
                        End While
                        suu = suu - 1
                    ' A circle takes its centre from rows 1 and 2, not rows 3 and 4, and its
                    ' diameter from row 6. It then sets i0 to 1, so the mode 2 or 4 records after
                    ' it draw tapered strokes.
                    Case 1 '丸 
                        myBrush.Color = Color.FromArgb(M2赤, M2緑, M2青)
                        ' With centre (100, 50), diameter 20 and a shift of (5, 5), the bounding
                        ' square starts at (95, 45) and has side 20.
                        g.FillPie(myBrush, data(1, suu) - data(6, suu) / 2 + ずらしX, data(2, suu) - data(6, suu) / 2 + ずらしY, data(6, suu), data(6, suu), 0, 360)
                        i0 = 1
                    Case 2  '線 
                        ' Once i0 is 1, every later mode 2 record draws a stroke from the previous
                        ' record to this one, until another shape changes i0. Both ends come from
                        ' rows 3 and 4, so the first stroke after a circle starts at the circle
                        ' record's rows 3 and 4, not at the centre taken from its rows 1 and 2.
                        If (i0 = 1) Then
                            x1 = data(3, suu - 1) + ずらしX '開始X座標 
                            y1 = data(4, suu - 1) + ずらしY '開始Y座標 
                            x2 = data(3, suu) + ずらしX '終了X座標 
                            y2 = data(4, suu) + ずらしY '終了Y座標 
                            太1 = data(6, suu - 1) '線の太さ(始) 
                            太2 = data(6, suu) '線の太さ(終)
                            R1 = 0 '始の赤 
                            G1 = 0 '始の緑 
                            B1 = 0 '始の青 
                            R2 = 0 '終わりの赤 
                            G2 = 0 '終わりの緑 
                            B2 = 0 '終わりの青 
                            ' x and y are the lengths of the stroke along each axis, without sign.
                            ' The direction is recovered later from the order of the end points,
                            ' in the branch that places each disc.
                            x = Math.Abs(x1 - x2)
                            y = Math.Abs(y1 - y2)
                            '---円描画 
                            If x = 0 And y = 0 Then
                                ' When both ends coincide, a is 1 and xx, yy are 0, so the
                                ' segment draws just that point.
                                a = 1
                                xx = 0
                                yy = 0
                                ' The jump skips the length step, which would set a to 0 and then
                                ' divide by it. The stroke loop below therefore runs once and
                                ' draws only at the start point.
                                GoTo saisyo15101
                            End If
                            '---直線座標 
                            a = Int(Math.Sqrt(x ^ 2 + y ^ 2))
                            ' a is the stroke length rounded down to a whole number, and it serves
                            ' as both the step count and the divisor. Because xx and yy are x and
                            ' y divided by that same a, step a lands exactly on the end point even
                            ' after rounding. From (0, 0) to (30, 40) the length is 50, so a = 50,
                            ' xx = 0.6 and yy = 0.8.
                            xx = x / a
                            yy = y / a
saisyo15101:
                            '-----------------------------------------------------------------------------------------------------
                            If 太1 <= 太2 Then
                                k = CInt(太1)
                            Else
                                k = CInt(太2)
                            End If
                            k = Int((k / 3) + 0.5)
                            If k < 1 Then
                                k = 1
                            End If
                            太さ調整 = -(太1 - 太2) / a
                            赤調整 = (R1 - R2) / a
                            緑調整 = (G1 - G2) / a
                            青調整 = (B1 - B2) / a
                            ' Each step draws a disc whose centre moves xx and yy further along
                            ' the stroke. Its diameter moves from row 6 of the previous record
                            ' toward row 6 of this one by 太さ調整 per step, which is (太2 − 太1) / a.
                            ' For the stroke above, 太1 = 4 and 太2 = 10 give 0.12 per step, so step
                            ' 25 draws a disc 7 wide centred at (15, 20), and step 50 draws one 10
                            ' wide on the end point.
                            For s = 1 To a
                                i = CInt(s)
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
                                ' On the first step a disc of the start diameter is also drawn on
                                ' the start point, which gives the stroke a round cap there, since
                                ' the stepped discs begin one step along. With start (0, 0) and 太1
                                ' = 4, the cap's square runs from (−2, −2) with side 4.
                                If i = 1 Then
                                    myBrush.Color = Color.FromArgb(M2赤, M2緑, M2青)
                                    g.FillPie(myBrush, CSng(x1 - 太1 / 2), CSng(y1 - 太1 / 2), CSng(太1), CSng(太1), 0, 360)
                                End If
                                myBrush.Color = Color.FromArgb(M2赤, M2緑, M2青)
                                ' xx and yy carry no sign, so the order of the end points decides
                                ' whether each is added or taken away. In this branch x grows and
                                ' y falls, which gives a stroke up and to the right on screen.
                                If x1 < x2 And y1 > y2 Then
                                    g.FillPie(myBrush, CSng(x1 + xx * i - (太1 + 太さ調整 * i) / 2), CSng(y1 - yy * i - (太1 + 太さ調整 * i) / 2), CSng(太1 + 太さ調整 * i), CSng(太1 + 太さ調整 * i), 0, 360) '第1象限(右上)
                                ElseIf x1 > x2 And y1 > y2 Then
                                    g.FillPie(myBrush, CSng(x1 - xx * i - (太1 + 太さ調整 * i) / 2), CSng(y1 - yy * i - (太1 + 太さ調整 * i) / 2), CSng(太1 + 太さ調整 * i), CSng(太1 + 太さ調整 * i), 0, 360) '第2象限(左上)
                                ElseIf x1 > x2 And y1 < y2 Then
                                    g.FillPie(myBrush, CSng(x1 - xx * i - (太1 + 太さ調整 * i) / 2), CSng(y1 + yy * i - (太1 + 太さ調整 * i) / 2), CSng(太1 + 太さ調整 * i), CSng(太1 + 太さ調整 * i), 0, 360) '第3象限(左下)
                                ElseIf y1 = y2 And x1 > x2 Then '第x軸
                                    ' Level strokes running to the left land here. yy is 0 for
                                    ' them, so only x moves.
                                    g.FillPie(myBrush, CSng(x1 - xx * i - (太1 + 太さ調整 * i) / 2), CSng(y1 - yy * i - (太1 + 太さ調整 * i) / 2), CSng(太1 + 太さ調整 * i), CSng(太1 + 太さ調整 * i), 0, 360) '第x軸
                                ElseIf x1 = x2 And y1 > y2 Then '第y軸
                                    ' Strokes running straight up land here. The x term is left
                                    ' out because xx is 0 when both ends share an x.
                                    g.FillPie(myBrush, CSng(x1 - (太1 + 太さ調整 * i) / 2), CSng(y1 - yy * i - (太1 + 太さ調整 * i) / 2), CSng(太1 + 太さ調整 * i), CSng(太1 + 太さ調整 * i), 0, 360) '第y軸
                                Else
                                    ' The remaining cases come here: down and to the right,
                                    ' straight right, straight down, and a stroke whose ends
                                    ' coincide, where xx and yy are 0 and the disc sits on the
                                    ' start point.
                                    g.FillPie(myBrush, CSng(x1 + xx * i - (太1 + 太さ調整 * i) / 2), CSng(y1 + yy * i - (太1 + 太さ調整 * i) / 2), CSng(太1 + 太さ調整 * i), CSng(太1 + 太さ調整 * i), 0, 360) '第4象限(右下)
                                End If
                            Next
                            '-----------------------------------------------------------------------------------------------------
                        End If
                        ' After a mode 40 line, i0 stays 40 through the mode 2 records, because
                        ' mode 2 does not change it. The mode 40 record has already drawn the line
                        ' to its partner, so this branch fires only when the previous record is
                        ' itself mode 2, which extends the shape into a polyline. With records 40,
                        ' 2, 2, the third record draws the segment from the second to the third.
                        If (i0 = 40 And data(5, suu - 1) = 2) Then
                            x1 = data(3, suu - 1) + ずらしX '開始X座標 
                            y1 = data(4, suu - 1) + ずらしY '開始Y座標 
                            x2 = data(3, suu) + ずらしX '終了X座標 
                            y2 = data(4, suu) + ずらしY '終了Y座標 
                            ' The pen width is row 6 of this record, the end of the segment. The
                            ' pen colour is set again because myPen is also set by the other cases
                            ' here.
                            myPen.Width = data(6, suu)
                            myPen.Color = Color.FromArgb(M2赤, M2緑, M2青)
                            ' The ends carry the pass shift, so in an eight-pass run each segment
                            ' appears eight times around the figure.
                            g.DrawLine(myPen, x1, y1, x2, y2) '描画(線) 
                        End If
                        '----------------------------------------------------------------------------------------
                        If (i0 = 41 And data(5, suu - 1) = 2) Then
                            ' This is the mode 41 form of the same polyline rule. Each later
                            ' segment is drawn with the tiled gradient pen that mode 41 itself
                            ' uses.
                            x1 = data(3, suu - 1) + ずらしX '開始X座標 
                            y1 = data(4, suu - 1) + ずらしY '開始Y座標 
                            x2 = data(3, suu) + ずらしX '終了X座標 
                            y2 = data(4, suu) + ずらしY '終了Y座標 
                            Dim LGB1 As Drawing2D.LinearGradientBrush
                            ' The gradient runs from the shadow colour to light grey over the
                            ' 10-pixel diagonal from (0, 0) to (10, 10) and repeats beyond it. The
                            ' stroke therefore shows diagonal bands that are tied to the surface's
                            ' axes rather than to the line.
                            LGB1 = New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(10, 10), Color.FromArgb(M2赤, M2緑, M2青), Color.LightGray)
                            Dim pen1 As New Pen(LGB1, data(6, suu))
                            g.DrawLine(pen1, x1, y1, x2, y2) '描画(線) 
                        End If
                    ' A dot is drawn exactly like a circle, from rows 1 and 2 with row 6 as the
                    ' diameter. It also sets i0 to 1, so the records after it draw tapered
                    ' strokes.
                    Case 3  '点 
                        myBrush.Color = Color.FromArgb(M2赤, M2緑, M2青)
                        g.FillPie(myBrush, data(1, suu) - data(6, suu) / 2 + ずらしX, data(2, suu) - data(6, suu) / 2 + ずらしY, data(6, suu), data(6, suu), 0, 360)
                        i0 = 1
                    ' Mode 4 records go through the same steps as mode 2. They draw a tapered
                    ' stroke from the previous record when i0 is 1. When i0 is 40 or 41 and the
                    ' previous record has mode 2, they draw a plain or gradient line that
                    ' continues a polyline.
                    Case 4  '細矢印 
                        If (i0 = 1) Then
                            x1 = data(3, suu - 1) + ずらしX '開始X座標 
                            y1 = data(4, suu - 1) + ずらしY '開始Y座標 
                            x2 = data(3, suu) + ずらしX '終了X座標 
                            y2 = data(4, suu) + ずらしY '終了Y座標 
                            太1 = data(6, suu - 1) '線の太さ(始) 
                            太2 = data(6, suu) '線の太さ(終)
                            R1 = 0 '始の赤 
                            G1 = 0 '始の緑 
                            B1 = 0 '始の青 
                            R2 = 0 '終わりの赤 
                            G2 = 0 '終わりの緑 
                            B2 = 0 '終わりの青 
                            x = Math.Abs(x1 - x2)
                            y = Math.Abs(y1 - y2)
                            '---円描画 
                            If x = 0 And y = 0 Then
                                a = 1
                                xx = 0
                                yy = 0
                                GoTo 細矢印saisyo15101
                            End If
                            '---直線座標 
                            a = Int(Math.Sqrt(x ^ 2 + y ^ 2))
                            xx = x / a
                            yy = y / a
細矢印saisyo15101:
                            '-----------------------------------------------------------------------------------------------------
                            If 太1 <= 太2 Then
                                k = CInt(太1)
                            Else
                                k = CInt(太2)
                            End If
                            k = Int((k / 3) + 0.5)
                            If k < 1 Then
                                k = 1
                            End If
                            太さ調整 = -(太1 - 太2) / a
                            赤調整 = (R1 - R2) / a
                            緑調整 = (G1 - G2) / a
                            青調整 = (B1 - B2) / a
                            For s = 1 To a
                                i = CInt(s)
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
                                    myBrush.Color = Color.FromArgb(M2赤, M2緑, M2青)
                                    g.FillPie(myBrush, CSng(x1 - 太1 / 2), CSng(y1 - 太1 / 2), CSng(太1), CSng(太1), 0, 360)
                                End If
                                myBrush.Color = Color.FromArgb(M2赤, M2緑, M2青)
                                If x1 < x2 And y1 > y2 Then
                                    g.FillPie(myBrush, CSng(x1 + xx * i - (太1 + 太さ調整 * i) / 2), CSng(y1 - yy * i - (太1 + 太さ調整 * i) / 2), CSng(太1 + 太さ調整 * i), CSng(太1 + 太さ調整 * i), 0, 360) '第1象限(右上)
                                ElseIf x1 > x2 And y1 > y2 Then
                                    g.FillPie(myBrush, CSng(x1 - xx * i - (太1 + 太さ調整 * i) / 2), CSng(y1 - yy * i - (太1 + 太さ調整 * i) / 2), CSng(太1 + 太さ調整 * i), CSng(太1 + 太さ調整 * i), 0, 360) '第2象限(左上)
                                ElseIf x1 > x2 And y1 < y2 Then
                                    g.FillPie(myBrush, CSng(x1 - xx * i - (太1 + 太さ調整 * i) / 2), CSng(y1 + yy * i - (太1 + 太さ調整 * i) / 2), CSng(太1 + 太さ調整 * i), CSng(太1 + 太さ調整 * i), 0, 360) '第3象限(左下)
                                ElseIf y1 = y2 And x1 > x2 Then '第x軸
                                    g.FillPie(myBrush, CSng(x1 - xx * i - (太1 + 太さ調整 * i) / 2), CSng(y1 - yy * i - (太1 + 太さ調整 * i) / 2), CSng(太1 + 太さ調整 * i), CSng(太1 + 太さ調整 * i), 0, 360) '第x軸
                                ElseIf x1 = x2 And y1 > y2 Then '第y軸
                                    g.FillPie(myBrush, CSng(x1 - (太1 + 太さ調整 * i) / 2), CSng(y1 - yy * i - (太1 + 太さ調整 * i) / 2), CSng(太1 + 太さ調整 * i), CSng(太1 + 太さ調整 * i), 0, 360) '第y軸
                                Else
                                    g.FillPie(myBrush, CSng(x1 + xx * i - (太1 + 太さ調整 * i) / 2), CSng(y1 + yy * i - (太1 + 太さ調整 * i) / 2), CSng(太1 + 太さ調整 * i), CSng(太1 + 太さ調整 * i), 0, 360) '第4象限(右下)
                                End If
                            Next
                        End If
                        '-----------------------------------------------------------------------------------------------------
                        If (i0 = 40 And data(5, suu - 1) = 2) Then
                            x1 = data(3, suu - 1) + ずらしX '開始X座標 
                            y1 = data(4, suu - 1) + ずらしY '開始Y座標 
                            x2 = data(3, suu) + ずらしX '終了X座標 
                            y2 = data(4, suu) + ずらしY '終了Y座標 
                            myPen.Width = data(6, suu)
                            myPen.Color = Color.FromArgb(M2赤, M2緑, M2青)
                            g.DrawLine(myPen, x1, y1, x2, y2) '描画(線) 
                        End If
                        '----------------------------------------------------------------------------------------
                        If (i0 = 41 And data(5, suu - 1) = 2) Then
                            x1 = data(3, suu - 1) + ずらしX '開始X座標 
                            y1 = data(4, suu - 1) + ずらしY '開始Y座標 
                            x2 = data(3, suu) + ずらしX '終了X座標 
                            y2 = data(4, suu) + ずらしY '終了Y座標 
                            Dim LGB1 As Drawing2D.LinearGradientBrush
                            LGB1 = New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(10, 10), Color.FromArgb(M2赤, M2緑, M2青), Color.LightGray)
                            Dim pen1 As New Pen(LGB1, data(6, suu))
                            g.DrawLine(pen1, x1, y1, x2, y2) '描画(線) 
                        End If
                    ' Shapes from mode 10 onward are drawn only when the next record has mode 2.
                    ' This record gives one corner from rows 1 and 2. The partner gives the other
                    ' corner from its rows 3 and 4, and for arcs it also gives the start angle and
                    ' the sweep in degrees from its rows 1 and 2. Without such a partner nothing
                    ' is drawn and i0 keeps its old value, and the same holds when the next record
                    ' is the terminator.
                    Case 10  '弧(線) 
                        '-----------------------------------------------------------------------------------------------
                        If data(5, suu + 1) = 2 Then
                            ' The pass shift is added to both corners before they are ordered, so
                            ' the whole box moves by the shift.
                            x1 = data(1, suu) + ずらしX '開始X座標 
                            y1 = data(2, suu) + ずらしY '開始Y座標 
                            x2 = data(3, suu + 1) + ずらしX '終了X座標 
                            y2 = data(4, suu + 1) + ずらしY '終了Y座標 
                            開始角度 = data(1, suu + 1)
                            描画角度 = data(2, suu + 1)
                            ' A start of 0 with a sweep of 0 is read as a whole ellipse. A partner
                            ' that leaves both rows at 0 therefore draws the full outline rather
                            ' than nothing.
                            If 開始角度 = 0 And 描画角度 = 0 Then
                                描画角度 = 360
                            End If
                            ' The three swaps put the corners in order, so x1, y1 becomes the
                            ' top-left corner and x2, y2 the bottom-right. Corners (50, 40) and
                            ' (10, 20) fall in this first branch and become (10, 20) and (50, 40),
                            ' a box 40 wide and 20 high. Corners that are already in order come
                            ' out as they went in. Width and height are then the absolute
                            ' differences.
                            If x1 >= x2 And y1 >= y2 Then
                                '第1象限(右上)
                                xx = x1
                                ' xx and yy, which modes 2 and 4 use for their step sizes, only
                                ' hold the old values for the swap here. Whatever a stroke left in
                                ' them is overwritten.
                                x1 = x2
                                x2 = xx
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                '第2象限(左上)
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                '第3象限(左下)
                                xx = x1
                                x1 = x2
                                x2 = xx
                            End If
                            myPen.Color = Color.FromArgb(M2赤, M2緑, M2青)
                            myPen.Width = data(6, suu)

                            ' The arc follows the ellipse inscribed in the box, from the start
                            ' angle through the sweep. Both angles are in degrees, measured
                            ' clockwise from the positive x axis, and the pen is as wide as row 6
                            ' of this record.
                            g.DrawArc(myPen, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2), 開始角度, 描画角度) '(円)輪郭
                            ' Setting i0 to the shape's own mode means that neither the tapered
                            ' branch nor the polyline branches of mode 2 fire. The partner record,
                            ' which the scan reaches next, therefore draws nothing of its own.
                            i0 = 10
                        End If 'data(5,suu+1)=2
                    ' Mode 11 fills the pie slice bounded by the arc and the two radii to the
                    ' centre. It uses the same corners and angles as mode 10.
                    Case 11  '弧(塗) 
                        If (data(5, suu + 1) = 2) Then
                            x1 = data(1, suu) + ずらしX '開始X座標 
                            y1 = data(2, suu) + ずらしY '開始Y座標 
                            x2 = data(3, suu + 1) + ずらしX '終了X座標 
                            y2 = data(4, suu + 1) + ずらしY '終了Y座標 
                            開始角度 = data(1, suu + 1)
                            描画角度 = data(2, suu + 1)
                            If 開始角度 = 0 And 描画角度 = 0 Then
                                描画角度 = 360
                            End If
                            If x1 >= x2 And y1 >= y2 Then
                                '第1象限(右上)
                                xx = x1
                                x1 = x2
                                x2 = xx
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                '第2象限(左上)
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                '第3象限(左下)
                                xx = x1
                                x1 = x2
                                x2 = xx
                            End If
                            myBrush.Color = Color.FromArgb(M2赤, M2緑, M2青)
                            myPen.Width = data(6, suu)
                            g.FillPie(myBrush, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2), 開始角度, 描画角度) '(円)輪郭 
                            i0 = 11
                        End If
                    Case 12  '弧( 塗)
                        ' Mode 12 fills the same pie slice as mode 11, with a hatch brush in place
                        ' of the solid brush.
                        If (data(5, suu + 1) = 2) Then
                            x1 = data(1, suu) + ずらしX '開始X座標 
                            y1 = data(2, suu) + ずらしY '開始Y座標 
                            x2 = data(3, suu + 1) + ずらしX '終了X座標 
                            y2 = data(4, suu + 1) + ずらしY '終了Y座標 
                            R1 = 0 '始の赤 
                            G1 = 0 '始の緑 
                            B1 = 0 '始の青 
                            R2 = 0 '終わりの赤 
                            G2 = 0 '終わりの緑 
                            B2 = 0 '終わりの青
                            開始角度 = data(1, suu + 1)
                            描画角度 = data(2, suu + 1)
                            If 開始角度 = 0 And 描画角度 = 0 Then
                                描画角度 = 360
                            End If
                            If x1 >= x2 And y1 >= y2 Then
                                '第1象限(右上)
                                xx = x1
                                x1 = x2
                                x2 = xx
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                '第2象限(左上)
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                '第3象限(左下)
                                xx = x1
                                x1 = x2
                                x2 = xx
                            End If

                            Dim HB1 As Drawing2D.HatchBrush
                            ' The weave's foreground and background are both the shadow colour, so
                            ' the pattern does not show and the slice looks like a plain fill.
                            HB1 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.Weave, Color.FromArgb(M2赤, M2緑, M2青), Color.FromArgb(M2赤, M2緑, M2青))
                            g.FillPie(HB1, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2), 開始角度, 描画角度) '(円)輪郭 
                            i0 = 12
                        End If
                    Case 13  '弧( グラデ) 
                        ' Mode 13 draws only the arc outline, as mode 10 does. Its pen is built
                        ' from the tiled grey gradient and is as wide as row 6 of this record.
                        If (data(5, suu + 1) = 2) Then
                            x1 = data(1, suu) + ずらしX '開始X座標 
                            y1 = data(2, suu) + ずらしY '開始Y座標 
                            x2 = data(3, suu + 1) + ずらしX '終了X座標 
                            y2 = data(4, suu + 1) + ずらしY '終了Y座標 
                            開始角度 = data(1, suu + 1)
                            描画角度 = data(2, suu + 1)
                            If 開始角度 = 0 And 描画角度 = 0 Then
                                描画角度 = 360
                            End If
                            If x1 >= x2 And y1 >= y2 Then
                                '第1象限(右上)
                                xx = x1
                                x1 = x2
                                x2 = xx
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                '第2象限(左上)
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                '第3象限(左下)
                                xx = x1
                                x1 = x2
                                x2 = xx
                            End If
                            Dim LGB1 As Drawing2D.LinearGradientBrush
                            ' As with mode 41 lines, the bands repeat every 10 pixels along the
                            ' diagonal and are tied to the surface's axes, not to the arc.
                            LGB1 = New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(10, 10), Color.FromArgb(M2赤, M2緑, M2青), Color.LightGray)
                            Dim pen1 As New Pen(LGB1, data(6, suu))
                            g.DrawArc(pen1, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2), 開始角度, 描画角度) '(円)輪郭 
                            i0 = 13
                        End If
                    ' Mode 14 fills the whole ellipse in the corner box. The sweep is fixed at 0
                    ' to 360 degrees, so the partner's rows 1 and 2 are not read.
                    Case 14  '楕円(塗) 
                        If (data(5, suu + 1) = 2) Then
                            x1 = data(1, suu) + ずらしX '開始X座標 
                            y1 = data(2, suu) + ずらしY '開始Y座標 
                            x2 = data(3, suu + 1) + ずらしX '終了X座標 
                            y2 = data(4, suu + 1) + ずらしY '終了Y座標 
                            If x1 >= x2 And y1 >= y2 Then
                                '第1象限(右上)
                                xx = x1
                                x1 = x2
                                x2 = xx
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                '第2象限(左上)
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                '第3象限(左下)
                                xx = x1
                                x1 = x2
                                x2 = xx
                            End If
                            myBrush.Color = Color.FromArgb(M2赤, M2緑, M2青)
                            g.FillPie(myBrush, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2), 0, 360) '楕円輪郭  
                            i0 = 14
                        End If
                    Case 15  '楕円(グランデーション)   
                        '-----------------------------------------------------------------------------------------------
                        If (data(5, suu + 1) = 2) Then
                            ' Mode 15 also fills the whole ellipse, through FillEllipse with a
                            ' gradient brush. The partner's rows 1 and 2 are not read here either.
                            x1 = data(1, suu) + ずらしX '開始X座標 
                            y1 = data(2, suu) + ずらしY '開始Y座標 
                            x2 = data(3, suu + 1) + ずらしX '終了X座標 
                            y2 = data(4, suu + 1) + ずらしY '終了Y座標 
                            R1 = 0 '始の赤 
                            G1 = 0 '始の緑 
                            B1 = 0 '始の青 
                            R2 = 0 '終わりの赤 
                            G2 = 0 '終わりの緑 
                            B2 = 0 '終わりの青 
                            If x1 >= x2 And y1 >= y2 Then
                                '第1象限(右上)
                                xx = x1
                                x1 = x2
                                x2 = xx
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                '第2象限(左上)
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                '第3象限(左下)
                                xx = x1
                                x1 = x2
                                x2 = xx
                            End If
                            Dim LGB1 As Drawing2D.LinearGradientBrush
                            ' The gradient runs from the top-left corner of the box to the
                            ' bottom-right corner, but both of its colours are the shadow colour,
                            ' so the ellipse comes out as one flat colour.
                            LGB1 = New Drawing2D.LinearGradientBrush(New Point(x1, y1), New Point(x2, y2), Color.FromArgb(M2赤, M2緑, M2青), Color.FromArgb(M2赤, M2緑, M2青))
                            g.FillEllipse(LGB1, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2)) '楕円輪郭  
                            i0 = 15
                        End If   'data(5,suu + 1) = 2 
                    Case 20  '長方形(線) 
                        '-----------------------------------------------------------------------------------------------
                        If (data(5, suu + 1) = 2) Then
                            ' Mode 20 draws the outline of the rectangle between the two corners,
                            ' with a pen as wide as row 6 of this record.
                            x1 = data(1, suu) + ずらしX '開始X座標 
                            y1 = data(2, suu) + ずらしY '開始Y座標 
                            x2 = data(3, suu + 1) + ずらしX '終了X座標 
                            y2 = data(4, suu + 1) + ずらしY '終了Y座標 
                            If x1 >= x2 And y1 >= y2 Then
                                '第1象限(右上)
                                xx = x1
                                x1 = x2
                                x2 = xx
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                '第2象限(左上)
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                '第3象限(左下)
                                xx = x1
                                x1 = x2
                                x2 = xx
                            End If
                            myPen.Color = Color.FromArgb(M2赤, M2緑, M2青)
                            myPen.Width = data(6, suu)
                            ' DrawRectangle takes the top-left corner and a size, which is why the
                            ' corners are put in order first. A pen wider than 1 is centred on the
                            ' edge, so half of its width falls outside the box.
                            g.DrawRectangle(myPen, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2)) '長方形描画  
                            i0 = 20
                        End If
                    Case 21  '長方形(塗) 
                        '-----------------------------------------------------------------------------------------------
                        If (data(5, suu + 1) = 2) Then
                            ' Mode 21 fills the rectangle between the corners with the solid
                            ' shadow colour. Mode 24 below does the same.
                            x1 = data(1, suu) + ずらしX '開始X座標 
                            y1 = data(2, suu) + ずらしY '開始Y座標 
                            x2 = data(3, suu + 1) + ずらしX '終了X座標 
                            y2 = data(4, suu + 1) + ずらしY '終了Y座標 
                            If x1 >= x2 And y1 >= y2 Then
                                '第1象限(右上)
                                xx = x1
                                x1 = x2
                                x2 = xx
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                '第2象限(左上)
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                '第3象限(左下)
                                xx = x1
                                x1 = x2
                                x2 = xx
                            End If
                            myBrush.Color = Color.FromArgb(M2赤, M2緑, M2青)
                            g.FillRectangle(myBrush, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2)) '長方形描画  
                            i0 = 21
                        End If
                    Case 22  '長方形（塗) 
                        '-----------------------------------------------------------------------------------------------
                        If (data(5, suu + 1) = 2) Then
                            ' Mode 22 fills the rectangle with the same weave hatch as mode 12,
                            ' whose two colours are both the shadow colour.
                            x1 = data(1, suu) + ずらしX '開始X座標 
                            y1 = data(2, suu) + ずらしY '開始Y座標 
                            x2 = data(3, suu + 1) + ずらしX '終了X座標 
                            y2 = data(4, suu + 1) + ずらしY '終了Y座標 
                            R1 = 0 '始の赤 
                            G1 = 0 '始の緑 
                            B1 = 0 '始の青 
                            R2 = 0 '終わりの赤 
                            G2 = 0 '終わりの緑 
                            B2 = 0 '終わりの青 
                            If x1 >= x2 And y1 >= y2 Then
                                '第1象限(右上)
                                xx = x1
                                x1 = x2
                                x2 = xx
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                '第2象限(左上)
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                '第3象限(左下)
                                xx = x1
                                x1 = x2
                                x2 = xx
                            End If
                            Dim HB1 As Drawing2D.HatchBrush
                            HB1 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.Weave, Color.FromArgb(M2赤, M2緑, M2青), Color.FromArgb(M2赤, M2緑, M2青))
                            g.FillRectangle(HB1, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2)) '長方形描画  
                            i0 = 22
                        End If
                        '-----------------------------------------------------------------------------------------------
                    Case 23  '長方形(グラデーション)  
                        If (data(5, suu + 1) = 2) Then
                            ' Mode 23 draws the rectangle outline with the tiled gradient pen that
                            ' mode 41 uses for lines, and row 6 of this record sets the pen width.
                            x1 = data(1, suu) + ずらしX '開始X座標 
                            y1 = data(2, suu) + ずらしY '開始Y座標 
                            x2 = data(3, suu + 1) + ずらしX '終了X座標 
                            y2 = data(4, suu + 1) + ずらしY '終了Y座標 
                            If x1 >= x2 And y1 >= y2 Then
                                '第1象限(右上)
                                xx = x1
                                x1 = x2
                                x2 = xx
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                '第2象限(左上)
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                '第3象限(左下)
                                xx = x1
                                x1 = x2
                                x2 = xx
                            End If
                            Dim LGB1 As Drawing2D.LinearGradientBrush
                            LGB1 = New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(10, 10), Color.FromArgb(M2赤, M2緑, M2青), Color.LightGray)
                            Dim pen1 As New Pen(LGB1, data(6, suu))
                            g.DrawRectangle(pen1, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2)) '長方形描画  
                            i0 = 23
                        End If
                    ' Mode 24 follows the same steps as mode 21: it puts the corners in order and
                    ' fills the box solidly in the shadow colour.
                    Case 24  '長方形(塗) 
                        '-----------------------------------------------------------------------------------------------
                        If (data(5, suu + 1) = 2) Then
                            x1 = data(1, suu) + ずらしX '開始X座標 
                            y1 = data(2, suu) + ずらしY '開始Y座標 
                            x2 = data(3, suu + 1) + ずらしX '終了X座標 
                            y2 = data(4, suu + 1) + ずらしY '終了Y座標 
                            If x1 >= x2 And y1 >= y2 Then
                                '第1象限(右上)
                                xx = x1
                                x1 = x2
                                x2 = xx
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                '第2象限(左上)
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                '第3象限(左下)
                                xx = x1
                                x1 = x2
                                x2 = xx
                            End If
                            myBrush.Color = Color.FromArgb(M2赤, M2緑, M2青)
                            g.FillRectangle(myBrush, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2))   '長方形描画  
                            i0 = 24
                        End If
                    Case 30  '長方形(塗) 
                        '-----------------------------------------------------------------------------------------------
                        If (data(5, suu + 1) = 2) Then
                            ' Mode 30 fills the rectangle between the ordered corners with a
                            ' vertical linear gradient.
                            x1 = data(1, suu) + ずらしX '開始X座標 
                            y1 = data(2, suu) + ずらしY '開始Y座標 
                            x2 = data(3, suu + 1) + ずらしX '終了X座標 
                            y2 = data(4, suu + 1) + ずらしY '終了Y座標 
                            R1 = 0 '始の赤 
                            G1 = 0 '始の緑 
                            B1 = 0 '始の青 
                            R2 = 0 '終わりの赤 
                            G2 = 0 '終わりの緑 
                            B2 = 0 '終わりの青 
                            If x1 >= x2 And y1 >= y2 Then
                                '第1象限(右上)
                                xx = x1
                                x1 = x2
                                x2 = xx
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                '第2象限(左上)
                                yy = y1
                                y1 = y2
                                y2 = yy
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                '第3象限(左下)
                                xx = x1
                                x1 = x2
                                x2 = xx
                            End If
                            Dim LGB1 As Drawing2D.LinearGradientBrush
                            ' The gradient runs from the top of the surface down to the height of
                            ' PictureBox1, not across the rectangle. Both of its ends are the
                            ' shadow colour, so the fill is one flat colour.
                            LGB1 = New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(0, PictureBox1.Height), Color.FromArgb(M2赤, M2緑, M2青), Color.FromArgb(M2赤, M2緑, M2青))
                            g.FillRectangle(LGB1, x1, y1, Math.Abs(x1 - x2), Math.Abs(y1 - y2))   '長方形描画  
                            i0 = 30
                        End If
                    ' Mode 40 draws a straight line from this record's rows 3 and 4 to the
                    ' partner's rows 3 and 4, shifted with the pass, and sets i0 to 40. The
                    ' partner has mode 2, but the record before it has mode 40 rather than 2, so
                    ' its polyline branch does not fire and the segment is not drawn twice.
                    Case 40  '通常線 
                        If (data(5, suu + 1) = 2) Then
                            x1 = data(3, suu) + ずらしX '開始X座標 
                            y1 = data(4, suu) + ずらしY '開始Y座標 
                            x2 = data(3, suu + 1) + ずらしX '終了X座標 
                            y2 = data(4, suu + 1) + ずらしY '終了Y座標 
                            ' The width comes from row 6 of the start record. Later segments of a
                            ' polyline take their width from their own end record instead.
                            myPen.Width = data(6, suu)
                            myPen.Color = Color.FromArgb(M2赤, M2緑, M2青)
                            g.DrawLine(myPen, x1, y1, x2, y2)  '直線描画  
                            i0 = 40
                        End If
                    ' Mode 41 is mode 40 drawn with the tiled gradient pen. It sets i0 to 41, so
                    ' later mode 2 records carry on the polyline with the same kind of pen.
                    Case 41    '通常線
                        If (data(5, suu + 1) = 2) Then
                            x1 = data(3, suu) + ずらしX '開始X座標 
                            y1 = data(4, suu) + ずらしY '開始Y座標 
                            x2 = data(3, suu + 1) + ずらしX '終了X座標 
                            y2 = data(4, suu + 1) + ずらしY '終了Y座標
                            Dim LGB1 As Drawing2D.LinearGradientBrush
                            LGB1 = New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(10, 10), Color.FromArgb(M2赤, M2緑, M2青), Color.LightGray)
                            Dim pen1 As New Pen(LGB1, data(6, suu))
                            g.DrawLine(pen1, x1, y1, x2, y2)
                            i0 = 41
                        End If
                    Case 50  '---文字描画 
                        ' i0 is set to 50 before the partner check. Even without a partner, the
                        ' mode 2 records that follow draw no strokes or lines.
                        i0 = 50
                        If (data(5, suu + 1) = 2) Then
                            ' The text is anchored at this record's rows 1 and 2. The partner's
                            ' rows 3 and 4 are read only to set the direction the text runs.
                            x1 = data(1, suu) + ずらしX '開始X座標 
                            y1 = data(2, suu) + ずらしY '開始Y座標 
                            x2 = data(3, suu + 1) + ずらしX '終了X座標 
                            y2 = data(4, suu + 1) + ずらしY '終了Y座標 
                            myBrush.Color = Color.FromArgb(M2赤, M2緑, M2青)
                            Dim kakudo As Double
                            Dim kaku As Double
                            ' Atan2 is given the x difference first and the y difference second,
                            ' the reverse of the usual order, and the next line allows for that.
                            ' Both differences are taken from the end toward the start.
                            kaku = Math.Atan2(x1 - x2, y1 - y2) '-座標を計算する 
                            ' The result is the clockwise screen angle from the start toward the
                            ' end. An end straight to the right gives Atan2(−dx, 0) = −90 degrees,
                            ' so 90 + 90 + 180 = 360, a level line of text. An end straight below
                            ' gives 180 degrees and then 90, so the text runs down. An end
                            ' straight above gives 270, so the text runs up, and an end to the
                            ' left gives 180, so the text is upside down.
                            kakudo = 90 - kaku * (180 / Math.PI) + 180 '-座標を計算する 
                            ' The angle from the step above lies from 90 up to but not including
                            ' 450 degrees. Taking 360 off anything over 360 gives the same
                            ' rotation with a smaller number.
                            If kakudo > 360 Then
                                kakudo = kakudo - 360
                            End If
                            '------------------------------------------------------------------------------------------
                            g.TranslateTransform(x1, y1)  '基点を開始座標に移動 
                            g.ScaleTransform(1, 1)    'スケール変更（じゃないと文字列が長方形になる） 
                            g.RotateTransform(CSng(kakudo)) '回転 
                            '---------------------------------------------------------------------------------
                            Select Case data(1, suu + 1)
                                ' The partner's row 1 picks the style. 0 is plain, 1 to 11 are
                                ' combinations of bold, italic, underline and strikeout, and 12 is
                                ' bold text laid out vertically. The font family comes from フォント
                                ' at the partner's index, the size in points from the partner's
                                ' row 6, and the text from 文字 at this record's index. Any other
                                ' value in row 1 draws no text, but the transform is still reset
                                ' below.
                                Case 0   '標準 
                                    Dim フォント務 As New Font(フォント(suu + 1), data(6, suu + 1))
                                    g.DrawString(文字(suu), フォント務, myBrush, 0, 0)
                                Case 1   '太文字 
                                    Dim フォント務 As New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Bold)
                                    g.DrawString(文字(suu), フォント務, myBrush, 0, 0)
                                Case 2   'イタリック 
                                    Dim フォント務 As New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Italic)
                                    g.DrawString(文字(suu), フォント務, myBrush, 0, 0)
                                Case 3   '太文字イタリック 
                                    Dim フォント務 As New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Bold Or FontStyle.Italic)
                                    g.DrawString(文字(suu), フォント務, myBrush, 0, 0)
                                Case 4   'アンダーライン 
                                    Dim フォント務 As New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Underline)
                                    g.DrawString(文字(suu), フォント務, myBrush, 0, 0)
                                Case 5   '太文字アンダーライン 
                                    Dim フォント務 As New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Bold Or FontStyle.Underline)
                                    g.DrawString(文字(suu), フォント務, myBrush, 0, 0)
                                Case 6   'イタリックアンダーライン 
                                    Dim フォント務 As New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Italic Or FontStyle.Underline)
                                    g.DrawString(文字(suu), フォント務, myBrush, 0, 0)
                                Case 7   '太文字イタリックアンダーライン 
                                    Dim フォント務 As New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                                    g.DrawString(文字(suu), フォント務, myBrush, 0, 0)
                                Case 8   '打消し線 
                                    Dim フォント務 As New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Strikeout)
                                    g.DrawString(文字(suu), フォント務, myBrush, 0, 0)
                                Case 9   '太文字打消し線 
                                    Dim フォント務 As New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Bold Or FontStyle.Strikeout)
                                    g.DrawString(文字(suu), フォント務, myBrush, 0, 0)
                                Case 10  'イタリック打消し線 
                                    Dim フォント務 As New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Italic Or FontStyle.Strikeout)
                                    g.DrawString(文字(suu), フォント務, myBrush, 0, 0)
                                Case 11  '太文字イタリック打消し線 
                                    Dim フォント務 As New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Bold Or FontStyle.Italic Or FontStyle.Strikeout)
                                    g.DrawString(文字(suu), フォント務, myBrush, 0, 0)
                                Case 12 '縦書き 
                                    ' DirectionVertical lays the characters out top to bottom in
                                    ' the turned frame instead of left to right.
                                    Dim sf As New StringFormat(StringFormatFlags.DirectionVertical)
                                    Dim フォント務 As New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Bold)
                                    g.DrawString(文字(suu), フォント務, myBrush, 0, 0, sf)
                            End Select
                            ' This clears every transform on g, including 回転角, so the pass's
                            ' rotation, 回転角 once for each pass so far, is set again.
                            g.ResetTransform() '回転を戻す 
                            g.RotateTransform(回転角 * imax)
                        End If
                    ' Mode 60 only marks where a polygon begins. n is set to the record after it,
                    ' the first vertex, and nothing is drawn, so i0 keeps its value.
                    Case 60 '-開始 
                        n = suu + 1
                    Case 61 '-終了 
                        ' Mode 61 fills the polygon whose vertices are the records from n up to
                        ' the one just before this record, using their rows 3 and 4 plus the pass
                        ' shift. When ペイント描画 is 1, the whole fill is skipped.
                        If ペイント描画 <> 1 Then
                            ' bx and by are created afresh each time this record is reached and
                            ' run from index 0 to 角max. Slot 0 is not filled, and vertices go in
                            ' from slot 1.
                            Dim bx(角max), by(角max) As Single
                            Dim st As Integer
                            ' st is the last vertex record, the one just before the mode 61
                            ' record, so the vertex count is st − n + 1. A mode 60 at record 4,
                            ' vertices at records 5 to 8 and the mode 61 at record 9 give n = 5,
                            ' st = 8 and four vertices.
                            st = suu - 1
                            Dim tempBitmap As Bitmap
                            tempBitmap = New Bitmap(PictureBox1.Width, PictureBox1.Height)
                            '並べ替え 
                            Dim tbr, tbg, tbb As Integer
                            ' 始の赤 
                            tbr = M2赤
                            '始の緑 
                            tbg = M2緑
                            '始の青 
                            tbb = M2青
                            ' i is the next slot to fill. It is the same shared i that the stroke
                            ' loops of modes 2 and 4 set, so its old value is replaced here.
                            i = 1
                            ' st − n is one less than the vertex count. When the count is larger
                            ' than 角max, a message is shown and only the first 角max records from n
                            ' are copied. A copy that fails shows an error message, and the loop
                            ' carries on.
                            If 角max <= st - n Then
                                ' MsgBox waits for the user, so in an eight-pass run the message
                                ' appears once for each pass.
                                MsgBox("最大数を超えましたので一部塗りつぶします。", MsgBoxStyle.Exclamation, "ガイド")
                                ' On overflow only records n to n + 角max − 1 are copied, which
                                ' fills slots 1 to 角max. The padding loop after it then finds i
                                ' already past 角max and pads nothing.
                                For i1 = n To n + 角max - 1
                                    Try
                                        bx(i) = data(3, i1) + ずらしX
                                        by(i) = data(4, i1) + ずらしY
                                    Catch ex As Exception
                                        ' A failed copy leaves that slot at 0 from the fresh
                                        ' array, and the slot count still moves on.
                                        MsgBox("エラーが発生しました。", MsgBoxStyle.Exclamation, "Error")
                                    End Try
                                    i = i + 1
                                Next
                                For i2 = i To 角max
                                    bx(i2) = data(3, st) + ずらしX
                                    by(i2) = data(4, st) + ずらしY
                                Next
                            Else
                                i = 1
                                ' Each vertex record from n to st goes into the next slot. In the
                                ' example above, slots 1 to 4 hold records 5 to 8 and i ends at 5.
                                For i3 = n To st
                                    bx(i) = data(3, i3) + ずらしX
                                    by(i) = data(4, i3) + ずらしY
                                    i = i + 1
                                Next
                                ' Every slot after the last vertex is filled with the last vertex
                                ' again. Repeated points on one spot add no area, so the fill
                                ' keeps the shape of the real vertices whatever the slot count. In
                                ' the example, slots 5 to 角max all hold record 8's point.
                                For i4 = i To 角max
                                    bx(i4) = data(3, st) + ずらしX
                                    by(i4) = data(4, st) + ずらしY
                                Next
                            End If
                            ' pt holds exactly 300 points, taken in order from slots 1 to 300 of
                            ' bx and by, so those arrays must reach index 300. pt(k) comes from
                            ' slot k + 1, and each coordinate is rounded to a whole pixel by CInt.
                            ' Slots past 300, if any, are not drawn.
                            Dim pt(299) As Point
                            pt(0) = New Point(CInt(bx(1)), CInt(by(1)))
                            pt(1) = New Point(CInt(bx(2)), CInt(by(2)))
                            pt(2) = New Point(CInt(bx(3)), CInt(by(3)))
                            pt(3) = New Point(CInt(bx(4)), CInt(by(4)))
                            pt(4) = New Point(CInt(bx(5)), CInt(by(5)))
                            pt(5) = New Point(CInt(bx(6)), CInt(by(6)))
                            pt(6) = New Point(CInt(bx(7)), CInt(by(7)))
                            pt(7) = New Point(CInt(bx(8)), CInt(by(8)))
                            pt(8) = New Point(CInt(bx(9)), CInt(by(9)))
                            pt(9) = New Point(CInt(bx(10)), CInt(by(10)))
                            pt(10) = New Point(CInt(bx(11)), CInt(by(11)))
                            pt(11) = New Point(CInt(bx(12)), CInt(by(12)))
                            pt(12) = New Point(CInt(bx(13)), CInt(by(13)))
                            pt(13) = New Point(CInt(bx(14)), CInt(by(14)))
                            pt(14) = New Point(CInt(bx(15)), CInt(by(15)))
                            pt(15) = New Point(CInt(bx(16)), CInt(by(16)))
                            pt(16) = New Point(CInt(bx(17)), CInt(by(17)))
                            pt(17) = New Point(CInt(bx(18)), CInt(by(18)))
                            pt(18) = New Point(CInt(bx(19)), CInt(by(19)))
                            pt(19) = New Point(CInt(bx(20)), CInt(by(20)))
                            pt(20) = New Point(CInt(bx(21)), CInt(by(21)))
                            pt(21) = New Point(CInt(bx(22)), CInt(by(22)))
                            pt(22) = New Point(CInt(bx(23)), CInt(by(23)))
                            pt(23) = New Point(CInt(bx(24)), CInt(by(24)))
                            pt(24) = New Point(CInt(bx(25)), CInt(by(25)))
                            pt(25) = New Point(CInt(bx(26)), CInt(by(26)))
                            pt(26) = New Point(CInt(bx(27)), CInt(by(27)))
                            pt(27) = New Point(CInt(bx(28)), CInt(by(28)))
                            pt(28) = New Point(CInt(bx(29)), CInt(by(29)))
                            pt(29) = New Point(CInt(bx(30)), CInt(by(30)))
                            pt(30) = New Point(CInt(bx(31)), CInt(by(31)))
                            pt(31) = New Point(CInt(bx(32)), CInt(by(32)))
                            pt(32) = New Point(CInt(bx(33)), CInt(by(33)))
                            pt(33) = New Point(CInt(bx(34)), CInt(by(34)))
                            pt(34) = New Point(CInt(bx(35)), CInt(by(35)))
                            pt(35) = New Point(CInt(bx(36)), CInt(by(36)))
                            pt(36) = New Point(CInt(bx(37)), CInt(by(37)))
                            pt(37) = New Point(CInt(bx(38)), CInt(by(38)))
                            pt(38) = New Point(CInt(bx(39)), CInt(by(39)))
                            pt(39) = New Point(CInt(bx(40)), CInt(by(40)))
                            pt(40) = New Point(CInt(bx(41)), CInt(by(41)))
                            pt(41) = New Point(CInt(bx(42)), CInt(by(42)))
                            pt(42) = New Point(CInt(bx(43)), CInt(by(43)))
                            pt(43) = New Point(CInt(bx(44)), CInt(by(44)))
                            pt(44) = New Point(CInt(bx(45)), CInt(by(45)))
                            pt(45) = New Point(CInt(bx(46)), CInt(by(46)))
                            pt(46) = New Point(CInt(bx(47)), CInt(by(47)))
                            pt(47) = New Point(CInt(bx(48)), CInt(by(48)))
                            pt(48) = New Point(CInt(bx(49)), CInt(by(49)))
                            pt(49) = New Point(CInt(bx(50)), CInt(by(50)))
                            pt(50) = New Point(CInt(bx(51)), CInt(by(51)))
                            pt(51) = New Point(CInt(bx(52)), CInt(by(52)))
                            pt(52) = New Point(CInt(bx(53)), CInt(by(53)))
                            pt(53) = New Point(CInt(bx(54)), CInt(by(54)))
                            pt(54) = New Point(CInt(bx(55)), CInt(by(55)))
                            pt(55) = New Point(CInt(bx(56)), CInt(by(56)))
                            pt(56) = New Point(CInt(bx(57)), CInt(by(57)))
                            pt(57) = New Point(CInt(bx(58)), CInt(by(58)))
                            pt(58) = New Point(CInt(bx(59)), CInt(by(59)))
                            pt(59) = New Point(CInt(bx(60)), CInt(by(60)))
                            pt(60) = New Point(CInt(bx(61)), CInt(by(61)))
                            pt(61) = New Point(CInt(bx(62)), CInt(by(62)))
                            pt(62) = New Point(CInt(bx(63)), CInt(by(63)))
                            pt(63) = New Point(CInt(bx(64)), CInt(by(64)))
                            pt(64) = New Point(CInt(bx(65)), CInt(by(65)))
                            pt(65) = New Point(CInt(bx(66)), CInt(by(66)))
                            pt(66) = New Point(CInt(bx(67)), CInt(by(67)))
                            pt(67) = New Point(CInt(bx(68)), CInt(by(68)))
                            pt(68) = New Point(CInt(bx(69)), CInt(by(69)))
                            pt(69) = New Point(CInt(bx(70)), CInt(by(70)))
                            pt(70) = New Point(CInt(bx(71)), CInt(by(71)))
                            pt(71) = New Point(CInt(bx(72)), CInt(by(72)))
                            pt(72) = New Point(CInt(bx(73)), CInt(by(73)))
                            pt(73) = New Point(CInt(bx(74)), CInt(by(74)))
                            pt(74) = New Point(CInt(bx(75)), CInt(by(75)))
                            pt(75) = New Point(CInt(bx(76)), CInt(by(76)))
                            pt(76) = New Point(CInt(bx(77)), CInt(by(77)))
                            pt(77) = New Point(CInt(bx(78)), CInt(by(78)))
                            pt(78) = New Point(CInt(bx(79)), CInt(by(79)))
                            pt(79) = New Point(CInt(bx(80)), CInt(by(80)))
                            pt(80) = New Point(CInt(bx(81)), CInt(by(81)))
                            pt(81) = New Point(CInt(bx(82)), CInt(by(82)))
                            pt(82) = New Point(CInt(bx(83)), CInt(by(83)))
                            pt(83) = New Point(CInt(bx(84)), CInt(by(84)))
                            pt(84) = New Point(CInt(bx(85)), CInt(by(85)))
                            pt(85) = New Point(CInt(bx(86)), CInt(by(86)))
                            pt(86) = New Point(CInt(bx(87)), CInt(by(87)))
                            pt(87) = New Point(CInt(bx(88)), CInt(by(88)))
                            pt(88) = New Point(CInt(bx(89)), CInt(by(89)))
                            pt(89) = New Point(CInt(bx(90)), CInt(by(90)))
                            pt(90) = New Point(CInt(bx(91)), CInt(by(91)))
                            pt(91) = New Point(CInt(bx(92)), CInt(by(92)))
                            pt(92) = New Point(CInt(bx(93)), CInt(by(93)))
                            pt(93) = New Point(CInt(bx(94)), CInt(by(94)))
                            pt(94) = New Point(CInt(bx(95)), CInt(by(95)))
                            pt(95) = New Point(CInt(bx(96)), CInt(by(96)))
                            pt(96) = New Point(CInt(bx(97)), CInt(by(97)))
                            pt(97) = New Point(CInt(bx(98)), CInt(by(98)))
                            pt(98) = New Point(CInt(bx(99)), CInt(by(99)))
                            pt(99) = New Point(CInt(bx(100)), CInt(by(100)))
                            pt(100) = New Point(CInt(bx(101)), CInt(by(101)))
                            pt(101) = New Point(CInt(bx(102)), CInt(by(102)))
                            pt(102) = New Point(CInt(bx(103)), CInt(by(103)))
                            pt(103) = New Point(CInt(bx(104)), CInt(by(104)))
                            pt(104) = New Point(CInt(bx(105)), CInt(by(105)))
                            pt(105) = New Point(CInt(bx(106)), CInt(by(106)))
                            pt(106) = New Point(CInt(bx(107)), CInt(by(107)))
                            pt(107) = New Point(CInt(bx(108)), CInt(by(108)))
                            pt(108) = New Point(CInt(bx(109)), CInt(by(109)))
                            pt(109) = New Point(CInt(bx(110)), CInt(by(110)))
                            pt(110) = New Point(CInt(bx(111)), CInt(by(111)))
                            pt(111) = New Point(CInt(bx(112)), CInt(by(112)))
                            pt(112) = New Point(CInt(bx(113)), CInt(by(113)))
                            pt(113) = New Point(CInt(bx(114)), CInt(by(114)))
                            pt(114) = New Point(CInt(bx(115)), CInt(by(115)))
                            pt(115) = New Point(CInt(bx(116)), CInt(by(116)))
                            pt(116) = New Point(CInt(bx(117)), CInt(by(117)))
                            pt(117) = New Point(CInt(bx(118)), CInt(by(118)))
                            pt(118) = New Point(CInt(bx(119)), CInt(by(119)))
                            pt(119) = New Point(CInt(bx(120)), CInt(by(120)))
                            pt(120) = New Point(CInt(bx(121)), CInt(by(121)))
                            pt(121) = New Point(CInt(bx(122)), CInt(by(122)))
                            pt(122) = New Point(CInt(bx(123)), CInt(by(123)))
                            pt(123) = New Point(CInt(bx(124)), CInt(by(124)))
                            pt(124) = New Point(CInt(bx(125)), CInt(by(125)))
                            pt(125) = New Point(CInt(bx(126)), CInt(by(126)))
                            pt(126) = New Point(CInt(bx(127)), CInt(by(127)))
                            pt(127) = New Point(CInt(bx(128)), CInt(by(128)))
                            pt(128) = New Point(CInt(bx(129)), CInt(by(129)))
                            pt(129) = New Point(CInt(bx(130)), CInt(by(130)))
                            pt(130) = New Point(CInt(bx(131)), CInt(by(131)))
                            pt(131) = New Point(CInt(bx(132)), CInt(by(132)))
                            pt(132) = New Point(CInt(bx(133)), CInt(by(133)))
                            pt(133) = New Point(CInt(bx(134)), CInt(by(134)))
                            pt(134) = New Point(CInt(bx(135)), CInt(by(135)))
                            pt(135) = New Point(CInt(bx(136)), CInt(by(136)))
                            pt(136) = New Point(CInt(bx(137)), CInt(by(137)))
                            pt(137) = New Point(CInt(bx(138)), CInt(by(138)))
                            pt(138) = New Point(CInt(bx(139)), CInt(by(139)))
                            pt(139) = New Point(CInt(bx(140)), CInt(by(140)))
                            pt(140) = New Point(CInt(bx(141)), CInt(by(141)))
                            pt(141) = New Point(CInt(bx(142)), CInt(by(142)))
                            pt(142) = New Point(CInt(bx(143)), CInt(by(143)))
                            pt(143) = New Point(CInt(bx(144)), CInt(by(144)))
                            pt(144) = New Point(CInt(bx(145)), CInt(by(145)))
                            pt(145) = New Point(CInt(bx(146)), CInt(by(146)))
                            pt(146) = New Point(CInt(bx(147)), CInt(by(147)))
                            pt(147) = New Point(CInt(bx(148)), CInt(by(148)))
                            pt(148) = New Point(CInt(bx(149)), CInt(by(149)))
                            pt(149) = New Point(CInt(bx(150)), CInt(by(150)))
                            pt(150) = New Point(CInt(bx(151)), CInt(by(151)))
                            pt(151) = New Point(CInt(bx(152)), CInt(by(152)))
                            pt(152) = New Point(CInt(bx(153)), CInt(by(153)))
                            pt(153) = New Point(CInt(bx(154)), CInt(by(154)))
                            pt(154) = New Point(CInt(bx(155)), CInt(by(155)))
                            pt(155) = New Point(CInt(bx(156)), CInt(by(156)))
                            pt(156) = New Point(CInt(bx(157)), CInt(by(157)))
                            pt(157) = New Point(CInt(bx(158)), CInt(by(158)))
                            pt(158) = New Point(CInt(bx(159)), CInt(by(159)))
                            pt(159) = New Point(CInt(bx(160)), CInt(by(160)))
                            pt(160) = New Point(CInt(bx(161)), CInt(by(161)))
                            pt(161) = New Point(CInt(bx(162)), CInt(by(162)))
                            pt(162) = New Point(CInt(bx(163)), CInt(by(163)))
                            pt(163) = New Point(CInt(bx(164)), CInt(by(164)))
                            pt(164) = New Point(CInt(bx(165)), CInt(by(165)))
                            pt(165) = New Point(CInt(bx(166)), CInt(by(166)))
                            pt(166) = New Point(CInt(bx(167)), CInt(by(167)))
                            pt(167) = New Point(CInt(bx(168)), CInt(by(168)))
                            pt(168) = New Point(CInt(bx(169)), CInt(by(169)))
                            pt(169) = New Point(CInt(bx(170)), CInt(by(170)))
                            pt(170) = New Point(CInt(bx(171)), CInt(by(171)))
                            pt(171) = New Point(CInt(bx(172)), CInt(by(172)))
                            pt(172) = New Point(CInt(bx(173)), CInt(by(173)))
                            pt(173) = New Point(CInt(bx(174)), CInt(by(174)))
                            pt(174) = New Point(CInt(bx(175)), CInt(by(175)))
                            pt(175) = New Point(CInt(bx(176)), CInt(by(176)))
                            pt(176) = New Point(CInt(bx(177)), CInt(by(177)))
                            pt(177) = New Point(CInt(bx(178)), CInt(by(178)))
                            pt(178) = New Point(CInt(bx(179)), CInt(by(179)))
                            pt(179) = New Point(CInt(bx(180)), CInt(by(180)))
                            pt(180) = New Point(CInt(bx(181)), CInt(by(181)))
                            pt(181) = New Point(CInt(bx(182)), CInt(by(182)))
                            pt(182) = New Point(CInt(bx(183)), CInt(by(183)))
                            pt(183) = New Point(CInt(bx(184)), CInt(by(184)))
                            pt(184) = New Point(CInt(bx(185)), CInt(by(185)))
                            pt(185) = New Point(CInt(bx(186)), CInt(by(186)))
                            pt(186) = New Point(CInt(bx(187)), CInt(by(187)))
                            pt(187) = New Point(CInt(bx(188)), CInt(by(188)))
                            pt(188) = New Point(CInt(bx(189)), CInt(by(189)))
                            pt(189) = New Point(CInt(bx(190)), CInt(by(190)))
                            pt(190) = New Point(CInt(bx(191)), CInt(by(191)))
                            pt(191) = New Point(CInt(bx(192)), CInt(by(192)))
                            pt(192) = New Point(CInt(bx(193)), CInt(by(193)))
                            pt(193) = New Point(CInt(bx(194)), CInt(by(194)))
                            pt(194) = New Point(CInt(bx(195)), CInt(by(195)))
                            pt(195) = New Point(CInt(bx(196)), CInt(by(196)))
                            pt(196) = New Point(CInt(bx(197)), CInt(by(197)))
                            pt(197) = New Point(CInt(bx(198)), CInt(by(198)))
                            pt(198) = New Point(CInt(bx(199)), CInt(by(199)))
                            pt(199) = New Point(CInt(bx(200)), CInt(by(200)))
                            pt(200) = New Point(CInt(bx(201)), CInt(by(201)))
                            pt(201) = New Point(CInt(bx(202)), CInt(by(202)))
                            pt(202) = New Point(CInt(bx(203)), CInt(by(203)))
                            pt(203) = New Point(CInt(bx(204)), CInt(by(204)))
                            pt(204) = New Point(CInt(bx(205)), CInt(by(205)))
                            pt(205) = New Point(CInt(bx(206)), CInt(by(206)))
                            pt(206) = New Point(CInt(bx(207)), CInt(by(207)))
                            pt(207) = New Point(CInt(bx(208)), CInt(by(208)))
                            pt(208) = New Point(CInt(bx(209)), CInt(by(209)))
                            pt(209) = New Point(CInt(bx(210)), CInt(by(210)))
                            pt(210) = New Point(CInt(bx(211)), CInt(by(211)))
                            pt(211) = New Point(CInt(bx(212)), CInt(by(212)))
                            pt(212) = New Point(CInt(bx(213)), CInt(by(213)))
                            pt(213) = New Point(CInt(bx(214)), CInt(by(214)))
                            pt(214) = New Point(CInt(bx(215)), CInt(by(215)))
                            pt(215) = New Point(CInt(bx(216)), CInt(by(216)))
                            pt(216) = New Point(CInt(bx(217)), CInt(by(217)))
                            pt(217) = New Point(CInt(bx(218)), CInt(by(218)))
                            pt(218) = New Point(CInt(bx(219)), CInt(by(219)))
                            pt(219) = New Point(CInt(bx(220)), CInt(by(220)))
                            pt(220) = New Point(CInt(bx(221)), CInt(by(221)))
                            pt(221) = New Point(CInt(bx(222)), CInt(by(222)))
                            pt(222) = New Point(CInt(bx(223)), CInt(by(223)))
                            pt(223) = New Point(CInt(bx(224)), CInt(by(224)))
                            pt(224) = New Point(CInt(bx(225)), CInt(by(225)))
                            pt(225) = New Point(CInt(bx(226)), CInt(by(226)))
                            pt(226) = New Point(CInt(bx(227)), CInt(by(227)))
                            pt(227) = New Point(CInt(bx(228)), CInt(by(228)))
                            pt(228) = New Point(CInt(bx(229)), CInt(by(229)))
                            pt(229) = New Point(CInt(bx(230)), CInt(by(230)))
                            pt(230) = New Point(CInt(bx(231)), CInt(by(231)))
                            pt(231) = New Point(CInt(bx(232)), CInt(by(232)))
                            pt(232) = New Point(CInt(bx(233)), CInt(by(233)))
                            pt(233) = New Point(CInt(bx(234)), CInt(by(234)))
                            pt(234) = New Point(CInt(bx(235)), CInt(by(235)))
                            pt(235) = New Point(CInt(bx(236)), CInt(by(236)))
                            pt(236) = New Point(CInt(bx(237)), CInt(by(237)))
                            pt(237) = New Point(CInt(bx(238)), CInt(by(238)))
                            pt(238) = New Point(CInt(bx(239)), CInt(by(239)))
                            pt(239) = New Point(CInt(bx(240)), CInt(by(240)))
                            pt(240) = New Point(CInt(bx(241)), CInt(by(241)))
                            pt(241) = New Point(CInt(bx(242)), CInt(by(242)))
                            pt(242) = New Point(CInt(bx(243)), CInt(by(243)))
                            pt(243) = New Point(CInt(bx(244)), CInt(by(244)))
                            pt(244) = New Point(CInt(bx(245)), CInt(by(245)))
                            pt(245) = New Point(CInt(bx(246)), CInt(by(246)))
                            pt(246) = New Point(CInt(bx(247)), CInt(by(247)))
                            pt(247) = New Point(CInt(bx(248)), CInt(by(248)))
                            pt(248) = New Point(CInt(bx(249)), CInt(by(249)))
                            pt(249) = New Point(CInt(bx(250)), CInt(by(250)))
                            pt(250) = New Point(CInt(bx(251)), CInt(by(251)))
                            pt(251) = New Point(CInt(bx(252)), CInt(by(252)))
                            pt(252) = New Point(CInt(bx(253)), CInt(by(253)))
                            pt(253) = New Point(CInt(bx(254)), CInt(by(254)))
                            pt(254) = New Point(CInt(bx(255)), CInt(by(255)))
                            pt(255) = New Point(CInt(bx(256)), CInt(by(256)))
                            pt(256) = New Point(CInt(bx(257)), CInt(by(257)))
                            pt(257) = New Point(CInt(bx(258)), CInt(by(258)))
                            pt(258) = New Point(CInt(bx(259)), CInt(by(259)))
                            pt(259) = New Point(CInt(bx(260)), CInt(by(260)))
                            pt(260) = New Point(CInt(bx(261)), CInt(by(261)))
                            pt(261) = New Point(CInt(bx(262)), CInt(by(262)))
                            pt(262) = New Point(CInt(bx(263)), CInt(by(263)))
                            pt(263) = New Point(CInt(bx(264)), CInt(by(264)))
                            pt(264) = New Point(CInt(bx(265)), CInt(by(265)))
                            pt(265) = New Point(CInt(bx(266)), CInt(by(266)))
                            pt(266) = New Point(CInt(bx(267)), CInt(by(267)))
                            pt(267) = New Point(CInt(bx(268)), CInt(by(268)))
                            pt(268) = New Point(CInt(bx(269)), CInt(by(269)))
                            pt(269) = New Point(CInt(bx(270)), CInt(by(270)))
                            pt(270) = New Point(CInt(bx(271)), CInt(by(271)))
                            pt(271) = New Point(CInt(bx(272)), CInt(by(272)))
                            pt(272) = New Point(CInt(bx(273)), CInt(by(273)))
                            pt(273) = New Point(CInt(bx(274)), CInt(by(274)))
                            pt(274) = New Point(CInt(bx(275)), CInt(by(275)))
                            pt(275) = New Point(CInt(bx(276)), CInt(by(276)))
                            pt(276) = New Point(CInt(bx(277)), CInt(by(277)))
                            pt(277) = New Point(CInt(bx(278)), CInt(by(278)))
                            pt(278) = New Point(CInt(bx(279)), CInt(by(279)))
                            pt(279) = New Point(CInt(bx(280)), CInt(by(280)))
                            pt(280) = New Point(CInt(bx(281)), CInt(by(281)))
                            pt(281) = New Point(CInt(bx(282)), CInt(by(282)))
                            pt(282) = New Point(CInt(bx(283)), CInt(by(283)))
                            pt(283) = New Point(CInt(bx(284)), CInt(by(284)))
                            pt(284) = New Point(CInt(bx(285)), CInt(by(285)))
                            pt(285) = New Point(CInt(bx(286)), CInt(by(286)))
                            pt(286) = New Point(CInt(bx(287)), CInt(by(287)))
                            pt(287) = New Point(CInt(bx(288)), CInt(by(288)))
                            pt(288) = New Point(CInt(bx(289)), CInt(by(289)))
                            pt(289) = New Point(CInt(bx(290)), CInt(by(290)))
                            pt(290) = New Point(CInt(bx(291)), CInt(by(291)))
                            pt(291) = New Point(CInt(bx(292)), CInt(by(292)))
                            pt(292) = New Point(CInt(bx(293)), CInt(by(293)))
                            pt(293) = New Point(CInt(bx(294)), CInt(by(294)))
                            pt(294) = New Point(CInt(bx(295)), CInt(by(295)))
                            pt(295) = New Point(CInt(bx(296)), CInt(by(296)))
                            pt(296) = New Point(CInt(bx(297)), CInt(by(297)))
                            pt(297) = New Point(CInt(bx(298)), CInt(by(298)))
                            pt(298) = New Point(CInt(bx(299)), CInt(by(299)))
                            pt(299) = New Point(CInt(bx(300)), CInt(by(300)))

                            ' The fill colour is the shadow colour that was copied into tbr, tbg
                            ' and tbb when this record was reached.
                            myBrush.Color = Color.FromArgb(tbr, tbg, tbb)
                            ' Alternate mode fills by the even-odd rule, so where the outline
                            ' crosses itself the parts enclosed twice are left unfilled.
                            ' FillPolygon closes the figure, so the edge from the padded last
                            ' vertex runs back to the first vertex.
                            g.FillPolygon(myBrush, pt, Drawing2D.FillMode.Alternate)
                            tempBitmap.Dispose()
                        End If
                        '------------------------------------------------------------------------------------------------------
                End Select
                ' The scan moves to the next record. After mode 80 this lands on the terminating
                ' record, which ends the pass. Shapes with a partner do not skip it here, so the
                ' partner is then visited as a mode 2 record in its own right.
                suu = suu + 1
            End While
        Next
        ' The Graphics from CreateGraphics is released once all passes are done. What was drawn
        ' stays on the control until it is next repainted.
        g.Dispose()  '描画領域解放 
    End Sub
End Class
