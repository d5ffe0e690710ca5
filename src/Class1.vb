Public Class Class1

    ''' <summary>
    ''' Plays 射撃\発射音.wav under stCurrentDir. Load reads the file here, so a missing file throws
    ''' in the caller; Play then returns at once and the sound runs on its own.
    ''' </summary>
    Public Sub 発射音(ByVal stCurrentDir As String)
        Dim 音 As New System.Media.SoundPlayer(stCurrentDir & "\射撃\発射音.wav")
        音.Load()
        音.Play()
    End Sub

End Class
