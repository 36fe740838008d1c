Partial Class frmManualFile
#Region "Windows Form Designer generated code "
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
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmManualFile))
		Me.txtFile = New System.Windows.Forms.TextBox
		Me.dirRaces = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox
		Me.filRaces = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox
		Me.cmdSelect = New System.Windows.Forms.Button
		Me.drRaces = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.btnCancel = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'txtFile
		'
		Me.txtFile.AcceptsReturn = True
		Me.txtFile.AutoSize = False
		Me.txtFile.BackColor = System.Drawing.SystemColors.Window
		Me.txtFile.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFile.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFile.Location = New System.Drawing.Point(40, 48)
		Me.txtFile.MaxLength = 0
		Me.txtFile.Name = "txtFile"
		Me.txtFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFile.Size = New System.Drawing.Size(313, 19)
		Me.txtFile.TabIndex = 4
		Me.txtFile.Text = ""
		'
		'dirRaces
		'
		Me.dirRaces.BackColor = System.Drawing.SystemColors.Window
		Me.dirRaces.Cursor = System.Windows.Forms.Cursors.Default
		Me.dirRaces.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.dirRaces.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dirRaces.IntegralHeight = False
		Me.dirRaces.Location = New System.Drawing.Point(8, 152)
		Me.dirRaces.Name = "dirRaces"
		Me.dirRaces.Size = New System.Drawing.Size(177, 111)
		Me.dirRaces.TabIndex = 3
		'
		'filRaces
		'
		Me.filRaces.BackColor = System.Drawing.SystemColors.Window
		Me.filRaces.Cursor = System.Windows.Forms.Cursors.Default
		Me.filRaces.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.filRaces.ForeColor = System.Drawing.SystemColors.WindowText
		Me.filRaces.Location = New System.Drawing.Point(208, 120)
		Me.filRaces.Name = "filRaces"
		Me.filRaces.Pattern = "*.*"
		Me.filRaces.Size = New System.Drawing.Size(145, 144)
		Me.filRaces.TabIndex = 2
		'
		'cmdSelect
		'
		Me.cmdSelect.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSelect.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSelect.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSelect.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSelect.Location = New System.Drawing.Point(8, 80)
		Me.cmdSelect.Name = "cmdSelect"
		Me.cmdSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSelect.Size = New System.Drawing.Size(185, 33)
		Me.cmdSelect.TabIndex = 1
		Me.cmdSelect.Text = "Select"
		'
		'drRaces
		'
		Me.drRaces.BackColor = System.Drawing.SystemColors.Window
		Me.drRaces.Cursor = System.Windows.Forms.Cursors.Default
		Me.drRaces.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.drRaces.ForeColor = System.Drawing.SystemColors.WindowText
		Me.drRaces.Location = New System.Drawing.Point(8, 120)
		Me.drRaces.Name = "drRaces"
		Me.drRaces.Size = New System.Drawing.Size(185, 21)
		Me.drRaces.TabIndex = 0
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 8)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(353, 33)
		Me.Label2.TabIndex = 6
		Me.Label2.Text = "Note: Either select an existing race or type in a name of a nonexistent file to c" & _
		"reate a new race."
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 48)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(33, 17)
		Me.Label1.TabIndex = 5
		Me.Label1.Text = "File:"
		'
		'btnCancel
		'
		Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
		Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnCancel.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnCancel.Location = New System.Drawing.Point(208, 80)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnCancel.Size = New System.Drawing.Size(144, 33)
		Me.btnCancel.TabIndex = 7
		Me.btnCancel.Text = "Cancel"
		'
		'frmManualFile
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.Color.DodgerBlue
		Me.ClientSize = New System.Drawing.Size(368, 280)
		Me.Controls.Add(btnCancel)
		Me.Controls.Add(txtFile)
		Me.Controls.Add(dirRaces)
		Me.Controls.Add(filRaces)
		Me.Controls.Add(cmdSelect)
		Me.Controls.Add(drRaces)
		Me.Controls.Add(Label2)
		Me.Controls.Add(Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 30)
		Me.Name = "frmManualFile"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "Create/Modify File"
		Me.ResumeLayout(False)

	End Sub
	Public WithEvents txtFile As System.Windows.Forms.TextBox
	Public WithEvents dirRaces As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
	Public WithEvents filRaces As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
	Public WithEvents cmdSelect As System.Windows.Forms.Button
	Public WithEvents drRaces As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents btnCancel As System.Windows.Forms.Button
#End Region
End Class
