''' <summary>
''' Builds WAV audio in memory that encodes a speed and an inclination as pulse trains, and plays it
''' through winmm PlaySound. initializeWaveStrings must run before sMakeWaveString, and again
''' whenever Stereo changes, because it fills PhaseHex and the header that sMakeWaveString reads.
''' Each value becomes a 10-bit pattern in EncodePulses, and CreateWavPulses turns each bit into a
''' silent block or a sine-burst block. The three encoded values are emitted twice, separated by
''' silence. The audio is held in Strings in which each character stands for one byte, built through
''' Chr and HexToString.
''' </summary>
Module modSound
    Private Const SND_ASYNC = &H1
    Private Const SND_MEMORY = &H4
    Private Declare Function PlaySound Lib "winmm.dll" Alias "PlaySound" (ByVal data As String, _
                                                        ByVal hMod As IntPtr, ByVal hwFlags As Integer) As Integer

    ''' <summary>
    ''' Index 0 holds the block used for a 0 bit and index 1 the block used for a 1 bit.
    ''' </summary>
    Public PhaseHex(2) As String
    Private sWaveHeader As String

    ''' <summary>
    ''' Doubles every block, silence and sample frame, so it must be set before
    ''' initializeWaveStrings and kept unchanged until the wave is built.
    ''' </summary>
    Public Stereo As Boolean

    Public Sub initializeWaveStrings()
        On Error GoTo initWaveError

        If Stereo Then
            ' 176 zero bytes per channel, the same length as the 88 two-byte samples built below,
            ' so both bit values last equally long.
            PhaseHex(0) = New String(Chr(0), 176) & New String(Chr(0), 176)
        Else
            PhaseHex(0) = New String(Chr(0), 176)
        End If
        Dim i As Short
        Dim amplitude As Single, angleStep As Single, sample As Single
        Dim sHex As String
        Dim sSamples As String

        sSamples = ""

        amplitude = 32768.0
        angleStep = 0.28495!

        For i = 1 To 88
            sample = Math.Sin(i * angleStep) * amplitude
            ' Shifts negative samples by 65536 into unsigned 16-bit form, so -1000 becomes 64536,
            ' which is hex FC18.
            If sample < 0 Then sample = 65536.0 + sample

            sHex = Hex(sample)

            ' must be 4 digits for MSB/LSB
            While Len(sHex) < 4
                sHex = "0" & sHex
            End While

            If Stereo Then
                ' Right then Left puts the low byte first, so "FC18" becomes "18FC". In stereo the
                ' pair is repeated for the second channel.
                sSamples = sSamples & Right(sHex, 2) & Left(sHex, 2) & Right(sHex, 2) & Left(sHex, 2)
            Else
                sSamples = sSamples & Right(sHex, 2) & Left(sHex, 2)
            End If
        Next i

        PhaseHex(1) = HexToString(sSamples)

        If Stereo Then
            ' The header bytes are chosen to match the channel layout and are prepended unchanged
            ' to every wave.
            sWaveHeader = HexToString("52494646C48C000057415645666D7420100000000100020044AC000010B102000400100064617461A08C0000")
        Else
            sWaveHeader = HexToString("524946467446000057415645666D7420100000000100010044AC000088580100020010006461746150460000")
        End If

        Exit Sub
initWaveError:
        MsgBox("InitializeWaveStrings: " & Err.Description)

    End Sub
    ''' <summary>
    ''' Assembles the header, leading silence, the speed, inclination and sum patterns, a gap, a
    ''' second copy of the three patterns, and trailing silence. The result is meant for PlayChirp.
    ''' </summary>
    Public Function sMakeWaveString(ByVal Speed As Short, ByVal Inclination As Short) As String
        On Error GoTo MakeWaveStringError

        Dim sTotal As String, iFirstByte As Short
        Dim sInc As String, sSpd As String, sTot As String
        Dim sPulseInc As String, sPulseSpd As String, sPulseTot As String

        ' Shift inclination to higher unused numbers
        ' sPulses easy to translate back in
        Select Case Inclination
            ' Maps 0 to 245, and maps 145 through 300 in steps of 5 onto 141 through 172 (for
            ' example, 200 becomes 152). Any other value passes through unchanged.
            Case 0
                Inclination = 245
            Case 145
                Inclination = 141
            Case 150
                Inclination = 142
            Case 155
                Inclination = 143
            Case 160
                Inclination = 144
            Case 165
                Inclination = 145
            Case 170
                Inclination = 146
            Case 175
                Inclination = 147
            Case 180
                Inclination = 148
            Case 185
                Inclination = 149
            Case 190
                Inclination = 150
            Case 195
                Inclination = 151
            Case 200
                Inclination = 152
            Case 205
                Inclination = 153
            Case 210
                Inclination = 154
            Case 215
                Inclination = 155
            Case 220
                Inclination = 156
            Case 225
                Inclination = 157
            Case 230
                Inclination = 158
            Case 235
                Inclination = 159
            Case 240
                Inclination = 160
            Case 245
                Inclination = 161
            Case 250
                Inclination = 162
            Case 255
                Inclination = 163
            Case 260
                Inclination = 164
            Case 265
                Inclination = 165
            Case 270
                Inclination = 166
            Case 275
                Inclination = 167
            Case 280
                Inclination = 168
            Case 285
                Inclination = 169
            Case 290
                Inclination = 170
            Case 295
                Inclination = 171
            Case 300
                Inclination = 172
        End Select

        ' The third value is the sum after mapping, so speed 30 with inclination 200 sends 30 +
        ' 152 = 182. EncodePulses keeps only the low 8 bits of sums above 255.
        iFirstByte = CShort(Speed + Inclination)

        sSpd = EncodePulses("01", Speed)
        sInc = EncodePulses("01", Inclination)
        sTot = EncodePulses("01", iFirstByte)

        ' add header
        sTotal = sWaveHeader

        ' add leading silence
        sTotal = sTotal & New String(Chr(0), 2824)
        ' Each silence block is doubled in stereo, to match the doubled sample frames.
        If Stereo Then sTotal = sTotal & New String(Chr(0), 2824)

        ' 1st byte: speed
        sPulseSpd = CreateWavPulses(sSpd)
        sTotal = sTotal & sPulseSpd

        ' 2nd byte: inclination
        sPulseInc = CreateWavPulses(sInc)
        sTotal = sTotal & sPulseInc

        ' 3rd byte: speed + inclination
        sPulseTot = CreateWavPulses(sTot)
        sTotal = sTotal & sPulseTot

        ' add silence before the repeat
        sTotal = sTotal & New String(Chr(0), 2108)
        If Stereo Then sTotal = sTotal & New String(Chr(0), 2108)

        ' The repeat reuses the pulse blocks already built rather than encoding again.
        sTotal = sTotal & sPulseSpd
        sTotal = sTotal & sPulseInc
        sTotal = sTotal & sPulseTot

        ' add silence at end
        sTotal = sTotal & New String(Chr(0), 2508)
        If Stereo Then sTotal = sTotal & New String(Chr(0), 2508)
        sMakeWaveString = sTotal

        Exit Function
MakeWaveStringError:
        MsgBox("sMakeWaveString: " & Err.Description)
        ' On error, returns whatever part of the wave had been assembled.
        sMakeWaveString = sTotal
    End Function

    ''' <summary>
    ''' Emits one block per character: "0" gives the silent block and any other character gives the
    ''' sine block. A 10-bit pattern therefore becomes 10 blocks.
    ''' </summary>
    Private Function CreateWavPulses(ByVal strPulse As String) As String
        On Error GoTo CreateWavePulsesError

        Dim strTotal As String
        strTotal = ""
        Do Until strPulse = ""
            If Left(strPulse, 1) = "0" Then
                strTotal = strTotal & PhaseHex(0)
            Else
                strTotal = strTotal & PhaseHex(1)
            End If
            strPulse = Right(strPulse, Len(strPulse) - 1)
        Loop

        CreateWavPulses = strTotal
        Exit Function

CreateWavePulsesError:
        MsgBox("CreateWavPulses: " & Err.Description)
    End Function
    ''' <summary>
    ''' Produces the starter "01" followed by the value's 8 bits, least significant first. For
    ''' example, 5 gives "0110100000" and 182 gives "0101101101". The loop leaves out the top 1 bit,
    ''' and the later "1" adds it back. For values above 255, Left cuts that final 1, which keeps
    ''' only the low 8 bits.
    ''' </summary>
    Private Function EncodePulses(ByVal Starter As String, ByVal PulseValue As Short) As String
        On Error GoTo EncodePulsesError

        Dim Ones As String, i As Short

        Ones = Starter

        i = PulseValue
        If i = 0 Then
            ' If pulsevalue is zero - eliminate begin/end check damper bits
            Ones = "0100000000"
        Else
            ' Change PulseValue to String in binary format
            Do While i <> 1
                Ones = Ones & CStr(i Mod 2)
                i = CShort(Int(i / 2))
            Loop
        End If

        ' Damper Uno-bit
        Ones = Ones & "1"

        ' Ensure data set is exactly 10 bits
        Ones = Left(Ones, 10)

        Do While Len(Ones) <> 10
            Ones = Ones & "0"
        Loop

        EncodePulses = Ones
        Exit Function

EncodePulsesError:
        MsgBox("DecodePulses: " & Err.Description)
    End Function
    ''' <summary>
    ''' Converts each pair of hex digits to one character. A trailing odd digit is parsed on its
    ''' own.
    ''' </summary>
    Private Function HexToString(ByVal SourceHex As String) As String
        On Error GoTo HexToStringError

        Dim NewString As String, Element As Short
        NewString = ""
        For Element = 1 To Len(SourceHex) Step 2
            NewString = NewString & Chr(CInt("&H" & Mid(SourceHex, Element, 2)))
        Next

        HexToString = NewString
        Exit Function

HexToStringError:
        MsgBox("StringToHex: " & Err.Description)
    End Function

    ''' <summary>
    ''' SND_MEMORY makes PlaySound treat the string as a WAV image in memory. Without SND_ASYNC, the
    ''' call blocks until playback ends.
    ''' </summary>
    Public Sub PlayChirp(ByVal sChirp As String)
        On Error GoTo PlayChirpError

        PlaySound(sChirp, Nothing, SND_MEMORY)

        Exit Sub
PlayChirpError:
        MsgBox("PlayChirp: " & Err.Description)
    End Sub

End Module
