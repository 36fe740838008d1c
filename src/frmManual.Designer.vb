<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmManual
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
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
    Public WithEvents txtCumulativeFeet As System.Windows.Forms.TextBox
    Public WithEvents txtCumulative As System.Windows.Forms.TextBox
    Public WithEvents txtFile As System.Windows.Forms.TextBox
    Public WithEvents txtFactor As System.Windows.Forms.TextBox
    Public WithEvents txtDescription As System.Windows.Forms.TextBox
    Public WithEvents lstChange As System.Windows.Forms.ListBox
    Public WithEvents cmdClear As System.Windows.Forms.Button
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents picDown As System.Windows.Forms.PictureBox
    Public WithEvents picUp As System.Windows.Forms.PictureBox
    Public WithEvents OptFeet As System.Windows.Forms.RadioButton
    Public WithEvents optMile As System.Windows.Forms.RadioButton
    Public WithEvents txtIncline As System.Windows.Forms.TextBox
    Public WithEvents lstRace As System.Windows.Forms.ListBox
    Public WithEvents cmdAdd As System.Windows.Forms.Button
    Public WithEvents txtLength As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmManual))
        Me.txtCumulativeFeet = New System.Windows.Forms.TextBox()
        Me.txtCumulative = New System.Windows.Forms.TextBox()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.txtFactor = New System.Windows.Forms.TextBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lstChange = New System.Windows.Forms.ListBox()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.picDown = New System.Windows.Forms.PictureBox()
        Me.picUp = New System.Windows.Forms.PictureBox()
        Me.OptFeet = New System.Windows.Forms.RadioButton()
        Me.optMile = New System.Windows.Forms.RadioButton()
        Me.txtIncline = New System.Windows.Forms.TextBox()
        Me.lstRace = New System.Windows.Forms.ListBox()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.txtLength = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtCumulativeFeet
        '
        Me.txtCumulativeFeet.BackColor = System.Drawing.SystemColors.Window
        Me.txtCumulativeFeet.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtCumulativeFeet.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCumulativeFeet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCumulativeFeet.Location = New System.Drawing.Point(344, 352)
        Me.txtCumulativeFeet.MaxLength = 0
        Me.txtCumulativeFeet.Name = "txtCumulativeFeet"
        Me.txtCumulativeFeet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCumulativeFeet.Size = New System.Drawing.Size(65, 20)
        Me.txtCumulativeFeet.TabIndex = 22
        Me.txtCumulativeFeet.Text = "txtCumulativeFeet"
        Me.txtCumulativeFeet.Visible = False
        '
        'txtCumulative
        '
        Me.txtCumulative.AcceptsReturn = True
        Me.txtCumulative.AutoSize = False
        Me.txtCumulative.BackColor = System.Drawing.SystemColors.GrayText
        Me.txtCumulative.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCumulative.Enabled = False
        Me.txtCumulative.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCumulative.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCumulative.Location = New System.Drawing.Point(296, 328)
        Me.txtCumulative.MaxLength = 0
        Me.txtCumulative.Name = "txtCumulative"
        Me.txtCumulative.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCumulative.Size = New System.Drawing.Size(113, 19)
        Me.txtCumulative.TabIndex = 21
        Me.txtCumulative.TabStop = False
        Me.txtCumulative.Text = ""
        '
        'txtFile
        '
        Me.txtFile.AcceptsReturn = True
        Me.txtFile.AutoSize = False
        Me.txtFile.BackColor = System.Drawing.SystemColors.GrayText
        Me.txtFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFile.Enabled = False
        Me.txtFile.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFile.Location = New System.Drawing.Point(96, 16)
        Me.txtFile.MaxLength = 0
        Me.txtFile.Name = "txtFile"
        Me.txtFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFile.Size = New System.Drawing.Size(473, 19)
        Me.txtFile.TabIndex = 19
        Me.txtFile.TabStop = False
        Me.txtFile.Text = ""
        '
        'txtFactor
        '
        Me.txtFactor.AcceptsReturn = True
        Me.txtFactor.AutoSize = False
        Me.txtFactor.BackColor = System.Drawing.SystemColors.Window
        Me.txtFactor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFactor.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFactor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFactor.Location = New System.Drawing.Point(416, 168)
        Me.txtFactor.MaxLength = 0
        Me.txtFactor.Name = "txtFactor"
        Me.txtFactor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFactor.Size = New System.Drawing.Size(65, 19)
        Me.txtFactor.TabIndex = 17
        Me.txtFactor.Text = "txtFactor"
        Me.txtFactor.Visible = False
        '
        'txtDescription
        '
        Me.txtDescription.AcceptsReturn = True
        Me.txtDescription.AutoSize = False
        Me.txtDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescription.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescription.Location = New System.Drawing.Point(96, 40)
        Me.txtDescription.MaxLength = 0
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescription.Size = New System.Drawing.Size(473, 19)
        Me.txtDescription.TabIndex = 1
        Me.txtDescription.Text = ""
        '
        'lstChange
        '
        Me.lstChange.BackColor = System.Drawing.SystemColors.Window
        Me.lstChange.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstChange.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstChange.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstChange.ItemHeight = 14
        Me.lstChange.Location = New System.Drawing.Point(456, 200)
        Me.lstChange.Name = "lstChange"
        Me.lstChange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstChange.Size = New System.Drawing.Size(105, 172)
        Me.lstChange.TabIndex = 15
        Me.lstChange.TabStop = False
        Me.lstChange.Visible = False
        '
        'cmdClear
        '
        Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClear.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClear.Location = New System.Drawing.Point(296, 136)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClear.Size = New System.Drawing.Size(113, 25)
        Me.cmdClear.TabIndex = 8
        Me.cmdClear.Text = "Clear Race"
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(296, 176)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(113, 25)
        Me.cmdDelete.TabIndex = 9
        Me.cmdDelete.Text = "Delete Leg"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(456, 136)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(113, 25)
        Me.cmdCancel.TabIndex = 13
        Me.cmdCancel.Text = "Cancel Creation"
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(456, 88)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(113, 25)
        Me.cmdSave.TabIndex = 12
        Me.cmdSave.Text = "Save Race"
        '
        'picDown
        '
        Me.picDown.BackColor = System.Drawing.SystemColors.Window
        Me.picDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.picDown.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picDown.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picDown.Image = CType(resources.GetObject("picDown.Image"), System.Drawing.Image)
        Me.picDown.Location = New System.Drawing.Point(296, 232)
        Me.picDown.Name = "picDown"
        Me.picDown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picDown.Size = New System.Drawing.Size(41, 41)
        Me.picDown.TabIndex = 10
        Me.picDown.TabStop = False
        '
        'picUp
        '
        Me.picUp.BackColor = System.Drawing.SystemColors.Window
        Me.picUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.picUp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picUp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picUp.Image = CType(resources.GetObject("picUp.Image"), System.Drawing.Image)
        Me.picUp.Location = New System.Drawing.Point(360, 232)
        Me.picUp.Name = "picUp"
        Me.picUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picUp.Size = New System.Drawing.Size(41, 41)
        Me.picUp.TabIndex = 11
        Me.picUp.TabStop = False
        '
        'OptFeet
        '
        Me.OptFeet.BackColor = System.Drawing.Color.Transparent
        Me.OptFeet.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptFeet.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptFeet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptFeet.Location = New System.Drawing.Point(80, 88)
        Me.OptFeet.Name = "OptFeet"
        Me.OptFeet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptFeet.Size = New System.Drawing.Size(65, 17)
        Me.OptFeet.TabIndex = 3
        Me.OptFeet.TabStop = True
        Me.OptFeet.Text = "ft"
        '
        'optMile
        '
        Me.optMile.BackColor = System.Drawing.Color.Transparent
        Me.optMile.Cursor = System.Windows.Forms.Cursors.Default
        Me.optMile.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMile.Location = New System.Drawing.Point(80, 112)
        Me.optMile.Name = "optMile"
        Me.optMile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optMile.Size = New System.Drawing.Size(65, 17)
        Me.optMile.TabIndex = 4
        Me.optMile.TabStop = True
        Me.optMile.Text = "mi"
        '
        'txtIncline
        '
        Me.txtIncline.AcceptsReturn = True
        Me.txtIncline.AutoSize = False
        Me.txtIncline.BackColor = System.Drawing.SystemColors.Window
        Me.txtIncline.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIncline.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncline.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIncline.Location = New System.Drawing.Point(160, 88)
        Me.txtIncline.MaxLength = 0
        Me.txtIncline.Name = "txtIncline"
        Me.txtIncline.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIncline.Size = New System.Drawing.Size(65, 19)
        Me.txtIncline.TabIndex = 5
        Me.txtIncline.Text = ""
        '
        'lstRace
        '
        Me.lstRace.BackColor = System.Drawing.SystemColors.Window
        Me.lstRace.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstRace.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstRace.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstRace.ItemHeight = 14
        Me.lstRace.Location = New System.Drawing.Point(8, 136)
        Me.lstRace.Name = "lstRace"
        Me.lstRace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstRace.Size = New System.Drawing.Size(265, 228)
        Me.lstRace.TabIndex = 7
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdd.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.Location = New System.Drawing.Point(296, 88)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdd.Size = New System.Drawing.Size(113, 25)
        Me.cmdAdd.TabIndex = 6
        Me.cmdAdd.Text = "Add to Race"
        '
        'txtLength
        '
        Me.txtLength.AcceptsReturn = True
        Me.txtLength.AutoSize = False
        Me.txtLength.BackColor = System.Drawing.SystemColors.Window
        Me.txtLength.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLength.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLength.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLength.Location = New System.Drawing.Point(8, 88)
        Me.txtLength.MaxLength = 0
        Me.txtLength.Name = "txtLength"
        Me.txtLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLength.Size = New System.Drawing.Size(65, 19)
        Me.txtLength.TabIndex = 2
        Me.txtLength.Text = ""
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(296, 304)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(121, 17)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Cumulative Length"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(33, 17)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "File:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(73, 17)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Description:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(160, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(113, 17)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Incline Percentage"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(73, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Leg Length"
        '
        'frmManual
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.ClientSize = New System.Drawing.Size(580, 384)
        Me.Controls.Add(txtCumulativeFeet)
        Me.Controls.Add(txtCumulative)
        Me.Controls.Add(txtFile)
        Me.Controls.Add(txtFactor)
        Me.Controls.Add(txtDescription)
        Me.Controls.Add(lstChange)
        Me.Controls.Add(cmdClear)
        Me.Controls.Add(cmdDelete)
        Me.Controls.Add(cmdCancel)
        Me.Controls.Add(cmdSave)
        Me.Controls.Add(picDown)
        Me.Controls.Add(picUp)
        Me.Controls.Add(OptFeet)
        Me.Controls.Add(optMile)
        Me.Controls.Add(txtIncline)
        Me.Controls.Add(lstRace)
        Me.Controls.Add(cmdAdd)
        Me.Controls.Add(txtLength)
        Me.Controls.Add(Label5)
        Me.Controls.Add(Label4)
        Me.Controls.Add(Label3)
        Me.Controls.Add(Label2)
        Me.Controls.Add(Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmManual"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Create/Modify Race"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
