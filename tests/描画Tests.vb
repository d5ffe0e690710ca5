Public Class 描画Tests

    Private ReadOnly 地 As Integer = Color.FromArgb(225, 225, 225).ToArgb()

    ' The quit item asks Yes/No and No keeps the window. Yes runs End, which ends the process, so it
    ' is given to the built program started on its own and driven by xdotool, which waits for each window
    ' it drives: the form, the menu (one more top window shown) and the 終了確認 box's Yes.
    <Fact>
    Public Sub 終了()
        Dim f = 起動()
        答える("No")
        f.アプリケーションの終了ToolStripMenuItem.PerformClick()
        Assert.Equal(0, 残りの答え)
        Assert.True(f.Visible)
        f.Close()
        Application.DoEvents()
        Dim 手 = Function(a As String) As String
                    Dim x = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("xdotool", a) With {.UseShellExecute = False, .RedirectStandardOutput = True})
                    Dim 出力 = x.StandardOutput.ReadToEndAsync()
                    If Not x.WaitForExit(40000) Then x.Kill()
                    Return 出力.Result
                End Function
        Dim 窓数 = Function() 手("search --maxdepth 1 --onlyvisible --name ^").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length
        Dim p = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "zalmerix.exe") & """") With {.UseShellExecute = False})
        Try
            手("search --sync --onlyvisible --name ^zalmerix$ windowfocus --sync %1")
            Dim 数 = 窓数()
            手("search --onlyvisible --name ^zalmerix$ mousemove --window %1 30 15 click 1")
            Dim 期限 = Now.AddSeconds(40)
            Do While 窓数() <= 数 And Now < 期限
                Threading.Thread.Sleep(200)
            Loop
            手("key Up Return")
            手("search --sync --onlyvisible --name ^Yes$")
            Assert.False(p.HasExited)
            手("search --onlyvisible --name ^Yes$ mousemove --window %1 10 10 click 1")
            Assert.True(p.WaitForExit(60000))
        Finally
            If Not p.HasExited Then p.Kill()
        End Try
    End Sub

    ' The help item and the Home key each open a help window owned by the form.
    <Fact>
    Public Sub ヘルプ()
        Dim f = 起動()
        f.ヘルプToolStripMenuItem.PerformClick()
        キー(f, Keys.Home)
        Dim h = Array.FindAll(f.OwnedForms, Function(o) TypeOf o Is zalmerix.Helpe AndAlso o.Visible)
        Assert.Equal(2, h.Length)
        For Each o In h
            o.Close()
        Next
        f.Close()
    End Sub

    ' Registration shows the Readme folder; the check refuses without Coro.ini, and with a Coro.ini
    ' of other text it also hides Save and 背景保存.
    <Fact>
    Public Sub ライセンス()
        Dim f = 起動()
        Assert.Equal(0, f.ライセンス)
        f.ライセンス登録ToolStripMenuItem.PerformClick()
        Dim r = CType(Array.Find(f.OwnedForms, Function(o) TypeOf o Is zalmerix.Form3), zalmerix.Form3)
        Dim 置場 = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "Readme")
        Assert.Equal(置場, r.Label2.Text.Replace("\"c, IO.Path.DirectorySeparatorChar))
        r.Close()
        Dim 名 = IO.Path.Combine(置場, "Coro.ini")
        Dim 新 = Not IO.Directory.Exists(置場)
        Dim 元 = If(IO.File.Exists(名), IO.File.ReadAllBytes(名), Nothing)
        IO.Directory.CreateDirectory(置場)
        IO.File.WriteAllText(名, "abc" & vbCrLf)
        Try
            Assert.True(f.SaveToolStripMenuItem.Available)
            呼ぶ(f, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
            Assert.Equal(0, f.ライセンス)
            Assert.False(f.SaveToolStripMenuItem.Available)
            Assert.False(f.背景保存ToolStripMenuItem.Available)
        Finally
            If 元 Is Nothing Then IO.File.Delete(名) Else IO.File.WriteAllBytes(名, 元)
            If 新 Then IO.Directory.Delete(置場)
        End Try
        f.Close()
    End Sub

    ' Left clicks join points in the current colour and width; a right click ends the stroke. A
    ' click on the last point again draws just that point.
    <Fact>
    Public Sub クリックで線を引く()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 200, 100)
        クリック(f, 300, 100, MouseButtons.Right)
        f.赤ToolStripMenuItem.PerformClick()
        f.NumericUpDown1.Value = 6
        クリック(f, 100, 200)
        Assert.Equal(3, f.suu)
        Assert.Equal("1 100,100 10 0,0,0", 記録(f, 1))
        Assert.Equal("2 200,100 10 0,0,0", 記録(f, 2))
        Assert.Equal("1 100,200 6 255,0,0", 記録(f, 3))
        Assert.Equal(Color.Black.ToArgb(), 画素(f, 150, 100))
        Assert.Equal(Color.Red.ToArgb(), 画素(f, 100, 200))
        クリック(f, 200, 200)
        クリック(f, 200, 200)
        Assert.Equal(画素(f, 250, 240), 画素(f, 250, 200))
        f.Close()
    End Sub

    ' In 自由曲線 mode a drag with the left button leaves a trail of dots; a plain move does not.
    ' A stroke by clicks keeps its points when the mode goes on and off, and a drag after it. Off, with
    ' the drag released on the canvas or not, the drawing ends in the drag's last pair, and the next
    ' stroke follows it; on and off with nothing drawn is no error.
    <Fact>
    Public Sub 自由曲線()
        Dim f = 起動()
        f.自由曲線ToolStripMenuItem.PerformClick()
        For x = 100 To 140 Step 2
            呼ぶ(f.PictureBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, x, 100, 0))
        Next
        移る(f, 200, 200)
        Assert.Equal("3 100,100 10 0,0,0", 記録(f, 1))
        Assert.Equal("3 140,100 10 0,0,0", 記録(f, 41))
        Assert.Equal(0.0F, f.data(5, 43))
        Assert.Equal(Color.Black.ToArgb(), 画素(f, 121, 100))
        f.自由曲線ToolStripMenuItem.PerformClick()
        Assert.Equal(0, f.free)
        クリック(f, 200, 200)
        Assert.Equal({"3 140,100 10 0,0,0", "1 200,200 10 0,0,0"}, {記録(f, 41), 記録(f, 43)})
        f.描画データ初期化()
        f.自由曲線ToolStripMenuItem.PerformClick()
        f.自由曲線ToolStripMenuItem.PerformClick()
        For x = 100 To 400 Step 100
            クリック(f, x, 300)
        Next
        クリック(f, 400, 300, MouseButtons.Right)
        f.自由曲線ToolStripMenuItem.PerformClick()
        f.自由曲線ToolStripMenuItem.PerformClick()
        f.自由曲線ToolStripMenuItem.PerformClick()
        For x = 500 To 540 Step 20
            呼ぶ(f.PictureBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, x, 300, 0))
        Next
        クリック(f, 540, 300)
        f.自由曲線ToolStripMenuItem.PerformClick()
        Assert.Equal("2 400,300 10 0,0,0", 記録(f, 4))
        Assert.Equal("3 500,300 10 0,0,0", 記録(f, 5))
        クリック(f, 600, 400)
        Assert.Equal({"4 521,300 10 0,0,0", "1 600,400 10 0,0,0"}, {記録(f, 8), 記録(f, 9)})
        f.Close()
    End Sub

    ' N, M, Ctrl+H and Space put points at the mouse, N and Ctrl+H one wider, M one thinner; S, F2
    ' and A step the width; a click after them only ends the key drawing.
    <Fact>
    Public Sub キーで点を打つ()
        Dim f = 起動()
        移る(f, 100, 150)
        キー(f, Keys.N)
        移る(f, 160, 150)
        キー(f, Keys.M)
        移る(f, 220, 150)
        キー(f, Keys.H Or Keys.Control)
        キー(f, Keys.S)
        キー(f, Keys.F2)
        キー(f, Keys.A)
        移る(f, 280, 150)
        キー(f, Keys.Space)
        Assert.Equal("1 100,150 11 0,0,0", 記録(f, 1))
        Assert.Equal("2 160,150 10 0,0,0", 記録(f, 2))
        Assert.Equal("2 220,150 11 0,0,0", 記録(f, 3))
        Assert.Equal("2 280,150 12 0,0,0", 記録(f, 4))
        Assert.Equal(12D, f.NumericUpDown1.Value)
        クリック(f, 400, 400)
        Assert.Equal(0.0F, f.data(5, 5))
        Assert.Equal(1, f.ren)
        f.Close()
    End Sub

    ' Shift+Q stores the width and Q brings it back, into 太さ and the width box.
    <Fact>
    Public Sub 記憶した太さを呼び出す()
        Dim f = 起動()
        キー(f, Keys.F2)
        キー(f, Keys.F2)
        キー(f, Keys.Q Or Keys.Shift)
        キー(f, Keys.F2)
        Assert.Equal(13, f.太さ)
        キー(f, Keys.Q)
        Assert.Equal(12, f.太さ)
        Assert.Equal(12D, f.NumericUpDown1.Value)
        ' A slot never stored gives the starting width, not 0.
        キー(f, Keys.W)
        Assert.Equal(10D, f.NumericUpDown1.Value)
        f.Close()
    End Sub

    ' Each preset sets the width; the first and last widths are read back; the whole drawing takes
    ' the current width.
    <Fact>
    Public Sub 線の太さ()
        Dim f = 起動()
        For Each m As ToolStripMenuItem In f.線の太さ取得ToolStripMenuItem.DropDownItems
            m.PerformClick()
            Assert.Equal(CInt(m.Text), f.太さ)
            Assert.Equal(CDec(m.Text), f.NumericUpDown1.Value)
        Next
        f.ToolStripMenuItem3.PerformClick()
        クリック(f, 100, 100)
        f.ToolStripMenuItem9.PerformClick()
        クリック(f, 200, 100)
        f.最初の太さを取得ToolStripMenuItem1.PerformClick()
        Assert.Equal(8D, f.NumericUpDown1.Value)
        f.最後の太さを取得ToolStripMenuItem1.PerformClick()
        Assert.Equal(20, f.太さ)
        Assert.Equal(地, 画素(f, 150, 112))
        f.ToolStripMenuItem13.PerformClick()
        f.ToolStripMenuItem1.PerformClick()
        Assert.Equal("30 30", f.data(6, 1) & " " & f.data(6, 2))
        Assert.Equal(Color.Black.ToArgb(), 画素(f, 150, 112))
        ' A polygon closed by a right click ends the drawing; its last width is the current one.
        答える("OK")
        f.多角形塗りつぶしToolStripMenuItem.PerformClick()
        クリック(f, 300, 100)
        クリック(f, 400, 200)
        クリック(f, 300, 200, MouseButtons.Right)
        f.NumericUpDown1.Value = 5
        f.最後の太さを取得ToolStripMenuItem1.PerformClick()
        Assert.Equal(30D, f.NumericUpDown1.Value)
        f.Close()
    End Sub

    ' The colour items, the M1 swatch, the palette and F11 (the dialog's choice taken), the first
    ' and last colours and the colour picked from the screen become the current colour.
    <Fact>
    Public Sub 色メニューで色を選ぶ()
        Dim f = 起動()
        Dim 色 = Function() Color.FromArgb(f.赤, f.緑, f.青).ToArgb()
        Dim 項目 = {f.黒ToolStripMenuItem, f.青ToolStripMenuItem, f.赤ToolStripMenuItem, f.ピンクToolStripMenuItem, f.水色ToolStripMenuItem, f.緑ToolStripMenuItem, f.黄色ToolStripMenuItem, f.白ToolStripMenuItem}
        Dim 色々 = {Color.Black, Color.Blue, Color.Red, Color.Magenta, Color.Cyan, Color.Lime, Color.Yellow, Color.White}
        For k = 0 To 7
            項目(k).PerformClick()
            Assert.Equal(色々(k).ToArgb(), 色())
        Next
        f.青ToolStripMenuItem.PerformClick()
        呼ぶ(f.PictureBox5, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.Equal(Color.Blue.ToArgb(), f.PictureBox5.BackColor.ToArgb())
        色を選ぶ(f.ColorDialog1, Color.FromArgb(10, 20, 30))
        f.カラーパレットToolStripMenuItem.PerformClick()
        Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb(), 色())
        色を選ぶ(f.ColorDialog1, Color.FromArgb(40, 50, 60))
        キー(f, Keys.F11)
        クリック(f, 100, 100)
        呼ぶ(f.PictureBox5, "OnMouseClick", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        クリック(f, 200, 100)
        Assert.Equal("1 100,100 10 40,50,60", 記録(f, 1))
        Assert.Equal("2 200,100 10 0,0,255", 記録(f, 2))
        f.最初の色のRBGを取得ToolStripMenuItem.PerformClick()
        Assert.Equal(Color.FromArgb(40, 50, 60).ToArgb(), 色())
        f.最後の色のRGBを取得ToolStripMenuItem.PerformClick()
        Assert.Equal(Color.Blue.ToArgb(), 色())
        f.スクリーン上の色取得ToolStripMenuItem.PerformClick()
        クリック(f, 300, 300)
        Assert.Equal(地, 色())
        Assert.Equal(2, f.suu)
        f.Close()
    End Sub

    ' M1 to M2 and back, and the current colour over the whole drawing, in the records and on screen;
    ' M1M2リセット brings back black, white and width 10.
    <Fact>
    Public Sub 図の色を替える()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 200, 100)
        f.Ｍ１をＭ２へToolStripMenuItem.PerformClick()
        Assert.Equal("1 100,100 10 255,255,255", 記録(f, 1))
        Assert.Equal(Color.White.ToArgb(), 画素(f, 150, 100))
        f.Ｍ２をＭ１へToolStripMenuItem.PerformClick()
        Assert.Equal("2 200,100 10 0,0,0", 記録(f, 2))
        f.赤ToolStripMenuItem.PerformClick()
        f.全体を現在の色に変更ToolStripMenuItem.PerformClick()
        Assert.Equal("1 100,100 10 255,0,0", 記録(f, 1))
        Assert.Equal("2 200,100 10 255,0,0", 記録(f, 2))
        Assert.Equal(Color.Red.ToArgb(), 画素(f, 150, 100))
        呼ぶ(f.PictureBox6, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        f.NumericUpDown1.Value = 30
        f.M1M2リセットToolStripMenuItem.PerformClick()
        Assert.Equal(Color.White.ToArgb(), f.PictureBox6.BackColor.ToArgb())
        Assert.Equal(Color.Black.ToArgb(), Color.FromArgb(f.赤, f.緑, f.青).ToArgb())
        Assert.Equal(10, f.太さ)
        f.Close()
    End Sub

    ' With 入力時交互に色を on, each left click switches the next point between M1 and M2; off, the
    ' colour stays.
    <Fact>
    Public Sub 入力時交互に色を()
        Dim f = 起動()
        f.入力時交互に色をToolStripMenuItem.PerformClick()
        クリック(f, 100, 100)
        クリック(f, 200, 100)
        クリック(f, 300, 100)
        Assert.Equal("0 255 0", f.data(7, 1) & " " & f.data(7, 2) & " " & f.data(7, 3))
        f.入力時交互に色をToolStripMenuItem.PerformClick()
        クリック(f, 400, 100)
        クリック(f, 500, 100)
        Assert.Equal("255 255", f.data(7, 4) & " " & f.data(7, 5))
        f.Close()
    End Sub

    ' 真横 and 真縦1 snap the last point, 入り1 and はね1 thin its ends, 枠付き outlines the last
    ' segment in M2 around a thinner copy.
    <Fact>
    Public Sub 最後の線を直す()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 200, 130)
        f.真横ToolStripMenuItem.PerformClick()
        Assert.Equal("2 200,100 10 0,0,0", 記録(f, 2))
        クリック(f, 230, 200)
        f.真縦ToolStripMenuItem1.PerformClick()
        Assert.Equal("2 200,200 10 0,0,0", 記録(f, 3))
        f.入りToolStripMenuItem1.PerformClick()
        f.はねToolStripMenuItem1.PerformClick()
        Assert.Equal("1 1", f.data(6, 2) & " " & f.data(6, 3))
        クリック(f, 300, 300)
        クリック(f, 400, 300)
        f.枠付きToolStripMenuItem.PerformClick()
        Assert.Equal("2 400,300 10 255,255,255", 記録(f, 5))
        Assert.Equal("1 300,300 6.666667 0,0,0", 記録(f, 6))
        Assert.Equal("2 400,300 6.666667 0,0,0", 記録(f, 7))
        Assert.Equal(Color.Black.ToArgb(), 画素(f, 350, 300))
        Assert.Equal(Color.White.ToArgb(), 画素(f, 350, 304))
        f.Close()
    End Sub

    ' F3, the F3補助 item, 5 and numpad 5 put a dot at the mouse after the last record; the next click follows it.
    <Fact>
    Public Sub F3で点を打つ()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 200, 100)
        For n = 0 To 3
            移る(f, 300 + 100 * n, 200)
            If n = 1 Then f.F3補助ToolStripMenuItem.PerformClick() Else キー(f, {Keys.F3, 0, Keys.D5, Keys.NumPad5}(n))
            Assert.Equal("1 " & 300 + 100 * n & ",200 10 0,0,0", 記録(f, 3 + 2 * n))
            Assert.Equal("2 " & 301 + 100 * n & ",200 10 0,0,0", 記録(f, 4 + 2 * n))
        Next
        Assert.Equal("2 200,100 10 0,0,0", 記録(f, 2))
        クリック(f, 100, 300)
        Assert.Equal(11, f.suu)
        Assert.Equal("2 100,300 10 0,0,0", 記録(f, 11))
        Assert.Equal(Color.Black.ToArgb(), 画素(f, 600, 200))
        f.Close()
    End Sub

    ' 一つ戻す, X, Back and Escape each remove the last record, and the redraw no longer shows it.
    <Fact>
    Public Sub 一つ戻す()
        Dim f = 起動()
        For x = 100 To 400 Step 50
            クリック(f, x, 100)
        Next
        Assert.Equal(Color.Black.ToArgb(), 画素(f, 375, 100))
        f.一つ戻すToolStripMenuItem.PerformClick()
        Assert.Equal(0.0F, f.data(5, 7))
        Assert.Equal(地, 画素(f, 375, 100))
        Assert.Equal(Color.Black.ToArgb(), 画素(f, 325, 100))
        For Each k In {Keys.X, Keys.Back, Keys.Escape}
            Dim n = f.suu
            キー(f, k)
            Assert.Equal(0.0F, f.data(5, n))
            Assert.Equal(2.0F, f.data(5, n - 1))
        Next
        Assert.Equal(地, 画素(f, 225, 100))
        f.Close()
    End Sub

    ' Ctrl+X and Ctrl+Back each remove the last stroke but its start, on screen too; the next click goes on from it.
    <Fact>
    Public Sub 連続線を消す()
        Dim f = 起動()
        For y = 100 To 200 Step 100
            For x = 100 To 300 Step 100
                クリック(f, x, y)
            Next
            クリック(f, 100, y, MouseButtons.Right)
        Next
        キー(f, Keys.X Or Keys.Control)
        Assert.Equal("2 1 0", f.data(5, 3) & " " & f.data(5, 4) & " " & f.data(5, 5))
        Assert.Equal(地, 画素(f, 250, 200))
        クリック(f, 300, 300)
        Assert.Equal("2 300,300 10 0,0,0", 記録(f, 5))
        キー(f, Keys.Back Or Keys.Control)
        Assert.Equal("2 1 0", f.data(5, 3) & " " & f.data(5, 4) & " " & f.data(5, 5))
        Assert.Equal(地, 画素(f, 200, 250))
        Assert.Equal(Color.Black.ToArgb(), 画素(f, 250, 100))
        f.Close()
    End Sub

    ' スクリーン初期化 drops the picture and redraws the records; 描画データ初期化 clears them.
    <Fact>
    Public Sub クリア()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 200, 100)
        f.スクリーン初期化ToolStripMenuItem.PerformClick()
        Assert.Null(f.PictureBox1.Image)
        Assert.Equal("2 200,100 10 0,0,0", 記録(f, 2))
        Assert.Equal(Color.Black.ToArgb(), 画素(f, 150, 100))
        f.描画データ初期化ToolStripMenuItem.PerformClick()
        Assert.Equal(0, f.suu)
        Assert.Equal("0 0", f.data(5, 1) & " " & f.data(5, 2))
        f.Close()
    End Sub

    ' A record as "type x,y width r,g,b" (rows 5, 3-4, 6, 7-9).
    Private Function 記録(f As zalmerix.Form1, n As Integer) As String
        Return f.data(5, n) & " " & f.data(3, n) & "," & f.data(4, n) & " " & f.data(6, n) & " " & f.data(7, n) & "," & f.data(8, n) & "," & f.data(9, n)
    End Function

    ' The next colour dialog gets c chosen, as a person picks it, and then its OK.
    Private WithEvents 色の手 As New Timer With {.Interval = 50}
    Private 色の先 As ColorDialog, 選ぶ色 As Color

    Private Sub 色を選ぶ(d As ColorDialog, c As Color)
        色の先 = d
        選ぶ色 = c
        色の手.Start()
    End Sub

    Private Sub 色の手_Tick(sender As Object, e As EventArgs) Handles 色の手.Tick
        For Each fm As Form In Application.OpenForms
            If fm.Modal Then
                色の手.Stop()
                色の先.Color = 選ぶ色
                答える("OK")
                Exit Sub
            End If
        Next
    End Sub

    ' 最初の太さを取得 with nothing drawn keeps the width.
    <Fact>
    Public Sub 何もない時の最初の太さ()
        Dim f = 起動()
        f.最初の太さを取得ToolStripMenuItem1.PerformClick()
        Assert.Equal(10D, f.NumericUpDown1.Value)
        f.Close()
    End Sub

End Class
