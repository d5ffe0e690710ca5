' Plays note rows from the shared data table through the Windows MIDI output, and builds chord
' rows from key presses. midi and midi1 each open hMidi, read the row selected by suu, and pass
' its pitches to PlayNote or PlayHarmony before closing the handle, so nothing here keeps the
' device open between calls. The three chord builders turn a keycode plus the オクターブ, 和音 and 和音反転
' fields into MIDI note numbers. They then scan the table from row 20000 upward to copy matching
' rows into rows 1 to 5. The builders share the class-level counter i, and all of them finish by
' writing the same three flag fields.
Imports System.Threading


Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "MIDIの宣言"

#End Region
#Region "MIDI演奏用"
    ''' <summary>
    ''' Plays the row at index suu. Column 6 times 30 gives the base length and the Label5 speed
    ''' value scales it. Columns 1 to 4 and 7 to 9 supply up to seven pitches, and the first "0"
    ''' found after slot 2 ends the chord.
    ''' </summary>
    Public Sub midi()
        ' Device id -1 is the Win32 MIDI mapper. The handle is stored in the shared hMidi and
        ' closed at the end of this method, so any use of hMidi by the playback calls falls inside
        ' this open and close pair.
        midiOutOpen(hMidi, -1, 0, 0, 0)
        ' The seven pitch slots are Strings so each one can be compared with "0" and "132" as
        ' text. 和音音程 is resized below to exactly the number of notes sounded.
        Dim 和音音程() As UInteger, 音程1, 音程2, 音程3, 音程4, 音程5, 音程6, 音程7 As String

        ' Held as a String, so the arithmetic below runs through run-time conversion back to a
        ' number.
        Dim 長さ As String
        ' Column 6 of the row is a length count, and multiplying by 30 gives the base length; for
        ' example, 7 gives 210.
        If オカリナ = 1 Then
            長さ = data(6, suu) * 30
        Else
            長さ = data(6, suu) * 30
        End If
        ' A positive speed shortens the note by (speed + 1) tenths. With a length of 210, speed 2
        ' removes 63 and leaves 147, and speed 9 removes ten tenths and leaves 0.
        If Val(Label5.Text) > 0 Then
            長さ -= 長さ * (Val(Label5.Text) + 1) / 10
        End If
        ' A negative speed lengthens the note because (speed - 1) is negative: 210 with speed -2
        ' gains 63 and becomes 273. Speed 0 matches neither test, so the length is unchanged.
        If Val(Label5.Text) < 0 Then
            長さ -= 長さ * (Val(Label5.Text) - 1) / 10
        End If
        ' Speeds of 10 and above push the length below zero, and this clamp stops a negative
        ' length reaching the wait and playback calls.
        If 長さ < 0 Then
            長さ = 0
        End If
        ' Slideshow playback shifts the length by a further 15 per speed step, and clamps it again.
        ' For example, 210 - 2*15 = 180; speed 9 gives 0 - 135, which becomes 0.
        If 作業フォルダ = "\スライドショー" Then
            長さ -= Val(Label5.Text) * 30 / 2
            If 長さ < 0 Then
                長さ = 0
            End If
        End If
        音程1 = data(1, suu)
        音程2 = data(2, suu)
        音程3 = data(3, suu)
        音程4 = data(4, suu)
        音程5 = data(7, suu)
        音程6 = data(8, suu)
        音程7 = data(9, suu)
        ' The value 132 in slot 1 sounds nothing and only waits a quarter of the length. For
        ' example, 147 / 4 = 36.75, which the implicit conversion to Integer rounds to a 37 ms
        ' sleep.
        If 音程1 = "132" Then
            Thread.Sleep(長さ / 4)
        ElseIf 音程1 <> "0" And 音程2 = "0" Then
            ' A single note is played when slot 2 is "0"; in that case slots 3 onward are never
            ' looked at.
            PlayNote(音程1, 長さ)
        ElseIf 音程3 = "0" Then
            ' From here on, the first slot holding "0" among slots 3 to 7 decides the chord size.
            ' A "0" in slot 3 gives two notes, a "0" in slot 7 gives six, and an earlier "0" wins
            ' even if later slots are filled.
            ReDim 和音音程(1)
            和音音程(0) = 音程1
            和音音程(1) = 音程2
            PlayHarmony(和音音程, 長さ)
        ElseIf 音程4 = "0" Then
            ReDim 和音音程(2)
            和音音程(0) = 音程1
            和音音程(1) = 音程2
            和音音程(2) = 音程3
            PlayHarmony(和音音程, 長さ)
        ElseIf 音程5 = "0" Then
            ' Slot 5 is read from column 7, not column 5, so chords of five or more notes skip
            ' columns 5 and 6 of the row.
            ReDim 和音音程(3)
            和音音程(0) = 音程1
            和音音程(1) = 音程2
            和音音程(2) = 音程3
            和音音程(3) = 音程4
            PlayHarmony(和音音程, 長さ)
        ElseIf 音程6 = "0" Then
            ReDim 和音音程(4)
            和音音程(0) = 音程1
            和音音程(1) = 音程2
            和音音程(2) = 音程3
            和音音程(3) = 音程4
            和音音程(4) = 音程5
            PlayHarmony(和音音程, 長さ)
        ElseIf 音程7 = "0" Then
            ReDim 和音音程(5)
            和音音程(0) = 音程1
            和音音程(1) = 音程2
            和音音程(2) = 音程3
            和音音程(3) = 音程4
            和音音程(4) = 音程5
            和音音程(5) = 音程6
            PlayHarmony(和音音程, 長さ)
        Else
            ' Seven notes is the maximum: no slot from 3 to 7 was "0", and column 9 supplies the
            ' last note.
            ReDim 和音音程(6)
            和音音程(0) = 音程1
            和音音程(1) = 音程2
            和音音程(2) = 音程3
            和音音程(3) = 音程4
            和音音程(4) = 音程5
            和音音程(5) = 音程6
            和音音程(6) = 音程7
            PlayHarmony(和音音程, 長さ)
        End If
        ' Because the device is closed here, every call of midi opens and closes it once, even for
        ' the 132 wait where no note is sent.
        midiOutClose(hMidi) 'MIDI出力を閉じる

    End Sub
    ''' <summary>
    ''' Plays only slot 1 of the row at suu with a fixed length of 300. It ignores the speed label,
    ''' column 6 and every chord slot. The value 132 waits 75 ms, and 0 plays nothing but still
    ''' opens and closes the device.
    ''' </summary>
    Public Sub midi1()
        midiOutOpen(hMidi, -1, 0, 0, 0)
        ' 長さ is a String holding 300; it is converted back to a number for the quarter-length
        ' wait.
        Dim 音程, 長さ As String
        長さ = 300
        音程 = data(1, suu)
        If 音程 = "132" Then
            Thread.Sleep(長さ / 4)
        ElseIf 音程 <> "0" Then
            PlayNote(音程, 長さ)
        End If
        midiOutClose(hMidi) 'MIDI出力を閉じる


    End Sub
#End Region
#Region "和音位置"
    ''' <summary>
    ''' When set to 1, 和音コード places its second and third added notes 12 semitones lower; any other
    ''' value keeps them above the root.
    ''' </summary>
    Public 和音反転 As Integer
    ''' <summary>
    ''' All three chord builders reset this to 0 when they finish.
    ''' </summary>
    Public 和音指定 As Integer
    ''' <summary>
    ''' Selects the chord shape that 和音コード builds, from 1 to 9; any other value leaves all three
    ''' added notes at 0.
    ''' </summary>
    Public 和音 As Integer
#End Region
    ''' <summary>
    ''' Read by midi when it computes the note length.
    ''' </summary>
    Public オカリナ As Integer
    ''' <summary>
    ''' Values 0 to 3 pick the register for all three chord builders, and each step raises every
    ''' pitch by 12. Any other value leaves the pitches at 0.
    ''' </summary>
    Public オクターブ As Integer
#Region "和音コード10"
    ''' <summary>
    ''' Builds a four-note chord from keycode and オクターブ. Each key selects a root on the white-key
    ''' scale and adds the third, fifth and seventh scale notes above it; those four pitches then
    ''' drive the table scan that fills rows 1 to 5.
    ''' </summary>
    Public Sub 和音コード10(keycode As Integer)
        Dim 音程1, 音程2, 音程3, 音程4 As Integer
        ' In the octave 0 table, keycode 90 gives 36, 40, 43, 47 (root plus 4, 7 and 11
        ' semitones). Keycode 88 gives 38, 41, 45, 48 (root plus 3, 7 and 10), because the stacked
        ' notes follow the scale rather than fixed intervals.
        If オクターブ = 0 Then
            If keycode = 90 Then
                音程1 = 36
                音程2 = 40
                音程3 = 43
                音程4 = 47
            End If
            If keycode = 88 Then
                音程1 = 38
                音程2 = 41
                音程3 = 45
                音程4 = 48
            End If
            If keycode = 67 Then
                音程1 = 40
                音程2 = 43
                音程3 = 47
                音程4 = 50
            End If
            If keycode = 86 Then
                音程1 = 41
                音程2 = 45
                音程3 = 48
                音程4 = 52
            End If
            If keycode = 66 Then
                音程1 = 43
                音程2 = 47
                音程3 = 50
                音程4 = 53
            End If
            If keycode = 78 Then
                音程1 = 45
                音程2 = 48
                音程3 = 52
                音程4 = 55
            End If
            If keycode = 77 Then
                音程1 = 47
                音程2 = 50
                音程3 = 53
                音程4 = 57
            End If
            If keycode = 188 Then
                音程1 = 48
                音程2 = 52
                音程3 = 55
                音程4 = 59
            End If
            If keycode = 190 Then
                音程1 = 50
                音程2 = 53
                音程3 = 57
                音程4 = 60
            End If
            If keycode = 191 Then
                音程1 = 52
                音程2 = 55
                音程3 = 59
                音程4 = 62
            End If
            If keycode = 226 Then
                音程1 = 53
                音程2 = 57
                音程3 = 60
                音程4 = 64
            End If
        End If
        ' Same rows as octave 0 with 12 added to every pitch; for example, keycode 90 gives 48,
        ' 52, 55, 59.
        If オクターブ = 1 Then
            If keycode = 90 Then
                音程1 = 48
                音程2 = 52
                音程3 = 55
                音程4 = 59
            End If
            If keycode = 88 Then
                音程1 = 50
                音程2 = 53
                音程3 = 57
                音程4 = 60
            End If
            If keycode = 67 Then
                音程1 = 52
                音程2 = 55
                音程3 = 59
                音程4 = 62
            End If
            If keycode = 86 Then
                音程1 = 53
                音程2 = 57
                音程3 = 60
                音程4 = 64
            End If
            If keycode = 66 Then
                音程1 = 55
                音程2 = 59
                音程3 = 62
                音程4 = 65
            End If
            If keycode = 78 Then
                音程1 = 57
                音程2 = 60
                音程3 = 64
                音程4 = 67
            End If
            If keycode = 77 Then
                音程1 = 59
                音程2 = 62
                音程3 = 65
                音程4 = 69
            End If
            If keycode = 188 Then
                音程1 = 60
                音程2 = 64
                音程3 = 67
                音程4 = 71
            End If
            If keycode = 190 Then
                音程1 = 62
                音程2 = 65
                音程3 = 69
                音程4 = 72
            End If
            If keycode = 191 Then
                音程1 = 64
                音程2 = 67
                音程3 = 71
                音程4 = 74
            End If
            If keycode = 226 Then
                音程1 = 65
                音程2 = 69
                音程3 = 72
                音程4 = 76
            End If
        End If
        ' Octave 2 adds 24 to the octave 0 rows, so keycode 90 starts at 60.
        If オクターブ = 2 Then
            If keycode = 90 Then
                音程1 = 60
                音程2 = 64
                音程3 = 67
                音程4 = 71
            End If
            If keycode = 88 Then
                音程1 = 62
                音程2 = 65
                音程3 = 69
                音程4 = 72
            End If
            If keycode = 67 Then
                音程1 = 64
                音程2 = 67
                音程3 = 71
                音程4 = 74
            End If
            If keycode = 86 Then
                音程1 = 65
                音程2 = 69
                音程3 = 72
                音程4 = 76
            End If
            If keycode = 66 Then
                音程1 = 67
                音程2 = 71
                音程3 = 74
                音程4 = 77
            End If
            If keycode = 78 Then
                音程1 = 69
                音程2 = 72
                音程3 = 76
                音程4 = 79
            End If
            If keycode = 77 Then
                音程1 = 71
                音程2 = 74
                音程3 = 77
                音程4 = 81
            End If
            If keycode = 188 Then
                音程1 = 72
                音程2 = 76
                音程3 = 79
                音程4 = 83
            End If
            If keycode = 190 Then
                音程1 = 74
                音程2 = 77
                音程3 = 81
                音程4 = 84
            End If
            If keycode = 191 Then
                音程1 = 76
                音程2 = 79
                音程3 = 83
                音程4 = 86
            End If
            If keycode = 226 Then
                音程1 = 77
                音程2 = 81
                音程3 = 84
                音程4 = 88
            End If
        End If
        ' This is the highest register, where keycode 226 reaches 100 for the top note.
        If オクターブ = 3 Then
            If keycode = 90 Then
                音程1 = 72
                音程2 = 76
                音程3 = 79
                音程4 = 83
            End If
            If keycode = 88 Then
                音程1 = 74
                音程2 = 77
                音程3 = 81
                音程4 = 84
            End If
            If keycode = 67 Then
                音程1 = 76
                音程2 = 79
                音程3 = 83
                音程4 = 86
            End If
            If keycode = 86 Then
                音程1 = 77
                音程2 = 81
                音程3 = 84
                音程4 = 88
            End If
            If keycode = 66 Then
                音程1 = 79
                音程2 = 83
                音程3 = 86
                音程4 = 89
            End If
            If keycode = 78 Then
                音程1 = 81
                音程2 = 84
                音程3 = 88
                音程4 = 91
            End If
            If keycode = 77 Then
                音程1 = 83
                音程2 = 86
                音程3 = 89
                音程4 = 93
            End If
            If keycode = 188 Then
                音程1 = 84
                音程2 = 88
                音程3 = 91
                音程4 = 95
            End If
            If keycode = 190 Then
                音程1 = 86
                音程2 = 89
                音程3 = 93
                音程4 = 96
            End If
            If keycode = 191 Then
                音程1 = 88
                音程2 = 91
                音程3 = 95
                音程4 = 98
            End If
            If keycode = 226 Then
                音程1 = 89
                音程2 = 93
                音程3 = 96
                音程4 = 100
            End If
        End If
        ' An unmatched keycode leaves all four pitches at 0, so the scan below can then match only
        ' marker rows whose pitch column is 0.
        Dim j As Integer
        ' i is a class-level field, not a local, so this scan changes it for any other code that
        ' reads i. The search always restarts at row 20000.
        i = 20000
        ' Rows from 20000 onward form a lookup table that ends at the first row whose column 5
        ' compares equal to Nothing. A row matches when column 5 is 100 and column 1 equals a
        ' wanted pitch.
        Do While data(5, i) <> Nothing
            ' On a match, the row just above the marker is copied into the target row, not the
            ' marker itself. Columns 1 to 10 are copied, and a later match for the same pitch
            ' overwrites an earlier one.
            If (data(5, i) = 100 And data(1, i) = 音程1) Then
                For j = 1 To 10 Step 1
                    data(j, 1) = data(j, i - 1)
                Next
            End If
            If (data(5, i) = 100 And data(1, i) = 音程2) Then
                For j = 1 To 10 Step 1
                    data(j, 2) = data(j, i - 1)
                Next
            End If
            If (data(5, i) = 100 And data(1, i) = 音程3) Then
                For j = 1 To 10 Step 1
                    data(j, 3) = data(j, i - 1)
                Next
            End If
            ' The fourth pitch fills row 4 and also seeds row 5 from the marker row itself. It
            ' then overwrites row 5's columns 1 to 4 with the chord's pitches and column 6 with
            ' 太さ. If no marker matches 音程4, row 5 keeps its previous contents.
            If (data(5, i) = 100 And data(1, i) = 音程4) Then
                For j = 1 To 10 Step 1
                    data(j, 4) = data(j, i - 1)
                    data(j, 5) = data(j, i)
                Next
                data(1, 5) = 音程1
                data(2, 5) = 音程2
                data(3, 5) = 音程3
                data(4, 5) = 音程4
                data(6, 5) = 太さ
            End If
            i += 1
        Loop
        単音設定 = 0
        ' All three chord builders end with the same three assignments, so the state they leave
        ' behind does not depend on which builder ran.
        MIDI拡張設定 = 9
        和音指定 = 0
    End Sub
#End Region
#Region "和音コード8"
    ''' <summary>
    ''' Uses the same lookup tables and table scan as 和音コード10, but raises the third note a semitone
    ''' and drops the fourth before the scan, leaving a three-note chord.
    ''' </summary>
    Public Sub 和音コード8(keycode As Integer)
        Dim 音程1, 音程2, 音程3, 音程4 As Integer
        ' Keycodes and octaves map exactly as in 和音コード10, so a change to a key or register has to
        ' be made in both tables.
        If オクターブ = 0 Then
            If keycode = 90 Then
                音程1 = 36
                音程2 = 40
                音程3 = 43
                音程4 = 47
            End If
            If keycode = 88 Then
                音程1 = 38
                音程2 = 41
                音程3 = 45
                音程4 = 48
            End If
            If keycode = 67 Then
                音程1 = 40
                音程2 = 43
                音程3 = 47
                音程4 = 50
            End If
            If keycode = 86 Then
                音程1 = 41
                音程2 = 45
                音程3 = 48
                音程4 = 52
            End If
            If keycode = 66 Then
                音程1 = 43
                音程2 = 47
                音程3 = 50
                音程4 = 53
            End If
            If keycode = 78 Then
                音程1 = 45
                音程2 = 48
                音程3 = 52
                音程4 = 55
            End If
            If keycode = 77 Then
                音程1 = 47
                音程2 = 50
                音程3 = 53
                音程4 = 57
            End If
            If keycode = 188 Then
                音程1 = 48
                音程2 = 52
                音程3 = 55
                音程4 = 59
            End If
            If keycode = 190 Then
                音程1 = 50
                音程2 = 53
                音程3 = 57
                音程4 = 60
            End If
            If keycode = 191 Then
                音程1 = 52
                音程2 = 55
                音程3 = 59
                音程4 = 62
            End If
            If keycode = 226 Then
                音程1 = 53
                音程2 = 57
                音程3 = 60
                音程4 = 64
            End If
        End If
        If オクターブ = 1 Then
            If keycode = 90 Then
                音程1 = 48
                音程2 = 52
                音程3 = 55
                音程4 = 59
            End If
            If keycode = 88 Then
                音程1 = 50
                音程2 = 53
                音程3 = 57
                音程4 = 60
            End If
            If keycode = 67 Then
                音程1 = 52
                音程2 = 55
                音程3 = 59
                音程4 = 62
            End If
            If keycode = 86 Then
                音程1 = 53
                音程2 = 57
                音程3 = 60
                音程4 = 64
            End If
            If keycode = 66 Then
                音程1 = 55
                音程2 = 59
                音程3 = 62
                音程4 = 65
            End If
            If keycode = 78 Then
                音程1 = 57
                音程2 = 60
                音程3 = 64
                音程4 = 67
            End If
            If keycode = 77 Then
                音程1 = 59
                音程2 = 62
                音程3 = 65
                音程4 = 69
            End If
            If keycode = 188 Then
                音程1 = 60
                音程2 = 64
                音程3 = 67
                音程4 = 71
            End If
            If keycode = 190 Then
                音程1 = 62
                音程2 = 65
                音程3 = 69
                音程4 = 72
            End If
            If keycode = 191 Then
                音程1 = 64
                音程2 = 67
                音程3 = 71
                音程4 = 74
            End If
            If keycode = 226 Then
                音程1 = 65
                音程2 = 69
                音程3 = 72
                音程4 = 76
            End If
        End If
        If オクターブ = 2 Then
            If keycode = 90 Then
                音程1 = 60
                音程2 = 64
                音程3 = 67
                音程4 = 71
            End If
            If keycode = 88 Then
                音程1 = 62
                音程2 = 65
                音程3 = 69
                音程4 = 72
            End If
            If keycode = 67 Then
                音程1 = 64
                音程2 = 67
                音程3 = 71
                音程4 = 74
            End If
            If keycode = 86 Then
                音程1 = 65
                音程2 = 69
                音程3 = 72
                音程4 = 76
            End If
            If keycode = 66 Then
                音程1 = 67
                音程2 = 71
                音程3 = 74
                音程4 = 77
            End If
            If keycode = 78 Then
                音程1 = 69
                音程2 = 72
                音程3 = 76
                音程4 = 79
            End If
            If keycode = 77 Then
                音程1 = 71
                音程2 = 74
                音程3 = 77
                音程4 = 81
            End If
            If keycode = 188 Then
                音程1 = 72
                音程2 = 76
                音程3 = 79
                音程4 = 83
            End If
            If keycode = 190 Then
                音程1 = 74
                音程2 = 77
                音程3 = 81
                音程4 = 84
            End If
            If keycode = 191 Then
                音程1 = 76
                音程2 = 79
                音程3 = 83
                音程4 = 86
            End If
            If keycode = 226 Then
                音程1 = 77
                音程2 = 81
                音程3 = 84
                音程4 = 88
            End If
        End If
        If オクターブ = 3 Then
            If keycode = 90 Then
                音程1 = 72
                音程2 = 76
                音程3 = 79
                音程4 = 83
            End If
            If keycode = 88 Then
                音程1 = 74
                音程2 = 77
                音程3 = 81
                音程4 = 84
            End If
            If keycode = 67 Then
                音程1 = 76
                音程2 = 79
                音程3 = 83
                音程4 = 86
            End If
            If keycode = 86 Then
                音程1 = 77
                音程2 = 81
                音程3 = 84
                音程4 = 88
            End If
            If keycode = 66 Then
                音程1 = 79
                音程2 = 83
                音程3 = 86
                音程4 = 89
            End If
            If keycode = 78 Then
                音程1 = 81
                音程2 = 84
                音程3 = 88
                音程4 = 91
            End If
            If keycode = 77 Then
                音程1 = 83
                音程2 = 86
                音程3 = 89
                音程4 = 93
            End If
            If keycode = 188 Then
                音程1 = 84
                音程2 = 88
                音程3 = 91
                音程4 = 95
            End If
            If keycode = 190 Then
                音程1 = 86
                音程2 = 89
                音程3 = 93
                音程4 = 96
            End If
            If keycode = 191 Then
                音程1 = 88
                音程2 = 91
                音程3 = 95
                音程4 = 98
            End If
            If keycode = 226 Then
                音程1 = 89
                音程2 = 93
                音程3 = 96
                音程4 = 100
            End If
        End If
        音程3 += 1
        音程4 = 0
        ' The two lines above turn keycode 90 at octave 0 from 36, 40, 43, 47 into 36, 40, 44, 0;
        ' an unmatched key ends as 0, 0, 1, 0. Column 4 of row 5 then holds 0, which midi treats
        ' as the end of the chord if that row is played, so it sounds three notes.
        Dim j As Integer
        ' The scan starts again at row 20000 and works exactly as in 和音コード10.
        i = 20000
        Do While data(5, i) <> Nothing
            If (data(5, i) = 100 And data(1, i) = 音程1) Then
                For j = 1 To 10 Step 1
                    data(j, 1) = data(j, i - 1)
                Next
            End If
            If (data(5, i) = 100 And data(1, i) = 音程2) Then
                For j = 1 To 10 Step 1
                    data(j, 2) = data(j, i - 1)
                Next
            End If
            If (data(5, i) = 100 And data(1, i) = 音程3) Then
                For j = 1 To 10 Step 1
                    data(j, 3) = data(j, i - 1)
                Next
            End If
            ' Because 音程4 is 0, rows 4 and 5 are filled only if the table holds a marker row whose
            ' pitch column is 0.
            If (data(5, i) = 100 And data(1, i) = 音程4) Then
                For j = 1 To 10 Step 1
                    data(j, 4) = data(j, i - 1)
                    data(j, 5) = data(j, i)
                Next
                data(1, 5) = 音程1
                data(2, 5) = 音程2
                data(3, 5) = 音程3
                data(4, 5) = 音程4
                data(6, 5) = 太さ
            End If
            i += 1
        Loop
        単音設定 = 0
        MIDI拡張設定 = 9
        和音指定 = 0
    End Sub
#End Region
#Region "和音コード"
    ''' <summary>
    ''' Builds up to four pitches from a single root. keycode and オクターブ pick the root, including
    ''' roots that lie between the scale notes, and 和音 with 和音反転 adds the other notes before the
    ''' same table scan fills rows 1 to 5.
    ''' </summary>
    Public Sub 和音コード(keycode As Integer)
        Dim 音程, j As Integer
        If オクターブ = 0 Then
            ' Keycodes 83, 68, 71, 72, 74, 76 and 187 give the roots between the scale roots; for
            ' example, 37 lies between 36 and 38 at octave 0.
            If keycode = 83 Then
                音程 = 37
            End If
            If keycode = 68 Then
                音程 = 39
            End If
            If keycode = 71 Then
                音程 = 42
            End If
            If keycode = 72 Then
                音程 = 44
            End If
            If keycode = 74 Then
                音程 = 46
            End If
            If keycode = 76 Then
                音程 = 49
            End If
            If keycode = 187 Then
                音程 = 51
            End If

            ' These keycodes give the same roots as the first note of 和音コード10 and 和音コード8.
            If keycode = 90 Then
                音程 = 36
            End If
            If keycode = 88 Then
                音程 = 38
            End If
            If keycode = 67 Then
                音程 = 40
            End If
            If keycode = 86 Then
                音程 = 41
            End If
            If keycode = 66 Then
                音程 = 43
            End If
            If keycode = 78 Then
                音程 = 45
            End If
            If keycode = 77 Then
                音程 = 47
            End If
            If keycode = 188 Then
                音程 = 48
            End If
            If keycode = 190 Then
                音程 = 50
            End If
            If keycode = 191 Then
                音程 = 52
            End If
            If keycode = 226 Then
                音程 = 53
            End If
        End If
        ' Each register adds 12, so keycode 83 gives 37, 49, 61 and 73 at octaves 0 to 3.
        If オクターブ = 1 Then
            If keycode = 83 Then
                音程 = 49
            End If
            If keycode = 68 Then
                音程 = 51
            End If
            If keycode = 71 Then
                音程 = 54
            End If
            If keycode = 72 Then
                音程 = 56
            End If
            If keycode = 74 Then
                音程 = 58
            End If
            If keycode = 76 Then
                音程 = 61
            End If
            If keycode = 187 Then
                音程 = 63
            End If

            If keycode = 90 Then
                音程 = 48
            End If
            If keycode = 88 Then
                音程 = 50
            End If
            If keycode = 67 Then
                音程 = 52
            End If
            If keycode = 86 Then
                音程 = 53
            End If
            If keycode = 66 Then
                音程 = 55
            End If
            If keycode = 78 Then
                音程 = 57
            End If
            If keycode = 77 Then
                音程 = 59
            End If
            If keycode = 188 Then
                音程 = 60
            End If
            If keycode = 190 Then
                音程 = 62
            End If
            If keycode = 191 Then
                音程 = 64
            End If
            If keycode = 226 Then
                音程 = 65
            End If
        End If
        If オクターブ = 2 Then
            If keycode = 83 Then
                音程 = 61
            End If
            If keycode = 68 Then
                音程 = 63
            End If
            If keycode = 71 Then
                音程 = 66
            End If
            If keycode = 72 Then
                音程 = 68
            End If
            If keycode = 74 Then
                音程 = 70
            End If
            If keycode = 76 Then
                音程 = 73
            End If
            If keycode = 187 Then
                音程 = 75
            End If

            If keycode = 90 Then
                音程 = 60
            End If
            If keycode = 88 Then
                音程 = 62
            End If
            If keycode = 67 Then
                音程 = 64
            End If
            If keycode = 86 Then
                音程 = 65
            End If
            If keycode = 66 Then
                音程 = 67
            End If
            If keycode = 78 Then
                音程 = 69
            End If
            If keycode = 77 Then
                音程 = 71
            End If
            If keycode = 188 Then
                音程 = 72
            End If
            If keycode = 190 Then
                音程 = 74
            End If
            If keycode = 191 Then
                音程 = 76
            End If
            If keycode = 226 Then
                音程 = 77
            End If
        End If
        If オクターブ = 3 Then
            If keycode = 83 Then
                音程 = 73
            End If
            If keycode = 68 Then
                音程 = 75
            End If
            If keycode = 71 Then
                音程 = 78
            End If
            If keycode = 72 Then
                音程 = 80
            End If
            If keycode = 74 Then
                音程 = 82
            End If
            If keycode = 76 Then
                音程 = 85
            End If
            If keycode = 187 Then
                音程 = 87
            End If

            If keycode = 90 Then
                音程 = 72
            End If
            If keycode = 88 Then
                音程 = 74
            End If
            If keycode = 67 Then
                音程 = 76
            End If
            If keycode = 86 Then
                音程 = 77
            End If
            If keycode = 66 Then
                音程 = 79
            End If
            If keycode = 78 Then
                音程 = 81
            End If
            If keycode = 77 Then
                音程 = 83
            End If
            If keycode = 188 Then
                音程 = 84
            End If
            If keycode = 190 Then
                音程 = 86
            End If
            If keycode = 191 Then
                音程 = 88
            End If
            If keycode = 226 Then
                音程 = 89
            End If
        End If
        ' 音程1 to 音程3 are set as offsets above the root 音程. 音程3 stays 0 for the three-note shapes
        ' 1, 2, 8 and 9.
        Dim 音程1, 音程2, 音程3 As Integer
        ' Shape 1 adds 4 and 7 semitones, so root 60 gives 64 and 67.
        If 和音 = 1 Then
            ' With 和音反転 = 1, the second added note moves an octave down: root 60 gives 64 and 55,
            ' so that note sounds below the root.
            If 和音反転 = 1 Then
                音程1 = 音程 + 4
                音程2 = 音程 + 7 - 12
                音程3 = 0
            Else
                音程1 = 音程 + 4
                音程2 = 音程 + 7
                音程3 = 0
            End If
        End If
        ' Shape 2 adds 3 and 7, so root 60 gives 63 and 67, or 63 and 55 when inverted.
        If 和音 = 2 Then
            If 和音反転 = 1 Then
                音程1 = 音程 + 3
                音程2 = 音程 + 7 - 12
                音程3 = 0
            Else
                音程1 = 音程 + 3
                音程2 = 音程 + 7
                音程3 = 0
            End If
        End If
        ' Shape 3 adds 4, 7 and 11 (written as 12 - 1). Inverted, root 60 gives 64, 55 and 59.
        If 和音 = 3 Then
            If 和音反転 = 1 Then
                音程1 = 音程 + 4
                音程2 = 音程 + 7 - 12
                音程3 = 音程 + 12 - 1 - 12
            Else
                音程1 = 音程 + 4
                音程2 = 音程 + 7
                音程3 = 音程 + 12 - 1
            End If
        End If
        ' Shape 4 adds 3, 7 and 10; inverting lowers only the last two.
        If 和音 = 4 Then
            If 和音反転 = 1 Then
                音程1 = 音程 + 3
                音程2 = 音程 + 7 - 12
                音程3 = 音程 + 12 - 2 - 12
            Else
                音程1 = 音程 + 3
                音程2 = 音程 + 7
                音程3 = 音程 + 12 - 2
            End If
        End If
        ' Shape 5 adds 4, 7 and 10, and shape 6 below adds 3, 7 and 11.
        If 和音 = 5 Then
            If 和音反転 = 1 Then
                音程1 = 音程 + 4
                音程2 = 音程 + 7 - 12
                音程3 = 音程 + 12 - 2 - 12
            Else
                音程1 = 音程 + 4
                音程2 = 音程 + 7
                音程3 = 音程 + 12 - 2
            End If
        End If
        If 和音 = 6 Then
            If 和音反転 = 1 Then
                音程1 = 音程 + 3
                音程2 = 音程 + 7 - 12
                音程3 = 音程 + 12 - 1 - 12
            Else
                音程1 = 音程 + 3
                音程2 = 音程 + 7
                音程3 = 音程 + 12 - 1
            End If
        End If
        ' Shape 7 adds 3, 6 and 9, so root 60 gives 63, 66 and 69, or 63, 54 and 57 when inverted.
        If 和音 = 7 Then
            If 和音反転 = 1 Then
                音程1 = 音程 + 3
                音程2 = 音程 + 6 - 12
                音程3 = 音程 + 9 - 12
            Else
                音程1 = 音程 + 3
                音程2 = 音程 + 6
                音程3 = 音程 + 9
            End If
        End If
        ' Shape 8 adds 4 and 8 and shape 9 below adds 5 and 7; both leave 音程3 at 0.
        If 和音 = 8 Then
            If 和音反転 = 1 Then
                音程1 = 音程 + 4
                音程2 = 音程 + 8 - 12
                音程3 = 0
            Else
                音程1 = 音程 + 4
                音程2 = 音程 + 8
                音程3 = 0
            End If
        End If
        If 和音 = 9 Then
            If 和音反転 = 1 Then
                音程1 = 音程 + 5
                音程2 = 音程 + 7 - 12
                音程3 = 0
            Else
                音程1 = 音程 + 5
                音程2 = 音程 + 7
                音程3 = 0
            End If
        End If
        ' The scan works as in the other builders. The root goes to row 1 and the added notes go
        ' to rows 2 to 4.
        i = 20000
        Do While data(5, i) <> Nothing
            If (data(5, i) = 100 And data(1, i) = 音程) Then
                For j = 1 To 10 Step 1
                    data(j, 1) = data(j, i - 1)
                Next
            End If
            If (data(5, i) = 100 And data(1, i) = 音程1) Then
                For j = 1 To 10 Step 1
                    data(j, 2) = data(j, i - 1)
                Next
            End If
            If (data(5, i) = 100 And data(1, i) = 音程2) Then
                For j = 1 To 10 Step 1
                    data(j, 3) = data(j, i - 1)
                Next
            End If
            ' For three-note shapes 音程3 is 0, so row 5 is filled from a marker row with pitch 0
            ' and its column 4 holds 0.
            If (data(5, i) = 100 And data(1, i) = 音程3) Then
                For j = 1 To 10 Step 1
                    data(j, 4) = data(j, i - 1)
                    data(j, 5) = data(j, i)
                Next
                ' Row 5 gets the root and the three added notes in columns 1 to 4, in the same
                ' order as rows 1 to 4.
                data(1, 5) = 音程
                data(2, 5) = 音程1
                data(3, 5) = 音程2
                data(4, 5) = 音程3
                data(6, 5) = 太さ
            End If
            i += 1
        Loop
        単音設定 = 0
        MIDI拡張設定 = 9
        和音指定 = 0
    End Sub
#End Region
End Class
