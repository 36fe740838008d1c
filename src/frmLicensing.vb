Option Strict Off
Option Explicit On
''' <summary>
''' Shows the install date, serial number and saved key, registers a key and offers Continue to
''' the main window while the key is valid or trial days are left.
''' </summary>
Public Class frmLicensing
	Inherits System.Windows.Forms.Form
	
	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	
	Private Sub Reset()
		Dim sc As SortedList = LicenseInfo()
		
		lblVersion.Text = sVersion
		lblInstallDate.Text = "Installed: " & sc("InstallDate")
		lblSerial.Text = "Serial number: " & sc("SerialNumber")
		lblWebsite.Text = "Buy a key at " & sWebsite
		txtKey.Text = sc("Keycode")
		
		ShowTrial(CBool(sc("ValidKey")), sc("InstallDate"))
	End Sub
	
	''' <summary>
	''' The trial lasts iTrial days from the install date; Continue is offered while the key is
	''' valid or days are left.
	''' </summary>
	Private Sub ShowTrial(ByVal bValid As Boolean, ByVal sInstallDate As String)
		Dim iLeft As Integer
		
		iLeft = iTrial - DateDiff(DateInterval.Day, CDate(sInstallDate), Today)
		If iLeft < 0 Then iLeft = 0
		
		If bValid Then
			lblStatus.Text = "The key is valid"
		Else
			lblStatus.Text = "The key is not valid. Trial days left: " & iLeft
		End If
		btnContinue.Visible = bValid Or iLeft > 0
	End Sub
	
	Private Sub frmLicensing_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Reset()
	End Sub
	
	Private Sub btnRegister_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnRegister.Click
		If LicenseWrite(Trim(txtKey.Text)) = False Then
			MsgBox("Error occurred while saving the key", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "TreadmillTracks Error")
		End If
		Reset()
	End Sub
	
	Private Sub btnContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnContinue.Click
		Dim frm As System.Windows.Forms.Form
		Dim bOpen As Boolean = False
		
		For Each frm In System.Windows.Forms.Application.OpenForms
			If TypeOf frm Is frmTreadmillTracks Then bOpen = True
		Next
		If Not bOpen Then
			Dim frmTT As New frmTreadmillTracks
			frmTT.Show()
		End If
		Me.Close()
	End Sub
End Class
