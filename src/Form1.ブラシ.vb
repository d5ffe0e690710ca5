' Menu handlers that give the two newest entries of the shared data table a drawing type and then
' redraw them. Each handler that acts writes a type code into row 5 of entry suu - 1 and the value
' 2 into row 5 of entry suu. When the pair has zero extent on one axis, the handler widens rows
' 1–4. It then calls 描画 or paint描画, depending on 従来描画. The texture handlers first load a
' user-chosen image into PictureBox2, and グリッド toggles the grid flag before redrawing.
Option Strict On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Type code 13. The guard suu &gt; 1 keeps suu - 1 at 1 or above; with fewer entries the click
    ''' does nothing.
    ''' </summary>
    Private Sub ブラシToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ブラシToolStripMenuItem1.Click
        If suu > 1 Then
            data(5, suu - 1) = 13                       '描画タイプの値
            data(5, suu) = 2                            '描画タイプの値
            ' If row 1 of the previous entry equals row 3 of the current one, the pair has no
            ' width. Row 3 is then pushed out by the row 2/row 4 span, and all four values move
            ' outward by a sixth of the row 4 minus row 2 gap. Each line reads values changed
            ' above it, so the later sixths grow. Example: 10,0 and 10,60 become 0,-10 and
            ' 81.67,71.67.
            If data(1, suu - 1) = data(3, suu) Then
                data(3, suu) = data(3, suu) + Math.Abs(data(2, suu - 1) - data(4, suu))
                data(1, suu - 1) = data(1, suu - 1) - (data(4, suu) - data(2, suu - 1)) / 6
                data(2, suu - 1) = data(2, suu - 1) - (data(4, suu) - data(2, suu - 1)) / 6
                data(3, suu) = data(3, suu) + (data(4, suu) - data(2, suu - 1)) / 6
                data(4, suu) = data(4, suu) + (data(4, suu) - data(2, suu - 1)) / 6
            End If
            ' Checked after the first block, so it sees the values already adjusted. It is the
            ' same step with the axes swapped.
            If data(2, suu - 1) = data(4, suu) Then
                data(4, suu) = data(4, suu) + Math.Abs(data(1, suu - 1) - data(3, suu))
                data(1, suu - 1) = data(1, suu - 1) - (data(3, suu) - data(1, suu - 1)) / 6
                data(2, suu - 1) = data(2, suu - 1) - (data(3, suu) - data(1, suu - 1)) / 6
                data(3, suu) = data(3, suu) + (data(3, suu) - data(1, suu - 1)) / 6
                data(4, suu) = data(4, suu) + (data(3, suu) - data(1, suu - 1)) / 6
            End If
            ' suu is incremented before the redraw, so the redraw runs with the new count.
            ren = 1
            PictureBox1.Cursor = Cursors.Cross
            suu = suu + 1
            ' A value of 1 selects 描画; any other value goes to paint描画.
            If 従来描画 = 1 Then
                描画()
            Else
                paint描画()
            End If

        End If
    End Sub

    ''' <summary>
    ''' The same marking as the handler above, with code 14, preceded by an image picker.
    ''' </summary>
    Private Sub テクスチャーToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles テクスチャーToolStripMenuItem.Click


        OpenFileDialog1.Filter = _
        "txtファイル(*.txt)|*.txt|" & _
        "画像ファイル(*.jpg *.gif *.bmp *.png)|*.jpg;*.gif;*.bmp;*.png|" & _
        "全てのファイル|*.*"

        ' FilterIndex is 1-based, so 2 preselects the image-file entry.
        OpenFileDialog1.FilterIndex = 2

        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            画像ファイル名 = OpenFileDialog1.FileName

            ' The new image is loaded before the old one is disposed, so if loading throws,
            ' PictureBox2 keeps its previous image.
            Dim img As Image = Image.FromFile(OpenFileDialog1.FileName)
            If PictureBox2.Image IsNot Nothing Then PictureBox2.Image.Dispose()
            PictureBox2.Image = img
        End If

        ' This runs whether or not the dialog was confirmed, so cancelling still marks the pair as
        ' type 14.
        If suu > 1 Then
            data(5, suu - 1) = 14                       '描画タイプの値
            data(5, suu) = 2                            '描画タイプの値
            If data(1, suu - 1) = data(3, suu) Then
                data(3, suu) = data(3, suu) + Math.Abs(data(2, suu - 1) - data(4, suu))
                data(1, suu - 1) = data(1, suu - 1) - (data(4, suu) - data(2, suu - 1)) / 6
                data(2, suu - 1) = data(2, suu - 1) - (data(4, suu) - data(2, suu - 1)) / 6
                data(3, suu) = data(3, suu) + (data(4, suu) - data(2, suu - 1)) / 6
                data(4, suu) = data(4, suu) + (data(4, suu) - data(2, suu - 1)) / 6
            End If
            If data(2, suu - 1) = data(4, suu) Then
                data(4, suu) = data(4, suu) + Math.Abs(data(1, suu - 1) - data(3, suu))
                data(1, suu - 1) = data(1, suu - 1) - (data(3, suu) - data(1, suu - 1)) / 6
                data(2, suu - 1) = data(2, suu - 1) - (data(3, suu) - data(1, suu - 1)) / 6
                data(3, suu) = data(3, suu) + (data(3, suu) - data(1, suu - 1)) / 6
                data(4, suu) = data(4, suu) + (data(3, suu) - data(1, suu - 1)) / 6
            End If
            ren = 1
            PictureBox1.Cursor = Cursors.Cross
            suu = suu + 1
            If 従来描画 = 1 Then
                描画()
            Else
                paint描画()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Type code 15, with the same square-then-one-sixth adjustment as codes 13 and 14.
    ''' </summary>
    Private Sub グラデーションToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles グラデーションToolStripMenuItem2.Click
        If suu > 1 Then
            data(5, suu - 1) = 15                       '描画タイプの値
            data(5, suu) = 2                            '描画タイプの値
            If data(1, suu - 1) = data(3, suu) Then
                data(3, suu) = data(3, suu) + Math.Abs(data(2, suu - 1) - data(4, suu))
                data(1, suu - 1) = data(1, suu - 1) - (data(4, suu) - data(2, suu - 1)) / 6
                data(2, suu - 1) = data(2, suu - 1) - (data(4, suu) - data(2, suu - 1)) / 6
                data(3, suu) = data(3, suu) + (data(4, suu) - data(2, suu - 1)) / 6
                data(4, suu) = data(4, suu) + (data(4, suu) - data(2, suu - 1)) / 6
            End If
            If data(2, suu - 1) = data(4, suu) Then
                data(4, suu) = data(4, suu) + Math.Abs(data(1, suu - 1) - data(3, suu))
                data(1, suu - 1) = data(1, suu - 1) - (data(3, suu) - data(1, suu - 1)) / 6
                data(2, suu - 1) = data(2, suu - 1) - (data(3, suu) - data(1, suu - 1)) / 6
                data(3, suu) = data(3, suu) + (data(3, suu) - data(1, suu - 1)) / 6
                data(4, suu) = data(4, suu) + (data(3, suu) - data(1, suu - 1)) / 6
            End If
            ren = 1
            PictureBox1.Cursor = Cursors.Cross
            suu = suu + 1
            If 従来描画 = 1 Then
                描画()
            Else
                paint描画()
            End If

        End If


    End Sub

    ''' <summary>
    ''' Type code 23. Unlike codes 13–15, it only squares a zero-extent pair and adds no one-sixth
    ''' margin.
    ''' </summary>
    Private Sub ブラシToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ブラシToolStripMenuItem2.Click
        If suu > 1 Then
            data(5, suu - 1) = 23                       '描画タイプの値
            data(5, suu) = 2                            '描画タイプの値
            If data(1, suu - 1) = data(3, suu) Then
                data(3, suu) = data(3, suu) + Math.Abs(data(2, suu - 1) - data(4, suu))
            End If
            If data(2, suu - 1) = data(4, suu) Then
                data(4, suu) = data(4, suu) + Math.Abs(data(1, suu - 1) - data(3, suu))
            End If
            ren = 1
            PictureBox1.Cursor = Cursors.Cross
            suu = suu + 1
            If 従来描画 = 1 Then
                描画()
            Else
                paint描画()
            End If

        End If
    End Sub

    ''' <summary>
    ''' The same image picker as the first texture handler, followed by type code 24 with the plain
    ''' squaring used for 23.
    ''' </summary>
    Private Sub テクスチャーToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles テクスチャーToolStripMenuItem1.Click

        OpenFileDialog1.Filter = _
        "txtファイル(*.txt)|*.txt|" & _
        "画像ファイル(*.jpg *.gif *.bmp *.png)|*.jpg;*.gif;*.bmp;*.png|" & _
        "全てのファイル|*.*"

        OpenFileDialog1.FilterIndex = 2

        OpenFileDialog1.FileName = ""

        'ダイアログを表示する
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            '選択された画像のファイル名を取得する
            画像ファイル名 = OpenFileDialog1.FileName
            Dim img As Image = Image.FromFile(OpenFileDialog1.FileName)
            If PictureBox2.Image IsNot Nothing Then PictureBox2.Image.Dispose()
            PictureBox2.Image = img

        End If

        ' As with code 14, this runs even when the dialog is cancelled.
        If suu > 1 Then
            data(5, suu - 1) = 24                       '描画タイプの値
            data(5, suu) = 2                            '描画タイプの値
            If data(1, suu - 1) = data(3, suu) Then
                data(3, suu) = data(3, suu) + Math.Abs(data(2, suu - 1) - data(4, suu))
            End If
            If data(2, suu - 1) = data(4, suu) Then
                data(4, suu) = data(4, suu) + Math.Abs(data(1, suu - 1) - data(3, suu))
            End If
            ren = 1
            PictureBox1.Cursor = Cursors.Cross
            suu = suu + 1
            If 従来描画 = 1 Then
                描画()
            Else
                paint描画()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Type code 30. It also stores 太さ in row 6 of the previous entry. suu is not advanced here, so
    ''' the pair stays at the same indices after the click.
    ''' </summary>
    Private Sub グラデーションToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles グラデーションToolStripMenuItem3.Click
        If suu > 1 Then
            data(5, suu - 1) = 30                       '描画タイプの値
            data(5, suu) = 2                            '描画タイプの値
            data(6, suu - 1) = 太さ
            If data(1, suu - 1) = data(3, suu) Then
                data(3, suu) = data(3, suu) + Math.Abs(data(2, suu - 1) - data(4, suu))
            End If
            If data(2, suu - 1) = data(4, suu) Then
                data(4, suu) = data(4, suu) + Math.Abs(data(1, suu - 1) - data(3, suu))
            End If
            ' The redraw and 線情報 run before ren and the cursor are set, which is the reverse of
            ' the order in the other handlers.
            If 従来描画 = 1 Then
                描画()
            Else
                paint描画()
            End If
            線情報()
            ren = 1
            PictureBox1.Cursor = Cursors.Cross
        End If

    End Sub

    ''' <summary>
    ''' 升目 equal to 1 becomes 0, and any other value becomes 1. Me.Refresh repaints the form at
    ''' once, then 描画タイプ is reset to 0 before 描画 runs.
    ''' </summary>
    Public Sub グリッド()
        If 升目 = 1 Then
            升目 = 0
        Else
            升目 = 1
        End If
        Me.Refresh()
        描画タイプ = 0
        描画()
    End Sub


    ''' <summary>
    ''' Only repaints the form; data, suu and the drawing flags are left untouched.
    ''' </summary>
    Private Sub クリアToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles クリアToolStripMenuItem.Click
        Me.Refresh()
    End Sub

End Class
