''' <summary>
''' Tests the start-up path from the splash screen through the license agreement to the licensing
''' form, the trial-day countdown, and Continue, which opens the main window only when none is open.
''' Each test starts in an empty working folder, so at first no agreement or key is on record. Tick
''' handlers and private methods such as ShowTrial and Reset are called directly to stand in for
''' time passing and for dates around the end of the trial. OpenForms counts the forms of each type
''' to check which windows are showing.
''' </summary>
Public Class LicensingTests
    Inherits FormTest

    <Fact>
    Public Sub SplashShowsEulaUntilAcceptedThenLicensingForm()
        Dim splash As New frmSplash
        splash.Show()
        ' Calling the tick handler directly stands in for the splash timer running out.
        Handle(splash, "tmrDisplay_Tick")
        Dim eula As frmEULA = OpenForms(Of frmEULA)().Single()
        Assert.Empty(OpenForms(Of frmLicensing)())
        Assert.False(splash.Visible)

        ' Accept records the agreement and opens the licensing form.
        eula.btnAccept.PerformClick()
        Assert.True(EULAAccepted())
        Assert.Single(OpenForms(Of frmLicensing)())

        ' Later starts skip the agreement.
        OpenForms(Of frmLicensing)().Single().Close()
        ' Once the agreement is on record, a new splash goes straight to the licensing form.
        Dim splash2 As New frmSplash
        splash2.Show()
        Handle(splash2, "tmrDisplay_Tick")
        Assert.Single(OpenForms(Of frmLicensing)())
        Assert.Empty(OpenForms(Of frmEULA)())
    End Sub

    <Fact>
    Public Sub ContinueOnlyWithinTrialDaysAndOpensOneMainWindow()
        Dim lic As New frmLicensing
        lic.Show()
        Assert.Equal(LicenseInfo()("SerialNumber"), lic.lblSerial.Text.Split(" "c).Last())
        ' On a new folder the countdown is iTrial minus zero days, which is 30 here.
        Assert.EndsWith("Trial days left: 30", lic.lblStatus.Text)
        Assert.True(lic.btnContinue.Visible)

        ' An install date iTrial - 1 days back leaves one day. iTrial days back leaves 0 and hides
        ' Continue, because the key is not valid.
        Run(lic, "ShowTrial", False, Today.AddDays(-(iTrial - 1)).ToShortDateString())
        Assert.EndsWith("Trial days left: 1", lic.lblStatus.Text)
        Assert.True(lic.btnContinue.Visible)
        Run(lic, "ShowTrial", False, Today.AddDays(-iTrial).ToShortDateString())
        Assert.EndsWith("Trial days left: 0", lic.lblStatus.Text)
        Assert.False(lic.btnContinue.Visible)

        ' Reset reads the recorded install date again, so Continue is shown once more.
        Run(lic, "Reset")
        lic.btnContinue.PerformClick()
        Dim main As frmTreadmillTracks = OpenForms(Of frmTreadmillTracks)().Single()
        Assert.True(lic.IsDisposed)

        ' Help > Licensing from the main window, then Continue: still one main window.
        main.itmLicensing.PerformClick()
        Dim lic2 As frmLicensing = OpenForms(Of frmLicensing)().Single()
        lic2.btnContinue.PerformClick()
        Assert.Single(OpenForms(Of frmTreadmillTracks)())
    End Sub

    <Fact>
    Public Sub WrongKeyStaysInvalidAfterRegister()
        EULAAccept()
        Dim lic As New frmLicensing
        lic.Show()
        lic.txtKey.Text = "wrong-key"
        lic.btnRegister.PerformClick()
        ' The key is saved as typed even though it is not valid.
        Assert.Equal("wrong-key", LicenseInfo()("Keycode"))
        Assert.False(CBool(LicenseInfo()("ValidKey")))
        Assert.StartsWith("The key is not valid", lic.lblStatus.Text)
    End Sub
End Class
