Public Class 遊びTests

    Private ReadOnly デスク As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)

    ' What the canvas shows on the screen: these jobs draw there through CreateGraphics, not into its Image.
    Private Function 画面(f As zalmerix.Form1) As Bitmap
        Application.DoEvents()
        Dim r = Rectangle.Intersect(f.PictureBox1.RectangleToScreen(f.PictureBox1.ClientRectangle), Screen.PrimaryScreen.Bounds)
        Dim b As New Bitmap(r.Width, r.Height)
        Using g = Graphics.FromImage(b)
            g.CopyFromScreen(r.Location, Point.Empty, r.Size)
        End Using
        Return b
    End Function

    ' The dark (text or stone) pixels of the screen picture in a rectangle.
    Private Function 濃い点(b As Bitmap, x As Integer, y As Integer, w As Integer, h As Integer) As Integer
        For i = x To x + w - 1
            For j = y To y + h - 1
                If b.GetPixel(i, j).GetBrightness() < 0.3 Then 濃い点 += 1
            Next
        Next
    End Function

    Private Sub 色(期待 As Color, b As Bitmap, x As Integer, y As Integer)
        Assert.Equal(期待.ToArgb(), b.GetPixel(x, y).ToArgb())
    End Sub

    ' The mode and its two lamps.
    Private Function ランプ(f As zalmerix.Form1) As Integer()
        Return {f.拡張設定, f.拡張設定ToolStripMenuItem.BackColor.ToArgb(), f.拡張２設定ToolStripMenuItem.BackColor.ToArgb()}
    End Function

    ' What the MIDI stand-in writes to the console while the action runs.
    Private Function 演奏(動作 As Action) As String
        Dim 元 = Console.Out
        Dim 記録 As New IO.StringWriter
        Console.SetOut(記録)
        Try
            動作()
        Finally
            Console.SetOut(元)
        End Try
        Return 記録.ToString()
    End Function

    ' The calendar picture is loaded; a day written on a line is added again at the mouse by Insert.
    <Fact>
    Public Sub カレンダーに日を足す()
        Dim f = 起動()
        f.カレンダー呼び出しToolStripMenuItem.PerformClick()
        Assert.Equal(Image.FromFile(IO.Path.Combine(デスク, "カレンダー", "カレンダー.jpg")).Size, f.PictureBox1.Image.Size)
        クリック(f, 100, 100)
        クリック(f, 130, 100)
        f.TextBox1.Text = "1"
        呼ぶ(f.TextBox1, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
        移る(f, 300, 400)
        キー(f, Keys.Insert)
        Assert.Equal(4, f.suu)
        Assert.Equal({50.0F, 300, 400}, {f.data(5, 3), f.data(1, 3), f.data(2, 3)})
        Assert.Equal("1", f.文字(3))
        Assert.True(濃い点(画面(f), 300, 400, 30, 30) > 10)
        f.Close()
    End Sub

    ' The table tennis court is loaded, clicks record the ball frame by frame and F6 (時間描画) replays them.
    <Fact>
    Public Sub 卓球のラリーを再生する()
        Dim ラリー = IO.Path.Combine(IO.Path.GetTempPath(), "ラリー.txt")
        IO.File.WriteAllText(ラリー, "0" & vbCrLf)
        Dim f = 起動()
        答える(ラリー, "OK")
        f.卓球呼出ToolStripMenuItem.PerformClick()
        Assert.Equal(Image.FromFile(IO.Path.Combine(デスク, "卓球", "卓球台.jpg")).Size, f.PictureBox1.Image.Size)
        クリック(f, 100, 100)
        クリック(f, 300, 200)
        Assert.Equal({1.0F, 70, 1, 70}, {f.data(5, 1), f.data(5, 3), f.data(5, 4), f.data(5, 6)})
        Assert.Equal({300.0F, 200}, {f.data(1, 4), f.data(2, 4)})
        f.PictureBox1.Refresh() ' the clicks' dots wiped off the screen: what shows next is the replay
        f.時間描画ToolStripMenuItem.PerformClick()
        ' Each frame's refresh clears the one before: the last ball stays.
        Dim b = 画面(f)
        Assert.NotEqual(Color.FromArgb(255, 128, 0).ToArgb(), b.GetPixel(100, 100).ToArgb())
        色(Color.FromArgb(255, 128, 0), b, 300, 200)
        f.Close()
    End Sub

    ' The board is laid from 10000; a click puts a stone on the nearest point and writes the move in the list.
    ' Label1 replays the game, each stone in its own colour.
    <Fact>
    Public Sub 碁盤に石を置く()
        Dim f = 起動()
        f.碁盤ToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Assert.Equal({21.0F, 40}, {f.data(5, 10000), f.data(5, 10002)})
        クリック(f, 100, 100)
        Dim 手 = f.suu
        Assert.Equal({90.0F, 94}, {f.data(1, 手), f.data(2, 手)})
        Assert.EndsWith(" 3/3", f.文字(手))
        Dim b = 画面(f)
        色(Color.FromArgb(222, 184, 110), b, 40, 300)
        色(Color.Black, b, 90, 94)
        Assert.True(濃い点(b, 670, (手 - 1) * 20 + 1, 90, 20) > 20)
        クリック(f, 200, 100)
        クリック(f, 300, 100)
        呼ぶ(f.Label1, "OnClick", EventArgs.Empty)
        色(Color.Black, 画面(f), CInt(f.data(1, 3)), CInt(f.data(2, 3)))
        f.枠線ToolStripMenuItem.PerformClick()
        Assert.Equal(3.0F, f.data(1, 10002))
        f.Close()
    End Sub

    ' The pistol and the targets are loaded; the gun follows the mouse, and a shot on the small target
    ' leaves its hit on the big one, which Paint keeps, and plays the shot sound through Class1.
    <Fact>
    Public Sub 射撃で撃つ()
        Dim f = 起動()
        答える("OK", IO.Path.Combine(デスク, "ピストル.mem"))
        f.射撃呼出ToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Assert.Equal(1, f.射撃)
        Assert.Equal({11.0F, 11, 11, 11, 11, 70}, {f.data(5, 10000), f.data(5, 10028), f.data(5, 10036), f.data(5, 10044), f.data(5, 10052), f.data(5, 10060)})
        移る(f, 700, 400)
        Assert.Equal({700.0F, 400}, {f.data(1, 1), f.data(2, 1)})
        Dim x = CInt(f.的X), y = CInt(f.的Y) + 10
        クリック(f, x, y)
        Assert.Equal(0.0F, f.data(5, f.suu + 1))
        Dim b = 画面(f)
        色(Color.Red, b, CInt(f.点X - (f.的X - x) * 20), CInt(f.点Y - (f.的Y + 10 - y) * 20))
        Cursor.Position = Point.Empty
        f.Close()
    End Sub

    ' A click ticks an item of Sample.txt; under 拡張設定 1 a click shows that slot's text large.
    <Fact>
    Public Sub チェックリストに印を付け拡大する()
        Dim f = 起動()
        答える(IO.Path.Combine(デスク, "チェックリスト", "Sample.txt"))
        f.チェックリスト呼出ToolStripMenuItem.PerformClick()
        Assert.Equal("郵便を出す", f.文字(3))
        クリック(f, 50, 30)
        Assert.Equal({1.0F, 8, 31, 2, 2}, {f.data(5, 11), f.data(1, 11), f.data(2, 11), f.data(5, 12), f.data(5, 13)})
        Assert.Equal(Color.FromArgb(255, 0, 255).ToArgb(), Color.FromArgb(f.data(7, 12), f.data(8, 12), f.data(9, 12)).ToArgb())
        f.拡張設定ToolStripMenuItem.PerformClick()
        クリック(f, 50, 30)
        Assert.Equal({1, 3}, {f.拡大表示, f.指定位置})
        Assert.True(濃い点(画面(f), 0, 250, 600, 130) > 2000)
        f.Close()
    End Sub

    ' The 5-7-5-7-7 format on its backing paper takes the poem's lines, shown by the slideshow keys.
    <Fact>
    Public Sub 短歌を台紙に載せる()
        Dim f = 起動()
        答える(IO.Path.Combine(デスク, "短歌等", "フォーマット", "５７５７７フォーマット.txt"), IO.Path.Combine(デスク, "短歌等", "短歌.txt"), "OK")
        f.短歌等ToolStripMenuItem.PerformClick()
        Assert.Equal(Image.FromFile(IO.Path.Combine(デスク, "短歌等", "台紙", "台紙2段.jpg")).Size, f.PictureBox1.Image.Size)
        Assert.Equal({"春過ぎて", "天の香具山", "ひさかたの"}, {f.文字(1), f.文字(9), f.文字(12)})
        Assert.Equal({70.0F, 50}, {f.data(5, 11), f.data(5, 12)})
        キー(f, Keys.Down)
        Assert.True(濃い点(画面(f), 60, 180, 120, 30) > 50)
        f.Close()
    End Sub

    ' サンプル.txt's three frames (red, green, blue discs) shown one by one by a click, Space, Home,
    ' Down, Right and Left.
    <Fact>
    Public Sub スライドショーをコマ送りする()
        Dim f = 起動()
        答える(IO.Path.Combine(デスク, "スライドショー", "サンプル.txt"), "OK")
        f.スライドショーToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Dim 赤 = Color.FromArgb(220, 60, 60), 緑 = Color.FromArgb(60, 160, 60), 青 = Color.FromArgb(60, 90, 220)
        クリック(f, 400, 500)
        色(赤, 画面(f), 400, 300)
        For Each 手 In {(Keys.Space, 緑), (Keys.Space, 青), (Keys.Home, 赤), (Keys.Down, 緑), (Keys.Right, 青), (Keys.Left, 赤)}
            キー(f, 手.Item1)
            色(手.Item2, 画面(f), 400, 300)
        Next
        f.Close()
    End Sub

    ' With the keyboard up, keys play their notes (the stand-in logs them) and are recorded from 10000;
    ' Back takes the last one off and Alt+C clears them while the layout at 20000 stays.
    <Fact>
    Public Sub 鍵盤で弾いて記録し戻す()
        Dim ピアノ = IO.Path.Combine(デスク, "MIDI関係", "ピアノ.txt")
        Dim f = 起動()
        答える(ピアノ, ピアノ, "OK")
        f.鍵盤ToolStripMenuItem.PerformClick()
        Dim 音 = 演奏(Sub()
                        キー(f, Keys.Z)
                        キー(f, Keys.X)
                    End Sub)
        Assert.Contains("MIDI 144,48,96", 音)
        Assert.Contains("MIDI 144,50,96", 音)
        Assert.Equal({100.0F, 48, 100, 50}, {f.data(5, 10001), f.data(1, 10001), f.data(5, 10003), f.data(1, 10003)})
        キー(f, Keys.Back)
        Assert.Equal({100.0F, 0, 0}, {f.data(5, 10001), f.data(5, 10002), f.data(5, 10003)})
        キー(f, Keys.C Or Keys.Alt)
        Assert.Equal({0.0F, 0, 100}, {f.data(5, 10000), f.data(5, 10001), f.data(5, 20001)})
        ' Opened again it finds the drawing (描画データ有り); after 描画データ初期化 it opens to play again.
        答える(ピアノ, ピアノ, "OK", "OK")
        f.鍵盤ToolStripMenuItem.PerformClick()
        f.描画データ初期化ToolStripMenuItem.PerformClick()
        答える(ピアノ, ピアノ)
        f.鍵盤ToolStripMenuItem.PerformClick()
        Assert.Contains("MIDI 144,48,96", 演奏(Sub() キー(f, Keys.Z)))
        f.Close()
    End Sub

    ' 楽器呼出 sets both instruments from their files; MIDI plays the recorded notes after the
    ' program change of the first.
    <Fact>
    Public Sub 楽器を選んで再生する()
        Dim ピアノ = IO.Path.Combine(デスク, "MIDI関係", "ピアノ.txt")
        Dim f = 起動()
        答える(ピアノ, ピアノ, "OK")
        f.鍵盤ToolStripMenuItem.PerformClick()
        演奏(Sub() キー(f, Keys.Z))
        答える(IO.Path.Combine(デスク, "MIDI関係", "オルガン.txt"), ピアノ)
        f.楽器呼出ToolStripMenuItem.PerformClick()
        Assert.Equal({"5056", "192"}, {f.楽器コード1, f.楽器コード2})
        Dim 音 = 演奏(Sub() f.MIDIToolStripMenuItem.PerformClick())
        Assert.Contains("MIDI 192,19,0" & vbLf & "MIDI 144,48,96", 音.Replace(vbCr, ""))
        f.Close()
    End Sub

    ' 拡張設定 and 拡張２設定 light their lamps (1 gold, then 3 with 拡張２ yellow-green); Ctrl+0 turns both
    ' off and Ctrl+2 lights the second alone.
    <Fact>
    Public Sub 拡張設定のランプ()
        Dim f = 起動()
        f.拡張設定ToolStripMenuItem.PerformClick()
        Assert.Equal({1, Color.Gold.ToArgb(), Color.White.ToArgb()}, ランプ(f))
        f.拡張２設定ToolStripMenuItem.PerformClick()
        Assert.Equal({3, Color.Gold.ToArgb(), Color.GreenYellow.ToArgb()}, ランプ(f))
        キー(f, Keys.D0 Or Keys.Control)
        Assert.Equal({0, Color.White.ToArgb(), Color.White.ToArgb()}, ランプ(f))
        キー(f, Keys.D2 Or Keys.Control)
        Assert.Equal({2, Color.White.ToArgb(), Color.Gold.ToArgb()}, ランプ(f))
        f.Close()
    End Sub

    ' Under a mode Enter toggles the stroke start (ren 1 cross / 2 default); Ren1 sets it back to 1.
    ' A loader then ends the mode through 拡張設定クリア: both lamps white again.
    <Fact>
    Public Sub 線の始まりと設定クリア()
        Dim f = 起動()
        キー(f, Keys.D5 Or Keys.Control)
        f.Ren1ToolStripMenuItem.PerformClick()
        キー(f, Keys.Enter)
        Assert.Equal(2, f.ren)
        Assert.Equal(Cursors.Default, f.PictureBox1.Cursor)
        f.Ren1ToolStripMenuItem.PerformClick()
        Assert.Equal(1, f.ren)
        Assert.Equal(Cursors.Cross, f.PictureBox1.Cursor)
        答える(IO.Path.Combine(デスク, "スライドショー", "サンプル.txt"))
        f.初回呼び出しToolStripMenuItem.PerformClick()
        Assert.Equal({0, Color.White.ToArgb(), Color.White.ToArgb()}, ランプ(f))
        f.Close()
    End Sub

    ' Insert with nothing drawn on the calendar adds nothing.
    <Fact>
    Public Sub 何もない時のInsert()
        Dim f = 起動()
        f.カレンダー呼び出しToolStripMenuItem.PerformClick()
        移る(f, 300, 400)
        キー(f, Keys.Insert)
        Assert.Equal({0, 0.0F}, {f.suu, f.data(5, 1)})
        f.Close()
    End Sub

    ' A right click un-ticks in the background colour after the earlier tick, and the next tick has the tick colour.
    <Fact>
    Public Sub チェックリストの印を消す()
        Dim f = 起動()
        答える(IO.Path.Combine(デスク, "チェックリスト", "Sample.txt"))
        f.チェックリスト呼出ToolStripMenuItem.PerformClick()
        クリック(f, 50, 30)
        クリック(f, 50, 30, MouseButtons.Right)
        クリック(f, 50, 50)
        Assert.Equal(19, f.suu)
        Assert.Equal({1.0F, 2, 2, 1, 2, 2, 1, 2, 2}, Enumerable.Range(11, 9).Select(Function(r) f.data(5, r)).ToArray())
        Assert.Equal({225.0F, 225, 225, 255, 0, 255}, {f.data(7, 15), f.data(8, 15), f.data(9, 15), f.data(7, 18), f.data(8, 18), f.data(9, 18)})
        f.Close()
    End Sub

    ' With the format dialog cancelled on a fresh start the program goes on with no backdrop.
    <Fact>
    Public Sub フォーマットを選ばずに進む()
        Dim f = 起動()
        答える("Cancel", "Cancel", "OK")
        f.短歌等ToolStripMenuItem.PerformClick()
        Assert.Equal("", f.画像ファイル名)
        Assert.Equal(0, 残りの答え)
        f.Close()
    End Sub

    ' After 楽器呼出 the next key sounds at once.
    <Fact>
    Public Sub 楽器呼出の後の鍵が鳴る()
        Dim ピアノ = IO.Path.Combine(デスク, "MIDI関係", "ピアノ.txt")
        Dim f = 起動()
        答える(ピアノ, ピアノ, "OK")
        f.鍵盤ToolStripMenuItem.PerformClick()
        答える(ピアノ, ピアノ)
        f.楽器呼出ToolStripMenuItem.PerformClick()
        Assert.Contains("MIDI 144,48,96", 演奏(Sub() キー(f, Keys.Z)))
        f.Close()
    End Sub

    ' All five small targets are loaded one after another and drawn.
    <Fact>
    Public Sub 小的が五つとも見える()
        Dim f = 起動()
        答える("OK", IO.Path.Combine(デスク, "ピストル.mem"))
        f.射撃呼出ToolStripMenuItem.PerformClick()
        f.PictureBox1.Refresh()
        Dim b = 画面(f)
        For k = -2 To 2
            色(Color.Black, b, CInt(f.的X) + 70 * k + 6, CInt(f.的Y) + 1)
        Next
        Cursor.Position = Point.Empty
        f.Close()
    End Sub

    ' End shows the last of サンプル.txt's three frames.
    <Fact>
    Public Sub スライドショーの最後へ()
        Dim f = 起動()
        答える(IO.Path.Combine(デスク, "スライドショー", "サンプル.txt"), "OK")
        f.スライドショーToolStripMenuItem.PerformClick()
        キー(f, Keys.End)
        色(Color.FromArgb(60, 90, 220), 画面(f), 400, 300)
        f.Close()
    End Sub

    ' Q then Z plays a three-note chord and records it, as a four-note one is.
    <Fact>
    Public Sub 三和音を弾いて記録する()
        Dim ピアノ = IO.Path.Combine(デスク, "MIDI関係", "ピアノ.txt")
        Dim f = 起動()
        答える(ピアノ, ピアノ, "OK")
        f.鍵盤ToolStripMenuItem.PerformClick()
        Dim 音 = 演奏(Sub()
                        キー(f, Keys.Q)
                        キー(f, Keys.Z)
                    End Sub)
        Assert.Contains("MIDI 128,48,0" & vbLf & "MIDI 128,52,0" & vbLf & "MIDI 128,55,0", 音.Replace(vbCr, ""))
        Assert.Equal({100.0F, 48, 52, 55, 0}, {f.data(5, 10004), f.data(1, 10004), f.data(2, 10004), f.data(3, 10004), f.data(4, 10004)})
        f.Close()
    End Sub

    ' A repaint of the board between moves keeps the numbering: ● is move 1 and ○ move 2.
    <Fact>
    Public Sub 再描画しても手数が続く()
        Dim f = 起動()
        f.碁盤ToolStripMenuItem.PerformClick()
        f.PictureBox1.Refresh()
        クリック(f, 100, 100)
        f.PictureBox1.Refresh()
        クリック(f, 200, 200)
        Assert.Equal(2, f.suu)
        Assert.Equal({"● 3/3", "○ 6/6"}, {f.文字(1), f.文字(2)})
        f.Close()
    End Sub

    ' A hit stays after the canvas is repainted.
    <Fact>
    Public Sub 当たりが再描画後も残る()
        Dim f = 起動()
        答える("OK", IO.Path.Combine(デスク, "ピストル.mem"))
        f.射撃呼出ToolStripMenuItem.PerformClick()
        f.PictureBox1.Refresh()
        Dim x = CInt(f.的X), y = CInt(f.的Y) + 10
        クリック(f, x, y)
        f.PictureBox1.Refresh()
        色(Color.Red, 画面(f), CInt(f.点X - (f.的X - x) * 20), CInt(f.点Y - (f.的Y + 10 - y) * 20))
        Cursor.Position = Point.Empty
        f.Close()
    End Sub

    ' A repaint between moves keeps the turn's colour: ○ (move 2) takes M1's white, not the board's black.
    <Fact>
    Public Sub 再描画しても石の色が交互()
        Dim f = 起動()
        f.碁盤ToolStripMenuItem.PerformClick()
        クリック(f, 100, 100)
        f.PictureBox1.Refresh()
        クリック(f, 200, 200)
        Assert.Equal({f.M1赤, f.M1緑, f.M1青}, {CInt(f.data(7, 2)), CInt(f.data(8, 2)), CInt(f.data(9, 2))})
        f.Close()
    End Sub

    ' With 拡張設定2 undo on the board only says so, without a redraw; the next stone still follows the kept ones.
    <Fact>
    Public Sub 待ったの次の石は続きに()
        Dim f = 起動()
        f.碁盤ToolStripMenuItem.PerformClick()
        For n = 1 To 5
            クリック(f, 35 * n + 30, 100)
        Next
        f.拡張２設定ToolStripMenuItem.PerformClick()
        答える("OK")
        f.一つ戻すToolStripMenuItem.PerformClick()
        クリック(f, 300, 300)
        Assert.Equal({4, 1}, {f.suu, CInt(f.data(5, 4))})
        f.Close()
    End Sub

    ' A format file whose header has an empty rotation field still loads its lines.
    <Fact>
    Public Sub 回転角の空いたフォーマット()
        Dim p = IO.Path.Combine(IO.Path.GetTempPath(), "回転角の空いたフォーマット.txt")
        IO.File.WriteAllText(p, ",0" & vbCrLf & "1,100,100,0,0,50,10,0,0,0,A" & vbCrLf & "2,0,0,0,0,70,10,0,0,0,0" & vbCrLf)
        Dim f = 起動()
        答える(p, "Cancel", "OK")
        f.短歌等ToolStripMenuItem.PerformClick()
        Assert.Equal({50.0F, 70}, {f.data(5, 1), f.data(5, 2)})
        Assert.Equal("A", f.文字(1))
        f.Close()
    End Sub

    ' A format file with only its header line loads nothing and the program goes on (a watch stops the
    ' repeat if it would not end).
    <Fact>
    Public Sub 見出しだけのフォーマット()
        Dim p = IO.Path.Combine(IO.Path.GetTempPath(), "見出しだけのフォーマット.txt")
        IO.File.WriteAllText(p, "0" & vbCrLf)
        Dim f = 起動()
        Dim 止めた = False
        答える(p, "Cancel", "OK")
        Using 見張り As New Threading.Timer(Sub()
                                               止めた = True
                                               f.i = 2
                                           End Sub, Nothing, 10000, Threading.Timeout.Infinite)
            f.短歌等ToolStripMenuItem.PerformClick()
        End Using
        Assert.False(止めた)
        Assert.Equal(0.0F, f.data(5, 1))
        f.Close()
    End Sub

    ' At speed 9 the slideshow's note length goes below 0 after its shift; the note still plays and the
    ' device closes.
    <Fact>
    Public Sub 速さ9で鳴らす()
        Dim f = 起動()
        f.作業フォルダ = "\スライドショー"
        f.Label5.Text = " 9"
        f.suu = 1
        f.data(1, 1) = 60
        f.data(6, 1) = 10
        Dim 音 = 演奏(Sub() 呼ぶ(f, "midi"))
        Assert.Contains("MIDI 128,60,0", 音)
        Assert.Contains("MIDI close", 音)
        f.Close()
    End Sub

    ' A velocity given in hex with a letter plays at that velocity, single notes and chords.
    <Fact>
    Public Sub 強弱を16進で読んで弾く()
        Dim f = 起動()
        f.強弱 = "7F"
        Dim 音 = 演奏(Sub()
                        呼ぶ(f, "PlayNote", 60UI, 0)
                        呼ぶ(f, "PlayHarmony", New UInteger() {64, 67}, 0)
                    End Sub)
        Assert.Contains("MIDI 144,60,127", 音)
        Assert.Contains("MIDI 144,67,127", 音)
        f.Close()
    End Sub

    ' A layout file whose header has an empty rotation field still loads its rows.
    <Fact>
    Public Sub 回転角の空いた鍵盤()
        Dim p = IO.Path.Combine(IO.Path.GetTempPath(), "回転角の空いた鍵盤.txt")
        IO.File.WriteAllText(p, "" & vbCrLf & "1,60,0,0,0,100,24,0,0,0,Z" & vbCrLf)
        Dim f = 起動()
        f.MIDI拡張設定 = 4
        f.ファイル名 = p
        呼ぶ(f, "鍵盤")
        Assert.Equal({100.0F, 60}, {f.data(5, 20000), f.data(1, 20000)})
        f.Close()
    End Sub

    ' Board and target files whose header has an empty rotation field still load.
    <Fact>
    Public Sub 回転角の空いた盤と的()
        Dim 元 As New Dictionary(Of String, Byte())
        For Each n In {"碁盤/碁盤.txt", "碁盤/枠線.txt", "射撃/ピストル.txt", "射撃/P大的.txt", "射撃/P小的.txt"}
            Dim p = IO.Path.Combine(デスク, n)
            元(p) = IO.File.ReadAllBytes(p)
            IO.File.WriteAllBytes(p, 元(p).Skip(Array.IndexOf(元(p), CByte(10))).ToArray())
        Next
        Try
            Dim f = 起動()
            f.碁盤ToolStripMenuItem.PerformClick()
            Assert.Equal(21.0F, f.data(5, 10000))
            f.枠線ToolStripMenuItem.PerformClick()
            Assert.Equal(3.0F, f.data(1, 10002))
            答える("OK", IO.Path.Combine(デスク, "ピストル.mem"))
            f.射撃呼出ToolStripMenuItem.PerformClick()
            Application.DoEvents()
            Assert.Equal({11.0F, 11, 70}, {f.data(5, 10000), f.data(5, 10028), f.data(5, 10060)})
            Assert.NotEqual(0.0F, f.data(5, 1))
            Cursor.Position = Point.Empty
            f.Close()
        Finally
            For Each p In 元.Keys
                IO.File.WriteAllBytes(p, 元(p))
            Next
        End Try
    End Sub

End Class
