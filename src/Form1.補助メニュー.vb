Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' Toggles データ追加 as the Decimal key does, with the same colours.
    Private Sub 直前のデータを追加ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 直前のデータを追加ToolStripMenuItem.Click
        If データ追加 = 0 Then
            データ追加 = 1
            直前のデータを追加ToolStripMenuItem.BackColor = Color.Gold
            If 拡張設定 = 0 Then Label5.BackColor = Color.Gold
            If 拡張設定 = 1 Then Label5.BackColor = Color.LightSkyBlue
            If 拡張設定 = 2 Then Label5.BackColor = Color.Blue
            If 拡張設定 = 3 Then Label5.BackColor = Color.HotPink
        Else
            データ追加 = 0
            直前のデータを追加ToolStripMenuItem.BackColor = Color.White
            Label5.BackColor = Color.White
        End If
    End Sub

    Private Sub 入力時交互に色をToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 入力時交互に色をToolStripMenuItem.Click
        If 入力時色替え = 0 Then
            入力時色替え = 1
            入力時交互に色をToolStripMenuItem.BackColor = Color.Gold
        Else
            入力時色替え = 0
            入力時交互に色をToolStripMenuItem.BackColor = Color.White
        End If
    End Sub

    Private Sub F3補助ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles F3補助ToolStripMenuItem.Click
        suu += 1
        同位置点()
        suu -= 1
    End Sub

    Private Sub Ren1ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Ren1ToolStripMenuItem.Click
        ren = 1
        PictureBox1.Cursor = Cursors.Cross
    End Sub

    ' The 3D turns of the arrow keys under 拡張設定 1: 時計方向1 is Right, 反時計方向1 Left, Ｘ軸時計 Up,
    ' Ｘ軸反時計 Down.
    Private Sub 時計方向ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 時計方向ToolStripMenuItem1.Click
        立体回転(False, True)
    End Sub

    Private Sub 反時計方向ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 反時計方向ToolStripMenuItem1.Click
        立体回転(False, False)
    End Sub

    Private Sub Ｘ軸時計ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Ｘ軸時計ToolStripMenuItem.Click
        立体回転(True, True)
    End Sub

    Private Sub Ｘ軸反時計ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Ｘ軸反時計ToolStripMenuItem.Click
        立体回転(True, False)
    End Sub

    ' z goes to x (Ｘ軸) or y, the picture turns with 回転1 (時計) or 回転2, and z goes back.
    Private Sub 立体回転(ByVal Ｘ軸 As Boolean, ByVal 時計 As Boolean)
        If Ｘ軸 Then ZtoX() Else ZtoY()
        サイクル1 = 0
        Call センタリング()

        開始 = 1
        If 時計 Then グラフィクス回転1() Else グラフィクス回転2()

        If Ｘ軸 Then ZtoX() Else ZtoY()
        サイクル1 = 0
        Call センタリング()

        paint描画()
    End Sub

    Private Sub 楽器呼出ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 楽器呼出ToolStripMenuItem.Click
        楽器呼出1()
        楽器呼出2()
    End Sub

    Private Sub 背景描画ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 背景描画ToolStripMenuItem.Click
        背景描画()
    End Sub

    ' Records 1.. and 10000.. change places up to the longer one's terminator, so each block ends at
    ' the other's old end.
    Private Sub 背景と入替ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 背景と入替ToolStripMenuItem.Click
        Dim i, n, k, 数 As Integer
        Dim 値 As Single
        Dim 文 As String
        n = 0
        Do Until data(5, n + 1) = 0
            n = n + 1
        Loop
        k = 0
        Do Until data(5, k + 10000) = 0
            k = k + 1
        Loop
        For i = 0 To Math.Max(n, k)
            For 数 = 1 To 10
                値 = data(数, i + 1)
                data(数, i + 1) = data(数, i + 10000)
                data(数, i + 10000) = 値
            Next
            文 = 文字(i + 1)
            文字(i + 1) = 文字(i + 10000)
            文字(i + 10000) = 文
            文 = フォント(i + 1)
            フォント(i + 1) = フォント(i + 10000)
            フォント(i + 10000) = 文
        Next
        ren = 1
        PictureBox1.Cursor = Cursors.Cross
        開始 = 1
        paint描画()
        If data(5, 10000) <> 0 Then 背景描画()
    End Sub

    ' A click on one of these parent menus ends the keyboard line mode (連続線入力 = 0), as ヘルプ does.
    Private Sub ﾌｧｲﾙToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ﾌｧｲﾙToolStripMenuItem.Click, 線ToolStripMenuItem.Click, 編集ToolStripMenuItem.Click, 補助ToolStripMenuItem.Click, カラーToolStripMenuItem.Click, スティックピクチャーToolStripMenuItem2.Click, 碁盤呼出ToolStripMenuItem.Click, 描画ToolStripMenuItem.Click, 描画ToolStripMenuItem1.Click
        連続線入力 = 0
    End Sub

    Private Sub NumericUpDown2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        Label5.Text = Convert.ToInt32(NumericUpDown2.Value)
    End Sub

    Private Sub F10補助ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles F10補助ToolStripMenuItem.Click, 顔面一括作成ToolStripMenuItem.Click, 凹面一括処理ToolStripMenuItem.Click
        MsgBox("工事中：エラーになります。", MsgBoxStyle.Exclamation, "Error")
    End Sub

    ' Under Mono a form's Refresh does not reach the controls inside Panel1, so the canvas is repainted with it.
    Private Sub Panel1_Invalidated(sender As Object, e As InvalidateEventArgs) Handles Panel1.Invalidated
        PictureBox1.Refresh()
    End Sub

End Class
