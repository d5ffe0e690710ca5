Public Class Form3
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As New Label
    Friend WithEvents Label2 As New Label
    Friend WithEvents Button1 As New Button

    ''' <summary>
    ''' Only shows where the licence file goes: the caller puts the Readme folder in Label2, where
    ''' ライセンス確認 reads the first line of Coro.ini.
    ''' </summary>
    Public Sub New()
        Me.Text = "ライセンス登録"
        Me.ClientSize = New Size(560, 120)
        Label1.Text = "ライセンスファイル（Coro.ini）を次のフォルダに置いてください。"
        Label1.AutoSize = True
        Label1.Location = New Point(12, 12)
        Label2.AutoSize = True
        Label2.Location = New Point(12, 44)
        Button1.SetBounds(460, 80, 88, 28)
        Button1.Text = "閉じる"
        Me.Controls.AddRange(New Control() {Label1, Label2, Button1})
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
