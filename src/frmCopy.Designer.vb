Partial Class frmCopy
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCopy))
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdCopy = New System.Windows.Forms.Button
        Me.drDest = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
        Me.dirDest = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox
        Me.txtDest = New System.Windows.Forms.TextBox
        Me.dirRaces = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox
        Me.filRaces = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox
        Me.drRaces = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Line1 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(208, 272)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(113, 33)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdCopy
        '
        Me.cmdCopy.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCopy.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCopy.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopy.Location = New System.Drawing.Point(208, 232)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCopy.Size = New System.Drawing.Size(113, 33)
        Me.cmdCopy.TabIndex = 7
        Me.cmdCopy.Text = "Copy"
        '
        'drDest
        '
        Me.drDest.BackColor = System.Drawing.SystemColors.Window
        Me.drDest.Cursor = System.Windows.Forms.Cursors.Default
        Me.drDest.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.drDest.ForeColor = System.Drawing.SystemColors.WindowText
        Me.drDest.Location = New System.Drawing.Point(8, 232)
        Me.drDest.Name = "drDest"
        Me.drDest.Size = New System.Drawing.Size(185, 21)
        Me.drDest.TabIndex = 5
        '
        'dirDest
        '
        Me.dirDest.BackColor = System.Drawing.SystemColors.Window
        Me.dirDest.Cursor = System.Windows.Forms.Cursors.Default
        Me.dirDest.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dirDest.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dirDest.IntegralHeight = False
        Me.dirDest.Location = New System.Drawing.Point(8, 264)
        Me.dirDest.Name = "dirDest"
        Me.dirDest.Size = New System.Drawing.Size(177, 111)
        Me.dirDest.TabIndex = 6
        '
        'txtDest
        '
        Me.txtDest.AcceptsReturn = True
        Me.txtDest.AutoSize = False
        Me.txtDest.BackColor = System.Drawing.SystemColors.Window
        Me.txtDest.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDest.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDest.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDest.Location = New System.Drawing.Point(160, 208)
        Me.txtDest.MaxLength = 0
        Me.txtDest.Name = "txtDest"
        Me.txtDest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDest.Size = New System.Drawing.Size(161, 19)
        Me.txtDest.TabIndex = 4
        Me.txtDest.Text = ""
        '
        'dirRaces
        '
        Me.dirRaces.BackColor = System.Drawing.SystemColors.Window
        Me.dirRaces.Cursor = System.Windows.Forms.Cursors.Default
        Me.dirRaces.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dirRaces.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dirRaces.IntegralHeight = False
        Me.dirRaces.Location = New System.Drawing.Point(8, 64)
        Me.dirRaces.Name = "dirRaces"
        Me.dirRaces.Size = New System.Drawing.Size(177, 111)
        Me.dirRaces.TabIndex = 1
        '
        'filRaces
        '
        Me.filRaces.BackColor = System.Drawing.SystemColors.Window
        Me.filRaces.Cursor = System.Windows.Forms.Cursors.Default
        Me.filRaces.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.filRaces.ForeColor = System.Drawing.SystemColors.WindowText
        Me.filRaces.Location = New System.Drawing.Point(224, 8)
        Me.filRaces.Name = "filRaces"
        Me.filRaces.Pattern = "*.*"
        Me.filRaces.Size = New System.Drawing.Size(97, 172)
        Me.filRaces.TabIndex = 3
        '
        'drRaces
        '
        Me.drRaces.BackColor = System.Drawing.SystemColors.Window
        Me.drRaces.Cursor = System.Windows.Forms.Cursors.Default
        Me.drRaces.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.drRaces.ForeColor = System.Drawing.SystemColors.WindowText
        Me.drRaces.Location = New System.Drawing.Point(8, 32)
        Me.drRaces.Name = "drRaces"
        Me.drRaces.Size = New System.Drawing.Size(185, 21)
        Me.drRaces.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 208)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(145, 17)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "New File Name for Race"
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1.Location = New System.Drawing.Point(8, 192)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(320, 1)
        Me.Line1.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(89, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Race to Copy:"
        '
        'frmCopy
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.ClientSize = New System.Drawing.Size(337, 384)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdCopy)
        Me.Controls.Add(Me.drDest)
        Me.Controls.Add(Me.dirDest)
        Me.Controls.Add(Me.txtDest)
        Me.Controls.Add(Me.dirRaces)
        Me.Controls.Add(Me.filRaces)
        Me.Controls.Add(Me.drRaces)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Line1)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmCopy"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Copy Race"
        Me.ResumeLayout(False)

    End Sub
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdCopy As System.Windows.Forms.Button
	Public WithEvents drDest As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
	Public WithEvents dirDest As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
	Public WithEvents txtDest As System.Windows.Forms.TextBox
	Public WithEvents dirRaces As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
	Public WithEvents filRaces As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
	Public WithEvents drRaces As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Line1 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
#End Region 
End Class
