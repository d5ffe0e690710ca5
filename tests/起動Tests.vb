Public Class 起動Tests

    ' The window opens with its menus, the grey canvas sized from the form, width 10 and the swatches.
    <Fact>
    Public Sub 起動すると描画面が出る()
        Dim f = 起動()
        Assert.Equal("ﾌｧｲﾙ", f.MenuStrip1.Items(0).Text)
        Assert.Equal(f.ﾌｧｲﾙToolStripMenuItem, f.SaveToolStripMenuItem.OwnerItem)
        Assert.Equal(f.Width - 20, f.PictureBox1.Width)
        Assert.Equal(Color.FromArgb(225, 225, 225).ToArgb(), CType(f.PictureBox1.Image, Bitmap).GetPixel(5, 5).ToArgb())
        Assert.Equal(10D, f.NumericUpDown1.Value)
        Assert.Equal(Color.Black.ToArgb(), f.PictureBox5.BackColor.ToArgb())
        Assert.Equal(Color.White.ToArgb(), f.PictureBox6.BackColor.ToArgb())
        f.Close()
    End Sub

End Class
