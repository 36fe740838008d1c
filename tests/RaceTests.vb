''' <summary>
''' Tests the main window's race handling on a four-leg hill race: merging legs by snapped incline,
''' moving legs out of and back into the race, running the leg and race timers, the sound encoding
''' of speed and incline, and the settings files. LoadHillRace writes the race and loads it into a
''' new main window kept in the field main. Tick and Click fail the test if the step opens any
''' message box. The timer tests set private counters with SetField to jump to the end of a leg
''' without waiting.
''' </summary>
Public Class RaceTests
    Inherits FormTest

    Private main As frmTreadmillTracks

    ''' <summary>
    ''' The race file of the issue: its first two lines share the 2% incline once snapped.
    ''' </summary>
    Private Sub LoadHillRace()
        ' Snapping turns 2.2 into 2, so the first two legs merge into 2640 ft at 2%. The 0% leg is
        ' raised to 1.5%, and the total is 6160 / 5280 = 1.17 mi.
        File.WriteAllLines("hill.rac", {"Hill test", "2;1320;1320", "2.2;1320;2640", "5;2640;5280", "0;880;6160"})
        main = New frmTreadmillTracks
        main.Show()
        main.lblFile.Text = Path.Combine(Folder, "hill.rac")
        main.FileSelected()
    End Sub

    Private Function Legs() As String()
        Return main.lstRaces.Items.Cast(Of String).ToArray()
    End Function

    Private Sub Tick()
        Assert.Empty(Answer(Sub() Handle(main, "tmrLeg_Tick")))
    End Sub

    Private Sub Click(ByVal button As Button)
        Assert.Empty(Answer(Sub() button.PerformClick()))
    End Sub

    <Fact>
    Public Sub RaceFileLoadsLegsMergedBySnappedIncline()
        LoadHillRace()
        Assert.Equal("Hill test", main.lblRace.Text)
        Assert.Equal({"Leg: 1" & vbTab & "Length: 2640 ft" & vbTab & "Incline: 2%",
                      "Leg: 2" & vbTab & "Length: 2640 ft" & vbTab & "Incline: 5%",
                      "Leg: 3" & vbTab & "Length: 880 ft" & vbTab & "Incline: 1.5%"}, Legs())
        Assert.Equal("Length: 1.17 mi", main.lblTotalLength.Text)
        Assert.True(main.cmdStart.Visible)
        Assert.False(main.Setup.Enabled)
    End Sub

    <Fact>
    Public Sub LegMovedToNotSelectedAndBackChangesTheTotal()
        ' A feet abbreviation with neither "ft" nor "m" in it.
        File.WriteAllLines("GPS.ini", {"1", "3", "5", "feet", "mi", "5280"})
        ' Taking out the second leg (2640 ft) leaves 3520 / 5280, shown as ".67 mi". Putting it
        ' back restores 1.17 mi.
        LoadHillRace()
        Dim sSecond As String = Legs()(1)
        main.lstRaces.SetSelected(1, True)
        Handle(main, "picRemove_Click")
        Assert.Equal({sSecond}, main.lstNotSelected.Items.Cast(Of String).ToArray())
        Assert.Equal(2, Legs().Length)
        Assert.Equal("Length: .67 mi", main.lblTotalLength.Text)

        main.lstNotSelected.SetSelected(0, True)
        Handle(main, "picAdd_Click")
        Assert.Equal(sSecond, Legs()(1))
        Assert.Empty(main.lstNotSelected.Items)
        Assert.Equal("Length: 1.17 mi", main.lblTotalLength.Text)
    End Sub

    <Fact>
    Public Sub RaceRunsLegByLegPausesStopsAndFollowsNewSpeed()
        LoadHillRace()
        main.txtSpeed.Text = "6"   ' 8.8 ft/s: 2640 ft take 300 s, the race 700 s
        Click(main.cmdStart)
        Assert.True(main.tmrLeg.Enabled)
        Tick()
        ' Each tick takes one second off both the leg counter and the race counter.
        Assert.Equal("Leg : 4:58", main.lblTimer.Text)
        Assert.Equal("Race: 11:39", main.lblTimerTotal.Text)
        Tick()
        Assert.Equal("Leg : 4:57", main.lblTimer.Text)
        Assert.Equal("Race: 11:38", main.lblTimerTotal.Text)

        ' The end of a leg: the next tick takes the next leg.
        SetField(main, "lTime", 1)
        Tick()
        Tick()
        Assert.Equal(1, main.lstRaces.SelectedIndex)
        Assert.Equal(299, Field(main, "lTime"))

        ' Pause keeps the progress; after the stop tones Start resumes the same leg.
        Click(main.cmdPause)
        Assert.False(main.tmrLeg.Enabled)
        Assert.True(main.lblTimer.Visible)
        ' Two ticks of the stop timer play the stop tones, after which Start comes back and
        ' resumes from the kept leg and time.
        Handle(main, "tmrStop_Tick")
        Handle(main, "tmrStop_Tick")
        Assert.True(main.cmdStart.Visible)
        Click(main.cmdStart)
        Assert.Equal(1, main.lstRaces.SelectedIndex)
        Assert.Equal(299, Field(main, "lTime"))

        ' A new speed recomputes what is left from the distance still to run.
        main.txtSpeed.Text = "4"
        Assert.Empty(Answer(Sub() Handle(main, "txtSpeed_Leave")))
        Dim dFeetPerSecond As Double = 4 * 5280 / 3600
        ' At 4 mph, or 5.87 ft/s, the leg gets Int(2640 / 5.87) = 450 seconds, and the race time
        ' is worked out from the feet not yet run.
        Assert.Equal(CInt(Int(2640 / dFeetPerSecond)), Field(main, "lTime"))
        Assert.Equal(CInt(Int((6160 - Field(main, "dTotalDone")) / dFeetPerSecond)), Field(main, "lTimeTotal"))

        ' Stop clears the progress.
        Click(main.cmdStop)
        Assert.False(main.lblTimer.Visible)
        Assert.Equal(0, Field(main, "lTime"))
        Assert.Equal(0S, Field(main, "iSelectedLeg"))

        ' Run to the end: the end of the last leg stops the race.
        Handle(main, "tmrStop_Tick")
        Handle(main, "tmrStop_Tick")
        Click(main.cmdStart)
        ' Each leg takes one tick for its second tone, then two ticks from 1 second left to end
        ' it. After the third leg the leg timer stops and the stop timer starts.
        For i As Integer = 1 To 3
            Tick()   ' the leg's second tone
            SetField(main, "lTime", 1)
            Tick()
            Tick()
        Next
        Assert.False(main.tmrLeg.Enabled)
        Assert.False(main.lblTimer.Visible)
        Assert.True(main.tmrStop.Enabled)
    End Sub

    ''' <summary>
    ''' Cuts a chirp after its header and leading silence into 176-byte bit blocks: silence is 0.
    ''' </summary>
    Private Shared Function Frames(ByVal sChirp As String) As String()
        Dim lst As New List(Of String)
        ' The first copy starts after the 44-byte header and 2824 bytes of silence. The second
        ' starts after the first copy's 30 blocks and a gap of 2108 bytes.
        For Each iStart As Integer In {44 + 2824, 44 + 2824 + 30 * 176 + 2108}
            For iFrame As Integer = 0 To 2
                Dim sBits As String = ""
                For iBit As Integer = 0 To 9
                    Dim sBlock As String = sChirp.Substring(iStart + (iFrame * 10 + iBit) * 176, 176)
                    ' A block made only of zero characters counts as silence, a 0 bit.
                    sBits &= If(sBlock.Trim(Chr(0)) = "", "0", "1")
                Next
                lst.Add(sBits)
            Next
        Next
        Return lst.ToArray()
    End Function

    <Fact>
    Public Sub ChirpCarriesSpeedInclineAndCheckFramesTwice()
        ' Mono output is set and the wave strings are built before a chirp is made.
        Stereo = False
        initializeWaveStrings()
        Dim sChirp As String = sMakeWaveString(65, 0)
        Assert.StartsWith("RIFF", sChirp)
        ' The length is the header, the leading silence, two copies of 30 blocks of 176 bytes, the
        ' gap and 2508 bytes at the end.
        Assert.Equal(44 + 2824 + 2 * 30 * 176 + 2108 + 2508, sChirp.Length)
        ' Speed 65, incline 0 sent as 245, check 310; each frame is "01", the bits low first, "1".
        Dim sFrames() As String = {"0110000010", "0110101111", "0101101100"}
        Assert.Equal(sFrames.Concat(sFrames), Frames(sChirp))
        ' Inclines of 14.5% and up are shifted: 150 is sent as 142.
        Assert.Equal("0101110001", Frames(sMakeWaveString(65, 150))(1))
    End Sub

    <Fact>
    Public Sub SettingsMenuWritesIniFilesThatAreReadBack()
        main = New frmTreadmillTracks
        main.Show()
        ' The input box answer 8 is written to Treadmill.ini and read back as the maximum incline.
        Assert.Empty(Answer(Sub() main.InclineMax.PerformClick(), "8"))
        Assert.Equal(8.0, ReadTreadmillIni()("MaxIncline"))
        ' A minimum speed of 20 is refused because it is above the maximum, and the saved minimum
        ' stays 1.
        Assert.Equal({"Minimum speed cannot be greater than maximum speed"}, Answer(Sub() main.SpeedMin.PerformClick(), "20"))
        Assert.Equal(1.0, ReadTreadmillIni()("MinSpeed"))
        ' The feet abbreviation and the feet-per-mile factor go to GPS.ini, and the factor is read
        ' back as a Short.
        Assert.Empty(Answer(Sub() main.Feet.PerformClick(), "feet"))
        Assert.Empty(Answer(Sub() main.Factor.PerformClick(), "5000"))
        Assert.Equal("feet", ReadGPSIni()("Feet"))
        Assert.Equal(5000S, ReadGPSIni()("FeetToMile"))
    End Sub

    <Fact>
    Public Sub ShortOrBadIniFilesGiveTheDefaults()
        File.WriteAllLines("Treadmill.ini", {"2", "9", "0.5", "2", "8", "3"})
        Assert.Equal(2.0, ReadTreadmillIni()("LastSpeed"))
        ' A five-line Treadmill.ini, a non-numeric or short GPS.ini and a locked file each fall
        ' back to the defaults, such as 10 for the maximum incline and 3 for the altitude column.
        File.WriteAllLines("Treadmill.ini", {"2", "9", "0.5", "2", "8"})
        Assert.Equal(10.0, CDbl(ReadTreadmillIni()("MaxIncline")))
        File.WriteAllLines("GPS.ini", {"1", "x", "5", "ft", "mi", "5280"})
        Assert.Equal(3, ReadGPSIni()("AltitudeColumn"))
        File.WriteAllLines("GPS.ini", {"0", "2", "4", "ft", "mi"})
        Assert.Equal(3, ReadGPSIni()("AltitudeColumn"))
        Using lock As New FileStream("Treadmill.ini", FileMode.Open, FileAccess.Read, FileShare.None)
            Assert.Equal(10.0, CDbl(ReadTreadmillIni()("MaxIncline")))
        End Using
    End Sub

    <Fact>
    Public Sub InclineCheckSnapsToTheStepWithinTheLimits()
        ' With no ini file, inclines snap to half-percent steps: 3.3 gives 3.5 and 2.25 gives 2.
        ' Values outside the range are clamped, so 0.9 is raised to 1.5 and 12 is cut to 10.
        Assert.Equal(3.5, InclineCheck(3.3))
        Assert.Equal(2.0, InclineCheck(2.25))
        Assert.Equal(1.5, InclineCheck(0.9))
        Assert.Equal(10.0, InclineCheck(12))
    End Sub
End Class
