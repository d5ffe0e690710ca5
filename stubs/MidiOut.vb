' Stand-in for the MIDI output device (winmm.DLL's midiOut calls), which this machine does not have.
' It opens no device: each short message sent is written to the console as status, note, velocity.
Public Module MidiOut

    Private 次のハンドル As Integer = 1

    Public Function midiOutOpen(ByRef hMidiOut As Integer, ByVal uDeviceID As Integer, ByVal dwCallback As Integer, ByVal dwInstance As Integer, ByVal dwFlags As Integer) As Integer
        hMidiOut = 次のハンドル
        次のハンドル += 1
        Console.WriteLine("MIDI open " & hMidiOut)
        Return 0
    End Function

    ''' <summary>
    ''' dwMsg packs a short MIDI message: the status in the low byte, the first data byte in bits
    ''' 8–15, and the second in bits 16–23.
    ''' </summary>
    Public Function midiOutShortMsg(ByVal hMidiOut As Integer, ByVal dwMsg As UInteger) As Integer
        Console.WriteLine("MIDI " & (dwMsg And &HFFUI) & "," & ((dwMsg >> 8) And &HFFUI) & "," & ((dwMsg >> 16) And &HFFUI))
        Return 0
    End Function

    Public Function midiOutClose(ByVal hMidiOut As Integer) As Integer
        Console.WriteLine("MIDI close " & hMidiOut)
        Return 0
    End Function

End Module
