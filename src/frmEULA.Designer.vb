Partial Class frmEULA
#Region "Windows Form Designer generated code "
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(Disposing)
	End Sub

	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmEULA))
		Me.MainMenu1 = New System.Windows.Forms.MainMenu
		Me.itmClose = New System.Windows.Forms.MenuItem
		Me.btnDecline = New System.Windows.Forms.Button
		Me.btnAccept = New System.Windows.Forms.Button
		Me.txtEULA = New System.Windows.Forms.TextBox
		Me.SuspendLayout()
		'
		'MainMenu1
		'
		Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.itmClose})
		'
		'itmClose
		'
		Me.itmClose.Index = 0
		Me.itmClose.Text = "C&lose"
		'
		'btnDecline
		'
		Me.btnDecline.BackColor = System.Drawing.Color.LightGray
		Me.btnDecline.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnDecline.Location = New System.Drawing.Point(200, 336)
		Me.btnDecline.Name = "btnDecline"
		Me.btnDecline.Size = New System.Drawing.Size(160, 32)
		Me.btnDecline.TabIndex = 6
		Me.btnDecline.Text = "Decline"
		'
		'btnAccept
		'
		Me.btnAccept.BackColor = System.Drawing.Color.LightGray
		Me.btnAccept.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnAccept.Location = New System.Drawing.Point(16, 336)
		Me.btnAccept.Name = "btnAccept"
		Me.btnAccept.Size = New System.Drawing.Size(160, 32)
		Me.btnAccept.TabIndex = 5
		Me.btnAccept.Text = "Accept"
		'
		'txtEULA
		'
		Me.txtEULA.Location = New System.Drawing.Point(16, 24)
		Me.txtEULA.Multiline = True
		Me.txtEULA.Name = "txtEULA"
		Me.txtEULA.ReadOnly = True
		Me.txtEULA.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtEULA.Size = New System.Drawing.Size(560, 296)
		Me.txtEULA.TabIndex = 4
		Me.txtEULA.Text = ""
		'
		'frmEULA
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.Color.DodgerBlue
		Me.ClientSize = New System.Drawing.Size(592, 393)
		Me.Controls.Add(Me.btnDecline)
		Me.Controls.Add(Me.btnAccept)
		Me.Controls.Add(Me.txtEULA)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.Menu = Me.MainMenu1
		Me.MinimizeBox = False
		Me.Name = "frmEULA"
		Me.Text = "End User License Agreement"
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents itmClose As System.Windows.Forms.MenuItem
    Friend WithEvents btnDecline As System.Windows.Forms.Button
	Friend WithEvents btnAccept As System.Windows.Forms.Button
    Friend WithEvents txtEULA As System.Windows.Forms.TextBox
#End Region
End Class
