' Handles the drawing form's color and thickness menus, two remembered swatch colors, the
' redraw-mode commands and the reset of the drawing data. Stroke records live in the shared data
' array and are walked from index 1 up to the first row whose column 5 is zero. Column 6 holds a
' record's thickness and columns 7 to 9 its red, green and blue, and most handlers either rewrite
' those columns or copy them into the current 赤/緑/青 and 太さ fields. Nearly every handler ends with
' 線情報() so the shown line settings follow each change, and bulk edits redraw through 描画 or paint描画
' according to 従来描画. 描画データ初期化 clears the arrays and resets the mode flags the other handlers test.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "設定関連"
    ''' <summary>
    ''' When 1, bulk recolor and rethickness redraw through 描画, otherwise through paint描画; 描画データ初期化
    ''' sets it back to 0.
    ''' </summary>
    Public 従来描画 As Integer

    Public 呼出スタイル As Integer
    ''' <summary>
    ''' When 1, 時間描画 repeats its draw once per unit of thickness; cleared by 描画データ初期化 but not by
    ''' 描画データ初期化2.
    ''' </summary>
    Public 球技 As Integer
    Public 射撃 As Integer
    ''' <summary>
    ''' When 1, 描画データ初期化 clears rows only up to the first with column 1 equal to zero instead of the
    ''' whole array.
    ''' </summary>
    Public 背景 As Integer
    Public 自動保存 As Integer
#End Region




#Region "色太さ"
    ''' <summary>
    ''' Color remembered by swatch PictureBox5; in extended mode 1, 全体を現在の色に変更 gives it to records
    ''' whose column 5 is 1.
    ''' </summary>
    Public M1赤 As Integer
    Public M1緑 As Integer
    Public M1青 As Integer
#End Region

    ''' <summary>
    ''' A right click loads the remembered color into the current color; any other button stores the
    ''' current color in the slot and paints the swatch with it. In both cases 色変更 and 線情報 then run
    ''' with the resulting current color.
    ''' </summary>
    Private Sub PictureBox5_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            赤 = M1赤
            緑 = M1緑
            青 = M1青
        Else
            ' Color.FromArgb throws ArgumentException unless 赤, 緑 and 青 are each within 0 to 255.
            PictureBox5.BackColor = Color.FromArgb(赤, 緑, 青)
            M1赤 = 赤
            M1緑 = 緑
            M1青 = 青
        End If
        色変更()
        線情報()
    End Sub

    ''' <summary>
    ''' Same behaviour as the PictureBox5 handler, but for the M2 slot.
    ''' </summary>
    Private Sub PictureBox6_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            赤 = M2赤
            緑 = M2緑
            青 = M2青
        Else
            PictureBox6.BackColor = Color.FromArgb(赤, 緑, 青)
            M2赤 = 赤
            M2緑 = 緑
            M2青 = 青
        End If
        色変更()
        線情報()
    End Sub

    Private Sub 全体を現在の色に変更ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全体を現在の色に変更ToolStripMenuItem.Click
        If suu <> 0 Then
            i = 1
            ' Rows after the first with column 5 equal to zero are never reached, even if later
            ' rows hold data.
            Do While data(5, i) <> 0
                ' Records whose column 5 is 90 or more keep their own color.
                If data(5, i) < 90 Then
                    ' In extended mode 1, a record with column 5 equal to 1 takes the M1 color, 2
                    ' takes the M2 color, and any other value below 90, say 3, takes the current
                    ' color.
                    If (拡張設定 = 1) Then
                        If data(5, i) = 1 Then
                            data(7, i) = M1赤
                            data(8, i) = M1緑
                            data(9, i) = M1青
                        ElseIf data(5, i) = 2 Then
                            data(7, i) = M2赤
                            data(8, i) = M2緑
                            data(9, i) = M2青
                        Else
                            data(7, i) = 赤
                            data(8, i) = 緑
                            data(9, i) = 青
                        End If
                    Else
                        data(7, i) = 赤
                        data(8, i) = 緑
                        data(9, i) = 青
                    End If
                End If
                i = i + 1
            Loop


        End If
        ' Extended mode is switched off afterwards, so running the command again gives every
        ' record below 90 the current color.
        If (拡張設定 = 1) Then
            拡張設定 = 0
            拡張設定ToolStripMenuItem.BackColor = Color.White
            拡張２設定ToolStripMenuItem.BackColor = Color.White
        End If
        If 従来描画 = 1 Then
            描画()
        Else
            paint描画()
        End If

        線情報()
    End Sub

    ''' <summary>
    ''' Copies the color of record 1 into the current color.
    ''' </summary>
    Private Sub 最初の色のRBGを取得ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 最初の色のRBGを取得ToolStripMenuItem.Click
        赤 = data(7, 1)
        緑 = data(8, 1)
        青 = data(9, 1)
        線情報()
    End Sub

    ''' <summary>
    ''' Walks to the first free row and takes the row before it: with rows 1 to 3 in use the loop
    ''' stops at i = 4 and the color comes from row 3.
    ''' </summary>
    Private Sub 最後の色のRGBを取得ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 最後の色のRGBを取得ToolStripMenuItem.Click
        If suu <> 0 Then
            i = 1
            Do While data(5, i) <> 0
                i = i + 1
            Loop
            赤 = data(7, i - 1)
            緑 = data(8, i - 1)
            青 = data(9, i - 1)
        End If
        線情報()
    End Sub



    ''' <summary>
    ''' Each preset handler from here through ToolStripMenuItem21 sets 太さ and NumericUpDown1 to one
    ''' fixed value, refreshes 線情報, and in extended mode 1 also calls マウスクリック.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        太さ = 4
        ' Assigning a Value outside NumericUpDown1's Minimum to Maximum range throws
        ' ArgumentOutOfRangeException, so every preset must lie inside that range.
        NumericUpDown1.Value = 4
        線情報()
        If (拡張設定 = 1) Then
            マウスクリック()
        End If
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        太さ = 8
        NumericUpDown1.Value = 8
        線情報()
        If (拡張設定 = 1) Then
            マウスクリック()
        End If
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        太さ = 10
        NumericUpDown1.Value = 10
        線情報()
        If (拡張設定 = 1) Then
            マウスクリック()
        End If
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        太さ = 12
        NumericUpDown1.Value = 12
        線情報()
        If (拡張設定 = 1) Then
            マウスクリック()
        End If
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        太さ = 16
        NumericUpDown1.Value = 16
        線情報()
        If (拡張設定 = 1) Then
            マウスクリック()
        End If
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        太さ = 18
        NumericUpDown1.Value = 18
        線情報()
        If (拡張設定 = 1) Then
            マウスクリック()
        End If
    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        太さ = 20
        NumericUpDown1.Value = 20
        線情報()
        If (拡張設定 = 1) Then
            マウスクリック()
        End If
    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        太さ = 24
        NumericUpDown1.Value = 24
        線情報()
        If (拡張設定 = 1) Then
            マウスクリック()
        End If
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        太さ = 26
        NumericUpDown1.Value = 26
        線情報()
        If (拡張設定 = 1) Then
            マウスクリック()
        End If
    End Sub

    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        太さ = 28
        NumericUpDown1.Value = 28
        線情報()
        If (拡張設定 = 1) Then
            マウスクリック()
        End If
    End Sub

    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
        太さ = 30
        NumericUpDown1.Value = 30
        線情報()
        If (拡張設定 = 1) Then
            マウスクリック()
        End If
    End Sub
    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click
        太さ = 32
        NumericUpDown1.Value = 32
        線情報()
        If (拡張設定 = 1) Then
            マウスクリック()
        End If
    End Sub
    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click
        太さ = 35
        NumericUpDown1.Value = 35
        線情報()
        If (拡張設定 = 1) Then
            マウスクリック()
        End If
    End Sub
    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click
        太さ = 38
        NumericUpDown1.Value = 38
        線情報()
        If (拡張設定 = 1) Then
            マウスクリック()
        End If
    End Sub
    Private Sub ToolStripMenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem17.Click
        太さ = 48
        NumericUpDown1.Value = 48
        線情報()
        If (拡張設定 = 1) Then
            マウスクリック()
        End If
    End Sub
    Private Sub ToolStripMenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem18.Click
        太さ = 64
        NumericUpDown1.Value = 64
        線情報()
        If (拡張設定 = 1) Then
            マウスクリック()
        End If
    End Sub
    Private Sub ToolStripMenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem19.Click
        太さ = 80
        NumericUpDown1.Value = 80
        線情報()
        If (拡張設定 = 1) Then
            マウスクリック()
        End If
    End Sub
    Private Sub ToolStripMenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem20.Click
        太さ = 96
        NumericUpDown1.Value = 96
        線情報()
        If (拡張設定 = 1) Then
            マウスクリック()
        End If
    End Sub
    Private Sub ToolStripMenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem21.Click
        太さ = 192
        ' The largest preset; NumericUpDown1's Maximum must be at least 192 or this assignment
        ' throws.
        NumericUpDown1.Value = 192
        線情報()
        If (拡張設定 = 1) Then
            マウスクリック()
        End If
    End Sub

    ''' <summary>
    ''' Gives every record up to the first free row the thickness now shown in NumericUpDown1, then
    ''' redraws.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        If suu <> 0 Then
            i = 1
            Do While data(5, i) <> 0

                ' The Decimal Value is converted implicitly to the array's element type.
                data(6, i) = NumericUpDown1.Value
                太さ = NumericUpDown1.Value
                i = i + 1


            Loop
        End If
        If 従来描画 = 1 Then
            描画()
        Else
            paint描画()
        End If
        線情報()
    End Sub
    ''' <summary>
    ''' Loads record 1's thickness into the spinner and 太さ when any records exist.
    ''' </summary>
    Private Sub 最初の太さを取得ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 最初の太さを取得ToolStripMenuItem1.Click

        If suu <> 0 Then
            ' The stored thickness must lie inside the spinner's range, otherwise the assignment
            ' throws.
            NumericUpDown1.Value = data(6, 1)
            太さ = NumericUpDown1.Value
        End If
        PictureBox7.Refresh()
        線情報()
    End Sub
    ''' <summary>
    ''' Uses the same walk as the last-color command: the thickness comes from the row just before
    ''' the first free one.
    ''' </summary>
    Private Sub 最後の太さを取得ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 最後の太さを取得ToolStripMenuItem1.Click
        If suu <> 0 Then
            i = 1
            Do While data(5, i) <> 0
                i = i + 1
            Loop


            NumericUpDown1.Value = data(6, i - 1)
            太さ = NumericUpDown1.Value
        End If
        PictureBox7.Refresh()

        線情報()
    End Sub

    Private Sub 通常描画ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 通常描画ToolStripMenuItem.Click
        If ライセンス = 0 Then
        End If
        ' DoEvents followed by Refresh lets pending messages and a full repaint finish before the
        ' type 2 draw starts.
        Application.DoEvents()
        Me.Refresh()
        描画タイプ = 2
        描画()
        線情報()
    End Sub


    Private Sub 時間描画ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 時間描画ToolStripMenuItem.Click
        ' With MIDI拡張設定 at 8 or more the command only sets the thickness to 32 and returns without
        ' drawing.
        If (MIDI拡張設定 >= 8) Then
            太さ = 32
            NumericUpDown1.Value = 32
            線情報()
            Exit Sub

        End If

        If ライセンス = 0 Then
        End If
        ' A negative value shown in Label5 is reset to 0 before drawing.
        If Label5.Text < 0 Then
            Label5.Text = 0
        End If

        Application.DoEvents()
        ' With 球技 = 1 the type 4 draw runs once per unit of thickness after a full repaint each
        ' time; 太さ = 8 gives eight passes, and a thickness below 1 gives none.
        If 球技 = 1 Then
            Dim k As Integer
            For k = 1 To 太さ
                Me.Refresh()
                描画タイプ = 4
                描画()

            Next
        Else
            Me.Refresh()
            描画タイプ = 4
            描画()
        End If
        線情報()
    End Sub


    Private Sub 手書き風描画ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 手書き風描画ToolStripMenuItem.Click
        ' The draw runs inside this handler, so the window takes no input until 描画 returns.
        MsgBox("描画中は操作しないで下さい。フリーズ状態になったらそのままでお待ち下さい。その後終了してく下さい。", MsgBoxStyle.Exclamation, "重要")

        Application.DoEvents()
        Me.Refresh()
        描画タイプ = 3
        描画()

        線情報()
    End Sub


#Region "初期化"
    Private Sub 描画データ初期化ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 描画データ初期化ToolStripMenuItem.Click
        ライセンス = 1
        ' Only "\MIDI関係" is kept; any other folder, "\スライドショー" included, is cleared, so the call
        ' below takes the full reset path.
        If 作業フォルダ <> "\MIDI関係" Then

            作業フォルダ = ""
        End If
        If ライセンス = 0 Then
            MsgBox("継続使用の場合はライセンス登録をお願いします。", MsgBoxStyle.Exclamation, "注意")

        End If
        Me.Refresh()
        描画データ初期化()
        Me.Refresh()
        PictureBox1.Cursor = Cursors.Cross
        線情報()
        拡張設定 = 0
        拡張設定ToolStripMenuItem.BackColor = Color.White()
        拡張２設定ToolStripMenuItem.BackColor = Color.White()
        ren = 1
        PictureBox1.Cursor = Cursors.Cross

    End Sub
    ''' <summary>
    ''' For the two special folders only the rows and their text and font entries are zeroed, and
    ''' the jump to skip leaves suu, ren and every flag unchanged. Otherwise the rows are cleared,
    ''' the counters and mode flags are reset and the labels get their default text.
    ''' </summary>
    Public Sub 描画データ初期化()
        ' CancelAsync stops any asynchronous image load still running in PictureBox1 before the
        ' data is cleared.
        PictureBox1.CancelAsync()
        Dim i As Integer
        Dim 数 As Integer

        ' This path clears rows 1 to data_suu and leaves row 0 as it is.
        If 作業フォルダ = "\MIDI関係" Or 作業フォルダ = "\スライドショー" Then
            For i = 1 To data_suu
                For 数 = 0 To 10
                    data(数, i) = 0
                Next
                文字(i) = ""
                フォント(i) = ""
            Next
            GoTo skip
        End If


        ' With 背景 = 1 clearing starts at row 1 and stops at the first row whose column 1 is zero,
        ' or after 10000 rows; otherwise rows 0 to data_suu are all cleared.
        If 背景 = 1 Then
            i = 1
            For i = 1 To 10000
                If data(1, i) = 0 Then
                    Exit For
                End If
                For 数 = 0 To 10
                    data(数, i) = 0


                Next
                文字(i) = ""
                フォント(i) = ""
            Next
        Else
            For i = 0 To data_suu
                For 数 = 0 To 10
                    data(数, i) = 0

                Next
                文字(i) = ""
                フォント(i) = ""
            Next
        End If
        ren = 1
        suu = 0
        サイクル = 0
        自動保存 = 0
        呼出開始 = 0
        呼出終了 = 0
        射撃 = 0
        背景 = 0
        碁盤 = 0
        球技 = 0
        ' Extended mode 5 survives the reset when チェックリスト is 1; any other case turns extended mode
        ' off and clears both menu highlights.
        If チェックリスト = 1 And 拡張設定 = 5 Then

        Else
            拡張設定 = 0
            拡張設定ToolStripMenuItem.BackColor = Color.White()
            拡張２設定ToolStripMenuItem.BackColor = Color.White()
        End If
        MIDI拡張設定 = 0
        従来描画 = 0
        If 作業フォルダ <> "\スライドショー" Then
            If 呼出スタイル = 0 Then
            End If
        End If


        ' The label and menu captions get their default text.
        Label1.Text = "Ｋ数="
        回転角 = 0
        拡張設定ToolStripMenuItem.Text = "拡張設定１"
        拡張２設定ToolStripMenuItem.Text = "拡張設定２"
skip:

    End Sub
    '碁盤関係とかそのような本体に関係ない初期値にする
    Public Sub 描画データ初期化2()
        ' Unlike 描画データ初期化, this always clears rows 0 to data_suu whatever the folder or 背景, and
        ' leaves 球技, 碁盤, 拡張設定, MIDI拡張設定, 従来描画 and the labels unchanged.
        PictureBox1.CancelAsync()
        Dim i As Integer
        Dim 数 As Integer
        For i = 0 To data_suu
            For 数 = 0 To 10
                data(数, i) = 0

            Next
            文字(i) = ""
            フォント(i) = ""
        Next

        ren = 1
        suu = 0
        サイクル = 0
        自動保存 = 0
        呼出開始 = 0
        呼出終了 = 0
        射撃 = 0
        背景 = 0
        回転角 = 0
    End Sub


    Private Sub スクリーン初期化ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles スクリーン初期化ToolStripMenuItem.Click
        If ライセンス = 0 Then
        End If


        ' Only the image is dropped; the stroke records in data stay, so paint描画 can draw them
        ' again on the cleared box.
        PictureBox1.Image = Nothing
        射撃 = 0
        paint描画()
        ren = 1
        PictureBox1.Cursor = Cursors.Cross

    End Sub

#End Region

End Class
