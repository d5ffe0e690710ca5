Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Redraw through PictureBox1_Paint from 開始, then leaves suu and 開始 as 描画 does: on a
    ''' type 70 開始 moves past it; at the end suu is the last record and 開始 is 1.
    ''' </summary>
    Public Sub paint描画()
        paint描画2()
        ' 碁盤 and 射撃 make Paint start at 10000, so the records from 開始 are drawn over it by 描画.
        If 碁盤 = 1 Or 射撃 = 1 Then
            描画()
            Exit Sub
        End If
        If 開始 = 0 Then
            開始 = 1
        End If
        suu = 開始
        Do While data(5, suu) <> 70 And data(5, suu) <> 0
            suu = suu + 1
        Loop
        If data(5, suu) = 70 Then
            開始 = suu + 1
            Exit Sub
        End If
        コマ送り = 0
        suu = suu - 1
        描画タイプ = 2
        開始 = 1
    End Sub

    ''' <summary>
    ''' The repaint alone: Paint replays from 開始 (背景 2 for the call) and suu is left where Paint
    ''' stopped. 赤, 緑 and 青 are kept, as 描画 keeps them.
    ''' </summary>
    Public Sub paint描画2()
        Dim 背景2 As Integer = 背景
        Dim x96 As Integer = 赤
        Dim x98 As Integer = 緑
        Dim x99 As Integer = 青
        Application.DoEvents()
        背景 = 2
        PictureBox1.Refresh()
        背景 = 背景2
        赤 = x96
        緑 = x98
        青 = x99
    End Sub

    ''' <summary>
    ''' Draws the background records from 10000 over the picture; suu and 開始 stay.
    ''' </summary>
    Public Sub 背景描画()
        Dim suu2 As Integer = suu
        Dim 開始2 As Integer = 開始
        開始 = 10000
        描画()
        suu = suu2
        開始 = 開始2
    End Sub

    ''' <summary>
    ''' Clears records 10000 to 19999; the keyboard layout from 20000 stays.
    ''' </summary>
    Public Sub 背景クリア()
        Dim i As Integer
        Dim 数 As Integer
        For i = 10000 To 19999
            For 数 = 0 To 10
                data(数, i) = 0
            Next
            文字(i) = ""
            フォント(i) = ""
        Next
    End Sub

    ''' <summary>
    ''' Copies the records from 1 to the first free slot from 10000, as 背景に移動 does, but keeps
    ''' them.
    ''' </summary>
    Public Sub 背景にコピー()
        Dim i As Integer
        Dim k As Integer
        Dim 数 As Integer
        For k = 10000 To data_suu
            If data(5, k) = 0 Then
                Exit For
            End If
        Next
        i = 1
        Do Until data(5, i) = 0
            For 数 = 1 To 10
                data(数, k) = data(数, i)
            Next
            文字(k) = 文字(i)
            フォント(k) = フォント(i)
            i = i + 1
            k = k + 1
        Loop
    End Sub

    Public Sub 全クリア()
        描画データ初期化2()
        開始 = 1
    End Sub

    Public Sub 拡張設定クリア()
        拡張設定 = 0
        拡張設定ToolStripMenuItem.BackColor = Color.White
        拡張２設定ToolStripMenuItem.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' 楽器コード1 (the program change PlayNote sends) from an instrument file; kept on cancel.
    ''' </summary>
    Public Sub 楽器呼出1()
        楽器名 = 楽器コード1
        楽器ファイル()
        楽器コード1 = 楽器名
    End Sub

    Public Sub 楽器呼出2()
        楽器名 = 楽器コード2
        楽器ファイル()
        楽器コード2 = 楽器名
    End Sub

    ' 楽器呼び出し opens its dialog in 作業フォルダ and sets the file names, 回転角 and 描画タイプ.
    Private Sub 楽器ファイル()
        Dim フォルダ As String = 作業フォルダ
        Dim 名 As String = ファイル名
        Dim 上書名 As String = 上書ファイル名
        Dim 角 As String = 回転角
        Dim タイプ As Integer = 描画タイプ
        作業フォルダ = "\MIDI関係"
        楽器呼び出し()
        作業フォルダ = フォルダ
        ファイル名 = 名
        上書ファイル名 = 上書名
        回転角 = 角
        描画タイプ = タイプ
    End Sub

    ''' <summary>
    ''' Removes the last note entry recorded from 10000: its last row and the rows before it back to
    ''' the previous 100, 101, 102 or 70 row (a key 2 rows, an ocarina note 14, a chord its rows).
    ''' </summary>
    Public Sub MIDI一つ戻す()
        Dim S As Integer
        Dim 数 As Integer
        For S = 10000 To 19999
            If data(5, S) = 0 Then Exit For
        Next S
        S = S - 1
        Do While S >= 10000
            For 数 = 0 To 10
                data(数, S) = 0
            Next
            文字(S) = ""
            フォント(S) = ""
            S = S - 1
            Select Case data(5, S)
                Case 0, 70, 100, 101, 102
                    Exit Do
            End Select
        Loop
    End Sub

End Class
