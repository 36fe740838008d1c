Partial Class frmGPSContents
#Region "Windows Forms Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents txtDesc As System.Windows.Forms.TextBox
	Public WithEvents cmbAltitude As System.Windows.Forms.ComboBox
	Public WithEvents cmbLegLength As System.Windows.Forms.ComboBox
	Public WithEvents chkHeader As System.Windows.Forms.CheckBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdProcess As System.Windows.Forms.Button
	Public WithEvents lstProcessed As System.Windows.Forms.ListBox
	Public WithEvents lstUnprocessed As System.Windows.Forms.ListBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblGPS As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager
		resources = New System.Resources.ResourceManager(GetType(frmGPSContents))
		Me.txtDesc = New System.Windows.Forms.TextBox
		Me.cmbAltitude = New System.Windows.Forms.ComboBox
		Me.cmbLegLength = New System.Windows.Forms.ComboBox
		Me.chkHeader = New System.Windows.Forms.CheckBox
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdSave = New System.Windows.Forms.Button
		Me.cmdProcess = New System.Windows.Forms.Button
		Me.lstProcessed = New System.Windows.Forms.ListBox
		Me.lstUnprocessed = New System.Windows.Forms.ListBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.lblGPS = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.txtDesc.AcceptsReturn = True
		Me.txtDesc.AutoSize = False
		Me.txtDesc.BackColor = System.Drawing.SystemColors.Window
		Me.txtDesc.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDesc.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDesc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDesc.Location = New System.Drawing.Point(360, 344)
		Me.txtDesc.MaxLength = 75
		Me.txtDesc.Name = "txtDesc"
		Me.txtDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDesc.Size = New System.Drawing.Size(353, 19)
		Me.txtDesc.TabIndex = 11
		Me.txtDesc.Text = "txtDesc"
		Me.cmbAltitude.BackColor = System.Drawing.SystemColors.Window
		Me.cmbAltitude.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbAltitude.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbAltitude.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbAltitude.Location = New System.Drawing.Point(120, 376)
		Me.cmbAltitude.Name = "cmbAltitude"
		Me.cmbAltitude.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbAltitude.Size = New System.Drawing.Size(193, 22)
		Me.cmbAltitude.TabIndex = 9
		Me.cmbAltitude.Text = "cmbAltitude"
		Me.cmbLegLength.BackColor = System.Drawing.SystemColors.Window
		Me.cmbLegLength.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbLegLength.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbLegLength.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbLegLength.Location = New System.Drawing.Point(120, 344)
		Me.cmbLegLength.Name = "cmbLegLength"
		Me.cmbLegLength.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbLegLength.Size = New System.Drawing.Size(193, 22)
		Me.cmbLegLength.TabIndex = 7
		Me.cmbLegLength.Text = "cmbLegLength"
		Me.chkHeader.BackColor = System.Drawing.Color.Transparent
		Me.chkHeader.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkHeader.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkHeader.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkHeader.Location = New System.Drawing.Point(8, 320)
		Me.chkHeader.Name = "chkHeader"
		Me.chkHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkHeader.Size = New System.Drawing.Size(248, 17)
		Me.chkHeader.TabIndex = 6
		Me.chkHeader.Text = "First Line Contains Header Information"
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(624, 8)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(89, 33)
		Me.cmdCancel.TabIndex = 5
		Me.cmdCancel.Text = "Cancel"
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(528, 8)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(89, 33)
		Me.cmdSave.TabIndex = 4
		Me.cmdSave.Text = "Save"
		Me.cmdProcess.BackColor = System.Drawing.SystemColors.Control
		Me.cmdProcess.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdProcess.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdProcess.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdProcess.Location = New System.Drawing.Point(360, 8)
		Me.cmdProcess.Name = "cmdProcess"
		Me.cmdProcess.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdProcess.Size = New System.Drawing.Size(153, 33)
		Me.cmdProcess.TabIndex = 2
		Me.cmdProcess.Text = "Process"
		Me.lstProcessed.BackColor = System.Drawing.SystemColors.Window
		Me.lstProcessed.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstProcessed.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstProcessed.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstProcessed.ItemHeight = 14
		Me.lstProcessed.Location = New System.Drawing.Point(360, 48)
		Me.lstProcessed.Name = "lstProcessed"
		Me.lstProcessed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstProcessed.Size = New System.Drawing.Size(353, 256)
		Me.lstProcessed.TabIndex = 1
		Me.lstUnprocessed.BackColor = System.Drawing.SystemColors.Window
		Me.lstUnprocessed.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstUnprocessed.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstUnprocessed.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstUnprocessed.ItemHeight = 14
		Me.lstUnprocessed.Location = New System.Drawing.Point(8, 48)
		Me.lstUnprocessed.Name = "lstUnprocessed"
		Me.lstUnprocessed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstUnprocessed.Size = New System.Drawing.Size(345, 256)
		Me.lstUnprocessed.TabIndex = 0
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(360, 320)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(112, 17)
		Me.Label3.TabIndex = 12
		Me.Label3.Text = "Race Description:"
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 376)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(89, 17)
		Me.Label2.TabIndex = 10
		Me.Label2.Text = "Altitude Field:"
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 344)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(104, 17)
		Me.Label1.TabIndex = 8
		Me.Label1.Text = "Leg Length Field:"
		Me.lblGPS.BackColor = System.Drawing.Color.Transparent
		Me.lblGPS.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblGPS.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblGPS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblGPS.Location = New System.Drawing.Point(8, 8)
		Me.lblGPS.Name = "lblGPS"
		Me.lblGPS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblGPS.Size = New System.Drawing.Size(337, 32)
		Me.lblGPS.TabIndex = 3
		Me.lblGPS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblGPS.Visible = False
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.Color.DodgerBlue
		Me.ClientSize = New System.Drawing.Size(720, 403)
		Me.Controls.Add(txtDesc)
		Me.Controls.Add(cmbAltitude)
		Me.Controls.Add(cmbLegLength)
		Me.Controls.Add(chkHeader)
		Me.Controls.Add(cmdCancel)
		Me.Controls.Add(cmdSave)
		Me.Controls.Add(cmdProcess)
		Me.Controls.Add(lstProcessed)
		Me.Controls.Add(lstUnprocessed)
		Me.Controls.Add(Label3)
		Me.Controls.Add(Label2)
		Me.Controls.Add(Label1)
		Me.Controls.Add(lblGPS)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 30)
		Me.Name = "frmGPSContents"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "GPS Contents"
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
