Public Class Form2
    Inherits System.Windows.Forms.Form

    Friend WithEvents PictureBox1 As New PictureBox
    Friend WithEvents PictureBox2 As New PictureBox
    Friend WithEvents DataGridView1 As New DataGridView
    Friend WithEvents ListView1 As New ListView
    Friend WithEvents Label1 As New Label
    Friend WithEvents Label2 As New Label
    Friend WithEvents Label3 As New Label
    Friend WithEvents Label4 As New Label
    Friend WithEvents Label5 As New Label
    Friend WithEvents Label6 As New Label
    Friend WithEvents Label7 As New Label
    Friend WithEvents Label8 As New Label
    Friend WithEvents Button1 As New Button

    Public Sub New()
        Me.Text = "画像保存"
        Me.ClientSize = New Size(840, 620)
        Dim k As Integer = 0
        For Each l As Label In New Label() {Label2, Label3, Label4, Label5, Label6, Label7, Label8}
            l.Text = ""
            l.AutoSize = True
            l.Location = New Point(8 + k * 80, 30)
            k += 1
        Next
        Label1.Text = ""
        Label1.AutoSize = True
        Label1.Location = New Point(8, 8)
        PictureBox1.SetBounds(8, 56, 560, 380)
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        PictureBox1.BorderStyle = BorderStyle.FixedSingle
        PictureBox2.SetBounds(576, 56, 120, 120)
        PictureBox2.SizeMode = PictureBoxSizeMode.Zoom
        ListView1.SetBounds(576, 184, 256, 252)
        DataGridView1.SetBounds(8, 444, 824, 130)
        Button1.SetBounds(744, 582, 88, 28)
        Button1.Text = "閉じる"
        Button1.DialogResult = DialogResult.OK
        Me.AcceptButton = Button1
        Me.CancelButton = Button1
        Me.Controls.AddRange(New Control() {Label1, Label2, Label3, Label4, Label5, Label6, Label7, Label8, _
            PictureBox1, PictureBox2, ListView1, DataGridView1, Button1})
    End Sub

    ''' <summary>
    ''' The caller hands over the background image and the records as a table (columns No, X1, Y1,
    ''' X2, Y2, REN, Size, 赤, 緑, 青). The plain strokes are drawn onto a copy of the image, up to
    ''' the first type 70: dots (1, 3) at X1, Y1, and continuations (2, 4) from the previous record's
    ''' X2, Y2 after a dot or a ruler line (40). The copy is shown and written to Label1's path in its
    ''' extension's format; an empty Label1 (cancelled dialog) writes nothing.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim 画像 As New Bitmap(PictureBox1.Image)
        Dim g As Graphics = Graphics.FromImage(画像)
        Dim m, 種類 As Integer
        Dim 前 As DataRow = Nothing
        Dim p As Pen
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        For Each r As DataRow In CType(DataGridView1.DataSource, DataTable).Rows
            種類 = CInt(r(5))
            If 種類 = 70 Then Exit For
            Select Case 種類
                Case 1, 3
                    g.FillEllipse(New SolidBrush(Color.FromArgb(CInt(r(7)), CInt(r(8)), CInt(r(9)))), _
                        CSng(r(1)) - CSng(r(6)) / 2, CSng(r(2)) - CSng(r(6)) / 2, CSng(r(6)), CSng(r(6)))
                    m = 1
                Case 2, 4
                    If m = 1 Or m = 40 Then
                        p = New Pen(Color.FromArgb(CInt(前(7)), CInt(前(8)), CInt(前(9))), CSng(r(6)))
                        If m = 1 Then
                            p.StartCap = Drawing2D.LineCap.Round
                            p.EndCap = Drawing2D.LineCap.Round
                        End If
                        g.DrawLine(p, CSng(前(3)), CSng(前(4)), CSng(r(3)), CSng(r(4)))
                        p.Dispose()
                    End If
                Case Else
                    m = 種類
            End Select
            前 = r
        Next
        g.Dispose()
        PictureBox1.Image = 画像

        If Label1.Text <> "" Then
            Select Case LCase(System.IO.Path.GetExtension(Label1.Text))
                Case ".png"
                    画像.Save(Label1.Text, Imaging.ImageFormat.Png)
                Case ".bmp"
                    画像.Save(Label1.Text, Imaging.ImageFormat.Bmp)
                Case ".gif"
                    画像.Save(Label1.Text, Imaging.ImageFormat.Gif)
                Case Else
                    画像.Save(Label1.Text, Imaging.ImageFormat.Jpeg)
            End Select
        End If
    End Sub

End Class
