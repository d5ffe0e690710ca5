Public Class ファイルTests

    ' A dot and a line, then a text record (山田) with its font record, in the program's format.
    Private ReadOnly 見本() As String = {"0", "1,100,100,100,100,1,10,0,0,0,0", "2,0,0,300,100,2,10,0,0,0,0",
        "3,100,200,100,200,50,10,255,0,0,山田", "4,0,0,300,200,2,20,255,0,0,ＭＳ ゴシック"}

    Private Shared ReadOnly SJIS As Text.Encoding = Text.Encoding.GetEncoding("shift-jis")

    Private Shared ReadOnly Property デスクトップ As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        End Get
    End Property

    ''' <summary>Writes the lines in Shift-JIS to 名前 (under a temp folder unless it is a full path) and returns the path.</summary>
    Private Shared Function 書く(名前 As String, ParamArray 行() As String) As String
        Dim p = IO.Path.Combine(IO.Path.GetTempPath(), "ファイルTests", 名前)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(p))
        If IO.File.Exists(p) Then IO.File.Delete(p)
        If 行.Length > 0 Then IO.File.WriteAllText(p, String.Join(vbCrLf, 行) & vbCrLf, SJIS)
        Return p
    End Function

    Private Shared Sub 呼び出す(f As zalmerix.Form1, p As String)
        答える(p)
        f.初回呼び出しToolStripMenuItem.PerformClick()
    End Sub

    ' Records 1 to n as text: rows 1-10, 文字 and フォント.
    Private Shared Function 記録(f As zalmerix.Form1, n As Integer) As String
        Dim s = ""
        For i = 1 To n
            For r = 1 To 10
                s &= f.data(r, i) & ","
            Next
            s &= f.文字(i) & "," & f.フォント(i) & vbLf
        Next
        Return s
    End Function

    ' Save writes the drawing in the program's format in Shift-JIS, and 初回呼び出し reads back the same
    ' records, 文字 and フォント.
    <Fact>
    Public Sub 保存して読み戻す()
        Dim f = 起動()
        呼び出す(f, 書く("元.txt", 見本))
        Dim 前 = 記録(f, 5)
        Dim 先 = 書く("保存.txt")
        答える(先)
        f.SaveToolStripMenuItem.PerformClick()
        Assert.Contains("3,100,200,100,200,50,10,255,0,0,山田" & vbCrLf, SJIS.GetString(IO.File.ReadAllBytes(先)))
        呼び出す(f, 先)
        Assert.Equal(前, 記録(f, 5))
        Assert.Equal("山田", f.文字(3))
        Assert.Equal("ＭＳ ゴシック", f.フォント(4))
        f.Close()
    End Sub

    ' With Label5 <> 0 and Yes, Save splits the drawing at each frame mark (70) into Label5.txt,
    ' Label5+1.txt... on the Desktop, leaving the mark out, and Label5 goes back to 0.
    <Fact>
    Public Sub 分割保存()
        Dim f = 起動()
        呼び出す(f, 書く("分割.txt", "0", "1,100,100,100,100,1,10,0,0,0,0", "2,0,0,0,0,70,10,0,0,0,0", "3,200,200,200,200,1,10,0,0,0,0"))
        f.Label5.Text = "51"
        答える("Yes")
        f.SaveToolStripMenuItem.PerformClick()
        Assert.Equal({"0", "1,100,100,100,100,1,10,0,0,0,"}, IO.File.ReadAllLines(IO.Path.Combine(デスクトップ, "51.txt")))
        Assert.Equal({"0", "3,200,200,200,200,1,10,0,0,0,"}, IO.File.ReadAllLines(IO.Path.Combine(デスクトップ, "52.txt")))
        Assert.Equal("0", f.Label5.Text)
        f.Close()
    End Sub

    ' Without a licence 上書き保存, Shift+F9, 背景保存 and 連続作成保存 only show the refusal:
    ' the open file is not rewritten, no background file is written, the drawing is not cleared.
    <Fact>
    Public Sub ライセンスなしでは保存しない()
        Dim f = 起動()
        Dim p = 書く("上書.txt", 見本)
        呼び出す(f, p)
        クリック(f, 500, 500)
        Dim 背景 = 書く("背景保存.txt")
        f.Label5.Text = "2"
        答える("Yes", "No", 背景, "OK")
        f.上書き保存ToolStripMenuItem.PerformClick()
        キー(f, Keys.F9 Or Keys.Shift)
        f.背景保存ToolStripMenuItem.PerformClick()
        f.連続作成保存ToolStripMenuItem.PerformClick()
        Assert.Equal(0, 残りの答え)
        Assert.Equal(String.Join(vbCrLf, 見本) & vbCrLf, IO.File.ReadAllText(p, SJIS))
        Assert.False(IO.File.Exists(背景))
        Assert.Equal(1.0F, f.data(5, 1))
        f.Close()
    End Sub

    ' A second 初回呼び出し leaves none of the first file's records (全クリア) and loads its own.
    <Fact>
    Public Sub 初回呼び出しは前の記録を消す()
        Dim f = 起動()
        呼び出す(f, 書く("前.txt", 見本))
        呼び出す(f, 書く("後.txt", "0", "1,50,60,50,60,1,8,0,0,255,0"))
        Assert.Equal("50,60,50,60,1,8,0,0,255,0,,", 記録(f, 1).TrimEnd())
        Assert.Equal(0F, f.data(5, 2))
        Assert.Equal("", f.文字(3))
        f.Close()
    End Sub

    ' 連続呼び出し appends the numbered 結合用 files from Label5 on; 連続呼出描画後クリア also closes each
    ' file with a frame mark (70).
    <Fact>
    Public Sub 連続呼び出し()
        Dim f = 起動()
        書く(IO.Path.Combine(デスクトップ, "結合用", "61.txt"), "0", "1,100,100,100,100,1,10,0,0,0,0")
        書く(IO.Path.Combine(デスクトップ, "結合用", "62.txt"), "0", "1,200,200,200,200,1,10,0,0,0,0")
        f.Label5.Text = "61"
        答える("Yes", "No", "OK")
        f.連続呼び出しToolStripMenuItem.PerformClick()
        Assert.Equal({100.0F, 200.0F, 0F}, {f.data(1, 1), f.data(1, 2), f.data(5, 3)})
        f.Label5.Text = "61"
        答える("Yes", "No")
        f.連続呼出描画後クリアToolStripMenuItem.PerformClick()
        Assert.Equal({1.0F, 70.0F, 1.0F, 70.0F, 0F}, {f.data(5, 1), f.data(5, 2), f.data(5, 3), f.data(5, 4), f.data(5, 5)})
        Assert.Equal(200.0F, f.data(1, 3))
        f.Close()
    End Sub

    ' 背景に移動 moves the drawing to 10000.., 背景と入替 swaps it with the new strokes, 背景から戻す
    ' appends the background after the drawing, and 背景呼出 puts a file alone in the background block.
    <Fact>
    Public Sub 背景の層()
        Dim f = 起動()
        Dim p = 書く("背景.txt", 見本)
        呼び出す(f, p)
        f.背景に移動ToolStripMenuItem.PerformClick()
        Assert.Equal({0F, 100.0F, 300.0F}, {f.data(5, 1), f.data(1, 10000), f.data(3, 10001)})
        Assert.Equal("山田", f.文字(10002))
        クリック(f, 500, 500)
        クリック(f, 600, 500)
        f.背景と入替ToolStripMenuItem.PerformClick()
        Assert.Equal("山田", f.文字(3))
        Assert.Equal({300.0F, 0F, 500.0F, 600.0F}, {f.data(3, 2), f.data(5, 5), f.data(3, 10000), f.data(3, 10001)})
        f.背景から戻すToolStripMenuItem.PerformClick()
        Assert.Equal({500.0F, 600.0F, 0F, 0F}, {f.data(3, 5), f.data(3, 6), f.data(5, 7), f.data(5, 10000)})
        答える(p)
        f.背景呼出ToolStripMenuItem.PerformClick()
        Assert.Equal({0F, 100.0F, 50.0F}, {f.data(5, 1), f.data(1, 10000), f.data(5, 10002)})
        f.Close()
    End Sub

    ' サイズ調整呼び出し scales the file to 90% of the canvas on its tighter side and centres it;
    ' 手書き風呼び出し fits it the same way, in 手書き風描画.
    <Fact>
    Public Sub 画面に合わせて呼び出す()
        Dim f = 起動()
        Dim p = 書く("小.txt", "0", "1,100,100,100,100,1,10,0,0,0,0", "2,0,0,300,150,2,10,0,0,0,0")
        答える(p)
        f.サイズ調整呼び出しToolStripMenuItem.PerformClick()
        Dim w = f.PictureBox1.Width, h = f.PictureBox1.Height
        Assert.Equal(0.9, Math.Max((f.data(3, 2) - f.data(3, 1)) / w, (f.data(4, 2) - f.data(4, 1)) / h), 3)
        Assert.Equal(w / 2, (f.data(3, 1) + f.data(3, 2)) / 2, 0)
        Assert.Equal(h / 2, (f.data(4, 1) + f.data(4, 2)) / 2, 0)
        Dim 前 = 記録(f, 3)
        答える("OK", p)
        f.手書き風呼び出しToolStripMenuItem.PerformClick()
        Assert.Equal(前, 記録(f, 3))
        Assert.Equal("手書き風描画", f.作業フォルダ)
        f.Close()
    End Sub

    ' 移動呼出 shifts each frame after a mark (70) right by 太さ more than the one before.
    <Fact>
    Public Sub 移動呼出()
        Dim f = 起動()
        答える(書く("移動.txt", "0", "1,100,100,100,100,1,10,0,0,0,0", "2,0,0,0,0,70,10,0,0,0,0",
            "3,100,100,100,100,1,10,0,0,0,0", "4,0,0,0,0,70,10,0,0,0,0", "5,100,100,100,100,1,10,0,0,0,0"))
        f.移動呼出ToolStripMenuItem.PerformClick()
        Assert.Equal({100.0F, 110.0F, 120.0F}, {f.data(1, 1), f.data(3, 3), f.data(1, 5)})
        Assert.Equal(100.0F, f.data(2, 5))
        f.Close()
    End Sub

    ' 文字入替呼出 gives the text records (50), in order, the lines of a text file; the strokes stay.
    <Fact>
    Public Sub 文字入替呼出()
        Dim f = 起動()
        Dim 行 As New Collections.Generic.List(Of String)(見本)
        行.AddRange({"5,100,300,100,300,50,10,0,0,255,一郎", "6,0,0,300,300,2,20,0,0,255,ＭＳ ゴシック"})
        呼び出す(f, 書く("入替.txt", 行.ToArray()))
        答える("OK", 書く("文字.txt", "花子", "次郎"))
        f.文字入替呼出ToolStripMenuItem.PerformClick()
        Assert.Equal({"花子", "次郎"}, {f.文字(3), f.文字(5)})
        Assert.Equal({100.0F, 300.0F}, {f.data(1, 1), f.data(3, 2)})
        f.Close()
    End Sub

    ' 直前のデータを追加 turns append mode on (gold), and a digit key then copies the last Label5
    ' records to the mouse (行追加5).
    <Fact>
    Public Sub 直前のデータを追加()
        Dim f = 起動()
        クリック(f, 100, 100)
        クリック(f, 150, 120)
        クリック(f, 150, 120, MouseButtons.Right)
        f.直前のデータを追加ToolStripMenuItem.PerformClick()
        Assert.Equal(Color.Gold.ToArgb(), f.直前のデータを追加ToolStripMenuItem.BackColor.ToArgb())
        f.Label5.Text = "2"
        移る(f, 400, 300)
        キー(f, Keys.D5)
        Assert.Equal({400.0F, 300.0F, 1.0F, 450.0F, 320.0F, 2.0F, 0F},
                     {f.data(1, 3), f.data(2, 3), f.data(5, 3), f.data(3, 4), f.data(4, 4), f.data(5, 4), f.data(5, 5)})
        f.Close()
    End Sub

    ' Load1 with Label5 <> 0 shows the numbered pictures Label5.jpg, Label5+1.jpg... in turn; Save1
    ' hands the picture and records to Form2, which writes an image holding the drawn strokes.
    <Fact>
    Public Sub 連番画像と画像保存()
        Dim f = 起動()
        For Each n In {41, 42}
            Using b As New Bitmap(300 + n, 200)
                b.Save(IO.Path.Combine(デスクトップ, n & ".jpg"), Imaging.ImageFormat.Jpeg)
            End Using
        Next
        f.Label5.Text = "41"
        答える("Yes", "No")
        f.LoadToolStripMenuItem1.PerformClick()
        Assert.Equal(New Size(342, 200), f.PictureBox1.Image.Size)
        ' Mono's file dialog can hang closing while it makes thumbnails of the pictures in its folder.
        IO.File.Delete(IO.Path.Combine(デスクトップ, "41.jpg"))
        IO.File.Delete(IO.Path.Combine(デスクトップ, "42.jpg"))
        f.Label5.Text = "0"
        f.赤ToolStripMenuItem.PerformClick()
        クリック(f, 50, 100)
        クリック(f, 250, 100)
        Dim p = 書く("絵.png")
        答える(p, "閉じる")
        f.SaveToolStripMenuItem1.PerformClick()
        Using b As New Bitmap(p)
            Assert.Equal(Color.Red.ToArgb(), b.GetPixel(150, 100).ToArgb())
            Assert.NotEqual(Color.Red.ToArgb(), b.GetPixel(150, 150).ToArgb())
        End Using
        f.Close()
    End Sub

    ' 左右反転 mirrors the picture, ネガティブイメージ inverts its pixels; a paste from an empty clipboard keeps it.
    <Fact>
    Public Sub 左右反転とネガ()
        Dim f = 起動()
        Dim b As New Bitmap(40, 30)
        b.SetPixel(0, 0, Color.Red)
        f.PictureBox1.Image = b
        ' libgdiplus does not flip a picture a Graphics has drawn on, so the flip comes before ネガティブイメージ.
        f.左右反転ToolStripMenuItem.PerformClick()
        Assert.Equal(Color.Red.ToArgb(), CType(f.PictureBox1.Image, Bitmap).GetPixel(39, 0).ToArgb())
        f.ネガティブイメージToolStripMenuItem.PerformClick()
        Assert.Equal(Color.Cyan.ToArgb(), CType(f.PictureBox1.Image, Bitmap).GetPixel(39, 0).ToArgb())
        Dim 絵 = f.PictureBox1.Image
        Clipboard.Clear()
        f.クリップボードより張り付けToolStripMenuItem.PerformClick()
        Assert.Same(絵, f.PictureBox1.Image)
        f.Close()
    End Sub

    ' 画像切取 copies the rectangle between the last two points to the top left of a new picture and
    ' removes the two points.
    <Fact>
    Public Sub 画像切取()
        Dim f = 起動()
        CType(f.PictureBox1.Image, Bitmap).SetPixel(110, 60, Color.Red)
        クリック(f, 100, 50)
        クリック(f, 150, 90)
        答える("OK")
        f.画像切取ToolStripMenuItem.PerformClick()
        Dim b = CType(f.PictureBox1.Image, Bitmap)
        Assert.Equal(Color.Red.ToArgb(), b.GetPixel(10, 10).ToArgb())
        Assert.Equal(Color.FromArgb(225, 225, 225).ToArgb(), b.GetPixel(49, 39).ToArgb())
        Assert.Equal(0, b.GetPixel(50, 10).A)
        Assert.Equal(0F, f.data(5, 1))
        ' The same rectangle when the second corner is above and left of the first.
        b.SetPixel(110, 60, Color.Red)
        クリック(f, 150, 90)
        クリック(f, 100, 50)
        答える("OK")
        f.画像切取ToolStripMenuItem.PerformClick()
        Assert.Equal(Color.Red.ToArgb(), CType(f.PictureBox1.Image, Bitmap).GetPixel(10, 10).ToArgb())
        f.Close()
    End Sub

    ' スティックピクチャー呼出 loads the cycles (header 回転角,サイクル), and マニュアル設定 gives point Label5
    ' of every cycle the current colour; after 線種変更 makes point 2 a line (40), X軸固定 on point 1 moves
    ' each figure whole, and Y軸固定 leaves the figures centred.
    <Fact>
    Public Sub スティックピクチャー()
        Dim f = 起動()
        答える(書く("棒.txt", "0,2", "1,100,100,100,100,1,10,0,0,0,0", "2,0,0,150,150,2,10,0,0,0,0", "3,0,0,0,0,70,10,0,0,0,0",
            "4,110,100,110,100,1,10,0,0,0,0", "5,0,0,160,150,2,10,0,0,0,0", "6,0,0,0,0,70,10,0,0,0,0"))
        f.スティックピクチャー呼出ToolStripMenuItem.PerformClick()
        Assert.Equal(2, f.サイクル)
        f.赤ToolStripMenuItem.PerformClick()
        f.Label5.Text = "2"
        答える("OK")
        f.マニュアル設定ToolStripMenuItem.PerformClick()
        Assert.Equal({0F, 255.0F, 0F, 255.0F}, {f.data(7, 1), f.data(7, 2), f.data(7, 4), f.data(7, 5)})
        f.NumericUpDown1.Value = 40
        答える("OK")
        f.線種変更ToolStripMenuItem.PerformClick()
        f.Label5.Text = "1"
        答える("OK")
        f.X軸固定ToolStripMenuItem.PerformClick()
        Assert.Equal({40.0F, CInt(f.PictureBox1.Width / 2), 50, 50}, {f.data(5, 2), f.data(3, 1), f.data(3, 2) - f.data(3, 1), f.data(3, 5) - f.data(3, 4)})
        答える("OK")
        f.Y軸固定ToolStripMenuItem.PerformClick()
        Assert.Equal({CSng(f.PictureBox1.Width), CSng(f.PictureBox1.Height)}, {f.data(3, 1) + f.data(3, 2), f.data(4, 1) + f.data(4, 2)})
        f.Close()
    End Sub

    ' 上下左右反転 turns a loaded picture by 180°, 度8 by 90°, again and again.
    <Fact>
    Public Sub 上下左右反転と90度()
        Dim f = 起動()
        Dim p = 書く("回す.jpg")
        Using b As New Bitmap(300, 200), g = Graphics.FromImage(b)
            g.Clear(Color.Red)
            g.FillRectangle(Brushes.Blue, 0, 0, 50, 50)
            b.Save(p, Imaging.ImageFormat.Jpeg)
        End Using
        答える(p)
        f.LoadToolStripMenuItem1.PerformClick()
        For k = 1 To 2
            f.上下左右反転ToolStripMenuItem.PerformClick()
            f.度ToolStripMenuItem8.PerformClick()
        Next
        Assert.True(CType(f.PictureBox1.Image, Bitmap).GetPixel(290, 190).B > 200)
        f.度ToolStripMenuItem8.PerformClick()
        Assert.Equal(New Size(200, 300), f.PictureBox1.Image.Size)
        ' 左右反転 and 上下反転 flip the turned picture too.
        f.左右反転ToolStripMenuItem.PerformClick()
        f.上下反転ToolStripMenuItem.PerformClick()
        Assert.True(CType(f.PictureBox1.Image, Bitmap).GetPixel(190, 10).B > 200)
        f.Close()
    End Sub

    ' 結合呼出 joins the background's frames, the file's and the drawing frame by frame, each ending in a mark (70).
    <Fact>
    Public Sub 結合呼出()
        Dim f = 起動()
        答える(書く("結合A.txt", "0", "1,100,100,100,100,1,10,0,0,0,0", "2,0,0,200,100,2,10,0,0,0,0", "3,0,0,0,0,70,10,0,0,0,0",
            "4,100,150,100,150,1,10,0,0,0,0", "5,0,0,200,150,2,10,0,0,0,0", "6,0,0,0,0,70,10,0,0,0,0"))
        f.背景呼出ToolStripMenuItem.PerformClick()
        クリック(f, 600, 400)
        クリック(f, 800, 500)
        答える(書く("結合B.txt", "0", "1,100,300,100,300,1,10,0,0,0,0", "2,0,0,200,300,2,10,0,0,0,0", "3,0,0,0,0,70,10,0,0,0,0",
            "4,100,350,100,350,1,10,0,0,0,0", "5,0,0,200,350,2,10,0,0,0,0", "6,0,0,0,0,70,10,0,0,0,0"))
        f.結合呼出ToolStripMenuItem.PerformClick()
        Assert.Equal({1.0F, 2.0F, 1.0F, 2.0F, 1.0F, 2.0F, 70.0F, 1.0F, 2.0F, 1.0F, 2.0F, 70.0F, 0F}, Enumerable.Range(1, 13).Select(Function(i) f.data(5, i)).ToArray())
        Assert.Equal({100.0F, 300.0F, 500.0F, 150.0F, 350.0F}, {f.data(4, 2), f.data(4, 4), f.data(4, 6), f.data(4, 9), f.data(4, 11)})
        f.Close()
    End Sub

    ' A file of fewer frames than the background ends each later frame of the background with a mark too.
    <Fact>
    Public Sub 結合呼出の短いファイル()
        Dim f = 起動()
        答える(書く("結合C.txt", "0", "1,100,100,100,100,1,10,0,0,0,0", "2,0,0,0,0,70,10,0,0,0,0", "3,100,150,100,150,1,10,0,0,0,0",
            "4,0,0,0,0,70,10,0,0,0,0", "5,100,200,100,200,1,10,0,0,0,0", "6,0,0,0,0,70,10,0,0,0,0"))
        f.背景呼出ToolStripMenuItem.PerformClick()
        答える(書く("結合D.txt", "0", "1,300,300,300,300,1,10,0,0,0,0", "2,0,0,0,0,70,10,0,0,0,0"))
        f.結合呼出ToolStripMenuItem.PerformClick()
        Assert.Equal({1.0F, 1.0F, 70.0F, 1.0F, 70.0F, 1.0F, 70.0F, 0F}, Enumerable.Range(1, 8).Select(Function(i) f.data(5, i)).ToArray())
        f.Close()
    End Sub

    ' The line 初回呼び出し loads stays whole on screen where its file dialog was.
    <Fact>
    Public Sub 読んだ線はダイアログの跡にも残る()
        Dim f = 起動()
        呼び出す(f, 書く("長い線.txt", "0", "1,50,300,50,300,1,10,255,0,0,0", "2,0,0,1100,300,2,10,255,0,0,0"))
        Assert.Equal({Color.Red.ToArgb(), Color.Red.ToArgb()}, {画素(f, 100, 300), 画素(f, 600, 300)})
        f.Close()
    End Sub

    ' 結合呼出 and 移動呼出 read a file whose header has no angle.
    <Fact>
    Public Sub 結合呼出と移動呼出は角度のない見出しでも読む()
        Dim f = 起動()
        答える(書く("角度なし結合.txt", "", "1,100,100,100,100,1,10,0,0,0,0", "2,0,0,200,100,2,10,0,0,0,0"))
        f.結合呼出ToolStripMenuItem.PerformClick()
        Assert.Equal({1.0F, 200.0F}, {f.data(5, 1), f.data(3, 2)})
        答える(書く("角度なし移動.txt", "", "1,300,100,300,100,1,10,0,0,0,0", "2,0,0,400,100,2,10,0,0,0,0"))
        f.移動呼出ToolStripMenuItem.PerformClick()
        Assert.Equal({300.0F, 400.0F}, {f.data(1, 1), f.data(3, 2)})
        f.Close()
    End Sub

    ' 初回呼び出し and 連続呼び出し read files whose header has no angle.
    <Fact>
    Public Sub 初回呼び出しと連続呼び出しは角度のない見出しでも読む()
        Dim f = 起動()
        呼び出す(f, 書く("角度なし.txt", ",2", "1,100,100,100,100,1,10,0,0,0,0"))
        Assert.Equal(1.0F, f.data(5, 1))
        Dim p = {書く(IO.Path.Combine(デスクトップ, "結合用", "81.txt"), ",2", "1,300,100,300,100,1,10,0,0,0,0"),
                 書く(IO.Path.Combine(デスクトップ, "結合用", "82.txt"), ",2", "1,400,100,400,100,1,10,0,0,0,0")}
        f.Label5.Text = "81"
        答える("Yes", "No", "OK")
        f.連続呼び出しToolStripMenuItem.PerformClick()
        Array.ForEach(p, AddressOf IO.File.Delete)
        Assert.Equal({300.0F, 400.0F}, {f.data(1, 1), f.data(1, 2)})
        f.Close()
    End Sub

    ' 背景呼出 reads a file whose header is a cycle count with no angle.
    <Fact>
    Public Sub 角度のない見出しでも背景に読む()
        Dim f = 起動()
        答える(書く("角度なし背景.txt", ",2", "1,100,100,100,100,1,10,0,0,0,0"))
        f.背景呼出ToolStripMenuItem.PerformClick()
        Assert.Equal({100.0F, 1.0F}, {f.data(1, 10000), f.data(5, 10000)})
        f.Close()
    End Sub

    ' サイズ調整呼び出し and 手書き風呼び出し read a file whose header is a cycle count with no angle.
    <Fact>
    Public Sub サイズ調整と手書き風の呼び出しは角度のない見出しでも読む()
        Dim f = 起動()
        Dim p = 書く("角度なし小.txt", ",2", "1,100,100,100,100,1,10,0,0,0,0", "2,0,0,300,150,2,10,0,0,0,0")
        答える(p)
        f.サイズ調整呼び出しToolStripMenuItem.PerformClick()
        Assert.Equal({1.0F, 2.0F}, {f.data(5, 1), f.data(5, 2)})
        答える("OK", p)
        f.手書き風呼び出しToolStripMenuItem.PerformClick()
        Assert.Equal({1.0F, 2.0F}, {f.data(5, 1), f.data(5, 2)})
        f.Close()
    End Sub

    ' スティックピクチャー呼出 and ポイント色結合 read files whose header is the cycle count with no angle.
    <Fact>
    Public Sub スティックピクチャーとポイント色結合は角度のない見出しでも読む()
        Dim f = 起動()
        答える(書く("角度なし棒.txt", ",2", "1,100,100,100,100,1,10,0,0,0,0", "2,0,0,150,150,2,10,0,0,0,0", "3,0,0,0,0,70,10,0,0,0,0",
            "4,110,100,110,100,1,10,0,0,0,0", "5,0,0,160,150,2,10,0,0,0,0", "6,0,0,0,0,70,10,0,0,0,0"))
        f.スティックピクチャー呼出ToolStripMenuItem.PerformClick()
        Assert.Equal({1.0F, 70.0F, 2.0F}, {f.data(5, 1), f.data(5, 3), f.data(5, 5)})
        答える("OK", 書く("角度なし色.txt", ",2", "1,0,0,0,0,1,10,255,0,0,0", "2,0,0,0,0,2,10,255,0,0,0"))
        f.ポイント色結合ToolStripMenuItem.PerformClick()
        Assert.Equal({255.0F, 255.0F, 255.0F, 255.0F}, {f.data(7, 1), f.data(7, 2), f.data(7, 4), f.data(7, 5)})
        f.Close()
    End Sub

    ' After スクリーン初期化 there is no picture; the turn, flip and colour items leave it so and the program goes on.
    <Fact>
    Public Sub 画像がない時の回転と反転()
        Dim f = 起動()
        f.スクリーン初期化ToolStripMenuItem.PerformClick()
        For Each m In {f.度ToolStripMenuItem8, f.度ToolStripMenuItem9, f.左右反転ToolStripMenuItem, f.上下反転ToolStripMenuItem, f.上下左右反転ToolStripMenuItem, f.ネガティブイメージToolStripMenuItem, f.セピアイメージToolStripMenuItem, f.モノイメージToolStripMenuItem}
            m.PerformClick()
        Next
        Assert.Null(f.PictureBox1.Image)
        f.Close()
    End Sub

    ' 分割保存 leaves out marks that follow each other or end the drawing; a file between two marks gets
    ' only its header.
    <Fact>
    Public Sub 分割保存は続く印も最後の印も書かない()
        Dim f = 起動()
        呼び出す(f, 書く("分割2.txt", "0", "1,100,100,100,100,1,10,0,0,0,0", "2,0,0,0,0,70,10,0,0,0,0", "3,0,0,0,0,70,10,0,0,0,0",
            "4,200,200,200,200,1,10,0,0,0,0", "5,0,0,0,0,70,10,0,0,0,0"))
        f.Label5.Text = "71"
        答える("Yes")
        f.SaveToolStripMenuItem.PerformClick()
        Assert.Equal({"0"}, IO.File.ReadAllLines(IO.Path.Combine(デスクトップ, "72.txt")))
        Assert.Equal({"0", "4,200,200,200,200,1,10,0,0,0,"}, IO.File.ReadAllLines(IO.Path.Combine(デスクトップ, "73.txt")))
        Assert.Equal({"0"}, IO.File.ReadAllLines(IO.Path.Combine(デスクトップ, "74.txt")))
        f.Close()
    End Sub

    ' A drawing with stored instrument records (101/102) is saved with one pair of them, written from
    ' the instrument codes before the first note.
    <Fact>
    Public Sub 楽器の行は一度だけ保存する()
        Dim f = 起動()
        呼び出す(f, 書く("楽器.txt", "0", "1,0,0,0,0,101,0,0,0,0,5056", "2,0,0,0,0,102,0,0,0,0,192", "3,60,0,0,0,100,10,0,0,0,0"))
        f.楽器コード1 = "5056"
        f.楽器コード2 = "192"
        Dim 先 = 書く("楽器保存.txt")
        答える(先)
        f.SaveToolStripMenuItem.PerformClick()
        Assert.Equal(1, IO.File.ReadAllLines(先).Count(Function(l) l.Contains(",101,")))
        f.Close()
    End Sub

    ' 連続呼び出し of an empty file appends nothing and keeps the drawing.
    <Fact>
    Public Sub 空のファイルを追加で呼び出す()
        Dim f = 起動()
        呼び出す(f, 書く("追加前.txt", 見本))
        f.Label5.Text = "0"
        Dim 空 = 書く("空.txt")
        IO.File.WriteAllText(空, "")
        答える(空, "OK")
        f.連続呼び出しToolStripMenuItem.PerformClick()
        Assert.Equal({1.0F, 0F}, {f.data(5, 1), f.data(5, 5)})
        f.Close()
    End Sub

    ' 旧呼出 reads an old stick picture whose first data line is blank.
    <Fact>
    Public Sub 旧呼出は空の行を飛ばす()
        Dim f = 起動()
        答える("OK", 書く("旧.mem", "0", "", "1,1400,1400,1400,1400,1,140,0,0,0", "2,0,0,2800,1400,2,140,0,0,0"))
        f.旧呼出ToolStripMenuItem.PerformClick()
        Assert.Equal({1.0F, 2.0F, 0F}, {f.data(5, 1), f.data(5, 2), f.data(5, 3)})
        f.Close()
    End Sub

End Class
