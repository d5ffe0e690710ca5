' The tests' hands: they start Form1 as the program does and drive it through its own events,
' and answer its message boxes and dialogs as a person would.
Public Module 操作

    Private WithEvents 応答タイマー As Timer
    Private ReadOnly 答え As New Queue(Of String)

    ''' <summary>Form1 built by its Sub New and shown; the mouse passes over it, which runs the licence check.</summary>
    Public Function 起動() As zalmerix.Form1
        Dim f As New zalmerix.Form1
        f.Show()
        Application.DoEvents()
        呼ぶ(f, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
        Return f
    End Function

    Public Function 呼ぶ(対象 As Object, 名前 As String, ParamArray 引数() As Object) As Object
        Dim t = 対象.GetType()
        Do
            Dim m = t.GetMethod(名前, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.DeclaredOnly)
            If m IsNot Nothing Then Return m.Invoke(対象, 引数)
            t = t.BaseType
        Loop
    End Function

    Public Sub キー(f As Form, k As Keys)
        呼ぶ(f, "OnKeyDown", New KeyEventArgs(k))
        Application.DoEvents()
    End Sub

    Public Sub 移る(f As zalmerix.Form1, x As Integer, y As Integer)
        呼ぶ(f.PictureBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, x, y, 0))
    End Sub

    Public Sub クリック(f As zalmerix.Form1, x As Integer, y As Integer, Optional ボタン As MouseButtons = MouseButtons.Left)
        移る(f, x, y)
        呼ぶ(f.PictureBox1, "OnMouseClick", New MouseEventArgs(ボタン, 1, x, y, 0))
        Application.DoEvents()
    End Sub

    ''' <summary>The colour the screen shows at a point of the canvas: the program draws there through CreateGraphics.</summary>
    Public Function 画素(f As zalmerix.Form1, x As Integer, y As Integer) As Integer
        Application.DoEvents()
        Using b As New Bitmap(1, 1), g = Graphics.FromImage(b)
            g.CopyFromScreen(f.PictureBox1.PointToScreen(New Point(x, y)), Point.Empty, New Size(1, 1))
            Return b.GetPixel(0, 0).ToArgb()
        End Using
    End Function

    ''' <summary>
    ''' The answers, in order, to the next modal windows: a button's text for a message box, a file name
    ''' for a file dialog, "OK" for any other dialog.
    ''' </summary>
    Public Sub 答える(ParamArray 返事() As String)
        For Each r In 返事
            答え.Enqueue(r)
        Next
        If 応答タイマー Is Nothing Then 応答タイマー = New Timer With {.Interval = 50}
        応答タイマー.Start()
    End Sub

    Public ReadOnly Property 残りの答え As Integer
        Get
            Return 答え.Count
        End Get
    End Property

    Private Sub 応答タイマー_Tick(sender As Object, e As EventArgs) Handles 応答タイマー.Tick
        For Each fm As Form In Application.OpenForms
            If Not fm.Modal OrElse 答え.Count = 0 Then Continue For
            Dim r = 答え.Dequeue()
            Dim 名 = 探す(fm, r)
            If TypeOf 名 Is ComboBox Then
                名.Text = r
                CType(fm.AcceptButton, Button).PerformClick()
            ElseIf TypeOf 名 Is Button Then
                CType(名, Button).PerformClick()
            Else
                fm.DialogResult = DialogResult.OK
            End If
            If 答え.Count = 0 Then 応答タイマー.Stop()
            Exit Sub
        Next
    End Sub

    Private Function 探す(c As Control, r As String) As Control
        For Each k As Control In c.Controls
            If TypeOf k Is ComboBox AndAlso CType(k, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then Return k
            If TypeOf k Is Button AndAlso k.Text = r Then Return k
            Dim 見つけた = 探す(k, r)
            If 見つけた IsNot Nothing Then Return 見つけた
        Next
        Return Nothing
    End Function

End Module
