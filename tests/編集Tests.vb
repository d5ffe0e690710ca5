Public Class 編集Tests

    Private ReadOnly 灰 As Integer = Color.FromArgb(225, 225, 225).ToArgb()
    Private ReadOnly 黒 As Integer = Color.Black.ToArgb()
    Private ReadOnly 白 As Integer = Color.White.ToArgb()

    ' The point a record ends on (columns 3 and 4).
    Private Function 点(f As zalmerix.Form1, r As Integer) As PointF
        Return New PointF(f.data(3, r), f.data(4, r))
    End Function

    Private Function 型(f As zalmerix.Form1, n As Integer) As Integer()
        Return Enumerable.Range(1, n).Select(Function(r) CInt(f.data(5, r))).ToArray()
    End Function

    ' Each 円1/四角1/線1 item turns the last two points into its shape: its type on the first, 2 on the second.
    <Fact>
    Public Sub 図形()
        Dim f = 起動()
        Dim 画像 = IO.Path.Combine(IO.Path.GetTempPath(), "編集Tests.png")
        Using b As New Bitmap(8, 8)
            b.Save(画像)
        End Using
        Dim 項目 = {f.塗らないToolStripMenuItem, f.塗りつぶすToolStripMenuItem2, f.ハッチブラシToolStripMenuItem1, f.ブラシToolStripMenuItem1, f.テクスチャーToolStripMenuItem, f.グラデーションToolStripMenuItem2, f.塗らないToolStripMenuItem1, f.塗りつぶすToolStripMenuItem3, f.ハッチブラシToolStripMenuItem, f.ブラシToolStripMenuItem2, f.テクスチャーToolStripMenuItem1, f.グラデーションToolStripMenuItem3, f.ソリドペンToolStripMenuItem, f.ブラシToolStripMenuItem}
        Dim 種類 = {10, 11, 12, 13, 14, 15, 20, 21, 22, 23, 24, 30, 40, 41}
        For n = 0 To 13
            クリック(f, 100, 50)
            クリック(f, 200, 110)
            If 項目(n).Text = "テクスチャー" Then 答える(画像)
            項目(n).PerformClick()
            Assert.Equal({種類(n), 2}, {CInt(f.data(5, 2 * n + 1)), CInt(f.data(5, 2 * n + 2))})
            ' The plain ellipse is empty inside, the filled one is not.
            If n < 2 Then Assert.Equal(If(n = 0, 灰, 黒), 画素(f, 130, 90))
            If n = 12 Then クリック(f, 5, 5, MouseButtons.Right)
        Next
        IO.File.Delete(画像)
        f.Close()
    End Sub

    ' 多角形塗りつぶし opens (60) and closes (61) an outline filled in M2; ペイント描画無効 hides the fill;
    ' ペイント変換 turns a plain line into the same records.
    <Fact>
    Public Sub 多角形塗りつぶし()
        Dim f = 起動()
        答える("OK")
        f.多角形塗りつぶしToolStripMenuItem.PerformClick()
        クリック(f, 100, 100)
        クリック(f, 300, 100)
        クリック(f, 200, 300)
        f.多角形塗りつぶしToolStripMenuItem.PerformClick()
        Assert.Equal({60, 1, 2, 2, 2, 61, 0}, 型(f, 7))
        Assert.Equal(白, 画素(f, 200, 150))
        f.ペイント描画無効ToolStripMenuItem.PerformClick()
        Assert.Equal(灰, 画素(f, 200, 150))
        f.描画データ初期化()
        クリック(f, 100, 100)
        クリック(f, 300, 100)
        クリック(f, 200, 300)
        f.ペイント変換ToolStripMenuItem.PerformClick()
        Assert.Equal({60, 1, 2, 2, 2, 61, 0}, 型(f, 7))
        f.Close()
    End Sub

    ' 文字列 with an empty box opens it in font mode, where PgUp picks the style; with text, after the
    ' FontDialog, the last line becomes a text record (50) with the style and the line's angle. Enter does the same.
    <Fact>
    Public Sub 文字列()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 300, 100)
        答える("OK")
        f.文字列ToolStripMenuItem.PerformClick()
        キー(f, Keys.PageUp)
        Assert.True(f.TextBox1.Font.Bold)
        f.TextBox1.Text = "山"
        答える("OK")
        f.文字列ToolStripMenuItem.PerformClick()
        Assert.Equal({50.0F, 1, 360}, {f.data(5, 1), f.data(1, 2), f.data(2, 2)})
        Assert.Equal("山", f.文字(1))
        クリック(f, 100, 200)
        クリック(f, 100, 300)
        f.TextBox1.Text = "川"
        呼ぶ(f.TextBox1, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Return)))
        Assert.Equal({50.0F, 90}, {f.data(5, 3), f.data(2, 4)})
        Assert.Equal("川", f.文字(3))
        f.Close()
    End Sub

    ' The drawing moves by Label5 px through the 移動 menu and the arrows (turned by 回転角); ピンポイント移動
    ' puts its first point on the next click, ピンポイント移動1 makes it follow the mouse until a click drops it.
    <Fact>
    Public Sub 移動()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 150, 120)
        f.Label5.Text = "10"
        f.右ToolStripMenuItem.PerformClick()
        キー(f, Keys.Up)
        Assert.Equal(New PointF(110, 90), 点(f, 1))
        f.回転角 = "90"
        キー(f, Keys.Up)
        Assert.Equal(New PointF(100, 90), 点(f, 1))
        f.ピンポイント移動ToolStripMenuItem.PerformClick()
        クリック(f, 200, 50)
        Assert.Equal(New PointF(250, 70), 点(f, 2))
        f.ピンポイント移動ToolStripMenuItem1.PerformClick()
        クリック(f, 60, 70)
        移る(f, 300, 300)
        Assert.Equal(New PointF(60, 70), 点(f, 1))
        f.Close()
    End Sub

    ' センタリング puts the drawing's middle on the canvas' middle; 拡大/縮小 scale it by 1 ± Label5/1000 about
    ' its first point; 下反転/右反転 mirror it; 下コピー1/右コピー1 add a mirrored copy; 拡大縮小 fits a stroke to the
    ' canvas from edge to edge.
    <Fact>
    Public Sub センタリング拡大縮小反転コピー()
        Dim f = 起動()
        Dim w = f.PictureBox1.Width, h = f.PictureBox1.Height
        クリック(f, 100, 100)
        クリック(f, 150, 120)
        f.センタリングToolStripMenuItem.PerformClick()
        Assert.Equal(New PointF(w / 2 + 25, h / 2 + 10), 点(f, 2))
        f.Label5.Text = "100"
        f.拡大ToolStripMenuItem.PerformClick()
        Assert.Equal(New PointF(w / 2 + 30, h / 2 + 12), 点(f, 2))
        f.縮小ToolStripMenuItem.PerformClick()
        f.下反転ToolStripMenuItem.PerformClick()
        f.右反転ToolStripMenuItem.PerformClick()
        Assert.Equal(New PointF(w / 2 - 25, h / 2 - 10), 点(f, 2))
        f.Label5.Text = "0"
        f.下コピーToolStripMenuItem1.PerformClick()
        f.右コピーToolStripMenuItem1.PerformClick()
        Assert.Equal({1, 2, 1, 2, 1, 2, 1, 2, 0}, 型(f, 9))
        Assert.Equal({CSng(h), CSng(w)}, {f.data(4, 2) + f.data(4, 4), f.data(3, 2) + f.data(3, 6)})
        f.描画データ初期化()
        クリック(f, 100, 100)
        クリック(f, 300, 150)
        f.拡大縮小ToolStripMenuItem.PerformClick()
        Assert.Equal({0, w}, {CInt(f.data(1, 1)), CInt(f.data(3, 2))})
        f.Close()
    End Sub

    ' A グラデーション diagonal item does nothing with nothing drawn; it and Ctrl+arrows copy the last segment
    ' Label5 times after it, each 太さ × 0.6 further on.
    <Fact>
    Public Sub グラデーション()
        Dim f = 起動()
        f.左上ToolStripMenuItem.PerformClick()
        Assert.Equal(0, CInt(f.data(5, 1)))
        クリック(f, 100, 100)
        クリック(f, 150, 120)
        f.Label5.Text = "2"
        f.右上ToolStripMenuItem.PerformClick()
        Assert.Equal({1, 2, 1, 2, 1, 2, 0}, 型(f, 7))
        Assert.Equal(New PointF(112, 88), 点(f, 5))
        Assert.Equal(New PointF(162, 108), 点(f, 6))
        キー(f, Keys.Control Or Keys.Right)
        Assert.Equal({1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 0}, 型(f, 11))
        Assert.Equal(New PointF(174, 108), 点(f, 10))
        f.Close()
    End Sub

    ' 時計方向９０度 turns the records a quarter clockwise; 時計方向/反時計方向 turn them about 10° about the
    ' first point and back; 回転 sets the display angle; each angle item and 太さを角度指定 show the drawing turned by
    ' its angle about the canvas' middle.
    <Fact>
    Public Sub 回転()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 200, 100)
        f.時計方向９０度ToolStripMenuItem.PerformClick()
        Assert.Equal(New PointF(f.data(1, 1), f.data(2, 1) + 100), 点(f, 2))
        f.時計方向ToolStripMenuItem.PerformClick()
        Assert.InRange(f.data(3, 2) - f.data(1, 1), -19, -17)
        f.反時計方向ToolStripMenuItem.PerformClick()
        Assert.InRange(f.data(3, 2) - f.data(1, 1), -1, 1)
        f.回転ToolStripMenuItem1.PerformClick()
        Assert.Equal("1", f.回転角)
        For Each m In {f.度ToolStripMenuItem, f.度ToolStripMenuItem1, f.度ToolStripMenuItem2, f.度ToolStripMenuItem3, f.度ToolStripMenuItem4, f.度ToolStripMenuItem5, f.度ToolStripMenuItem6, f.太さを角度指定ToolStripMenuItem, f.度ToolStripMenuItem7}
            m.PerformClick()
            Dim a = Val(f.回転角) * Math.PI / 180, x = (f.data(1, 1) + f.data(3, 2)) / 2, y = (f.data(2, 1) + f.data(4, 2)) / 2
            Dim p As New Point(x * Math.Cos(a) - y * Math.Sin(a), x * Math.Sin(a) + y * Math.Cos(a))
            Assert.InRange(p.X - f.PictureBox1.Width / 2 + 100, 0, 200)
            Assert.InRange(p.Y - f.PictureBox1.Height / 2 + 100, 0, 200)
            Assert.Equal(黒, 画素(f, p.X, p.Y))
        Next
        f.Close()
    End Sub

    ' After 全体追加 (z 100), the D回転 item 時計方向1 turns the figure about the vertical axis: y stays, the
    ' x span shrinks, z spreads, and 距離計測 still shows a length of 100.
    <Fact>
    Public Sub D回転()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 200, 100)
        答える("OK")
        f.全体追加ToolStripMenuItem.PerformClick()
        Assert.Equal({100.0F, 100}, {f.data(10, 1), f.data(10, 2)})
        f.時計方向ToolStripMenuItem1.PerformClick()
        Assert.Equal(f.data(2, 1), f.data(4, 2))
        Assert.InRange(f.data(3, 2) - f.data(1, 1), 98, 99)
        Assert.InRange(f.data(10, 2) - f.data(10, 1), 17, 20)
        f.距離計測ToolStripMenuItem.PerformClick()
        Assert.InRange(Val(f.TextBox1.Text), 99.5, 100.5)
        f.Close()
    End Sub

    ' With 個別追加 each click takes Label5 as its z; 距離計測 shows the 3D length and ＺToＸ lays z on x.
    <Fact>
    Public Sub 個別追加()
        Dim f = 起動()
        f.個別追加ToolStripMenuItem.PerformClick()
        Assert.Equal("Ｚ値=", f.Label1.Text)
        f.Label5.Text = "30"
        クリック(f, 100, 100)
        f.Label5.Text = "70"
        クリック(f, 130, 100)
        f.距離計測ToolStripMenuItem.PerformClick()
        Assert.Equal(50, Val(f.TextBox1.Text))
        f.ＺToＸToolStripMenuItem.PerformClick()
        Assert.Equal({40.0F, 30}, {f.data(3, 2) - f.data(1, 1), f.data(10, 2) - f.data(10, 1)})
        f.Close()
    End Sub

    ' ソリッド/ブラシ make line starts 40/41 and 戻す gives 1 back; 太さを変換 thins each point by 0.8 of its
    ' segments' mean length; 前後入れ替え reverses the strokes; 線に変換 joins everything into one line.
    <Fact>
    Public Sub Line変換()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 110, 100)
        クリック(f, 110, 110)
        クリック(f, 5, 5, MouseButtons.Right)
        クリック(f, 300, 100)
        クリック(f, 400, 100)
        f.ソリッドToolStripMenuItem.PerformClick()
        Assert.Equal({40, 2, 2, 40, 2}, 型(f, 5))
        f.戻すToolStripMenuItem.PerformClick()
        f.ブラシToolStripMenuItem3.PerformClick()
        Assert.Equal({41, 2, 2, 41, 2}, 型(f, 5))
        f.戻すToolStripMenuItem.PerformClick()
        f.太さを変換ToolStripMenuItem.PerformClick()
        Assert.Equal(2, f.data(6, 2), 3)
        f.前後入れ替えToolStripMenuItem.PerformClick()
        Assert.Equal({1, 2, 2, 1, 2, 2, 2, 0}, 型(f, 8))
        Assert.Equal({New PointF(401, 100), New PointF(100, 100)}, {点(f, 1), 点(f, 7)})
        f.線に変換ToolStripMenuItem.PerformClick()
        Assert.Equal({1, 2, 2, 2, 2, 2, 2, 0}, 型(f, 8))
        f.Close()
    End Sub

    ' Every replay item draws the records again after the screen was cleared, and leaves them as they were.
    <Fact>
    Public Sub 再生()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 300, 100)
        答える("OK", "OK")
        For Each m In {f.通常描画ToolStripMenuItem, f.時間描画ToolStripMenuItem, f.手書き風描画ToolStripMenuItem, f.コマ送り描画ToolStripMenuItem, f.間隔ToolStripMenuItem7, f.再描画ToolStripMenuItem7, f.影付き描画ToolStripMenuItem, f.影付き描画ToolStripMenuItem1, f.影付き描画ToolStripMenuItem2, f.ポイント描画ToolStripMenuItem}
            f.Refresh()
            Assert.Equal(灰, 画素(f, 100, 100))
            m.PerformClick()
            Assert.NotEqual(灰, 画素(f, 100, 100))
        Next
        Assert.Equal({1, 2, 0}, 型(f, 3))
        Assert.Equal({New PointF(100, 100), New PointF(300, 100)}, {点(f, 1), 点(f, 2)})
        f.Close()
    End Sub

    ' 最終行のみ変換 ends the drawing with a 描画後クリア mark (70); 中間のみ変換 gives the marks before the last
    ' Label5's wait; コマ送り描画 stops at a mark and goes on after it.
    <Fact>
    Public Sub 描画後クリア()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 200, 100)
        答える("OK", "OK", "OK", "OK")
        f.最終行のみ変換ToolStripMenuItem.PerformClick()
        クリック(f, 5, 5, MouseButtons.Right)
        クリック(f, 300, 100)
        クリック(f, 400, 100)
        f.最終行のみ変換ToolStripMenuItem.PerformClick()
        Assert.Equal({1, 2, 70, 1, 2, 70, 0}, 型(f, 7))
        Dim 最後 = f.data(2, 6)
        f.Label5.Text = "3"
        f.中間のみ変換ToolStripMenuItem.PerformClick()
        Assert.Equal({3, 最後}, {f.data(2, 3), f.data(2, 6)})
        f.コマ送り描画ToolStripMenuItem.PerformClick()
        Assert.Equal(4, f.開始)
        f.Close()
    End Sub

    ' 升目 draws the grid, dark every second line and pale pink between, and takes it away again.
    <Fact>
    Public Sub 升目()
        Dim f = 起動()
        Dim kk = CInt(f.PictureBox1.Width / 40)
        f.升目ToolStripMenuItem.PerformClick()
        Assert.Equal({Color.FromArgb(100, 100, 100).ToArgb(), Color.FromArgb(220, 170, 170).ToArgb()}, {画素(f, kk * 2, 5), 画素(f, kk, 5)})
        f.升目ToolStripMenuItem.PerformClick()
        Assert.Equal(灰, 画素(f, kk * 2, 5))
        f.Close()
    End Sub

    ' 左上移動 moves an x of 2 like any other x; 右上移動 and 右下移動 put a value that lands on 0 at 0.01,
    ' as every move does (Form1.移動.vb:380), not at the point's x + 0.01.
    <Fact>
    Public Sub 斜め移動で0や2に着く値()
        Dim f = 起動()
        f.Label5.Text = "5"
        クリック(f, 2, 60)
        f.左上ToolStripMenuItem1.PerformClick()
        Assert.Equal(New PointF(-3, 55), 点(f, 1))
        For Each 項目 In {f.右上ToolStripMenuItem1, f.右下ToolStripMenuItem1}
            Dim y = If(項目 Is f.右上ToolStripMenuItem1, 110, 100)
            f.描画データ初期化()
            クリック(f, 100, y)
            クリック(f, 5, 5, MouseButtons.Right)
            クリック(f, 300, y)
            f.Label5.Text = "105"
            f.左上ToolStripMenuItem1.PerformClick()
            f.Label5.Text = "5"
            項目.PerformClick()
            Assert.Equal({New PointF(0.01, 0.01), New PointF(200, 0.01)}, {点(f, 1), 点(f, 2)})
        Next
        f.Close()
    End Sub

    ' At 回転角 45 the numpad turns one step like the arrows, so NumPad7 moves straight up.
    <Fact>
    Public Sub 回転角45のテンキー7は上移動()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 150, 120)
        f.度ToolStripMenuItem.PerformClick()
        Dim p = 点(f, 1)
        f.Label5.Text = "10"
        キー(f, Keys.NumPad7)
        Assert.Equal(New PointF(p.X, p.Y - 10), 点(f, 1))
        f.Close()
    End Sub

    ' With 拡張設定 2 the numbered join of 連続呼び出し reads \結合用\n.csv.
    <Fact>
    Public Sub 拡張設定2の連続呼び出しはcsvを結合()
        Dim f = 起動()
        Dim 結合用 = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "結合用")
        Dim 新 = Not IO.Directory.Exists(結合用)
        IO.Directory.CreateDirectory(結合用)
        IO.File.WriteAllText(IO.Path.Combine(結合用, "99.csv"), "0" & vbCrLf & "1,10,20,10,20,1,5,0,0,0,0" & vbCrLf & "2,0,0,30,40,2,5,0,0,0,0" & vbCrLf)
        f.拡張２設定ToolStripMenuItem.PerformClick()
        f.Label5.Text = "99"
        答える("Yes", "No", "OK")
        f.連続呼び出しToolStripMenuItem.PerformClick()
        IO.File.Delete(IO.Path.Combine(結合用, "99.csv"))
        If 新 Then IO.Directory.Delete(結合用)
        Assert.Equal({1, 2}, 型(f, 2))
        Assert.Equal(New PointF(30, 40), 点(f, 2))
        f.Close()
    End Sub

    ' 距離計測 counts every segment of a stroke: (100,100)-(130,140)-(160,180) is 100, not 50.
    <Fact>
    Public Sub 距離計測は線の全区間()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 130, 140)
        クリック(f, 160, 180)
        f.距離計測ToolStripMenuItem.PerformClick()
        Assert.Equal(100, Val(f.TextBox1.Text))
        f.Close()
    End Sub

    ' 通常描画, and 再描画 through Paint, draw a segment whose two ends coincide as that point,
    ' not as a copy of the one before.
    <Fact>
    Public Sub 通常描画も再描画も重なる2点を点で()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 300, 100)
        クリック(f, 5, 5, MouseButtons.Right)
        クリック(f, 100, 200)
        クリック(f, 100, 200)
        f.通常描画ToolStripMenuItem.PerformClick()
        Assert.Equal({False, True}, {画素(f, 100, 200) = 灰, 画素(f, 200, 200) = 灰})
        f.再描画ToolStripMenuItem7.PerformClick()
        Assert.Equal({False, True}, {画素(f, 100, 200) = 灰, 画素(f, 200, 200) = 灰})
        f.Close()
    End Sub

    ' 四角1 > グラデーション with nothing drawn changes nothing.
    <Fact>
    Public Sub 何もない時のグラデーション()
        Dim f = 起動()
        f.グラデーションToolStripMenuItem3.PerformClick()
        Assert.Equal({0, 0}, 型(f, 2))
        f.Close()
    End Sub

    ' A 5 typed into the text box adds no dot, and the text goes on the user's line.
    <Fact>
    Public Sub 文字列に5を打つ()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 300, 100)
        答える("OK")
        f.文字列ToolStripMenuItem.PerformClick()
        キー(f, Keys.D5)
        キー(f, Keys.NumPad5)
        f.TextBox1.Text = "55"
        呼ぶ(f.TextBox1, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Return)))
        Assert.Equal({50, 2, 0}, 型(f, 3))
        Assert.Equal("55", f.文字(1))
        f.Close()
    End Sub

    ' In コマ送り mode, clicking the 描画 and 描画1 parents leaves the frame where it was.
    <Fact>
    Public Sub 描画の親メニューでコマが進まない()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 200, 100)
        答える("OK", "OK", "OK")
        f.最終行のみ変換ToolStripMenuItem.PerformClick()
        クリック(f, 5, 5, MouseButtons.Right)
        クリック(f, 300, 100)
        クリック(f, 400, 100)
        f.最終行のみ変換ToolStripMenuItem.PerformClick()
        f.コマ送り描画ToolStripMenuItem.PerformClick()
        f.描画ToolStripMenuItem.PerformClick()
        f.描画ToolStripMenuItem1.PerformClick()
        Assert.Equal(4, f.開始)
        f.Close()
    End Sub

    ' ペイント変換 turns a dot followed by a line into two filled outlines; the line after the dot is not skipped.
    <Fact>
    Public Sub 点の次の線もペイント変換()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 5, 5, MouseButtons.Right)
        クリック(f, 200, 100)
        クリック(f, 250, 150)
        f.ペイント変換ToolStripMenuItem.PerformClick()
        Assert.Equal({60, 1, 2, 61, 60, 1, 2, 2, 61, 0}, 型(f, 10))
        f.Close()
    End Sub

    ' 時計方向 and 反時計方向 turn a ソリッド line without bending it: its start row keeps one point and its length stays 100.
    <Fact>
    Public Sub 座標回転は形を保つ()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 200, 100)
        f.ソリッドToolStripMenuItem.PerformClick()
        For Each 項目 In {f.時計方向ToolStripMenuItem, f.反時計方向ToolStripMenuItem, f.反時計方向ToolStripMenuItem}
            項目.PerformClick()
            Assert.Equal(点(f, 1).X, f.data(1, 1), 2)
            Assert.Equal(点(f, 1).Y, f.data(2, 1), 2)
            Assert.Equal(100, Math.Sqrt((点(f, 2).X - 点(f, 1).X) ^ 2 + (点(f, 2).Y - 点(f, 1).Y) ^ 2), 1)
        Next
        f.Close()
    End Sub

    ' With 直前のデータを追加, keys 1 and 3 add the first Label5 rows turned about 40° one way or the other; the copy keeps its length.
    <Fact>
    Public Sub 行追加の回転は長さを保つ()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 200, 100)
        f.直前のデータを追加ToolStripMenuItem.PerformClick()
        f.Label5.Text = "2"
        移る(f, 400, 300)
        For Each k In {Keys.D1, Keys.D3}
            キー(f, k)
            Dim n = f.suu
            Assert.Equal(100, Math.Sqrt((点(f, n).X - 点(f, n - 1).X) ^ 2 + (点(f, n).Y - 点(f, n - 1).Y) ^ 2), 1)
        Next
        f.Close()
    End Sub

    ' 拡大縮小, and the 90 percent fit that follows a load, leave a circle's settings row out of the width
    ' whatever row suu is on: a dot after the circle does not shrink the fit.
    <Fact>
    Public Sub 拡大縮小は図形の設定値を幅に数えない()
        Dim f = 起動()
        Dim w = f.PictureBox1.Width, h = f.PictureBox1.Height
        For Each 割合 In {1.0, 0.9}
            f.描画データ初期化()
            f.NumericUpDown1.Value = 20
            クリック(f, 100, 100)
            クリック(f, 200, 150)
            f.Label5.Text = "700"
            f.塗らないToolStripMenuItem.PerformClick()
            f.Label5.Text = "0"
            クリック(f, 150, 120)
            If 割合 = 1 Then f.拡大縮小ToolStripMenuItem.PerformClick() Else f.拡大縮小2()
            Assert.Equal(100 * Math.Min(w / 100, h / 50) * 割合, f.data(3, 2) - f.data(3, 1), 0)
        Next
        f.Close()
    End Sub

    ' With the record table full, each digit of 直前のデータを追加 says so, and the program goes on.
    <Fact>
    Public Sub 表が一杯なら追加しない()
        Dim f = 起動()
        f.直前のデータを追加ToolStripMenuItem.PerformClick()
        f.Label5.Text = "1"
        For r = 1 To f.data.GetUpperBound(1)
            f.data(5, r) = 1
        Next
        For k = Keys.D0 To Keys.D9
            答える("OK")
            キー(f, k)
            Assert.Equal(0, 残りの答え)
        Next
        Assert.True(f.Visible)
        f.Close()
    End Sub

    ' A copy that fills a gap leaves the record after it as it was (拡張設定 2 recolours the copies only).
    <Fact>
    Public Sub 隙間を埋めた写しの次は変えない()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 150, 120)
        For c = 1 To 4
            f.data(c, 4) = 500
        Next
        f.data(5, 4) = 1
        f.data(6, 4) = 1
        f.data(7, 4) = 1
        f.data(8, 4) = 2
        f.data(9, 4) = 3
        f.拡張２設定ToolStripMenuItem.PerformClick()
        f.直前のデータを追加ToolStripMenuItem.PerformClick()
        f.Label5.Text = "1"
        移る(f, 400, 300)
        キー(f, Keys.D1)
        Assert.Equal(1, CInt(f.data(5, 3)))
        Assert.Equal({500.0F, 500, 1, 2, 3}, {f.data(1, 4), f.data(4, 4), f.data(7, 4), f.data(8, 4), f.data(9, 4)})
        f.Close()
    End Sub

    ' 前後入れ替え carries a text's string along with its record.
    <Fact>
    Public Sub 前後入れ替えは文字も運ぶ()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 300, 100)
        答える("OK")
        f.文字列ToolStripMenuItem.PerformClick()
        f.TextBox1.Text = "55"
        呼ぶ(f.TextBox1, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Return)))
        f.前後入れ替えToolStripMenuItem.PerformClick()
        Assert.Equal("55", f.文字(Array.IndexOf(型(f, 3), 50) + 1))
        f.Close()
    End Sub

    ' After a longer list was reversed and undone, a shorter one reverses alone.
    <Fact>
    Public Sub 短い列の前後入れ替え()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 150, 120)
        クリック(f, 200, 100)
        f.前後入れ替えToolStripMenuItem.PerformClick()
        For n = 1 To 3
            キー(f, Keys.X)
        Next
        Assert.Equal(0, CInt(f.data(5, 1)))
        クリック(f, 100, 100)
        クリック(f, 150, 120)
        f.前後入れ替えToolStripMenuItem.PerformClick()
        Assert.Equal({1, 2, 2, 0}, 型(f, 4))
        f.Close()
    End Sub

    ' Runs a replay on this thread and fails it if it has not ended within 20 s.
    Private Sub 時間内に(再生 As Action)
        Dim t = Threading.Thread.CurrentThread
        Using 見張り As New Threading.Timer(Sub() t.Abort(), Nothing, 20000, Threading.Timeout.Infinite)
            Try
                再生()
            Catch ex As Threading.ThreadAbortException
                Threading.Thread.ResetAbort()
                Assert.True(False, "the replay does not end")
            End Try
        End Using
    End Sub

    ' A freehand stroke: its dots are type 3, each followed by a type 4.
    Private Sub 自由曲線を引く(f As zalmerix.Form1)
        f.自由曲線ToolStripMenuItem.PerformClick()
        For x = 100 To 200 Step 50
            呼ぶ(f.PictureBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, x, 100, 0))
        Next
    End Sub

    ' 間隔 (描画タイプ 1) replays a freehand stroke, whose type 4 records no type 2 comes before.
    <Fact>
    Public Sub 間隔で自由曲線()
        Dim f = 起動()
        自由曲線を引く(f)
        f.Refresh()
        時間内に(Sub() f.間隔ToolStripMenuItem7.PerformClick())
        Assert.NotEqual(灰, 画素(f, 150, 100))
        f.Close()
    End Sub

    ' 一つ戻す in 拡張設定 redraws through Paint with 描画タイプ 1, here a freehand stroke.
    <Fact>
    Public Sub 拡張設定で自由曲線を一つ戻す()
        Dim f = 起動()
        自由曲線を引く(f)
        f.拡張設定ToolStripMenuItem.PerformClick()
        時間内に(Sub() f.一つ戻すToolStripMenuItem.PerformClick())
        Assert.NotEqual(灰, 画素(f, 150, 100))
        f.Close()
    End Sub

    ' A line that ペイント変換 makes a polygon of 角max + 1 points (it adds one after the first) fills
    ' with its first 角max points, in 描画 and 影描画; with 角max + 2 points 影描画 also takes the first 角max.
    <Fact>
    Public Sub 角maxを超える多角形()
        Dim f = 起動()
        Dim 赤 = Color.Red.ToArgb()
        For Each 頂点数 In {300, 301}
            f.描画データ初期化()
            ' The first 角max points make a triangle; with 角max + 2 its last two corners come after point 297.
            Dim 角 = If(頂点数 = 300, 1, 296)
            For k = 1 To 頂点数
                If k <= 角 Then クリック(f, 100, 100) Else If k = 角 + 1 Then クリック(f, 300, 100) Else クリック(f, 200, 300)
            Next
            答える("OK")
            f.ペイント変換ToolStripMenuItem.PerformClick()
            Assert.Equal(白, 画素(f, 200, 150))
            f.M2赤 = 255 : f.M2緑 = 0 : f.M2青 = 0
            答える("OK", "OK")
            f.影付き描画ToolStripMenuItem2.PerformClick()
            Assert.Equal(赤, 画素(f, 200, 150))
            f.M2赤 = 255 : f.M2緑 = 255 : f.M2青 = 255
        Next
        Assert.Equal(0, 残りの答え)
        f.Close()
    End Sub

    ' 円 makes every record a circle (type 80); the replay leaves suu on the last one, so the next click
    ' goes right after it.
    <Fact>
    Public Sub 円のあとのクリック()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 200, 100)
        答える("OK")
        f.円ToolStripMenuItem.PerformClick()
        Assert.Equal(2, f.suu)
        クリック(f, 300, 100)
        Assert.Equal(New PointF(300, 100), 点(f, 3))
        f.Close()
    End Sub

    ' 回転 1° turns the whole drawing, the dot after a text record too: (600, 300) goes to (595, 310);
    ' 影付き描画 turns its shadow, 3 px down and right, with it.
    <Fact>
    Public Sub 文字のあとも回転()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 300, 100)
        f.TextBox1.Text = "山"
        答える("OK")
        f.文字列ToolStripMenuItem.PerformClick()
        クリック(f, 600, 300)
        f.回転ToolStripMenuItem1.PerformClick()
        Assert.Equal(黒, 画素(f, 595, 310))
        f.M2赤 = 255 : f.M2緑 = 0 : f.M2青 = 0
        f.影付き描画ToolStripMenuItem2.PerformClick()
        Assert.Equal(Color.Red.ToArgb(), 画素(f, 600, 316))
        f.Close()
    End Sub

    ' With 拡張設定1, an undo whose replay stops at a 描画後クリア mark leaves 描画タイプ 1, as 間隔 sets
    ' it. The next click and the next width preset (which adds a point in that mode) still end, and draw their
    ' segment in dots 10 px apart, as 間隔 does.
    <Fact>
    Public Sub 間隔の描画タイプでもクリックと太さの点が終わる()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 200, 100)
        答える("OK")
        f.最終行のみ変換ToolStripMenuItem.PerformClick()
        Assert.Equal(0, 残りの答え)
        クリック(f, 5, 5, MouseButtons.Right)
        クリック(f, 300, 200)
        クリック(f, 400, 200)
        f.拡張設定ToolStripMenuItem.PerformClick()
        f.一つ戻すToolStripMenuItem.PerformClick()
        Assert.Equal(1, f.描画タイプ)
        ' A hang is cut off after 30 s and fails the test instead of stopping the run.
        Dim 本体 = Threading.Thread.CurrentThread, 止めた = False
        Using 見張り As New Threading.Timer(Sub() 本体.Abort(), Nothing, 30000, Threading.Timeout.Infinite)
            Try
                クリック(f, 500, 200)
                移る(f, 500, 300)
                f.ToolStripMenuItem4.PerformClick()
                見張り.Change(Threading.Timeout.Infinite, Threading.Timeout.Infinite)
            Catch e As Threading.ThreadAbortException
                Threading.Thread.ResetAbort()
                止めた = True
            End Try
        End Using
        Assert.False(止めた)
        Assert.Equal({New PointF(500, 200), New PointF(500, 300)}, {点(f, f.suu - 1), 点(f, f.suu)})
        Assert.Equal(黒, 画素(f, 500, 251))
        f.Close()
    End Sub

End Class
