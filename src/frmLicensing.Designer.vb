Partial Class frmLicensing
#Region "Windows Form Designer generated code "
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(Disposing)
	End Sub

	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblVersion = New System.Windows.Forms.Label
		Me.lblInstallDate = New System.Windows.Forms.Label
		Me.lblSerial = New System.Windows.Forms.Label
		Me.lblWebsite = New System.Windows.Forms.Label
		Me.lblKey = New System.Windows.Forms.Label
		Me.txtKey = New System.Windows.Forms.TextBox
		Me.btnRegister = New System.Windows.Forms.Button
		Me.lblStatus = New System.Windows.Forms.Label
		Me.btnContinue = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'lblVersion
		'
		Me.lblVersion.Location = New System.Drawing.Point(16, 16)
		Me.lblVersion.Name = "lblVersion"
		Me.lblVersion.Size = New System.Drawing.Size(400, 20)
		'
		'lblInstallDate
		'
		Me.lblInstallDate.Location = New System.Drawing.Point(16, 40)
		Me.lblInstallDate.Name = "lblInstallDate"
		Me.lblInstallDate.Size = New System.Drawing.Size(400, 20)
		'
		'lblSerial
		'
		Me.lblSerial.Location = New System.Drawing.Point(16, 64)
		Me.lblSerial.Name = "lblSerial"
		Me.lblSerial.Size = New System.Drawing.Size(400, 20)
		'
		'lblWebsite
		'
		Me.lblWebsite.Location = New System.Drawing.Point(16, 88)
		Me.lblWebsite.Name = "lblWebsite"
		Me.lblWebsite.Size = New System.Drawing.Size(400, 20)
		'
		'lblKey
		'
		Me.lblKey.Location = New System.Drawing.Point(16, 120)
		Me.lblKey.Name = "lblKey"
		Me.lblKey.Size = New System.Drawing.Size(40, 20)
		Me.lblKey.Text = "Key:"
		'
		'txtKey
		'
		Me.txtKey.Location = New System.Drawing.Point(64, 118)
		Me.txtKey.Name = "txtKey"
		Me.txtKey.Size = New System.Drawing.Size(200, 20)
		Me.txtKey.TabIndex = 0
		'
		'btnRegister
		'
		Me.btnRegister.BackColor = System.Drawing.Color.LightGray
		Me.btnRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnRegister.Location = New System.Drawing.Point(280, 112)
		Me.btnRegister.Name = "btnRegister"
		Me.btnRegister.Size = New System.Drawing.Size(136, 32)
		Me.btnRegister.TabIndex = 1
		Me.btnRegister.Text = "Register"
		'
		'lblStatus
		'
		Me.lblStatus.Location = New System.Drawing.Point(16, 152)
		Me.lblStatus.Name = "lblStatus"
		Me.lblStatus.Size = New System.Drawing.Size(400, 20)
		'
		'btnContinue
		'
		Me.btnContinue.BackColor = System.Drawing.Color.LightGray
		Me.btnContinue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnContinue.Location = New System.Drawing.Point(16, 184)
		Me.btnContinue.Name = "btnContinue"
		Me.btnContinue.Size = New System.Drawing.Size(160, 32)
		Me.btnContinue.TabIndex = 2
		Me.btnContinue.Text = "Continue"
		'
		'frmLicensing
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.Color.DodgerBlue
		Me.ClientSize = New System.Drawing.Size(432, 232)
		Me.Controls.Add(Me.lblVersion)
		Me.Controls.Add(Me.lblInstallDate)
		Me.Controls.Add(Me.lblSerial)
		Me.Controls.Add(Me.lblWebsite)
		Me.Controls.Add(Me.lblKey)
		Me.Controls.Add(Me.txtKey)
		Me.Controls.Add(Me.btnRegister)
		Me.Controls.Add(Me.lblStatus)
		Me.Controls.Add(Me.btnContinue)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmLicensing"
		Me.Text = "Licensing"
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents lblVersion As System.Windows.Forms.Label
	Friend WithEvents lblInstallDate As System.Windows.Forms.Label
	Friend WithEvents lblSerial As System.Windows.Forms.Label
	Friend WithEvents lblWebsite As System.Windows.Forms.Label
	Friend WithEvents lblKey As System.Windows.Forms.Label
	Friend WithEvents txtKey As System.Windows.Forms.TextBox
	Friend WithEvents btnRegister As System.Windows.Forms.Button
	Friend WithEvents lblStatus As System.Windows.Forms.Label
	Friend WithEvents btnContinue As System.Windows.Forms.Button
#End Region
End Class
