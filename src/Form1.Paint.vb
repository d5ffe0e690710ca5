' Repaints PictureBox1 by replaying a stored list of drawing records held in the shared array
' data, indexed as data(row, record), with row 5 as the record type, rows 1 to 4 as coordinates,
' row 6 as size and rows 7 to 9 as red, green and blue. An optional grid is drawn first. Then,
' when one of the replay modes is on, the handler walks the list from a start index until it
' reaches a record of type 70 or 0. Segment records join to the record before them, while shape,
' line and text records take their second corner or settings from the record after them. The local
' m carries the kind of the last drawn item from one record to the next, and the handler leaves
' its cursor and working values in shared fields such as suu, i, x1 and the colour fields.
Option Strict On

Imports System.Math
Imports System.Threading.Thread
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on each repaint of PictureBox1, so the whole replay repeats every time the box is
    ''' invalidated. All drawing goes to e.Graphics, which exists only for this call. Most record
    ''' types change the colour and width of the shared myPen and myBrush instead of creating new
    ''' ones.
    ''' </summary>
    Private Sub PictureBox1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        ' m holds the type of the last item drawn and decides how a following type 2 or 4 record
        ' is treated. After a dot it is 1, after a ruler line it is 40 or 41, and after a shape it
        ' is that shape's code, which makes the shape's closing record draw nothing. n holds the
        ' first polygon vertex index set by a type 60 record, and g holds the pause value read
        ' from a type 2 record. All of them start at 0 on each paint.
        Dim d, g, m, n As Integer
        Dim f As Integer
        ' Copies taken on entry. The arc, rectangle, ellipse, ruler-line and text cases overwrite
        ' 赤, 緑 and 青 while replaying, and a list that ends at a type 70 record leaves those
        ' overwritten values and the advanced suu in place.
        Dim suu2 As Integer = suu
        Dim 赤3 As Integer = 赤
        Dim 緑3 As Integer = 緑
        Dim 青3 As Integer = 青

        ' Grid mode. The spacing comes from the box width alone, so the same number of columns
        ' appears whatever the height, and rows use the same spacing.
        If 升目 = 1 Then
            myPen.Color = Color.FromArgb(0, 0, 0)
            myPen.Width = 1
            Dim jj As Integer = 1

            ' Spacing of grid lines in pixels is one fortieth of the width, rounded by CInt. A
            ' width of 400 gives 10, so lines fall at 10, 20, 30 and so on. A width of 20 or less
            ' gives 0, because 0.5 rounds to even, and then every line collapses onto the top and
            ' left edges.
            Dim kk As Integer = CInt(Me.PictureBox1.Width / 40)  'たて
            ' Number of passes is eight times the width. With a width of 400 there are 3200
            ' passes, and only about the first 40 land inside the box; the rest fall past the edge
            ' and are clipped.
            Dim hh As Integer = Me.PictureBox1.Width * 8
            ' Border lines along the top edge and down the left edge from the origin. The vertical
            ' one ends at a y equal to the width, not the height.
            e.Graphics.DrawLine(myPen, 0, 0, Me.PictureBox1.Width, 0)
            e.Graphics.DrawLine(myPen, 0, 0, 0, Me.PictureBox1.Width)
            ' Each pass draws one vertical and one horizontal line at an offset of kk times the
            ' pass number, alternating colour by parity. The shared field i serves as the counter,
            ' so after a grid paint it holds the last pass number.
            For jjj As Integer = 1 To hh
                i = jjj
                ' Parity test: Int(i / 2) * 2 equals i only for even i. For 6 it gives 3 * 2 = 6,
                ' while for 5 it gives 2 * 2 = 4.
                If i = Int(i / 2) * 2 Then
                    myPen.Color = Color.FromArgb(100, 100, 100)
                    ' Even lines are dark grey at width h. The odd branch never sets a width, so
                    ' only the line at pass 1 is 1 pixel wide. From pass 3 on, odd lines keep the
                    ' width h left by the previous even pass.
                    myPen.Width = h
                    e.Graphics.DrawLine(myPen, kk * (i), 0, kk * (i), Me.PictureBox1.Height)
                    e.Graphics.DrawLine(myPen, 0, kk * (i), Me.PictureBox1.Width, kk * (i))
                Else
                    ' Odd lines are a pale red, which together with the grey even lines gives a
                    ' two-tone grid.
                    myPen.Color = Color.FromArgb(220, 170, 170)
                    e.Graphics.DrawLine(myPen, kk * (i), 0, kk * (i), Me.PictureBox1.Height)
                    e.Graphics.DrawLine(myPen, 0, kk * (i), Me.PictureBox1.Width, kk * (i))
                End If
            Next


        End If

        ' Replay runs when any of the three modes is on. Otherwise only the grid, if enabled, is
        ' drawn and the list is not read.
        If 碁盤 = 1 Or 射撃 = 1 Or 背景 > 0 Then

            ' 射撃 mode places two centre points before replaying. Each is the midpoint of a fixed
            ' pair of corners plus an offset that depends on the box size. They are stored in the
            ' shared fields 的X/的Y and 点X/点Y, and nothing is drawn for them here.
            If 射撃 = 1 Then
                Dim jjj As Integer
                Dim kkk As Integer
                ' The horizontal offset is tied to the width: a width of 800 gives 800 / 4 - 150 =
                ' 50, shifting the first point 50 pixels right. The vertical offset is a fixed 100
                ' pixels up.
                jjj = CInt(PictureBox1.Width / 4 - 150)
                kkk = -100


                ' The midpoint is found as x1 + (x2 - x1) / 2, halfway between the corners, and
                ' then shifted by the offsets. The shared corner fields x1 to y2 are overwritten
                ' here and again for the second point.
                x1 = (659.2244) : y1 = (315.0289)
                x2 = (702.9044) : y2 = (359.1001)
                的X = x1 + (x2 - x1) / 2 + jjj
                的Y = y1 + (y2 - y1) / 2 + kkk

                ' The second point moves a fixed 400 pixels left, and its vertical offset is tied
                ' to the height. For example, a height of 682 gives 682 / 2 - 341 = 0, which
                ' leaves the midpoint's y unchanged.
                jjj = -400
                kkk = CInt(PictureBox1.Height / 2 - 341)

                x1 = (512.825) : y1 = (167.31)
                x2 = (851.175) : y2 = (508.69)
                点X = x1 + (x2 - x1) / 2 + jjj
                点Y = y1 + (y2 - y1) / 2 + kkk


            End If

            myPen.Width = 1 '１じゃないと、図形の描画の始まりがずれる

            ' Chooses where replay starts. 背景 = 1 starts at index 10000, and other values start at
            ' 開始. The next check overrides both, so 射撃 or 碁盤 mode always starts at 10000, even
            ' when 背景 is another positive value.
            If 背景 = 1 Then
                suu = 10000
            Else
                suu = 開始
            End If


            If 射撃 = 1 Or 碁盤 = 1 Then
                suu = 10000
            End If



            ' Index 0 is raised to 1 because the dot and segment cases read the record before the
            ' current one at suu - 1. Starting at 1 keeps that look-back at index 0 rather than
            ' -1.
            If suu = 0 Then
                suu = 1
            End If

            ' Main replay loop, one record per pass, advanced at the bottom. A type 70 record ends
            ' the list normally and leads to the red marker below, and a type 0 record leaves the
            ' handler at once. The list therefore needs a type 70 or type 0 record somewhere after
            ' the start index, since nothing else stops the loop.
            Do While data(5, suu) <> 70

                ' A type-0 record ends the replay and rewinds suu to 1, or in 碁盤 mode gives
                ' back suu and the colour as it found them. Exit Sub also skips the red marker
                ' dot at the end, which is drawn only when the list stops at a 70.
                If data(5, suu) = 0 Then
                    suu = 1
                    If 碁盤 = 1 Then
                        suu = suu2
                        赤 = 赤3
                        緑 = 緑3
                        青 = 青3
                    End If
                    Exit Sub
                End If

                ' Dispatches on the record type in row 5. Codes with no case here are passed over
                ' without drawing, and the loop just moves on.
                Select Case data(5, suu)
                    ' Type 1 starts a freehand stroke with a dot at the record's start point (rows
                    ' 1 and 2), with diameter from row 6 and colour from rows 7 to 9. It sets m to
                    ' 1 so that the following type 2 or 4 records are joined to it.
                    Case 1

                        ' In playback mode 3 a pause imitates the pen travelling from where the
                        ' previous stroke ended to this new start. The pause is skipped when the
                        ' previous record was also a type 1 dot.
                        If 描画タイプ = 3 And data(5, suu - 1) <> 1 Then


                            Dim t As Integer
                            ' t is the straight-line gap in whole pixels between this start point
                            ' and the previous record's end point. A gap of 30 across and 40 down
                            ' gives 50.
                            t = CInt(Sqrt((data(1, suu) - data(3, suu - 1)) ^ 2 + (data(2, suu) - data(4, suu - 1)) ^ 2))
                            ' The pause is the gap times row 2 of the previous record divided by
                            ' 3, in milliseconds; for type 2 records that row is the pause value g
                            ' used in the stroke loop. A gap of 50 with a stored 6 gives
                            ' Sleep(100). Sleep runs on the thread doing the painting, so the rest
                            ' of the replay waits.
                            Sleep(CInt((t * data(2, suu - 1)) / 3))

                        End If


                        ' The fill is centred on the start point: subtracting half the diameter
                        ' from each coordinate gives the bounding box's corner. A centre of (100,
                        ' 50) with size 10 gives a 10 by 10 box at (95, 45). Color.FromArgb throws
                        ' for a component outside 0 to 255, and the empty Catch then skips the
                        ' fill and does not set m.
                        Try
                            myBrush.Color = Color.FromArgb(CInt(data(7, suu)), CInt(data(8, suu)), CInt(data(9, suu)))

                            e.Graphics.FillPie(myBrush, _
                         data(1, suu) - data(6, suu) / 2, _
                         data(2, suu) - data(6, suu) / 2, _
                         data(6, suu), data(6, suu), 0, 360)

                            m = 1
                        Catch ex As Exception
                        End Try

                        Try
                            myBrush.Color = Color.FromArgb(CInt(data(7, suu)), CInt(data(8, suu)), CInt(data(9, suu)))

                            e.Graphics.FillPie(myBrush, _
                            data(1, suu) - data(6, suu) / 2, _
                            data(2, suu) - data(6, suu) / 2, _
                            data(6, suu), data(6, suu), 0, 360)

                            m = 1
                        Catch ex As Exception
                        End Try

                    ' Type 2 continues a stroke from the previous record's end point to this
                    ' record's end point, and what it draws depends on m. After a dot (m = 1) it
                    ' draws a tapered, colour-blended stroke. After a ruler line (40 or 41) it
                    ' draws a plain or gradient straight line. After any shape it draws nothing,
                    ' because that record only supplied the shape's second corner.
                    Case 2    '連続線
                        If m = 1 Then

                            ' The ends of the segment come from rows 3 and 4 of the previous and
                            ' current records, so consecutive type 2 records form a chain in which
                            ' each segment starts where the last one ended.
                            x1 = data(3, suu - 1)
                            y1 = data(4, suu - 1)
                            x2 = data(3, suu)
                            y2 = data(4, suu)

                            太1 = data(6, suu - 1)
                            太2 = data(6, suu)

                            ' The start colour is the previous record's and the end colour is this
                            ' record's, and the stroke blends from one to the other along its
                            ' length.
                            R1 = data(7, suu - 1)
                            G1 = data(8, suu - 1) : B1 = data(9, suu - 1)
                            R2 = data(7, suu) : G2 = data(8, suu) : B2 = data(9, suu)

                            ' g keeps row 2 of this record, which mode 3 reads below as a pause in
                            ' milliseconds.
                            If data(5, suu) = 2 Then g = CInt(data(2, suu))

                            ' x and y are unsigned distances along each axis. The direction is
                            ' recovered later from comparisons between the endpoints.
                            x = Abs(x1 - x2)
                            y = Abs(y1 - y2)

                            ' When the two ends coincide, a is 1 and xx, yy are 0, so the segment
                            ' draws just that point.
                            If Not (x = 0 And y = 0) Then
                                ' a is the segment length truncated to whole pixels, and xx and yy
                                ' are the distances moved along each axis per pixel of length. For
                                ' (0, 0) to (30, 40), a = 50, xx = 0.6 and yy = 0.8. A length
                                ' under one pixel gives a = 0; the ratios become infinite, but the
                                ' loop from 1 to 0 runs no times, so nothing is drawn.
                                a = CSng(Int(Sqrt(x ^ 2 + y ^ 2)))
                                xx = x / a
                                yy = y / a
                            Else
                                a = 1
                                xx = 0
                                yy = 0
                            End If

                            ' f is a third of the thinner end, rounded half up and at least 1.
                            ' Ends of 7 and 10 give Int(7 / 3 + 0.5) = 2. In mode 0 this becomes
                            ' the step between dots, so thicker strokes are drawn with fewer,
                            ' overlapping circles.
                            If 太1 <= 太2 Then
                                f = CInt(太1)
                            Else
                                f = CInt(太2)
                            End If
                            f = CInt(Int(f / 3 + 0.5))
                            If f < 1 Then f = 1


                            太さ調整 = -(太1 - 太2) / a

                            赤調整 = (R1 - R2) / a
                            緑調整 = (G1 - G2) / a
                            青調整 = (B1 - B2) / a


                            ' Sets the step between dots by playback mode: mode 0 uses f, mode 1
                            ' uses the number in Label5 plus 10, modes 2 and 3 draw every pixel,
                            ' and mode 4 every tenth. Text that Val cannot read counts as 0, so
                            ' mode 1 then steps by 10. The rates above are per pixel of length:
                            ' widths 4 and 14 over a = 50 give 太さ調整 = 0.2, and reds of 200 and 100
                            ' give 赤調整 = 2.
                            Select Case 描画タイプ
                                Case 0 : d = f
                                Case 1 : d = CInt(Val(Label5.Text) + 10)
                                Case 2 : d = 1
                                Case 3 : d = 1


                                Case 4 : d = 10
                            End Select

                            ' u runs from 1 to the length a in steps of d. At each step i =
                            ' CInt(u) is the distance in pixels from the start, and a circle of
                            ' the interpolated width and colour is placed there. When d exceeds a,
                            ' only the step at 1 is drawn.
                            For u As Single = 1 To a Step d

                                ' Mode 3 pauses every ten steps for g milliseconds, but only while
                                ' the previous record's row 2 equals this one's, that is, within a
                                ' run of records that share one pause value. i still holds the
                                ' previous step here because it is updated just below. On the
                                ' first pass it holds whatever the shared field held before.
                                If 描画タイプ = 3 And data(5, suu) <> 1 Then
                                    If Int(i / 10) * 10 = i Then
                                        If data(2, suu - 1) = g Then
                                            Sleep(g)
                                        End If
                                    End If
                                End If

                                i = CInt(u)

                                赤2 = CInt(Int(R1 - 赤調整 * i))
                                緑2 = CInt(Int(G1 - 緑調整 * i))
                                青2 = CInt(Int(B1 - 青調整 * i))


                                ' Blended values can land just outside 0 to 255 through
                                ' floating-point drift; for example, Int(-0.0000001) is -1.
                                ' Clamping keeps Color.FromArgb from throwing partway through the
                                ' stroke.
                                If 赤2 > 255 Then 赤2 = 255                      'ミソ
                                If 赤2 < 0 Then 赤2 = 0
                                If 緑2 > 255 Then 緑2 = 255
                                If 緑2 < 0 Then 緑2 = 0
                                If 青2 > 255 Then 青2 = 255
                                If 青2 < 0 Then 青2 = 0

                                ' At the first step a full circle of the start width and colour is
                                ' drawn centred exactly on the start point, so the stroke gets a
                                ' round start cap. A failure here shows an error box, whereas the
                                ' dot case stays silent.
                                If i = 1 Then

                                    Try
                                        myBrush.Color = Color.FromArgb(CInt(R1), CInt(G1), CInt(B1))
                                        e.Graphics.FillPie(myBrush, x1 - 太1 / 2, y1 - 太1 / 2, 太1, 太1, 0, 360)
                                    Catch ex As Exception
                                        MessageBox.Show("エラーが発生しました。", "Errer", _
                             MessageBoxButtons.OK, _
                             MessageBoxIcon.Error)
                                    End Try

                                End If


                                ' This is the blended colour for the current step. The circle's
                                ' diameter is 太1 + 太さ調整 * i, so in the earlier example step 25
                                ' gives 4 + 0.2 * 25 = 9.
                                myBrush.Color = Color.FromArgb(赤2, 緑2, 青2)


                                ' xx and yy are unsigned, so the endpoint comparisons choose the
                                ' signs. Right and up adds xx and subtracts yy, left and up
                                ' subtracts both, and left and down subtracts xx and adds yy. A
                                ' straight move left or straight up gets its own branch.
                                ' Everything else, including right and down, straight right,
                                ' straight down and a zero-length segment, adds both.
                                If x1 < x2 And y1 > y2 Then
                                    e.Graphics.FillPie(myBrush, x1 + xx * i - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                ElseIf x1 > x2 And y1 > y2 Then
                                    e.Graphics.FillPie(myBrush, x1 - xx * i - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                ElseIf x1 > x2 And y1 < y2 Then
                                    e.Graphics.FillPie(myBrush, x1 - xx * i - (太1 + 太さ調整 * i) / 2, y1 + yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                ElseIf y1 = y2 And x1 > x2 Then
                                    e.Graphics.FillPie(myBrush, x1 - xx * i - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                ElseIf x1 = x2 And y1 > y2 Then
                                    ' Straight up keeps x at x1, since xx is 0 there anyway. In
                                    ' every branch the box is offset by half the circle's own
                                    ' diameter, so each circle is centred on its path point.
                                    e.Graphics.FillPie(myBrush, x1 - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                Else
                                    e.Graphics.FillPie(myBrush, x1 + xx * i - (太1 + 太さ調整 * i) / 2, y1 + yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                End If
                            Next

                        End If


                        ' After a type 40 ruler line, each following type 2 record extends it with
                        ' a straight segment from the previous record's end to this one's. The
                        ' first type 2 after the ruler line has a type 40 record before it, so
                        ' this test fails and it draws nothing, because that record only supplied
                        ' the ruler line's second end. The colour comes from the previous record
                        ' and the width from this one.
                        If m = 40 And data(5, suu - 1) = 2 Then
                            x1 = data(3, suu - 1)
                            y1 = data(4, suu - 1)
                            x2 = data(3, suu)
                            y2 = data(4, suu)
                            赤 = CInt(data(7, suu - 1))
                            緑 = CInt(data(8, suu - 1))
                            青 = CInt(data(9, suu - 1))
                            myPen.Width = data(6, suu)
                            myPen.Color = Color.FromArgb(赤, 緑, 青)
                            e.Graphics.DrawLine(myPen, x1, y1, x2, y2)

                        End If

                        ' The same chain rule applies after a type 41 line, but the segment is
                        ' drawn with the tiled gradient pen instead of a solid one.
                        If m = 41 And data(5, suu - 1) = 2 Then

                            x1 = data(3, suu - 1)
                            y1 = data(4, suu - 1)
                            x2 = data(3, suu)
                            y2 = data(4, suu)

                            赤 = CInt(data(7, suu - 1))
                            緑 = CInt(data(8, suu - 1))
                            青 = CInt(data(9, suu - 1))

                            ' The gradient runs from the stored colour to light grey over a
                            ' 10-pixel diagonal from the origin. LinearGradientBrush tiles by
                            ' default, so the pattern repeats every 10 pixels across the whole
                            ' box, whatever the position of the line.
                            Dim lgb As Brush = New LinearGradientBrush(New Point(0, 0), New Point(10, 10), Color.FromArgb(赤, 緑, 青), Color.LightGray)
                            Dim gradPen As Pen = New Pen(lgb, data(6, suu))

                            e.Graphics.DrawLine(gradPen, x1, y1, x2, y2)
                        End If

                    ' Type 3 adds a dot the same way as type 1 and also sets m to 1, but it has no
                    ' mode 3 pause and no Try around the fill.
                    Case 3      '追加
                        myBrush.Color = Color.FromArgb(CInt(data(7, suu)), CInt(data(8, suu)), CInt(data(9, suu)))

                        e.Graphics.FillPie(myBrush, _
                         data(1, suu) - data(6, suu) / 2, _
                         data(2, suu) - data(6, suu) / 2, _
                         data(6, suu), data(6, suu), 0, 360)

                        m = 1

                    ' Type 4 draws like type 2, using the same rows, rates, direction branches and
                    ' m rules. The differences are that it is skipped completely in playback mode
                    ' 4, never pauses, reads no pause value, and draws its start cap without a
                    ' Try.
                    Case 4
                        If 描画タイプ <> 4 Then


                            If m = 1 Then

                                x1 = data(3, suu - 1)
                                y1 = data(4, suu - 1)
                                x2 = data(3, suu)
                                y2 = data(4, suu)

                                太1 = data(6, suu - 1)
                                太2 = data(6, suu)

                                R1 = data(7, suu - 1)
                                G1 = data(8, suu - 1) : B1 = data(9, suu - 1)
                                R2 = data(7, suu) : G2 = data(8, suu) : B2 = data(9, suu)


                                x = Abs(x1 - x2) : y = Abs(y1 - y2)
                                If Not (x = 0 And y = 0) Then
                                    a = CSng(Int(Sqrt(x ^ 2 + y ^ 2)))
                                    xx = x / a : yy = y / a
                                Else
                                    a = 1
                                    xx = 0
                                    yy = 0
                                End If
                                If 太1 <= 太2 Then f = CInt(太1) Else f = CInt(太2)
                                f = CInt(Int(f / 3 + 0.5))
                                If f < 1 Then f = 1
                                太さ調整 = -(太1 - 太2) / a
                                赤調整 = (R1 - R2) / a : 緑調整 = (G1 - G2) / a : 青調整 = (B1 - B2) / a

                                ' Mode 3 steps by 太さ pixels instead of 1.
                                Select Case 描画タイプ
                                    Case 0 : d = f
                                    Case 1 : d = CInt(Val(Label5.Text) + 10)

                                    Case 2 : d = 1

                                    Case 3 : d = 太さ

                                End Select

                                ' This is the same walk as in type 2: circle i sits xx * i and yy
                                ' * i from the start in the segment's direction, with diameter 太1
                                ' + 太さ調整 * i. With a step of 太さ = 5 over a length of 12, circles
                                ' fall at steps 1, 6 and 11.
                                For u As Single = 1 To a Step d
                                    i = CInt(u)
                                    赤2 = CInt(Int(R1 - 赤調整 * i))
                                    緑2 = CInt(Int(G1 - 緑調整 * i))
                                    青2 = CInt(Int(B1 - 青調整 * i))


                                    If 赤2 > 255 Then 赤2 = 255                      'ミソ
                                    If 赤2 < 0 Then 赤2 = 0
                                    If 緑2 > 255 Then 緑2 = 255
                                    If 緑2 < 0 Then 緑2 = 0
                                    If 青2 > 255 Then 青2 = 255
                                    If 青2 < 0 Then 青2 = 0

                                    ' The start cap is drawn once, at the first step, centred on
                                    ' the start point.
                                    If i = 1 Then
                                        myBrush.Color = Color.FromArgb(CInt(R1), CInt(G1), CInt(B1))
                                        e.Graphics.FillPie(myBrush, x1 - 太1 / 2, y1 - 太1 / 2, 太1, 太1, 0, 360)
                                    End If

                                    myBrush.Color = Color.FromArgb(赤2, 緑2, 青2)
                                    If x1 < x2 And y1 > y2 Then
                                        e.Graphics.FillPie(myBrush, x1 + xx * i - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                    ElseIf x1 > x2 And y1 > y2 Then
                                        e.Graphics.FillPie(myBrush, x1 - xx * i - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                    ElseIf x1 > x2 And y1 < y2 Then
                                        e.Graphics.FillPie(myBrush, x1 - xx * i - (太1 + 太さ調整 * i) / 2, y1 + yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                    ElseIf y1 = y2 And x1 > x2 Then
                                        e.Graphics.FillPie(myBrush, x1 - xx * i - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                    ElseIf x1 = x2 And y1 > y2 Then
                                        e.Graphics.FillPie(myBrush, x1 - (太1 + 太さ調整 * i) / 2, y1 - yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                    Else
                                        e.Graphics.FillPie(myBrush, x1 + xx * i - (太1 + 太さ調整 * i) / 2, y1 + yy * i - (太1 + 太さ調整 * i) / 2, 太1 + 太さ調整 * i, 太1 + 太さ調整 * i, 0, 360)
                                    End If
                                Next

                            End If

                            ' Ruler-line chains continue through type 4 records exactly as through
                            ' type 2 ones, but the record before must still be of type 2.
                            If m = 40 And data(5, suu - 1) = 2 Then
                                x1 = data(3, suu - 1) : y1 = data(4, suu - 1)
                                x2 = data(3, suu) : y2 = data(4, suu)
                                赤 = CInt(data(7, suu - 1)) : 緑 = CInt(data(8, suu - 1)) : 青 = CInt(data(9, suu - 1))
                                myPen.Width = data(6, suu)
                                myPen.Color = Color.FromArgb(赤, 緑, 青)
                                e.Graphics.DrawLine(myPen, x1, y1, x2, y2)
                            End If

                            If m = 41 And data(5, suu - 1) = 2 Then
                                x1 = data(3, suu - 1) : y1 = data(4, suu - 1)
                                x2 = data(3, suu) : y2 = data(4, suu)
                                赤 = CInt(data(7, suu - 1)) : 緑 = CInt(data(8, suu - 1)) : 青 = CInt(data(9, suu - 1))

                                Dim lgb As Brush = New LinearGradientBrush(New Point(0, 0), New Point(10, 10), Color.FromArgb(赤, 緑, 青), Color.LightGray)
                                Dim gradPen As Pen = New Pen(lgb, data(6, suu))
                                e.Graphics.DrawLine(gradPen, x1, y1, x2, y2)
                            End If
                        End If

                    ' Type 10 draws an arc. Like every shape case up to type 30, it acts only if
                    ' the next record is of type 2. The first corner is this record's start point,
                    ' and the next record supplies the opposite corner in rows 3 and 4. For arcs,
                    ' that record's row 1 is the start angle and row 2 the sweep, in degrees. The
                    ' loop visits that record next, but it draws nothing because m now holds this
                    ' shape's code.
                    Case 10   '弧
                        If data(5, suu + 1) = 2 Then
                            x1 = data(1, suu) : y1 = data(2, suu)
                            x2 = data(3, suu + 1) : y2 = data(4, suu + 1)
                            赤 = CInt(data(7, suu)) : 緑 = CInt(data(8, suu)) : 青 = CInt(data(9, suu))
                            開始角度 = CInt(data(1, suu + 1)) : 描画角度 = CInt(data(2, suu + 1))

                            ' A zero start angle together with a zero sweep is read as a full
                            ' circle, so a closing record left at 0, 0 draws the whole ellipse
                            ' rather than nothing.
                            If 開始角度 = 0 And 描画角度 = 0 Then 描画角度 = 360

                            ' This corner normalisation is shared by all shape cases. The swaps
                            ' leave x1 <= x2 and y1 <= y2, so the box starts at its top-left and
                            ' has positive width and height. For corners (50, 80) and (10, 20),
                            ' the first branch swaps both to give a 40 by 60 box at (10, 20). The
                            ' shared xx and yy serve as swap temporaries, replacing any segment
                            ' step values they held.
                            If x1 >= x2 And y1 >= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                                yy = y1 : y1 = y2 : y2 = yy
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                yy = y1 : y1 = y2 : y2 = yy
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                            End If

                            myPen.Color = Color.FromArgb(赤, 緑, 青)
                            myPen.Width = data(6, suu)
                            ' DrawArc traces part of the ellipse inside the box, with angles
                            ' measured clockwise from the positive x axis because y grows
                            ' downward. The pen width comes from this record's row 6.
                            e.Graphics.DrawArc(myPen, x1, y1, Abs(x1 - x2), Abs(y1 - y2), 開始角度, 描画角度)
                            m = 10
                        End If

                    ' Type 11 fills the same wedge of the ellipse as a pie slice in one solid
                    ' colour. Row 6 is not used.
                    Case 11    '弧塗りつぶし
                        If data(5, suu + 1) = 2 Then
                            x1 = data(1, suu) : y1 = data(2, suu)
                            x2 = data(3, suu + 1) : y2 = data(4, suu + 1)
                            赤 = CInt(data(7, suu)) : 緑 = CInt(data(8, suu)) : 青 = CInt(data(9, suu))
                            開始角度 = CInt(data(1, suu + 1)) : 描画角度 = CInt(data(2, suu + 1))

                            If 開始角度 = 0 And 描画角度 = 0 Then 描画角度 = 360


                            If x1 >= x2 And y1 >= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                                yy = y1 : y1 = y2 : y2 = yy
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                yy = y1 : y1 = y2 : y2 = yy
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                            End If
                            myBrush.Color = Color.FromArgb(赤, 緑, 青)

                            e.Graphics.FillPie(myBrush, x1, y1, Abs(x1 - x2), Abs(y1 - y2), 開始角度, 描画角度)
                            m = 11
                        End If

                    ' Type 12 fills the pie slice with a woven hatch, using this record's colour
                    ' for the pattern lines and the next record's colour for the background.
                    Case 12   '弧塗りつぶし
                        If data(5, suu + 1) = 2 Then
                            x1 = data(1, suu) : y1 = data(2, suu)
                            x2 = data(3, suu + 1) : y2 = data(4, suu + 1)
                            R1 = data(7, suu) : G1 = data(8, suu) : B1 = data(9, suu)

                            R2 = data(7, suu + 1) : G2 = data(8, suu + 1) : B2 = data(9, suu + 1)


                            開始角度 = CInt(data(1, suu + 1)) : 描画角度 = CInt(data(2, suu + 1))

                            If 開始角度 = 0 And 描画角度 = 0 Then 描画角度 = 360


                            If x1 >= x2 And y1 >= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                                yy = y1 : y1 = y2 : y2 = yy
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                yy = y1 : y1 = y2 : y2 = yy
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                            End If

                            Dim hb As HatchBrush = New HatchBrush(HatchStyle.Weave, Color.FromArgb(CInt(R1), CInt(G1), CInt(B1)), Color.FromArgb(CInt(R2), CInt(G2), CInt(B2)))

                            e.Graphics.FillPie(hb, x1, y1, Abs(x1 - x2), Abs(y1 - y2), 開始角度, 描画角度)
                            m = 12
                        End If

                    ' Type 13 draws an arc with the tiled grey gradient pen, under a rotation of
                    ' the whole drawing surface.
                    Case 13  'うず巻き
                        If data(5, suu + 1) = 2 Then
                            x1 = data(1, suu) : y1 = data(2, suu)
                            x2 = data(3, suu + 1) : y2 = data(4, suu + 1)
                            赤 = CInt(data(7, suu)) : 緑 = CInt(data(8, suu)) : 青 = CInt(data(9, suu))

                            開始角度 = CInt(data(1, suu + 1)) : 描画角度 = CInt(data(2, suu + 1))

                            If 開始角度 = 0 And 描画角度 = 0 Then 描画角度 = 360


                            If x1 >= x2 And y1 >= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                                yy = y1 : y1 = y2 : y2 = yy
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                yy = y1 : y1 = y2 : y2 = yy
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                            End If

                            e.Graphics.ScaleTransform(1, 1)
                            ' The rotation turns about (0, 0), the box's top-left corner, not the
                            ' arc's centre. The angle is the same row 2 value used as the sweep,
                            ' so a sweep of 90 also carries the arc a quarter turn clockwise
                            ' around that corner.
                            e.Graphics.RotateTransform(data(2, suu + 1))

                            Dim lgb As Brush = New LinearGradientBrush(New Point(0, 0), New Point(10, 10), Color.FromArgb(赤, 緑, 青), Color.LightGray)
                            Dim gradPen As Pen = New Pen(lgb, data(6, suu))
                            e.Graphics.DrawArc(gradPen, x1, y1, Abs(x1 - x2), Abs(y1 - y2), 開始角度, 描画角度)
                            ' Clears the rotation so that later records are drawn unrotated.
                            e.Graphics.ResetTransform()
                            m = 13

                        End If

                    ' Type 14 fills an ellipse with the image in PictureBox2 as a texture. The
                    ' image tiles from the box origin, so the ellipse shows whatever part of the
                    ' tiling lies under it rather than the image fitted to the shape.
                    Case 14   '楕円

                        If data(5, suu + 1) = 2 Then
                            x1 = data(1, suu) : y1 = data(2, suu)
                            x2 = data(3, suu + 1) : y2 = data(4, suu + 1)
                            赤 = CInt(data(7, suu)) : 緑 = CInt(data(8, suu)) : 青 = CInt(data(9, suu))

                            If x1 >= x2 And y1 >= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                                yy = y1 : y1 = y2 : y2 = yy
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                yy = y1 : y1 = y2 : y2 = yy
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                            End If

                            Dim ht As TextureBrush = New TextureBrush(Me.PictureBox2.Image)
                            e.Graphics.FillEllipse(ht, x1, y1, Abs(x1 - x2), Abs(y1 - y2))
                            m = 14
                        End If

                    ' Type 15 fills an ellipse with a linear gradient, blending this record's
                    ' colour with the next record's.
                    Case 15   '楕円
                        If data(5, suu + 1) = 2 Then
                            x1 = data(1, suu) : y1 = data(2, suu)
                            x2 = data(3, suu + 1) : y2 = data(4, suu + 1)

                            R1 = data(7, suu) : G1 = data(8, suu) : B1 = data(9, suu)

                            R2 = data(7, suu + 1) : G2 = data(8, suu + 1) : B2 = data(9, suu + 1)


                            ' The first two branches swap the colours, because there the first
                            ' corner was at or below the second. As a result the start colour
                            ' belongs to the record whose corner had the smaller y. A swap of x
                            ' alone, in the third branch, leaves the colours in order.
                            If x1 >= x2 And y1 >= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                                yy = y1 : y1 = y2 : y2 = yy
                                R1 = data(7, suu + 1) : G1 = data(8, suu + 1) : B1 = data(9, suu + 1)
                                R2 = data(7, suu) : G2 = data(8, suu) : B2 = data(9, suu)
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                yy = y1 : y1 = y2 : y2 = yy
                                R1 = data(7, suu + 1) : G1 = data(8, suu + 1) : B1 = data(9, suu + 1)
                                R2 = data(7, suu) : G2 = data(8, suu) : B2 = data(9, suu)
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                            End If

                            Dim pnt1, pnt2 As Point
                            pnt1 = New Point(CInt(x1), CInt(y1))
                            pnt2 = New Point(CInt(x2), CInt(y2))
                            ' The gradient axis runs along the box diagonal from (x1, y1) to (x2,
                            ' y2), rounded to whole pixels, so the blend spans exactly the
                            ' ellipse's bounding box.
                            Dim lgb As LinearGradientBrush = New LinearGradientBrush(pnt1, pnt2, Color.FromArgb(CInt(R1), CInt(G1), CInt(B1)), Color.FromArgb(CInt(R2), CInt(G2), CInt(B2)))
                            e.Graphics.FillEllipse(lgb, x1, y1, Abs(x1 - x2), Abs(y1 - y2))
                            m = 15
                        End If


                    ' Type 20 outlines the normalised box with the shared pen at the width in row
                    ' 6. Types 21 to 24 fill or outline the same box with a solid, hatch,
                    ' gradient-pen or texture style.
                    Case 20  '四角
                        If data(5, suu + 1) = 2 Then
                            x1 = data(1, suu) : y1 = data(2, suu)
                            x2 = data(3, suu + 1) : y2 = data(4, suu + 1)
                            赤 = CInt(data(7, suu)) : 緑 = CInt(data(8, suu)) : 青 = CInt(data(9, suu))

                            If x1 >= x2 And y1 >= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                                yy = y1 : y1 = y2 : y2 = yy
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                yy = y1 : y1 = y2 : y2 = yy
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                            End If

                            myPen.Color = Color.FromArgb(赤, 緑, 青)
                            myPen.Width = data(6, suu)
                            e.Graphics.DrawRectangle(myPen, x1, y1, Abs(x1 - x2), Abs(y1 - y2))
                            m = 20
                        End If

                    ' Type 21 fills the box with a solid colour, and row 6 is not used.
                    Case 21

                        If data(5, suu + 1) = 2 Then
                            x1 = data(1, suu) : y1 = data(2, suu)
                            x2 = data(3, suu + 1) : y2 = data(4, suu + 1)
                            赤 = CInt(data(7, suu)) : 緑 = CInt(data(8, suu)) : 青 = CInt(data(9, suu))

                            If x1 >= x2 And y1 >= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                                yy = y1 : y1 = y2 : y2 = yy
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                yy = y1 : y1 = y2 : y2 = yy
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                            End If

                            myBrush.Color = Color.FromArgb(赤, 緑, 青)
                            e.Graphics.FillRectangle(myBrush, x1, y1, Abs(x1 - x2), Abs(y1 - y2))
                            m = 21
                        End If

                    ' Type 22 uses the woven hatch, as type 12 does, with this record's colour
                    ' over the next record's.
                    Case 22
                        If data(5, suu + 1) = 2 Then

                            x1 = data(1, suu) : y1 = data(2, suu)
                            x2 = data(3, suu + 1) : y2 = data(4, suu + 1)
                            R1 = data(7, suu) : G1 = data(8, suu) : B1 = data(9, suu)

                            R2 = data(7, suu + 1) : G2 = data(8, suu + 1) : B2 = data(9, suu + 1)

                            If x1 >= x2 And y1 >= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                                yy = y1 : y1 = y2 : y2 = yy
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                yy = y1 : y1 = y2 : y2 = yy
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                            End If

                            Dim hb As HatchBrush = New HatchBrush(HatchStyle.Weave, Color.FromArgb(CInt(R1), CInt(G1), CInt(B1)), Color.FromArgb(CInt(R2), CInt(G2), CInt(B2)))


                            e.Graphics.FillRectangle(hb, x1, y1, Abs(x1 - x2), Abs(y1 - y2))
                            m = 22
                        End If
                    ' Type 23 outlines the box with the tiled light-grey gradient pen that types
                    ' 13 and 41 also use, at the width in row 6.
                    Case 23
                        If data(5, suu + 1) = 2 Then

                            x1 = data(1, suu) : y1 = data(2, suu)
                            x2 = data(3, suu + 1) : y2 = data(4, suu + 1)
                            赤 = CInt(data(7, suu)) : 緑 = CInt(data(8, suu)) : 青 = CInt(data(9, suu))

                            If x1 >= x2 And y1 >= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                                yy = y1 : y1 = y2 : y2 = yy
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                yy = y1 : y1 = y2 : y2 = yy
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                            End If

                            Dim lgb As Brush = New LinearGradientBrush(New Point(0, 0), New Point(10, 10), Color.FromArgb(赤, 緑, 青), Color.LightGray)
                            Dim gradPen As Pen = New Pen(lgb, data(6, suu))
                            e.Graphics.DrawRectangle(gradPen, x1, y1, Abs(x1 - x2), Abs(y1 - y2))
                            m = 23
                        End If

                    ' Type 24 fills the box with the PictureBox2 image, tiled from the box origin
                    ' as in type 14.
                    Case 24
                        If data(5, suu + 1) = 2 Then
                            x1 = data(1, suu) : y1 = data(2, suu)
                            x2 = data(3, suu + 1) : y2 = data(4, suu + 1)
                            赤 = CInt(data(7, suu)) : 緑 = CInt(data(8, suu)) : 青 = CInt(data(9, suu))

                            If x1 >= x2 And y1 >= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                                yy = y1 : y1 = y2 : y2 = yy
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                yy = y1 : y1 = y2 : y2 = yy
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                            End If

                            Dim ht As TextureBrush = New TextureBrush(Me.PictureBox2.Image)
                            e.Graphics.FillRectangle(ht, x1, y1, Abs(x1 - x2), Abs(y1 - y2))
                            m = 24

                        End If

                    ' Type 30 fills the box with a vertical gradient, swapping the colours
                    ' together with the y values as type 15 does.
                    Case 30   '四角グラデーション
                        If data(5, suu + 1) = 2 Then

                            x1 = data(1, suu) : y1 = data(2, suu)
                            x2 = data(3, suu + 1) : y2 = data(4, suu + 1)

                            R1 = data(7, suu) : G1 = data(8, suu) : B1 = data(9, suu)
                            R2 = data(7, suu + 1) : G2 = data(8, suu + 1) : B2 = data(9, suu + 1)


                            If x1 >= x2 And y1 >= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                                yy = y1 : y1 = y2 : y2 = yy
                                R1 = data(7, suu + 1) : G1 = data(8, suu + 1) : B1 = data(9, suu + 1)
                                R2 = data(7, suu) : G2 = data(8, suu) : B2 = data(9, suu)
                            ElseIf x1 <= x2 And y1 >= y2 Then
                                yy = y1 : y1 = y2 : y2 = yy
                                R1 = data(7, suu + 1) : G1 = data(8, suu + 1) : B1 = data(9, suu + 1)
                                R2 = data(7, suu) : G2 = data(8, suu) : B2 = data(9, suu)
                            ElseIf x1 >= x2 And y1 <= y2 Then
                                xx = x1 : x1 = x2 : x2 = xx
                            End If

                            Dim pnt1, pnt2 As Point
                            pnt1 = New Point(0, 0)
                            ' The gradient axis spans PictureBox1 from top to bottom, not the
                            ' rectangle, so the colours shown depend on where the rectangle sits.
                            ' In a box 400 pixels high, a rectangle from y = 100 to y = 200 shows
                            ' only the blend between a quarter and half of the way.
                            pnt2 = New Point(0, PictureBox1.Height)

                            Dim lgb As LinearGradientBrush = New LinearGradientBrush(pnt1, pnt2, Color.FromArgb(CInt(R1), CInt(G1), CInt(B1)), _
                                     Color.FromArgb(CInt(R2), CInt(G2), CInt(B2)))

                            e.Graphics.FillRectangle(lgb, x1, y1, Abs(x1 - x2), Abs(y1 - y2))

                            m = 30

                        End If

                    ' Type 40 starts a ruler line. Unlike the shapes, it takes both ends from rows
                    ' 3 and 4, of this record and of the next one, and draws a solid straight line
                    ' in this record's colour and width. Setting m to 40 lets later type 2 or 4
                    ' records extend the line.
                    Case 40  '定規線直線
                        If data(5, suu + 1) = 2 Then
                            x1 = data(3, suu) : y1 = data(4, suu)
                            x2 = data(3, suu + 1) : y2 = data(4, suu + 1)
                            赤 = CInt(data(7, suu)) : 緑 = CInt(data(8, suu)) : 青 = CInt(data(9, suu))


                            myPen.Width = data(6, suu)
                            myPen.Color = Color.FromArgb(赤, 緑, 青)
                            e.Graphics.DrawLine(myPen, x1, y1, x2, y2)
                            m = 40
                        End If

                    ' Type 41 works the same way with the tiled gradient pen, and m = 41 selects
                    ' the gradient continuation.
                    Case 41

                        If data(5, suu + 1) = 2 Then
                            x1 = data(3, suu) : y1 = data(4, suu)
                            x2 = data(3, suu + 1) : y2 = data(4, suu + 1)
                            赤 = CInt(data(7, suu)) : 緑 = CInt(data(8, suu)) : 青 = CInt(data(9, suu))

                            Dim lgb As Brush = New LinearGradientBrush(New Point(0, 0), New Point(10, 10), Color.FromArgb(赤, 緑, 青), Color.LightGray)
                            Dim gradPen As Pen = New Pen(lgb, data(6, suu))
                            e.Graphics.DrawLine(gradPen, x1, y1, x2, y2)
                            m = 41
                        End If

                    ' Type 50 draws the string 文字(suu) at this record's start point. The next
                    ' record supplies the rest: row 2 is the angle, row 1 the style code, row 6
                    ' the size, and フォント(suu + 1) the family name. m is set before the check, so
                    ' even without a following type 2 record, a later segment will not join to an
                    ' earlier dot.
                    Case 50  '文字列
                        m = 50
                        If data(5, suu + 1) = 2 Then
                            x1 = data(1, suu) : y1 = data(2, suu)
                            x2 = data(3, suu + 1) : y2 = data(4, suu + 1)
                            赤 = CInt(data(7, suu)) : 緑 = CInt(data(8, suu)) : 青 = CInt(data(9, suu))
                            myBrush.Color = Color.FromArgb(赤, 緑, 青)
                            ' The origin moves to the anchor point before the rotation, so the
                            ' text turns about its own top-left corner. That is why DrawString
                            ' writes at (0, 0).
                            e.Graphics.TranslateTransform(x1, y1)
                            e.Graphics.ScaleTransform(1, 1)
                            e.Graphics.RotateTransform(data(2, suu + 1))

                            ' Any style code outside 0 to 12 draws nothing, but the transform is
                            ' still reset afterwards.
                            Select Case data(1, suu + 1)
                                Case 0 'ノーマル
                                    ' The size in row 6 is in points, the default unit of this
                                    ' Font constructor. Each case builds a new Font from the
                                    ' family name stored with the next record.
                                    Dim fn As Font = New Font(フォント(suu + 1), data(6, suu + 1))
                                    e.Graphics.DrawString(文字(suu), fn, myBrush, 0, 0)
                                Case 1 'ノーマル太文字
                                    Dim fn1 As Font = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Bold)
                                    e.Graphics.DrawString(文字(suu), fn1, myBrush, 0, 0)
                                Case 2 'ノーマル斜
                                    Dim fn2 As Font = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Italic)
                                    e.Graphics.DrawString(文字(suu), fn2, myBrush, 0, 0)
                                Case 3 'ノーマル太斜
                                    Dim fn3 As Font = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Italic Or FontStyle.Bold)
                                    e.Graphics.DrawString(文字(suu), fn3, myBrush, 0, 0)
                                Case 4 'アンダーラインあり
                                    Dim fn4 As Font = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Underline)
                                    e.Graphics.DrawString(文字(suu), fn4, myBrush, 0, 0)
                                Case 5 'アンダーラインありノーマル太文字
                                    Dim fn5 As Font = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Underline Or FontStyle.Bold)
                                    e.Graphics.DrawString(文字(suu), fn5, myBrush, 0, 0)
                                Case 6 'アンダーラインありノーマル斜
                                    Dim fn6 As Font = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Italic Or FontStyle.Underline)
                                    e.Graphics.DrawString(文字(suu), fn6, myBrush, 0, 0)
                                Case 7 'アンダーラインありノーマル太斜
                                    Dim fn7 As Font = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Italic Or FontStyle.Bold Or FontStyle.Underline)
                                    e.Graphics.DrawString(文字(suu), fn7, myBrush, 0, 0)
                                Case 8 '打ち消し線
                                    Dim fn8 As Font = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Strikeout)
                                    e.Graphics.DrawString(文字(suu), fn8, myBrush, 0, 0)
                                Case 9 '打ち消し線、太文字
                                    Dim fn9 As Font = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Bold Or FontStyle.Strikeout)
                                    e.Graphics.DrawString(文字(suu), fn9, myBrush, 0, 0)
                                Case 10 '打ち消し線、斜
                                    Dim fn10 As Font = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Italic Or FontStyle.Strikeout)
                                    e.Graphics.DrawString(文字(suu), fn10, myBrush, 0, 0)
                                Case 11 '打ち消し線、太文字、斜
                                    Dim fn11 As Font = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Italic Or FontStyle.Bold Or FontStyle.Strikeout)
                                    e.Graphics.DrawString(文字(suu), fn11, myBrush, 0, 0)

                                Case 12 '縦書き
                                    Dim sf As StringFormat = New StringFormat(StringFormatFlags.DirectionVertical)
                                    Dim fn12 As Font = New Font(フォント(suu + 1), data(6, suu + 1), FontStyle.Bold)
                                    e.Graphics.DrawString(文字(suu), fn12, myBrush, 0, 0, sf)

                            End Select

                            ' Removes both the move and the rotation so that later records use
                            ' plain box coordinates.
                            e.Graphics.ResetTransform()

                        End If

                    ' Type 60 opens a filled polygon. n marks the record after it as both the
                    ' first vertex and the source of the fill colour. Nothing is drawn until a
                    ' type 61 record closes the run.
                    Case 60  '塗りつぶし

                        n = suu + 1


                    ' Type 61 closes the polygon. The vertices are rows 3 and 4 of records n
                    ' through the one just before this record. Nothing happens when ペイント描画 is 1.
                    ' Without an earlier type 60 record, n is 0 and the run starts at index 0.
                    Case 61  '塗りつぶし
                        If ペイント描画 <> 1 Then


                            ' Vertex slots are used from index 1 to 角max, so each array has 角max +
                            ' 1 entries and index 0 is never filled.
                            Dim xsa(角max) As Single
                            Dim ysa(角max) As Single
                            Dim Suunn As Integer
                            Dim bm As Bitmap
                            Dim fillR, fillG, fillB As Integer

                            ' Index of the last vertex record. The vertex count is Suunn - n + 1;
                            ' for example, n = 5 with this record at 9 gives vertices 5 to 8, four
                            ' points.
                            Suunn = suu - 1

                            bm = New Bitmap(PictureBox1.Width, PictureBox1.Height)

                            ' The fill colour comes from the first vertex record, not from the
                            ' closing type 61 record.
                            fillR = CInt(data(7, n))
                            fillG = CInt(data(8, n))
                            fillB = CInt(data(9, n))

                            i = 1
                            ' This triggers when there are more than 角max vertex records. In
                            ' that case only the first 角max vertices are used, after a message box
                            ' shown from inside Paint.
                            If 角max <= Suunn - n Then
                                MessageBox.Show("最大数を超えましたので一部塗りつぶします。", "ガイド", MessageBoxButtons.OK, MessageBoxIcon.None)

                                ' Copies only the first 角max vertices into slots 1 to 角max, and
                                ' the later vertex records are not read.
                                For suuu As Integer = n To n + 角max - 1
                                    Try
                                        xsa(i) = data(3, suuu)
                                        ysa(i) = data(4, suuu)
                                    Catch ex As Exception
                                        MessageBox.Show("エラーが発生しました。", "Error", _
             MessageBoxButtons.OK, _
             MessageBoxIcon.Error)
                                    End Try

                                    i = i + 1
                                Next

                                ' After the copy, i is one past the last filled slot. The
                                ' remaining slots up to 角max repeat the last vertex record's
                                ' point, so extra polygon corners sit on an existing vertex and
                                ' add no area. With four vertices, slot 5 onward all hold the
                                ' fourth point.
                                For suuu As Integer = i To 角max
                                    xsa(suuu) = data(3, Suunn)
                                    ysa(suuu) = data(4, Suunn)
                                Next
                            Else
                                i = 1
                                ' In the normal case, vertices n to Suunn fill slots 1 onward, and
                                ' the padding loop below fills the rest.
                                For suuu As Integer = n To Suunn
                                    xsa(i) = data(3, suuu)
                                    ysa(i) = data(4, suuu)
                                    i = i + 1
                                Next
                                For suuu As Integer = i To 角max
                                    xsa(suuu) = data(3, Suunn)
                                    ysa(suuu) = data(4, Suunn)
                                Next
                            End If

                            ' The polygon always has 300 corners, taken from slots 1 to 300 of xsa
                            ' and ysa and rounded to whole pixels. 角max must therefore be at least
                            ' 300 for these reads to stay inside the arrays, and vertices beyond
                            ' slot 300 never reach the polygon.
                            Dim pa(299) As Point

                            pa(0) = New Point(CInt(xsa(1)), CInt(ysa(1))) '小角度別
                            pa(1) = New Point(CInt(xsa(2)), CInt(ysa(2)))
                            pa(2) = New Point(CInt(xsa(3)), CInt(ysa(3)))
                            pa(3) = New Point(CInt(xsa(4)), CInt(ysa(4)))
                            pa(4) = New Point(CInt(xsa(5)), CInt(ysa(5)))
                            pa(5) = New Point(CInt(xsa(6)), CInt(ysa(6)))
                            pa(6) = New Point(CInt(xsa(7)), CInt(ysa(7)))
                            pa(7) = New Point(CInt(xsa(8)), CInt(ysa(8)))
                            pa(8) = New Point(CInt(xsa(9)), CInt(ysa(9)))
                            pa(9) = New Point(CInt(xsa(10)), CInt(ysa(10)))
                            pa(10) = New Point(CInt(xsa(11)), CInt(ysa(11)))
                            pa(11) = New Point(CInt(xsa(12)), CInt(ysa(12)))
                            pa(12) = New Point(CInt(xsa(13)), CInt(ysa(13)))
                            pa(13) = New Point(CInt(xsa(14)), CInt(ysa(14)))
                            pa(14) = New Point(CInt(xsa(15)), CInt(ysa(15)))
                            pa(15) = New Point(CInt(xsa(16)), CInt(ysa(16)))
                            pa(16) = New Point(CInt(xsa(17)), CInt(ysa(17)))
                            pa(17) = New Point(CInt(xsa(18)), CInt(ysa(18)))
                            pa(18) = New Point(CInt(xsa(19)), CInt(ysa(19)))
                            pa(19) = New Point(CInt(xsa(20)), CInt(ysa(20)))
                            pa(20) = New Point(CInt(xsa(21)), CInt(ysa(21)))
                            pa(21) = New Point(CInt(xsa(22)), CInt(ysa(22)))
                            pa(22) = New Point(CInt(xsa(23)), CInt(ysa(23)))
                            pa(23) = New Point(CInt(xsa(24)), CInt(ysa(24)))
                            pa(24) = New Point(CInt(xsa(25)), CInt(ysa(25)))
                            pa(25) = New Point(CInt(xsa(26)), CInt(ysa(26)))
                            pa(26) = New Point(CInt(xsa(27)), CInt(ysa(27)))
                            pa(27) = New Point(CInt(xsa(28)), CInt(ysa(28)))
                            pa(28) = New Point(CInt(xsa(29)), CInt(ysa(29)))
                            pa(29) = New Point(CInt(xsa(30)), CInt(ysa(30)))
                            pa(30) = New Point(CInt(xsa(31)), CInt(ysa(31)))
                            pa(31) = New Point(CInt(xsa(32)), CInt(ysa(32)))
                            pa(32) = New Point(CInt(xsa(33)), CInt(ysa(33)))
                            pa(33) = New Point(CInt(xsa(34)), CInt(ysa(34)))
                            pa(34) = New Point(CInt(xsa(35)), CInt(ysa(35)))
                            pa(35) = New Point(CInt(xsa(36)), CInt(ysa(36)))
                            pa(36) = New Point(CInt(xsa(37)), CInt(ysa(37)))
                            pa(37) = New Point(CInt(xsa(38)), CInt(ysa(38)))
                            pa(38) = New Point(CInt(xsa(39)), CInt(ysa(39)))
                            pa(39) = New Point(CInt(xsa(40)), CInt(ysa(40)))
                            pa(40) = New Point(CInt(xsa(41)), CInt(ysa(41)))
                            pa(41) = New Point(CInt(xsa(42)), CInt(ysa(42)))
                            pa(42) = New Point(CInt(xsa(43)), CInt(ysa(43)))
                            pa(43) = New Point(CInt(xsa(44)), CInt(ysa(44)))
                            pa(44) = New Point(CInt(xsa(45)), CInt(ysa(45)))
                            pa(45) = New Point(CInt(xsa(46)), CInt(ysa(46)))
                            pa(46) = New Point(CInt(xsa(47)), CInt(ysa(47)))
                            pa(47) = New Point(CInt(xsa(48)), CInt(ysa(48)))
                            pa(48) = New Point(CInt(xsa(49)), CInt(ysa(49)))
                            pa(49) = New Point(CInt(xsa(50)), CInt(ysa(50)))
                            pa(50) = New Point(CInt(xsa(51)), CInt(ysa(51)))
                            pa(51) = New Point(CInt(xsa(52)), CInt(ysa(52)))
                            pa(52) = New Point(CInt(xsa(53)), CInt(ysa(53)))
                            pa(53) = New Point(CInt(xsa(54)), CInt(ysa(54)))
                            pa(54) = New Point(CInt(xsa(55)), CInt(ysa(55)))
                            pa(55) = New Point(CInt(xsa(56)), CInt(ysa(56)))
                            pa(56) = New Point(CInt(xsa(57)), CInt(ysa(57)))
                            pa(57) = New Point(CInt(xsa(58)), CInt(ysa(58)))
                            pa(58) = New Point(CInt(xsa(59)), CInt(ysa(59)))
                            pa(59) = New Point(CInt(xsa(60)), CInt(ysa(60)))
                            pa(60) = New Point(CInt(xsa(61)), CInt(ysa(61)))
                            pa(61) = New Point(CInt(xsa(62)), CInt(ysa(62)))
                            pa(62) = New Point(CInt(xsa(63)), CInt(ysa(63)))
                            pa(63) = New Point(CInt(xsa(64)), CInt(ysa(64)))
                            pa(64) = New Point(CInt(xsa(65)), CInt(ysa(65)))
                            pa(65) = New Point(CInt(xsa(66)), CInt(ysa(66)))
                            pa(66) = New Point(CInt(xsa(67)), CInt(ysa(67)))
                            pa(67) = New Point(CInt(xsa(68)), CInt(ysa(68)))
                            pa(68) = New Point(CInt(xsa(69)), CInt(ysa(69)))
                            pa(69) = New Point(CInt(xsa(70)), CInt(ysa(70)))
                            pa(70) = New Point(CInt(xsa(71)), CInt(ysa(71)))
                            pa(71) = New Point(CInt(xsa(72)), CInt(ysa(72)))
                            pa(72) = New Point(CInt(xsa(73)), CInt(ysa(73)))
                            pa(73) = New Point(CInt(xsa(74)), CInt(ysa(74)))
                            pa(74) = New Point(CInt(xsa(75)), CInt(ysa(75)))
                            pa(75) = New Point(CInt(xsa(76)), CInt(ysa(76)))
                            pa(76) = New Point(CInt(xsa(77)), CInt(ysa(77)))
                            pa(77) = New Point(CInt(xsa(78)), CInt(ysa(78)))
                            pa(78) = New Point(CInt(xsa(79)), CInt(ysa(79)))

                            pa(79) = New Point(CInt(xsa(80)), CInt(ysa(80)))
                            pa(80) = New Point(CInt(xsa(81)), CInt(ysa(81)))
                            pa(81) = New Point(CInt(xsa(82)), CInt(ysa(82)))
                            pa(82) = New Point(CInt(xsa(83)), CInt(ysa(83)))
                            pa(83) = New Point(CInt(xsa(84)), CInt(ysa(84)))
                            pa(84) = New Point(CInt(xsa(85)), CInt(ysa(85)))
                            pa(85) = New Point(CInt(xsa(86)), CInt(ysa(86)))
                            pa(86) = New Point(CInt(xsa(87)), CInt(ysa(87)))
                            pa(87) = New Point(CInt(xsa(88)), CInt(ysa(88)))
                            pa(88) = New Point(CInt(xsa(89)), CInt(ysa(89)))
                            pa(89) = New Point(CInt(xsa(90)), CInt(ysa(90)))
                            pa(90) = New Point(CInt(xsa(91)), CInt(ysa(91)))
                            pa(91) = New Point(CInt(xsa(92)), CInt(ysa(92)))
                            pa(92) = New Point(CInt(xsa(93)), CInt(ysa(93)))
                            pa(93) = New Point(CInt(xsa(94)), CInt(ysa(94)))
                            pa(94) = New Point(CInt(xsa(95)), CInt(ysa(95)))
                            pa(95) = New Point(CInt(xsa(96)), CInt(ysa(96)))
                            pa(96) = New Point(CInt(xsa(97)), CInt(ysa(97)))
                            pa(97) = New Point(CInt(xsa(98)), CInt(ysa(98)))
                            pa(98) = New Point(CInt(xsa(99)), CInt(ysa(99)))
                            pa(99) = New Point(CInt(xsa(100)), CInt(ysa(100)))
                            pa(100) = New Point(CInt(xsa(101)), CInt(ysa(101)))
                            pa(101) = New Point(CInt(xsa(102)), CInt(ysa(102)))
                            pa(102) = New Point(CInt(xsa(103)), CInt(ysa(103)))
                            pa(103) = New Point(CInt(xsa(104)), CInt(ysa(104)))
                            pa(104) = New Point(CInt(xsa(105)), CInt(ysa(105)))
                            pa(105) = New Point(CInt(xsa(106)), CInt(ysa(106)))
                            pa(106) = New Point(CInt(xsa(107)), CInt(ysa(107)))
                            pa(107) = New Point(CInt(xsa(108)), CInt(ysa(108)))
                            pa(108) = New Point(CInt(xsa(109)), CInt(ysa(109)))
                            pa(109) = New Point(CInt(xsa(110)), CInt(ysa(110)))
                            pa(110) = New Point(CInt(xsa(111)), CInt(ysa(111)))
                            pa(111) = New Point(CInt(xsa(112)), CInt(ysa(112)))
                            pa(112) = New Point(CInt(xsa(113)), CInt(ysa(113)))
                            pa(113) = New Point(CInt(xsa(114)), CInt(ysa(114)))
                            pa(114) = New Point(CInt(xsa(115)), CInt(ysa(115)))
                            pa(115) = New Point(CInt(xsa(116)), CInt(ysa(116)))
                            pa(116) = New Point(CInt(xsa(117)), CInt(ysa(117)))
                            pa(117) = New Point(CInt(xsa(118)), CInt(ysa(118)))
                            pa(118) = New Point(CInt(xsa(119)), CInt(ysa(119)))
                            pa(119) = New Point(CInt(xsa(120)), CInt(ysa(120)))
                            pa(120) = New Point(CInt(xsa(121)), CInt(ysa(121)))
                            pa(121) = New Point(CInt(xsa(122)), CInt(ysa(122)))
                            pa(122) = New Point(CInt(xsa(123)), CInt(ysa(123)))
                            pa(123) = New Point(CInt(xsa(124)), CInt(ysa(124)))
                            pa(124) = New Point(CInt(xsa(125)), CInt(ysa(125)))
                            pa(125) = New Point(CInt(xsa(126)), CInt(ysa(126)))
                            pa(126) = New Point(CInt(xsa(127)), CInt(ysa(127)))
                            pa(127) = New Point(CInt(xsa(128)), CInt(ysa(128)))
                            pa(128) = New Point(CInt(xsa(129)), CInt(ysa(129)))
                            pa(129) = New Point(CInt(xsa(130)), CInt(ysa(130)))
                            pa(130) = New Point(CInt(xsa(131)), CInt(ysa(131)))
                            pa(131) = New Point(CInt(xsa(132)), CInt(ysa(132)))
                            pa(132) = New Point(CInt(xsa(133)), CInt(ysa(133)))
                            pa(133) = New Point(CInt(xsa(134)), CInt(ysa(134)))
                            pa(134) = New Point(CInt(xsa(135)), CInt(ysa(135)))
                            pa(135) = New Point(CInt(xsa(136)), CInt(ysa(136)))
                            pa(136) = New Point(CInt(xsa(137)), CInt(ysa(137)))
                            pa(137) = New Point(CInt(xsa(138)), CInt(ysa(138)))
                            pa(138) = New Point(CInt(xsa(139)), CInt(ysa(139)))
                            pa(139) = New Point(CInt(xsa(140)), CInt(ysa(140)))

                            pa(140) = New Point(CInt(xsa(141)), CInt(ysa(141)))
                            pa(141) = New Point(CInt(xsa(142)), CInt(ysa(142)))
                            pa(142) = New Point(CInt(xsa(143)), CInt(ysa(143)))
                            pa(143) = New Point(CInt(xsa(144)), CInt(ysa(144)))
                            pa(144) = New Point(CInt(xsa(145)), CInt(ysa(145)))
                            pa(145) = New Point(CInt(xsa(146)), CInt(ysa(146)))
                            pa(146) = New Point(CInt(xsa(147)), CInt(ysa(147)))
                            pa(147) = New Point(CInt(xsa(148)), CInt(ysa(148)))
                            pa(148) = New Point(CInt(xsa(149)), CInt(ysa(149)))
                            pa(149) = New Point(CInt(xsa(150)), CInt(ysa(150)))
                            pa(150) = New Point(CInt(xsa(151)), CInt(ysa(151)))
                            pa(151) = New Point(CInt(xsa(152)), CInt(ysa(152)))
                            pa(152) = New Point(CInt(xsa(153)), CInt(ysa(153)))
                            pa(153) = New Point(CInt(xsa(154)), CInt(ysa(154)))
                            pa(154) = New Point(CInt(xsa(155)), CInt(ysa(155)))
                            pa(155) = New Point(CInt(xsa(156)), CInt(ysa(156)))
                            pa(156) = New Point(CInt(xsa(157)), CInt(ysa(157)))
                            pa(157) = New Point(CInt(xsa(158)), CInt(ysa(158)))
                            pa(158) = New Point(CInt(xsa(159)), CInt(ysa(159)))
                            pa(159) = New Point(CInt(xsa(160)), CInt(ysa(160)))
                            pa(160) = New Point(CInt(xsa(161)), CInt(ysa(161)))
                            pa(161) = New Point(CInt(xsa(162)), CInt(ysa(162)))
                            pa(162) = New Point(CInt(xsa(163)), CInt(ysa(163)))
                            pa(163) = New Point(CInt(xsa(164)), CInt(ysa(164)))
                            pa(164) = New Point(CInt(xsa(165)), CInt(ysa(165)))
                            pa(165) = New Point(CInt(xsa(166)), CInt(ysa(166)))
                            pa(166) = New Point(CInt(xsa(167)), CInt(ysa(167)))
                            pa(167) = New Point(CInt(xsa(168)), CInt(ysa(168)))
                            pa(168) = New Point(CInt(xsa(169)), CInt(ysa(169)))
                            pa(169) = New Point(CInt(xsa(170)), CInt(ysa(170)))
                            pa(170) = New Point(CInt(xsa(171)), CInt(ysa(171)))
                            pa(171) = New Point(CInt(xsa(172)), CInt(ysa(172)))
                            pa(172) = New Point(CInt(xsa(173)), CInt(ysa(173)))
                            pa(173) = New Point(CInt(xsa(174)), CInt(ysa(174)))
                            pa(174) = New Point(CInt(xsa(175)), CInt(ysa(175)))
                            pa(175) = New Point(CInt(xsa(176)), CInt(ysa(176)))
                            pa(176) = New Point(CInt(xsa(177)), CInt(ysa(177)))
                            pa(177) = New Point(CInt(xsa(178)), CInt(ysa(178)))
                            pa(178) = New Point(CInt(xsa(179)), CInt(ysa(179)))
                            pa(179) = New Point(CInt(xsa(180)), CInt(ysa(180)))
                            pa(180) = New Point(CInt(xsa(181)), CInt(ysa(181)))
                            pa(181) = New Point(CInt(xsa(182)), CInt(ysa(182)))
                            pa(182) = New Point(CInt(xsa(183)), CInt(ysa(183)))
                            pa(183) = New Point(CInt(xsa(184)), CInt(ysa(184)))
                            pa(184) = New Point(CInt(xsa(185)), CInt(ysa(185)))
                            pa(185) = New Point(CInt(xsa(186)), CInt(ysa(186)))
                            pa(186) = New Point(CInt(xsa(187)), CInt(ysa(187)))
                            pa(187) = New Point(CInt(xsa(188)), CInt(ysa(188)))
                            pa(188) = New Point(CInt(xsa(189)), CInt(ysa(189)))
                            pa(189) = New Point(CInt(xsa(190)), CInt(ysa(190)))

                            pa(190) = New Point(CInt(xsa(191)), CInt(ysa(191)))
                            pa(191) = New Point(CInt(xsa(192)), CInt(ysa(192)))
                            pa(192) = New Point(CInt(xsa(193)), CInt(ysa(193)))
                            pa(193) = New Point(CInt(xsa(194)), CInt(ysa(194)))
                            pa(194) = New Point(CInt(xsa(195)), CInt(ysa(195)))
                            pa(195) = New Point(CInt(xsa(196)), CInt(ysa(196)))
                            pa(196) = New Point(CInt(xsa(197)), CInt(ysa(197)))
                            pa(197) = New Point(CInt(xsa(198)), CInt(ysa(198)))
                            pa(198) = New Point(CInt(xsa(199)), CInt(ysa(199)))
                            pa(199) = New Point(CInt(xsa(200)), CInt(ysa(200)))
                            pa(200) = New Point(CInt(xsa(201)), CInt(ysa(201)))
                            pa(201) = New Point(CInt(xsa(202)), CInt(ysa(202)))
                            pa(202) = New Point(CInt(xsa(203)), CInt(ysa(203)))
                            pa(203) = New Point(CInt(xsa(204)), CInt(ysa(204)))
                            pa(204) = New Point(CInt(xsa(205)), CInt(ysa(205)))
                            pa(205) = New Point(CInt(xsa(206)), CInt(ysa(206)))
                            pa(206) = New Point(CInt(xsa(207)), CInt(ysa(207)))
                            pa(207) = New Point(CInt(xsa(208)), CInt(ysa(208)))
                            pa(208) = New Point(CInt(xsa(209)), CInt(ysa(209)))
                            pa(209) = New Point(CInt(xsa(210)), CInt(ysa(210)))
                            pa(210) = New Point(CInt(xsa(211)), CInt(ysa(211)))
                            pa(211) = New Point(CInt(xsa(212)), CInt(ysa(212)))
                            pa(212) = New Point(CInt(xsa(213)), CInt(ysa(213)))
                            pa(213) = New Point(CInt(xsa(214)), CInt(ysa(214)))
                            pa(214) = New Point(CInt(xsa(215)), CInt(ysa(215)))
                            pa(215) = New Point(CInt(xsa(216)), CInt(ysa(216)))
                            pa(216) = New Point(CInt(xsa(217)), CInt(ysa(217)))
                            pa(217) = New Point(CInt(xsa(218)), CInt(ysa(218)))
                            pa(218) = New Point(CInt(xsa(219)), CInt(ysa(219)))
                            pa(219) = New Point(CInt(xsa(220)), CInt(ysa(220)))
                            pa(220) = New Point(CInt(xsa(221)), CInt(ysa(221)))
                            pa(221) = New Point(CInt(xsa(222)), CInt(ysa(222)))
                            pa(222) = New Point(CInt(xsa(223)), CInt(ysa(223)))
                            pa(223) = New Point(CInt(xsa(224)), CInt(ysa(224)))
                            pa(224) = New Point(CInt(xsa(225)), CInt(ysa(225)))
                            pa(225) = New Point(CInt(xsa(226)), CInt(ysa(226)))
                            pa(226) = New Point(CInt(xsa(227)), CInt(ysa(227)))
                            pa(227) = New Point(CInt(xsa(228)), CInt(ysa(228)))
                            pa(228) = New Point(CInt(xsa(229)), CInt(ysa(229)))
                            pa(229) = New Point(CInt(xsa(230)), CInt(ysa(230)))
                            pa(230) = New Point(CInt(xsa(231)), CInt(ysa(231)))
                            pa(231) = New Point(CInt(xsa(232)), CInt(ysa(232)))
                            pa(232) = New Point(CInt(xsa(233)), CInt(ysa(233)))
                            pa(233) = New Point(CInt(xsa(234)), CInt(ysa(234)))
                            pa(234) = New Point(CInt(xsa(235)), CInt(ysa(235)))
                            pa(235) = New Point(CInt(xsa(236)), CInt(ysa(236)))
                            pa(236) = New Point(CInt(xsa(237)), CInt(ysa(237)))
                            pa(237) = New Point(CInt(xsa(238)), CInt(ysa(238)))
                            pa(238) = New Point(CInt(xsa(239)), CInt(ysa(239)))
                            pa(239) = New Point(CInt(xsa(240)), CInt(ysa(240)))
                            pa(240) = New Point(CInt(xsa(241)), CInt(ysa(241)))
                            pa(241) = New Point(CInt(xsa(242)), CInt(ysa(242)))
                            pa(242) = New Point(CInt(xsa(243)), CInt(ysa(243)))
                            pa(243) = New Point(CInt(xsa(244)), CInt(ysa(244)))
                            pa(244) = New Point(CInt(xsa(245)), CInt(ysa(245)))
                            pa(245) = New Point(CInt(xsa(246)), CInt(ysa(246)))
                            pa(246) = New Point(CInt(xsa(247)), CInt(ysa(247)))
                            pa(247) = New Point(CInt(xsa(248)), CInt(ysa(248)))
                            pa(248) = New Point(CInt(xsa(249)), CInt(ysa(249)))
                            pa(249) = New Point(CInt(xsa(250)), CInt(ysa(250)))

                            pa(250) = New Point(CInt(xsa(251)), CInt(ysa(251)))
                            pa(251) = New Point(CInt(xsa(252)), CInt(ysa(252)))
                            pa(252) = New Point(CInt(xsa(253)), CInt(ysa(253)))
                            pa(253) = New Point(CInt(xsa(254)), CInt(ysa(254)))
                            pa(254) = New Point(CInt(xsa(255)), CInt(ysa(255)))
                            pa(255) = New Point(CInt(xsa(256)), CInt(ysa(256)))
                            pa(256) = New Point(CInt(xsa(257)), CInt(ysa(257)))
                            pa(257) = New Point(CInt(xsa(258)), CInt(ysa(258)))
                            pa(258) = New Point(CInt(xsa(259)), CInt(ysa(259)))
                            pa(259) = New Point(CInt(xsa(260)), CInt(ysa(260)))
                            pa(260) = New Point(CInt(xsa(261)), CInt(ysa(261)))
                            pa(261) = New Point(CInt(xsa(262)), CInt(ysa(262)))
                            pa(262) = New Point(CInt(xsa(263)), CInt(ysa(263)))
                            pa(263) = New Point(CInt(xsa(264)), CInt(ysa(264)))
                            pa(264) = New Point(CInt(xsa(265)), CInt(ysa(265)))
                            pa(265) = New Point(CInt(xsa(266)), CInt(ysa(266)))
                            pa(266) = New Point(CInt(xsa(267)), CInt(ysa(267)))
                            pa(267) = New Point(CInt(xsa(268)), CInt(ysa(268)))
                            pa(268) = New Point(CInt(xsa(269)), CInt(ysa(269)))
                            pa(269) = New Point(CInt(xsa(270)), CInt(ysa(270)))
                            pa(270) = New Point(CInt(xsa(271)), CInt(ysa(271)))
                            pa(271) = New Point(CInt(xsa(272)), CInt(ysa(272)))
                            pa(272) = New Point(CInt(xsa(273)), CInt(ysa(273)))
                            pa(273) = New Point(CInt(xsa(274)), CInt(ysa(274)))
                            pa(274) = New Point(CInt(xsa(275)), CInt(ysa(275)))
                            pa(275) = New Point(CInt(xsa(276)), CInt(ysa(276)))
                            pa(276) = New Point(CInt(xsa(277)), CInt(ysa(277)))
                            pa(277) = New Point(CInt(xsa(278)), CInt(ysa(278)))
                            pa(278) = New Point(CInt(xsa(279)), CInt(ysa(279)))
                            pa(279) = New Point(CInt(xsa(280)), CInt(ysa(280)))
                            pa(280) = New Point(CInt(xsa(281)), CInt(ysa(281)))
                            pa(281) = New Point(CInt(xsa(282)), CInt(ysa(282)))
                            pa(282) = New Point(CInt(xsa(283)), CInt(ysa(283)))
                            pa(283) = New Point(CInt(xsa(284)), CInt(ysa(284)))
                            pa(284) = New Point(CInt(xsa(285)), CInt(ysa(285)))
                            pa(285) = New Point(CInt(xsa(286)), CInt(ysa(286)))
                            pa(286) = New Point(CInt(xsa(287)), CInt(ysa(287)))
                            pa(287) = New Point(CInt(xsa(288)), CInt(ysa(288)))
                            pa(288) = New Point(CInt(xsa(289)), CInt(ysa(289)))
                            pa(289) = New Point(CInt(xsa(290)), CInt(ysa(290)))
                            pa(290) = New Point(CInt(xsa(291)), CInt(ysa(291)))
                            pa(291) = New Point(CInt(xsa(292)), CInt(ysa(292)))
                            pa(292) = New Point(CInt(xsa(293)), CInt(ysa(293)))
                            pa(293) = New Point(CInt(xsa(294)), CInt(ysa(294)))
                            pa(294) = New Point(CInt(xsa(295)), CInt(ysa(295)))
                            pa(295) = New Point(CInt(xsa(296)), CInt(ysa(296)))
                            pa(296) = New Point(CInt(xsa(297)), CInt(ysa(297)))
                            pa(297) = New Point(CInt(xsa(298)), CInt(ysa(298)))
                            pa(298) = New Point(CInt(xsa(299)), CInt(ysa(299)))
                            pa(299) = New Point(CInt(xsa(300)), CInt(ysa(300)))


                            myBrush.Color = Color.FromArgb(fillR, fillG, fillB)

                            ' FillMode.Alternate fills by the even-odd rule, so where the outline
                            ' crosses itself the overlapping regions alternate between filled and
                            ' empty. The padded repeat points only add zero-length edges.
                            e.Graphics.FillPolygon(myBrush, pa, FillMode.Alternate)
                            bm.Dispose()
                        End If
                End Select



                ' Advances to the next record. The shape and text cases leave their closing record
                ' to be visited here as an ordinary type 2 record.
                suu = suu + 1

            Loop

            ' 点位置X = 0 = False parses as (点位置X = 0) = False, so the marker needs both coordinates
            ' to be non-zero. A point with either coordinate at 0 is never marked.
            If 点位置X = 0 = False And 点位置Y = 0 = False Then
                myBrush.Color = Color.FromArgb(255, 0, 0)


                ' The stored position is the top-left of the marker's box, not its centre. A dot
                ' of size 太さ = 10 at (50, 50) covers 50 to 60 on each axis.
                e.Graphics.FillPie(myBrush, _
                 (点位置X), _
                 (点位置Y), _
                 太さ, 太さ, 0, 360)
            End If

        End If


    End Sub


End Class
