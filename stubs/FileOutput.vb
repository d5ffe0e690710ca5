' Stand-in for VB's run-time file output (FileOpen for Output, PrintLine, FileClose) under Mono, whose
' run-time writes UTF-8 where the program's Windows wrote Shift-JIS, the encoding every reader here reads.
' A file opened for Output is written in Shift-JIS with CR LF line ends; each line is its items' text
' joined (the callers pass one string each). Other modes and file numbers not opened here go on to
' Microsoft.VisualBasic.FileSystem.
Public Module FileOutput

    Private 出力 As New System.Collections.Generic.Dictionary(Of Integer, System.IO.StreamWriter)

    Public Sub FileOpen(ByVal FileNumber As Integer, ByVal FileName As String, ByVal Mode As OpenMode, Optional ByVal Access As OpenAccess = OpenAccess.Default, Optional ByVal Share As OpenShare = OpenShare.Default, Optional ByVal RecordLength As Integer = -1)
        If Mode = OpenMode.Output Then
            出力.Add(FileNumber, New System.IO.StreamWriter(FileName, False, System.Text.Encoding.GetEncoding("shift-jis")))
        Else
            Global.Microsoft.VisualBasic.FileSystem.FileOpen(FileNumber, FileName, Mode, Access, Share, RecordLength)
        End If
    End Sub

    Public Sub PrintLine(ByVal FileNumber As Integer, ByVal ParamArray Output() As Object)
        If 出力.ContainsKey(FileNumber) Then
            出力(FileNumber).Write(String.Concat(Output) & vbCrLf)
        Else
            Global.Microsoft.VisualBasic.FileSystem.PrintLine(FileNumber, Output)
        End If
    End Sub

    ' With no number every file is closed, as VB's FileClose does.
    Public Sub FileClose(ByVal ParamArray FileNumbers() As Integer)
        If FileNumbers.Length = 0 Then
            For Each w As System.IO.StreamWriter In 出力.Values
                w.Close()
            Next
            出力.Clear()
            Global.Microsoft.VisualBasic.FileSystem.FileClose()
        End If
        For Each n As Integer In FileNumbers
            If 出力.ContainsKey(n) Then
                出力(n).Close()
                出力.Remove(n)
            Else
                Global.Microsoft.VisualBasic.FileSystem.FileClose(n)
            End If
        Next
    End Sub

End Module
