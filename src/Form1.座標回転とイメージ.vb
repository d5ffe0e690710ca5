' Keeps the drawing as rows of the shared array data, where columns 1 to 4 hold a start and end
' point, column 5 a kind code, column 6 a thickness and columns 7 to 9 a colour, and where a row
' of kind 0 ends the list. Rotation and mirroring rewrite those coordinates in place from row 開始.
' When データ追加 is zero, they set ren and redraw. The paint conversion inserts marker rows of kind
' 60, 61 and 2 through データ移動, which opens a slot by shifting later rows down. The image effects
' work on PictureBox1.Image, some writing into the bitmap and some only onto the control surface,
' so the next repaint clears those.
Imports System.IO
Imports System.Text
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the last occupied row index; データ移動 stores an Integer here and then uses it in index
    ''' arithmetic through implicit conversion.
    ''' </summary>
    Public 最終行 As String
    Public 連続線入力 As Integer
    ''' <summary>
    ''' Background fill colour used by 背景イメージ; the background menu copies it from the M2 colour.
    ''' </summary>
    Public im赤 As Integer
    Public im緑 As Integer
    Public im青 As Integer
    ''' <summary>
    ''' Starting point count shown in Label5 when a polygon fill begins, next to the "P残数=" caption.
    ''' </summary>
    Public 角max As Integer = 300

    ''' <summary>
    ''' Rotates rows 開始 to 開始 + Label5 - 1 by 6.28 - 0.1816 = 6.0984 rad, which is about 10.6
    ''' degrees short of a full turn. Each point is first taken relative to the PictureBox centre.
    ''' </summary>
    Private Sub グラフィクス回転2_2()
        Dim cx, cy, x, y As Single
        cx = PictureBox1.Width / 2
        cy = PictureBox1.Height / 2
        終了 = Val(Label5.Text) + 開始 - 1
        '角度
        If data(5, 開始) = 60 Then
            ' A kind-60 row is a fill marker with no point of its own, so the reference point kx,
            ' ky comes from the row after it.
            kx = data(1, 開始 + 1)
            ky = data(2, 開始 + 1)
        Else
            kx = data(1, 開始)
            ky = data(2, 開始)
        End If
        For i = 開始 To 終了
            ' x is taken before data(1, i) is overwritten, so the y formula below still uses the
            ' unrotated x. Swapping these steps would skew the result.
            x = data(1, i) - cx
            ' A zero coordinate counts as unset and stays zero, and rows of kind 50 or higher are
            ' never rotated.
            If data(1, i) <> 0 And data(5, i) < 50 Then
                y = data(2, i) - cy
                data(1, i) = Math.Cos(6.28 - 0.1816) * x - (Math.Sin(6.28 - 0.1816) * y)
            End If
            If data(2, i) <> 0 And data(5, i) < 50 Then
                y = data(2, i) - cy

                data(2, i) = Math.Sin(6.28 - 0.1816) * x + Math.Cos(6.28 - 0.1816) * y
            ElseIf data(5, i - 1) = 50 Then
                data(2, i) = data(2, i) - 太さ
            End If
            x = data(3, i) - cx
            If data(3, i) <> 0 And data(5, i) < 50 Then
                y = data(4, i) - cy
                data(3, i) = Math.Cos(6.28 - 0.1816) * x - (Math.Sin(6.28 - 0.1816) * y)
            End If
            If data(4, i) <> 0 And data(5, i) < 50 Then
                y = data(4, i) - cy
                data(4, i) = Math.Sin(6.28 - 0.1816) * x + Math.Cos(6.28 - 0.1816) * y
            End If
        Next
        ' For kind-1 rows, the start point is replaced by the rotated end point.
        For i = 開始 To 終了
            If data(5, i) = 1 Then
                data(1, i) = data(3, i)
                data(2, i) = data(4, i)
            End If
        Next
        ' While data is being appended, the caller handles redraw state, so ren and mx/my stay
        ' untouched.
        If データ追加 > 0 Then Exit Sub
        ren = 1
        ' mx, my take the first real point, skipping a leading kind-60 marker in the same way as
        ' kx, ky.
        If data(5, 1) = 60 Then
            mx = data(1, 2)
            my = data(2, 2)
        Else
            mx = data(1, 1)
            my = data(2, 1)
        End If
    End Sub

    ''' <summary>
    ''' Turns the drawing 90 degrees in two passes: it swaps x and y, then mirrors x about the
    ''' centre. With a width of 400, the point (100, 50) becomes (50, 100) and then (400 - 50, 100)
    ''' = (350, 100). Both passes stop at the first kind-0 row.
    ''' </summary>
    Public Sub グラフィクス回転3()
        Dim 中心 As Integer
        '90度
        i = 開始
        Do Until data(5, i) = 0
            x1 = data(1, i)
            y1 = data(2, i)
            x2 = data(3, i)
            y2 = data(4, i)

            If data(1, i) <> 0 Then data(1, i) = y1
            If data(2, i) <> 0 Then
                ' The row after a kind-50 row keeps its y shifted by 90 instead of taking the
                ' swapped value.
                If data(5, i - 1) = 50 Then
                    data(2, i) = data(2, i) + 90
                Else
                    data(2, i) = x1
                End If
            End If
            If data(3, i) <> 0 Then data(3, i) = y2
            If data(4, i) <> 0 Then data(4, i) = x2
            i += 1
        Loop

        '左右対象
        中心 = (PictureBox1.Width / 2)
        i = 開始
        Do Until data(5, i) = 0
            If data(1, i) <> 0 Then data(1, i) = (中心 + 中心) - data(1, i)
            If data(3, i) <> 0 Then data(3, i) = (中心 + 中心) - data(3, i)
            '上下対象
            If データ追加 = 4 Then
                data(3, i) = data(3, 1) - (data(3, i) - data(3, 1))
                data(4, i) = data(4, 1) - (data(4, i) - data(4, 1))
                If data(1, i) <> 0 Then
                    data(1, i) = data(3, i)
                    data(2, i) = data(4, i)
                End If
            End If
            i += 1
        Loop
        ' While appending, the caller redraws, so only a direct call centres and draws here.
        If データ追加 > 0 Then Exit Sub
        ren = 1
        描画タイプ = 2
        Refresh()
        Call センタリング()
        Call 描画()
    End Sub

    Private Sub 時計方向９０度ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 時計方向９０度ToolStripMenuItem.Click
        開始 = 1
        Call グラフィクス回転3()
    End Sub

    Private Sub 時計方向ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 時計方向ToolStripMenuItem.Click
        開始 = 1
        ' The turn is followed by ピンポイント移動, in that order.
        Call グラフィクス回転1()
        Call ピンポイント移動()
    End Sub

    Private Sub 反時計方向ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 反時計方向ToolStripMenuItem.Click
        開始 = 1
        Call グラフィクス回転2()
        Call ピンポイント移動()
    End Sub

    Private Sub 全体指定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 全体指定ToolStripMenuItem.Click
        ' Writes the Label5 value into column 2 of every kind-2 row. Column 2 of such a row is its
        ' drawing speed, as the message shows.
        MessageBox.Show("描画スピードを  " & Label5.Text & "  に変更しました。（[PgUp ／ PgDown] で指定）", "描画スピード設定")
        i = 1
        Do Until data(5, i) = 0
            If data(5, i) = 2 Then data(2, i) = Val(Label5.Text)
            i += 1
        Loop

    End Sub

    Private Sub 継続指定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 継続指定ToolStripMenuItem.Click
        MessageBox.Show("継続描画スピードを  " & Label5.Text & "  に変更しました。（[PgUp ／ PgDown] で指定）", "描画スピード設定")
        ' Walks to the terminator and changes only the last row, and only if it is of kind 2. With
        ' rows 1 to 5 in use, row 5 is checked.
        i = 1
        Do Until data(5, i) = 0
            i += 1
        Loop
        If data(5, i - 1) = 2 Then data(2, i - 1) = Val(Label5.Text)
    End Sub

    Private Sub ヘルプToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ヘルプToolStripMenuItem.Click
        連続線入力 = 0
        Dim Helpの As New Helpe
        Helpの.Owner = Me
        Helpの.Show()
    End Sub

    Private Sub ライセンス登録ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ライセンス登録ToolStripMenuItem.Click

        Dim form3 As New Form3
        ' The registration form is shown the Readme folder under the start directory.
        form3.Label2.Text = stCurrentDir & "\Readme"
        form3.Owner = Me
        form3.Show()
    End Sub
    ''' <summary>
    ''' Reads the first line of Readme\Coro.ini as Shift-JIS and compares it with a fixed string. A
    ''' match sets ライセンス to 1, shows both save menus and hides registration. A mismatch, or an empty
    ''' file where ReadLine returns Nothing, does the reverse. A missing file only sets ライセンス to 0
    ''' and leaves the menus as they were.
    ''' </summary>
    Public Sub ライセンス確認()
        Dim 文字列 As String
        If System.IO.File.Exists(stCurrentDir & "\Readme\Coro.ini") Then
            Dim FILE_NAME As String = stCurrentDir & "\Readme\Coro.ini"
            Dim objReader As StreamReader
            objReader = New StreamReader(FILE_NAME, System.Text.Encoding.GetEncoding("shift-jis"))
            文字列 = objReader.ReadLine
            If 文字列 = "...................." Then
                ライセンス = 1
                Me.SaveToolStripMenuItem.Visible = True
                Me.背景保存ToolStripMenuItem.Visible = True
                Me.ライセンス登録ToolStripMenuItem.Visible = False
            Else
                ライセンス = 0
                Me.SaveToolStripMenuItem.Visible = False
                Me.背景保存ToolStripMenuItem.Visible = False
                Me.ライセンス登録ToolStripMenuItem.Visible = True
            End If
            objReader.Close()
        Else
            ライセンス = 0
        End If
    End Sub

    ''' <summary>
    ''' The check runs on every mouse move over the form, so menu visibility follows the file
    ''' without a restart.
    ''' </summary>
    Private Sub Form1_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        ライセンス確認()
    End Sub

    Private Sub アプリケーションの終了ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles アプリケーションの終了ToolStripMenuItem.Click
        Dim RES As Integer
        RES = MsgBox("終了しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton1 Or MsgBoxStyle.Exclamation, "終了確認")
        ' End stops the process at once, without the normal form closing events.
        If RES = vbYes Then End
    End Sub
    ''' <summary>
    ''' Returns a new bitmap of the same size that the caller owns. The -1 diagonal plus the +1
    ''' translation row gives 1 - c for each colour channel and keeps alpha. For example, red 51
    ''' (0.2) becomes 204 (0.8).
    ''' </summary>
    Public Shared Function CreateNegativeImage(img As Image) As Image
        Dim Results As New Bitmap(img.Width, img.Height)

        'Image をキャンパスとしたグラフィック オブジェクト グラフィックス変数
        Dim grByImg As Graphics = Graphics.FromImage(Results)

        '色ネガティブ変換を行うカラーマトリクス変数
        Dim acMxNega As New System.Drawing.Imaging.ColorMatrix
        acMxNega.Matrix00 = -1
        acMxNega.Matrix11 = -1
        acMxNega.Matrix22 = -1
        acMxNega.Matrix33 = 1
        acMxNega.Matrix40 = 1
        acMxNega.Matrix41 = 1
        acMxNega.Matrix42 = 1
        acMxNega.Matrix44 = 1

        'カラーマトリクスに ImageAttributes を適用した ImageAttributes オブジェクト
        Dim iaNegative As New System.Drawing.Imaging.ImageAttributes
        iaNegative.SetColorMatrix(acMxNega)

        'グラフィックスに ImageAttributes を適用し,ネガポジ反転色を表示する
        grByImg.DrawImage(img, New Rectangle(0, 0, img.Width, img.Height), 0, 0, img.Width, img.Height,
                          GraphicsUnit.Pixel, iaNegative)
        'それぞれを破棄する
        grByImg.Dispose()

        Return Results
    End Function

    Private Sub ネガティブイメージToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ネガティブイメージToolStripMenuItem.Click
        ' Does nothing when no image is loaded.
        If PictureBox1.Image Is Nothing Then Exit Sub
        ' ターゲット変換画像：PictureBox1　反映画像：PictureBox2
        Dim imgTemp As Image
        Dim imgNega As Image
        imgTemp = PictureBox1.Image

        'ネガポジ反転
        imgNega = CreateNegativeImage(imgTemp)
        ' リソースを解放
        imgTemp.Dispose()
        If (PictureBox1.Image Is Nothing = False) Then
            PictureBox1.Image.Dispose()
        End If
        'PictureBox1 に ネガポジ反転のイメージ を表示する
        PictureBox1.Image = imgNega
    End Sub

    ''' <summary>
    ''' Applies sepia through the control's Graphics, so PictureBox1.Image is unchanged and the
    ''' effect lasts only until the next repaint.
    ''' </summary>
    Private Sub セピアイメージToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles セピアイメージToolStripMenuItem.Click
        If PictureBox1.Image Is Nothing Then Exit Sub
        Dim grHighQ As Graphics = PictureBox1.CreateGraphics

        '色変換を行うカラーマトリクス変数
        Dim acMxScn As New System.Drawing.Imaging.ColorMatrix

        ' Each input channel adds to all three outputs, and sums above 1 are clamped. White gives
        ' R 1.351 and G 1.203, both clamped to 1, and B 0.834. Grey 0.5 gives about 0.68, 0.60 and
        ' 0.42.
        acMxScn.Matrix00 = 0.393 '赤
        acMxScn.Matrix01 = 0.349
        acMxScn.Matrix02 = 0.272
        acMxScn.Matrix10 = 0.769 '緑
        acMxScn.Matrix11 = 0.686
        acMxScn.Matrix12 = 0.534
        acMxScn.Matrix20 = 0.189 '青
        acMxScn.Matrix21 = 0.168
        acMxScn.Matrix22 = 0.131
        acMxScn.Matrix33 = 1 'アルファ
        acMxScn.Matrix44 = 1

        'カラーマトリクスに ImageAttributes を適用した ImageAttributes オブジェクト
        Dim iaSepia As New System.Drawing.Imaging.ImageAttributes
        iaSepia.SetColorMatrix(acMxScn)

        Dim imgTemp As Image = PictureBox1.Image

        'セピア色変換を適用する配置の長方形範囲
        Dim rcTarget As New Rectangle(0, 0, imgTemp.Width, imgTemp.Height)
        grHighQ.DrawImage _
            (imgTemp, rcTarget, 0, 0, imgTemp.Width, imgTemp.Height, _
              GraphicsUnit.Pixel, iaSepia)

    End Sub

    Private Sub 透明イメージToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 透明イメージToolStripMenuItem.Click
        透明()
    End Sub
    ''' <summary>
    ''' Makes colours near the current colour transparent. The key range is each channel ± 太さ × 5,
    ''' clamped to 0..255; with 赤 = 100 and 太さ = 10, red 50 to 150 is keyed.
    ''' </summary>
    Public Sub 透明()
        Dim 低RGB, 高RGB, 低赤, 低青 As Integer
        Dim 高青, 高RGB2 As Integer
        低RGB = 赤 - (太さ * 5)
        If 低RGB < 0 Then 低RGB = 0
        低赤 = 緑 - (太さ * 5)
        If 低赤 < 0 Then 低赤 = 0
        低青 = 青 - (太さ * 5)
        If 低青 < 0 Then 低青 = 0
        高RGB = 赤 + (太さ * 5)
        If 高RGB > 255 Then 高RGB = 255
        高RGB2 = 緑 + (太さ * 5)
        If 高RGB2 > 255 Then 高RGB2 = 255
        高青 = 青 + (太さ * 5)
        If 高青 > 255 Then 高青 = 255
        With PictureBox1    '前回GRAPHICSを行った時に縮小しているので変換
            ' Multiplying by Me.Width / .Width sets the box to the form's size, undoing an earlier
            ' reduction.
            .Size = New System.Drawing.Size(.Size.Width * (Me.Width / .Width), .Size.Height * (Me.Height / .Height)) '拡大する場合
            .SizeMode = PictureBoxSizeMode.CenterImage
        End With
        '-----------------------------拡張-----------------------------------------
        Dim graf As Graphics
        Dim imat As Imaging.ImageAttributes
        Dim imag As Image
        Dim ras As Rectangle
        Try
            graf = PictureBox1.CreateGraphics '   'Form に対するグラフィックオブジェクトの作成
            imat = New Imaging.ImageAttributes() ' '透過色を含む画像を表す ImageAttributes.ImageAttributes
            '透明色の範囲を指定する
            If 拡張設定 = 1 Then
                imat.SetColorKey(Color.FromArgb(低RGB, 90, 90), Color.FromArgb(高RGB, 190, 190))
            Else
                imat.SetColorKey(Color.FromArgb(低RGB, 低赤, 低青), Color.FromArgb(高RGB, 高RGB2, 高青))
            End If
            imag = PictureBox1.Image '. '表示する Image 透明化を設定する元のイメージデータ
            ' The image is removed from the box and the keyed copy is drawn on the control
            ' surface, so the result is not kept in PictureBox1.Image.
            PictureBox1.Image = Nothing
            ras = New Rectangle(0, 0, imag.Width, imag.Height)
            MsgBox("[太さ] 変更で精度が変わります。", MsgBoxStyle.Exclamation, "ガイド")
            graf.DrawImage(imag, ras, 0, 0, imag.Width, imag.Height, _
                  GraphicsUnit.Pixel, imat)  '描画の単位は「画素」 imat '変換する属性
        Catch
            MsgBox("M1,M2の色を変更してください。", MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Toggles polygon fill. The first click appends a kind-60 start row with the current thickness
    ''' and colour and shows the point budget. The second click appends a kind-61 end row and
    ''' redraws. suu is advanced before each write, so it always points at the newest row.
    ''' </summary>
    Private Sub 多角形塗りつぶしToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 多角形塗りつぶしToolStripMenuItem.Click
        If 多角形 = 0 Then
            MsgBox("塗りつぶし範囲を指定してください。", MsgBoxStyle.Exclamation, "ガイド")
            suu = suu + 1
            多角形 = 1
            data(5, suu) = 60
            data(6, suu) = 太さ
            data(7, suu) = 赤
            data(8, suu) = 緑
            data(9, suu) = 青
            ren = 1
            PictureBox1.Cursor = Cursors.Cross
            ' Label5 then counts the points left, starting from 角max.
            Label5.Text = Str(角max)
            Label1.Text = "P残数="
        Else

            suu = suu + 1
            多角形 = 0
            data(5, suu) = 61
            data(6, suu) = 太さ
            data(7, suu) = 赤
            data(8, suu) = 緑
            data(9, suu) = 青
            ' Label5 goes back to the K value.
            Label5.Text = 0
            Label1.Text = "Ｋ数="
            ren = 1
            PictureBox1.Cursor = Cursors.Cross
            描画タイプ = 0
            Call 描画()
        End If
    End Sub

    ''' <summary>
    ''' Turns each pixel grey in place with GetPixel and SetPixel, which is slow on large images, so
    ''' the wait cursor is shown.
    ''' </summary>
    Private Sub モノイメージToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles モノイメージToolStripMenuItem.Click
        If PictureBox1.Image Is Nothing Then Exit Sub

        Dim pic As Bitmap
        Dim x, y, 高さ, 幅 As Integer

        Me.Cursor = Cursors.WaitCursor
        ' The image must be a Bitmap for this assignment.
        pic = PictureBox1.Image
        幅 = PictureBox1.Image.Width
        高さ = PictureBox1.Image.Height

        For y = 0 To 高さ - 1
            For x = 0 To 幅 - 1
                '色を取得
                Dim c As Color = pic.GetPixel(x, y)
                Dim red As Integer = c.R
                Dim green As Integer = c.G
                Dim blue As Integer = c.B

                'グレースケールにする
                Dim gray As Integer = (red + green + blue) / 3

                '新しい色を作成して元に戻す
                Dim newcolor As Color = Color.FromArgb(gray, gray, gray)
                pic.SetPixel(x, y, newcolor)
            Next
        Next

        ' The image is assigned again so the box shows the changed pixels.
        PictureBox1.Image = pic
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Replaces the image with a new bitmap of the box's size, filled with the im colour through
    ''' the shared brush myBrush.
    ''' </summary>
    Public Sub 背景イメージ()
        Dim myBitmap As New System.Drawing.Bitmap _
               (PictureBox1.Width, PictureBox1.Height)
        Dim myGraphics As System.Drawing.Graphics = _
            System.Drawing.Graphics.FromImage(myBitmap)
        myBrush.Color = Color.FromArgb(im赤, im緑, im青)
        myGraphics.FillRectangle(myBrush, myGraphics.VisibleClipBounds)
        myGraphics.Dispose()
        PictureBox1.Image = myBitmap
    End Sub

    ''' <summary>
    ''' Background becomes the M2 colour, then the drawing is repainted on top of it.
    ''' </summary>
    Private Sub 背景色設定ToolStripMenuItem_Click_1(sender As System.Object, e As System.EventArgs) Handles 背景色設定ToolStripMenuItem.Click
        im赤 = M2赤
        im緑 = M2緑
        im青 = M2青
        Call 背景イメージ()
        Refresh()
        描画タイプ = 2
        Call 描画()
    End Sub
    ''' <summary>
    ''' Overlays an image file into the bitmap of PictureBox1, so the result persists. File pixels
    ''' from M2 - K up to M2 are transparent; with M2 = (255, 255, 255) and K = 30, that is 225 to
    ''' 255 on each channel.
    ''' </summary>
    Public Sub 画像重ね合わせ2()
        Dim 赤2, 緑2, 青2 As Integer
        赤2 = M2赤
        緑2 = M2緑
        青2 = M2青
        Dim c1, c2 As System.Drawing.Color
        '---------------------------
        Dim 低赤2, 低緑2, 低青2 As Integer
        低赤2 = M2赤 - Val(Label5.Text)
        低緑2 = M2緑 - Val(Label5.Text)
        低青2 = M2青 - Val(Label5.Text)
        ' Each lower bound is clamped at 0 so FromArgb gets a valid channel.
        If 低赤2 < 0 Then 低赤2 = 0
        If 低緑2 < 0 Then 低緑2 = 0
        If 低青2 < 0 Then 低青2 = 0
        Dim bm2 As System.Drawing.Image
        bm2 = PictureBox2.Image
        Dim picpArea As System.Drawing.Image
        Dim g As System.Drawing.Graphics
        picpArea = PictureBox1.Image
        ' Drawing through FromImage changes the bitmap itself, not just the screen.
        g = System.Drawing.Graphics.FromImage(picpArea)
        c1 = System.Drawing.Color.FromArgb(赤2, 緑2, 青2)
        c2 = System.Drawing.Color.FromArgb(低赤2, 低緑2, 低青2)
        Dim ia As New System.Drawing.Imaging.ImageAttributes
        ia.SetColorKey(c2, c1)
        'レイヤーに合成
        OpenFileDialog1.InitialDirectory = stCurrentDir
        OpenFileDialog1.Filter = _
          "txtファイル(*.txt)|*.txt|画像ファイル(*.jpg *.gif *.bmp *.png)|*.jpg;*.gif;*.bmp;*.png|全てのファイル|*.*"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.FileName = ""
        MsgBox("重ねる画像を指定してください（M2色で塗った範囲が透明になります）", MsgBoxStyle.Exclamation, "ガイド")
        If OpenFileDialog1.ShowDialog() = _
         System.Windows.Forms.DialogResult.OK Then
            画像ファイル名 = OpenFileDialog1.FileName
            Dim img1 As System.Drawing.Image
            img1 = System.Drawing.Image.FromFile _
                (OpenFileDialog1.FileName)
            g.DrawImage( _
                img1, _
                New System.Drawing.Rectangle( _
                New System.Drawing.Point(), _
                img1.Size), _
                0, 0, img1.Width, img1.Height, _
                System.Drawing.GraphicsUnit.Pixel, _
                ia)
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Same overlay and colour key as 画像重ね合わせ2, but drawn on the control surface, so a repaint
    ''' removes it.
    ''' </summary>
    Public Sub 画像重ね合わせ()
        Dim g As System.Drawing.Graphics
        g = PictureBox1.CreateGraphics
        Dim c1, c2 As System.Drawing.Color
        Dim ia As New System.Drawing.Imaging.ImageAttributes
        Dim 赤2, 緑2, 青2 As Integer
        赤2 = M2赤
        緑2 = M2緑
        青2 = M2青
        Dim 低赤2, 低緑2, 低青2 As Integer
        低赤2 = M2赤 - Val(Label5.Text)
        低緑2 = M2緑 - Val(Label5.Text)
        低青2 = M2青 - Val(Label5.Text)
        If 低赤2 < 0 Then 低赤2 = 0
        If 低緑2 < 0 Then 低緑2 = 0
        If 低青2 < 0 Then 低青2 = 0
        c1 = System.Drawing.Color.FromArgb(赤2, 緑2, 青2)
        c2 = System.Drawing.Color.FromArgb(低赤2, 低緑2, 低青2)
        ia.SetColorKey(c2, c1)
        'レイヤーに合成
        OpenFileDialog1.InitialDirectory = stCurrentDir
        OpenFileDialog1.Filter = _
          "txtファイル(*.txt)|*.txt|画像ファイル(*.jpg *.gif *.bmp *.png)|*.jpg;*.gif;*.bmp;*.png|全てのファイル|*.*"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.FileName = ""
        MsgBox("重ねる画像を指定してください（M2色で塗った範囲が透明になります。K数値調整有り）", MsgBoxStyle.Exclamation, "ガイド")
        If OpenFileDialog1.ShowDialog() = _
         System.Windows.Forms.DialogResult.OK Then
            画像ファイル名 = OpenFileDialog1.FileName
            Dim img1 As System.Drawing.Image
            img1 = System.Drawing.Image.FromFile _
                (OpenFileDialog1.FileName)
            g.DrawImage( _
                img1, _
                New System.Drawing.Rectangle( _
                New System.Drawing.Point(0, 0), _
                img1.Size), _
                0, 0, img1.Width, img1.Height, _
                System.Drawing.GraphicsUnit.Pixel, _
                ia)
        End If
        Exit Sub
    End Sub
    Private Sub 重ね合わせ呼び出しToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 重ね合わせ呼び出しToolStripMenuItem.Click
        Call 画像重ね合わせ()
    End Sub

    ''' <summary>
    ''' Converts line drawings into fill blocks. The first pass warns if kinds 3 to 59 are present,
    ''' which the message calls circles, rectangles and text.
    ''' </summary>
    Private Sub ペイント変換ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ペイント変換ToolStripMenuItem.Click
        Dim 行 As Integer
        Dim 実数 As Integer
        Dim 選択, RES As Integer
        行 = 1
        選択 = 0
        Do Until data(5, 行) = 0
            ' Kind 60 and above are markers, so only kinds 3 to 59 trigger the warning.
            If data(5, 行) > 2 And data(5, 行) < 60 Then
                選択 = 1
            End If
            行 = 行 + 1
        Loop
        If 選択 = 1 Then
            RES = MsgBox("円、四角、文字には対応していません。[ライン／ペイント]で作成してください。変換しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton1 Or MsgBoxStyle.Exclamation, "確認")
            If RES <> vbYes Then Exit Sub
        End If
        ren = 1
        PictureBox1.Cursor = Cursors.Cross
        行 = 1
        Do Until data(5, 行) = 0
            ' Each kind-1 row not already opened by a kind-60 marker becomes a fill block.
            If data(5, 行) = 1 And data(5, 行 - 1) <> 60 Then
                ' After a kind-2 row, a kind-61 row is inserted first to close the previous block.
                ' Then 行 is advanced to follow the shifted row.
                If data(5, 行 - 1) = 2 Then
                    実数 = 行
                    Call データ移動(実数)
                    data(1, 実数) = 0
                    data(2, 実数) = 0
                    data(3, 実数) = 0
                    data(4, 実数) = 0
                    data(5, 実数) = 61
                    data(6, 実数) = 太さ
                    data(7, 実数) = 赤
                    data(8, 実数) = 緑
                    data(9, 実数) = 青
                    行 = 行 + 1
                End If
                If 行 > 2 Then
                    ' A kind-70 row not already preceded by kind 61 also gets a kind-61 row
                    ' inserted before it.
                    If (data(5, 行 - 1) = 70 And data(5, 行 - 2) <> 61) Then
                        実数 = 行 - 1
                        Call データ移動(実数)
                        data(1, 実数) = 0
                        data(2, 実数) = 0
                        data(3, 実数) = 0
                        data(4, 実数) = 0
                        data(5, 実数) = 61
                        data(6, 実数) = 太さ
                        data(7, 実数) = 赤
                        data(8, 実数) = 緑
                        data(9, 実数) = 青
                        行 = 行 + 1
                    End If
                End If

                実数 = 行
                ' Inserting at 行 pushes the kind-1 row to 行 + 1. The kind-60 marker goes in front
                ' of it.
                Call データ移動(実数)
                data(1, 実数) = 0
                data(2, 実数) = 0
                data(3, 実数) = 0
                data(4, 実数) = 0
                data(5, 実数) = 60
                data(6, 実数) = 太さ
                data(7, 実数) = 赤
                data(8, 実数) = 緑
                data(9, 実数) = 青
                行 = 行 + 2
                実数 = 行

                Call データ移動(実数)

                data(1, 実数) = 0
                data(2, 実数) = 0
                ' The new kind-2 row's end is the line's end plus 1 on each axis, and its
                ' thickness is copied from the line.
                data(3, 実数) = data(3, 実数 - 1) + 1
                data(4, 実数) = data(4, 実数 - 1) + 1
                data(5, 実数) = 2
                data(6, 実数) = data(6, 実数 - 1)
                data(7, 実数) = 赤
                data(8, 実数) = 緑
                data(9, 実数) = 青

                ' The line itself takes the M2 colour, which becomes the fill colour of the block.
                data(7, 実数 - 1) = M2赤
                data(8, 実数 - 1) = M2緑
                data(9, 実数 - 1) = M2青


            End If
            行 = 行 + 1
        Loop
        行 = 1
        Do Until data(5, 行) = 0
            ' A kind-60 marker directly after a kind-2 row is turned into a kind-61 end marker.
            If data(5, 行) = 60 And data(5, 行 - 1) = 2 Then
                実数 = 行
                data(1, 実数) = 0
                data(2, 実数) = 0
                data(3, 実数) = 0
                data(4, 実数) = 0
                data(5, 実数) = 61
                data(6, 実数) = 太さ
                data(7, 実数) = 赤
                data(8, 実数) = 緑
                data(9, 実数) = 青
                行 = 行 + 1
            End If
            行 = 行 + 1
        Loop

        ' 更新
        Do Until data(5, i) = 0
            i += 1

        Loop
        実数 = i
        data(1, 実数) = 0
        data(2, 実数) = 0
        data(3, 実数) = 0
        data(4, 実数) = 0
        data(5, 実数) = 61
        data(6, 実数) = 太さ
        data(7, 実数) = 赤
        data(8, 実数) = 緑
        data(9, 実数) = 青
        Refresh()
        描画タイプ = 2
        Call 描画()
        Call 線情報()
    End Sub
    ''' <summary>
    ''' Shifts rows 行 to the last row down by one, covering columns 1 to 10, 文字 and フォント. Row 行
    ''' keeps its old values for the caller to overwrite.
    ''' </summary>
    Public Sub データ移動(ByVal 行 As Integer)
        Dim 移動数, 移動位置 As Integer
        i = 1
        Do Until data(5, i) = 0
            i += 1
        Loop

        最終行 = i - 1
        移動数 = 1
        ' Copies from the bottom up so that no row is overwritten before it is moved. With the
        ' last row at 5 and 行 = 3, it moves 5→6, then 4→5, then 3→4, three steps in all.
        Do Until 移動数 > 最終行 - 行 + 1
            移動位置 = 1
            Do Until 移動位置 > 10

                ' The old terminator slot receives the old last row, so the list stays terminated
                ' only if the row after it is already zero.
                data(移動位置, 最終行 + 2 - 移動数) = data(移動位置, 最終行 + 1 - 移動数)
                移動位置 = 移動位置 + 1

            Loop
            文字(最終行 + 2 - 移動数) = 文字(最終行 + 1 - 移動数)
            フォント(最終行 + 2 - 移動数) = フォント(最終行 + 1 - 移動数)
            移動数 = 移動数 + 1
        Loop
    End Sub


    Private Sub M1M2リセットToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles M1M2リセットToolStripMenuItem.Click
        Call M1M2リセット()
    End Sub
    ''' <summary>
    ''' Resets the current and M1 colours to black. M2 becomes grey 192 in extended mode or white
    ''' otherwise. K goes to 0 and thickness to 10, with the swatches and line info updated.
    ''' </summary>
    Public Sub M1M2リセット()
        If 拡張設定 = 1 Then
            赤 = 0
            緑 = 0
            青 = 0
            M1赤 = 0
            M1緑 = 0
            M1青 = 0
            M2赤 = 192
            M2緑 = 192
            M2青 = 192
        Else
            赤 = 0
            緑 = 0
            青 = 0
            M1赤 = 0
            M1緑 = 0
            M1青 = 0
            M2赤 = 255
            M2緑 = 255
            M2青 = 255
        End If
        PictureBox5.BackColor = Color.FromArgb(M1赤, M1緑, M1青)
        PictureBox6.BackColor = Color.FromArgb(M2赤, M2緑, M2青)
        Label5.Text = 0
        ' The spin box and 太さ are both set to 10 so they agree.
        NumericUpDown1.Value = 10
        太さ = 10
        Call 線情報()
        ren = 1
        PictureBox1.Cursor = Cursors.Cross
    End Sub

    Private Sub 最終行のみ変換ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 最終行のみ変換ToolStripMenuItem.Click
        ' The message reports that 最終行のみ変換 added a clear-after-draw entry to the last row.
        Call 最終行のみ変換()
        MsgBox("最終行に[描画後クリア]を追加しました。", MsgBoxStyle.Exclamation, "ガイド")

    End Sub
End Class
