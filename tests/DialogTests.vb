''' <summary>
''' Tests the main window's dialogs by clicking their buttons and calling their private handlers:
''' the hand-made race editor, the race copier, the GPS track import and the About box. The
''' constructor shows one main window, and each test reaches the dialogs that window opens through
''' its private fields. Relative names such as "hill.rac" land in the test's own empty working
''' folder, which is also Folder. Message boxes and input boxes are caught by Answer, so each check
''' can compare the exact texts shown.
''' </summary>
Public Class DialogTests
    Inherits FormTest

    Private ReadOnly main As New frmTreadmillTracks

    Public Sub New()
        main.Show()
    End Sub

    <Fact>
    Public Sub CreateRaceAddsReplacesMovesDeletesAndSavesLegs()
        main.Manual.PerformClick()
        ' The Manual menu item keeps the file picker in a private field of the main window, and
        ' the picker stays above it.
        Dim pick As frmManualFile = Field(main, "frmManualFile")
        Assert.True(pick.TopMost)
        Assert.False(main.TopMost)
        pick.txtFile.Text = ""
        ' An empty name is refused with a message box, and Answer returns that text.
        Assert.Equal({"File does not have an rac extension"}, Answer(Sub() pick.cmdSelect.PerformClick()))
        pick.dirRaces.Path = Folder
        pick.txtFile.Text &= "hill"
        pick.cmdSelect.PerformClick()
        ' After the picker selects, the race editor is open, and its single instance is read
        ' through DefInstance.
        Dim race As frmManual = frmManual.DefInstance
        Assert.True(race.Visible)

        ' The three legs are 2640 ft at 2%, 0.5 mi at 4% and 1000 ft at 6%, so the total is 2640 +
        ' 2640 + 1000 = 6280 ft, which is 6280 / 5280 = 1.189, shown as "1.19 mi".
        For Each sLeg As String() In New String()() {New String() {"2640", "2", "ft"}, New String() {"0.5", "4", "mi"}, New String() {"1000", "6", "ft"}}
            race.txtLength.Text = sLeg(0)
            race.txtIncline.Text = sLeg(1)
            If sLeg(2) = "mi" Then race.optMile.Checked = True Else race.OptFeet.Checked = True
            race.cmdAdd.PerformClick()
        Next
        Assert.Equal("Length: 0.5 mi" & vbTab & "Incline: 4%", race.lstRace.Items(1))
        Assert.Equal("1.19 mi", race.txtCumulative.Text)

        ' Selecting a leg and adding replaces it.
        race.lstRace.SetSelected(2, True)
        ' Selecting a leg fills the length box with that leg's value. With 500 ft in place of 1000
        ' ft, the total becomes 5780 / 5280 = 1.09 mi and there are still three legs.
        Assert.Equal("1000", race.txtLength.Text)
        race.txtLength.Text = "500"
        race.cmdAdd.PerformClick()
        Assert.Equal(3, race.lstRace.Items.Count)
        Assert.Equal("1.09 mi", race.txtCumulative.Text)

        ' Moving index 2 up and then index 0 down gives the order 500 ft at 6%, 2640 ft at 2%, 0.5
        ' mi at 4%, which is the order the saved file shows.
        race.lstRace.SetSelected(2, True)
        Handle(race, "picUp_Click")
        race.lstRace.SetSelected(0, True)
        Handle(race, "picDown_Click")
        race.txtLength.Text = "100"
        race.txtIncline.Text = "8"
        race.OptFeet.Checked = True
        race.cmdAdd.PerformClick()
        ' The 100 ft leg was added at the end as a fourth item, so deleting index 3 brings the
        ' total back to 1.09 mi.
        race.lstRace.SetSelected(3, True)
        race.cmdDelete.PerformClick()
        Assert.Equal("1.09 mi", race.txtCumulative.Text)

        race.txtDescription.Text = "Made by hand"
        race.cmdSave.PerformClick()
        ' The file holds the description, then one line per leg of incline;length in feet;running
        ' total in feet, with 0.5 mi stored as 2640.
        Assert.Equal({"Made by hand", "6;500;500", "2;2640;3140", "4;2640;5780"}, File.ReadAllLines("hill.rac"))

        main.lblFile.Text = Path.Combine(Folder, "hill.rac")
        ' The main window reloads the saved file and shows three legs and 5780 ft as 1.09 mi.
        main.FileSelected()
        Assert.Equal(3, main.lstRaces.Items.Count)
        Assert.Equal("Length: 1.09 mi", main.lblTotalLength.Text)
    End Sub

    <Fact>
    Public Sub ExistingRaceReplacesTheLegsAndTheirTotal()
        File.WriteAllLines("hill.rac", {"Hill", "2;2640;2640", "4;2640;5280"})
        ' This copy is locked at the end of the test so that reading it fails.
        File.Copy("hill.rac", "locked.rac")
        Dim race As frmManual = frmManual.DefInstance
        race.Show()
        race.txtLength.Text = "100"
        race.txtIncline.Text = "3"
        ' This leg is added first so the test can show that loading a file replaces it.
        race.cmdAdd.PerformClick()

        ' Loading opens no message box, and the two 2640 ft legs total 5280 ft, shown as "1 mi".
        Assert.Empty(Answer(Sub() race.txtFile.Text = Path.Combine(Folder, "hill.rac")))
        Assert.Equal("Hill", race.txtDescription.Text)
        Assert.Equal({"Length: 2640 ft" & vbTab & "Incline: 2%", "Length: 2640 ft" & vbTab & "Incline: 4%"}, race.lstRace.Items.Cast(Of String).ToArray())
        Assert.Equal("1 mi", race.txtCumulative.Text)

        race.cmdClear.PerformClick()
        Assert.Equal("0 mi", race.txtCumulative.Text)

        ' FileShare.None locks the file, so loading it shows a single message box, and no legs
        ' appear.
        Using lock As New FileStream("locked.rac", FileMode.Open, FileAccess.Read, FileShare.None)
            Assert.StartsWith("Race file could not be read", Answer(Sub() race.txtFile.Text = Path.Combine(Folder, "locked.rac")).Single())
        End Using
        Assert.Empty(race.lstRace.Items)
    End Sub

    <Fact>
    Public Sub CopyRaceNeedsANewRacName()
        File.WriteAllText("hill.rac", "Hill" & vbCrLf & "2;100;100" & vbCrLf)
        Dim sDest As String = Directory.CreateDirectory(Path.Combine(Folder, "dest")).FullName
        Dim copy As frmCopy = Nothing
        ' Opens the copy dialog again only when it is not open or has closed after a successful
        ' copy, then tries one destination name and returns the message texts.
        Dim Attempt = Function(sName As String) As List(Of String)
                          If copy Is Nothing OrElse copy.IsDisposed Then
                              main.Copy.PerformClick()
                              copy = Field(main, "frmCopy")
                              Assert.True(copy.TopMost)
                              copy.dirRaces.Path = Folder
                              copy.filRaces.SelectedItem = "hill.rac"
                              copy.dirDest.Path = sDest
                          End If
                          copy.txtDest.Text = sName
                          Return Answer(Sub() copy.cmdCopy.PerformClick())
                      End Function

        Assert.Equal({"File does not have an rac extension"}, Attempt("copy.txt"))
        ' A name without an extension is accepted and copied as copy.rac, after which the dialog
        ' closes. Copying again to the existing copy.rac is refused.
        Assert.Empty(Attempt("copy"))
        Assert.True(copy.IsDisposed)
        Assert.Equal(File.ReadAllText("hill.rac"), File.ReadAllText(Path.Combine(sDest, "copy.rac")))
        Assert.Equal({"Destination file already not exists"}, Attempt("copy.rac"))
    End Sub

    ''' <summary>
    ''' A GPS track with seven columns; altitude is the fourth, leg length the sixth.
    ''' </summary>
    Private Function Track(ByVal sFile As String, ByVal join As Func(Of String(), String)) As String
        ' The header row names the columns. The altitudes are written with a spaced unit, with a
        ' joined unit and bare, and the leg lengths in feet, in miles and bare.
        File.WriteAllLines(sFile, {join({"No", "Time", "Name", "Altitude", "Lat", "Leg", "Note"}),
                                   join({"1", "08:00", "a", "100 ft", "0", "5", "x"}),
                                   join({"2", "08:01", "b", "110ft", "0", "0.1 mi", "x"}),
                                   join({"3", "08:02", "c", "9", "0", "200 ft", "x"})})
        Return Path.Combine(Folder, sFile)
    End Function

    <Fact>
    Public Sub GpsImportFindsColumnsAndSavesInclines()
        ' Leg lengths are turned into feet (0.1 mi gives 528) and added up as 5, 533 and 733, and
        ' the units are removed from the altitudes.
        Dim sExpected() As String = {"Altitude;Leg Length;Cumulative Length", "100;5;5", "110;528;533", "9;200;733"}
        ' The columns are found by their header names both in tab-separated text and in
        ' fixed-width columns padded to 10 characters.
        For Each join As Func(Of String(), String) In {Function(a As String()) String.Join(vbTab, a),
                                                        Function(a As String()) String.Join("", a.Select(Function(s) s.PadRight(10)))}
            Dim gps As New frmGPSContents With {.sGPSFile = Track("track.txt", join)}
            gps.Show()
            Assert.Equal("Altitude", gps.cmbAltitude.Text)
            Assert.Equal("Leg", gps.cmbLegLength.Text)
            gps.cmdProcess.PerformClick()
            Assert.Equal(sExpected, gps.lstProcessed.Items.Cast(Of String).ToArray())
            gps.Close()
        Next

        ' A comma-separated file goes in through the main window's private CallGPSContents.
        Run(main, "CallGPSContents", Track("track.csv", Function(a) String.Join(",", a)))
        Dim csv As frmGPSContents = Field(main, "frmGPSContents")
        Assert.True(csv.TopMost)
        csv.cmdProcess.PerformClick()
        Assert.Equal(sExpected, csv.lstProcessed.Items.Cast(Of String).ToArray())
        ' A row is shown when selected; losing the selection shows nothing.
        Assert.Equal({"Altitude: 100" & vbCrLf & "Leg Length: 5" & vbCrLf & "Cumulative Length: 5"}, Answer(Sub() csv.lstProcessed.SetSelected(1, True)))
        Assert.Empty(Answer(Sub() csv.lstProcessed.ClearSelected()))
        csv.txtDesc.Text = "From GPS"
        ' Save's input box gets the folder path plus "gps", and the dialog closes once the race is
        ' saved as gps.rac.
        Assert.Empty(Answer(Sub() csv.cmdSave.PerformClick(), Path.Combine(Folder, "gps")))
        Assert.True(csv.IsDisposed)
        ' Each incline is the rise to the next row over this leg, in percent: (110 - 100) / 5 *
        ' 100 = 200, and (9 - 110) / 528 * 100 = -19.13. The last row gets 0.
        Assert.Equal({"From GPS", "200;5;5", "-19.13;528;533", "0;200;733"}, File.ReadAllLines("gps.rac"))
    End Sub

    <Fact>
    Public Sub AboutShowsVersionAndProductName()
        main.About.PerformClick()
        Dim about As frmAbout = Field(main, "frmAbout")
        Assert.Equal("Version 1.0", about.lblVersion.Text)
        Assert.Equal("TreadmillTracks", about.lblProductName.Text)
    End Sub
End Class
