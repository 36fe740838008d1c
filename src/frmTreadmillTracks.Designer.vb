Partial Class frmTreadmillTracks
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
            If Not components Is Nothing Then components.Dispose()
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    Public WithEvents chrtRace As AxMSChart20Lib.AxMSChart
    Public WithEvents tmrStop As System.Windows.Forms.Timer
    Public WithEvents picAdd As System.Windows.Forms.PictureBox
    Public WithEvents picRemove As System.Windows.Forms.PictureBox
    Public WithEvents lstNotSelected As System.Windows.Forms.ListBox
    Public WithEvents cmdClear As System.Windows.Forms.Button
    Public WithEvents txtSpeed As System.Windows.Forms.TextBox
    Public WithEvents lstRaces As System.Windows.Forms.ListBox
    Public WithEvents tmrLeg As System.Windows.Forms.Timer
    Public WithEvents cmdPause As System.Windows.Forms.Button
    Public WithEvents cmdStop As System.Windows.Forms.Button
    Public WithEvents cmdStart As System.Windows.Forms.Button
    Public WithEvents lblTimerTotal As System.Windows.Forms.Label
    Public WithEvents lblNotSelected As System.Windows.Forms.Label
    Public WithEvents lblTotalLength As System.Windows.Forms.Label
    Public WithEvents lblTimer As System.Windows.Forms.Label
    Public WithEvents lblFile As System.Windows.Forms.Label
    Public WithEvents lblSpeed As System.Windows.Forms.Label
    Public WithEvents lblRace As System.Windows.Forms.Label
    Public WithEvents SelectRace As System.Windows.Forms.MenuItem
    Public WithEvents RaceSep As System.Windows.Forms.MenuItem
    Public WithEvents ExitRace As System.Windows.Forms.MenuItem
    Public WithEvents Race As System.Windows.Forms.MenuItem
    Public WithEvents InclineMin As System.Windows.Forms.MenuItem
    Public WithEvents InclineMax As System.Windows.Forms.MenuItem
    Public WithEvents InclineInc As System.Windows.Forms.MenuItem
    Public WithEvents SpeedMin As System.Windows.Forms.MenuItem
    Public WithEvents SpeedMax As System.Windows.Forms.MenuItem
    Public WithEvents SendTone As System.Windows.Forms.MenuItem
    Public WithEvents SettingSep As System.Windows.Forms.MenuItem
    Public WithEvents Feet As System.Windows.Forms.MenuItem
    Public WithEvents Mile As System.Windows.Forms.MenuItem
    Public WithEvents Factor As System.Windows.Forms.MenuItem
    Public WithEvents Settings As System.Windows.Forms.MenuItem
    Public WithEvents Manual As System.Windows.Forms.MenuItem
    Public WithEvents Copy As System.Windows.Forms.MenuItem
    Public WithEvents GPS As System.Windows.Forms.MenuItem
    Public WithEvents Setup As System.Windows.Forms.MenuItem
    Public WithEvents About As System.Windows.Forms.MenuItem
    Public WithEvents Help As System.Windows.Forms.MenuItem
    Friend WithEvents opnFile As System.Windows.Forms.OpenFileDialog
    Public MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents itmLicensing As System.Windows.Forms.MenuItem
    Friend WithEvents itmEULA As System.Windows.Forms.MenuItem
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTreadmillTracks))
        Me.chrtRace = New AxMSChart20Lib.AxMSChart
        Me.tmrStop = New System.Windows.Forms.Timer(Me.components)
        Me.picAdd = New System.Windows.Forms.PictureBox
        Me.picRemove = New System.Windows.Forms.PictureBox
        Me.lstNotSelected = New System.Windows.Forms.ListBox
        Me.cmdClear = New System.Windows.Forms.Button
        Me.txtSpeed = New System.Windows.Forms.TextBox
        Me.lstRaces = New System.Windows.Forms.ListBox
        Me.tmrLeg = New System.Windows.Forms.Timer(Me.components)
        Me.cmdPause = New System.Windows.Forms.Button
        Me.cmdStop = New System.Windows.Forms.Button
        Me.cmdStart = New System.Windows.Forms.Button
        Me.lblTimerTotal = New System.Windows.Forms.Label
        Me.lblNotSelected = New System.Windows.Forms.Label
        Me.lblTotalLength = New System.Windows.Forms.Label
        Me.lblTimer = New System.Windows.Forms.Label
        Me.lblFile = New System.Windows.Forms.Label
        Me.lblSpeed = New System.Windows.Forms.Label
        Me.lblRace = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.Race = New System.Windows.Forms.MenuItem
        Me.SelectRace = New System.Windows.Forms.MenuItem
        Me.RaceSep = New System.Windows.Forms.MenuItem
        Me.ExitRace = New System.Windows.Forms.MenuItem
        Me.Settings = New System.Windows.Forms.MenuItem
        Me.InclineMin = New System.Windows.Forms.MenuItem
        Me.InclineMax = New System.Windows.Forms.MenuItem
        Me.InclineInc = New System.Windows.Forms.MenuItem
        Me.SpeedMin = New System.Windows.Forms.MenuItem
        Me.SpeedMax = New System.Windows.Forms.MenuItem
        Me.SendTone = New System.Windows.Forms.MenuItem
        Me.SettingSep = New System.Windows.Forms.MenuItem
        Me.Feet = New System.Windows.Forms.MenuItem
        Me.Mile = New System.Windows.Forms.MenuItem
        Me.Factor = New System.Windows.Forms.MenuItem
        Me.Setup = New System.Windows.Forms.MenuItem
        Me.Manual = New System.Windows.Forms.MenuItem
        Me.Copy = New System.Windows.Forms.MenuItem
        Me.GPS = New System.Windows.Forms.MenuItem
        Me.Help = New System.Windows.Forms.MenuItem
        Me.itmEULA = New System.Windows.Forms.MenuItem
        Me.itmLicensing = New System.Windows.Forms.MenuItem
        Me.About = New System.Windows.Forms.MenuItem
        Me.opnFile = New System.Windows.Forms.OpenFileDialog
        CType(Me.chrtRace, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chrtRace
        '
        Me.chrtRace.DataSource = Nothing
        Me.chrtRace.Location = New System.Drawing.Point(0, 400)
        Me.chrtRace.Name = "chrtRace"
        Me.chrtRace.OcxState = CType(resources.GetObject("chrtRace.OcxState"), System.Windows.Forms.AxHost.State)
        Me.chrtRace.Size = New System.Drawing.Size(792, 145)
        Me.chrtRace.TabIndex = 15
        '
        'tmrStop
        '
        Me.tmrStop.Interval = 1
        '
        'picAdd
        '
        Me.picAdd.BackColor = System.Drawing.SystemColors.Window
        Me.picAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAdd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picAdd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAdd.Image = CType(resources.GetObject("picAdd.Image"), System.Drawing.Image)
        Me.picAdd.Location = New System.Drawing.Point(176, 280)
        Me.picAdd.Name = "picAdd"
        Me.picAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAdd.Size = New System.Drawing.Size(41, 41)
        Me.picAdd.TabIndex = 8
        Me.picAdd.TabStop = False
        '
        'picRemove
        '
        Me.picRemove.BackColor = System.Drawing.SystemColors.Window
        Me.picRemove.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picRemove.Cursor = System.Windows.Forms.Cursors.Default
        Me.picRemove.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picRemove.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picRemove.Image = CType(resources.GetObject("picRemove.Image"), System.Drawing.Image)
        Me.picRemove.Location = New System.Drawing.Point(112, 280)
        Me.picRemove.Name = "picRemove"
        Me.picRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picRemove.Size = New System.Drawing.Size(41, 41)
        Me.picRemove.TabIndex = 7
        Me.picRemove.TabStop = False
        '
        'lstNotSelected
        '
        Me.lstNotSelected.BackColor = System.Drawing.SystemColors.Window
        Me.lstNotSelected.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstNotSelected.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstNotSelected.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstNotSelected.ItemHeight = 14
        Me.lstNotSelected.Location = New System.Drawing.Point(8, 328)
        Me.lstNotSelected.Name = "lstNotSelected"
        Me.lstNotSelected.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstNotSelected.Size = New System.Drawing.Size(345, 60)
        Me.lstNotSelected.TabIndex = 9
        '
        'cmdClear
        '
        Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClear.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClear.Location = New System.Drawing.Point(560, 264)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClear.Size = New System.Drawing.Size(145, 49)
        Me.cmdClear.TabIndex = 5
        Me.cmdClear.Text = "Clear"
        '
        'txtSpeed
        '
        Me.txtSpeed.AcceptsReturn = True
        Me.txtSpeed.AutoSize = False
        Me.txtSpeed.BackColor = System.Drawing.SystemColors.Window
        Me.txtSpeed.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSpeed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpeed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSpeed.Location = New System.Drawing.Point(656, 30)
        Me.txtSpeed.MaxLength = 0
        Me.txtSpeed.Name = "txtSpeed"
        Me.txtSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSpeed.Size = New System.Drawing.Size(49, 19)
        Me.txtSpeed.TabIndex = 0
        Me.txtSpeed.Text = "0"
        '
        'lstRaces
        '
        Me.lstRaces.BackColor = System.Drawing.SystemColors.Window
        Me.lstRaces.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstRaces.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstRaces.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstRaces.ItemHeight = 14
        Me.lstRaces.Location = New System.Drawing.Point(8, 72)
        Me.lstRaces.Name = "lstRaces"
        Me.lstRaces.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstRaces.Size = New System.Drawing.Size(345, 200)
        Me.lstRaces.TabIndex = 6
        Me.lstRaces.TabStop = False
        '
        'tmrLeg
        '
        Me.tmrLeg.Interval = 1
        '
        'cmdPause
        '
        Me.cmdPause.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPause.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPause.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPause.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPause.Location = New System.Drawing.Point(560, 200)
        Me.cmdPause.Name = "cmdPause"
        Me.cmdPause.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPause.Size = New System.Drawing.Size(145, 49)
        Me.cmdPause.TabIndex = 4
        Me.cmdPause.Text = "Pause"
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Location = New System.Drawing.Point(560, 136)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(145, 49)
        Me.cmdStop.TabIndex = 2
        Me.cmdStop.Text = "Stop"
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStart.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStart.Location = New System.Drawing.Point(560, 72)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStart.Size = New System.Drawing.Size(145, 49)
        Me.cmdStart.TabIndex = 1
        Me.cmdStart.Text = "Start"
        '
        'lblTimerTotal
        '
        Me.lblTimerTotal.BackColor = System.Drawing.Color.Transparent
        Me.lblTimerTotal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTimerTotal.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimerTotal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTimerTotal.Location = New System.Drawing.Point(568, 368)
        Me.lblTimerTotal.Name = "lblTimerTotal"
        Me.lblTimerTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTimerTotal.Size = New System.Drawing.Size(129, 25)
        Me.lblTimerTotal.TabIndex = 16
        Me.lblTimerTotal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblNotSelected
        '
        Me.lblNotSelected.BackColor = System.Drawing.Color.Transparent
        Me.lblNotSelected.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNotSelected.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotSelected.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNotSelected.Location = New System.Drawing.Point(16, 304)
        Me.lblNotSelected.Name = "lblNotSelected"
        Me.lblNotSelected.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNotSelected.Size = New System.Drawing.Size(89, 17)
        Me.lblNotSelected.TabIndex = 14
        Me.lblNotSelected.Text = "Not Selected:"
        '
        'lblTotalLength
        '
        Me.lblTotalLength.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalLength.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalLength.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalLength.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalLength.Location = New System.Drawing.Point(16, 40)
        Me.lblTotalLength.Name = "lblTotalLength"
        Me.lblTotalLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalLength.Size = New System.Drawing.Size(209, 17)
        Me.lblTotalLength.TabIndex = 13
        '
        'lblTimer
        '
        Me.lblTimer.BackColor = System.Drawing.Color.Transparent
        Me.lblTimer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTimer.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTimer.Location = New System.Drawing.Point(568, 328)
        Me.lblTimer.Name = "lblTimer"
        Me.lblTimer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTimer.Size = New System.Drawing.Size(129, 25)
        Me.lblTimer.TabIndex = 12
        Me.lblTimer.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFile
        '
        Me.lblFile.BackColor = System.Drawing.Color.Transparent
        Me.lblFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFile.Location = New System.Drawing.Point(240, 40)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile.Size = New System.Drawing.Size(256, 24)
        Me.lblFile.TabIndex = 11
        Me.lblFile.Text = "lblFile"
        '
        'lblSpeed
        '
        Me.lblSpeed.BackColor = System.Drawing.Color.Transparent
        Me.lblSpeed.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSpeed.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpeed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSpeed.Location = New System.Drawing.Point(560, 32)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSpeed.Size = New System.Drawing.Size(57, 24)
        Me.lblSpeed.TabIndex = 10
        Me.lblSpeed.Text = "Speed"
        '
        'lblRace
        '
        Me.lblRace.BackColor = System.Drawing.Color.Transparent
        Me.lblRace.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRace.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRace.Location = New System.Drawing.Point(16, 8)
        Me.lblRace.Name = "lblRace"
        Me.lblRace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRace.Size = New System.Drawing.Size(681, 17)
        Me.lblRace.TabIndex = 3
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Race, Me.Settings, Me.Setup, Me.Help})
        '
        'Race
        '
        Me.Race.Index = 0
        Me.Race.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.SelectRace, Me.RaceSep, Me.ExitRace})
        Me.Race.Text = "&Race"
        '
        'SelectRace
        '
        Me.SelectRace.Index = 0
        Me.SelectRace.Text = "&Select"
        '
        'RaceSep
        '
        Me.RaceSep.Index = 1
        Me.RaceSep.Text = "-"
        '
        'ExitRace
        '
        Me.ExitRace.Index = 2
        Me.ExitRace.Text = "E&xit"
        '
        'Settings
        '
        Me.Settings.Index = 1
        Me.Settings.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.InclineMin, Me.InclineMax, Me.InclineInc, Me.SpeedMin, Me.SpeedMax, Me.SendTone, Me.SettingSep, Me.Feet, Me.Mile, Me.Factor})
        Me.Settings.Text = "&Settings"
        '
        'InclineMin
        '
        Me.InclineMin.Index = 0
        Me.InclineMin.Text = "Minimum Incline"
        '
        'InclineMax
        '
        Me.InclineMax.Index = 1
        Me.InclineMax.Text = "Maximum Incline"
        '
        'InclineInc
        '
        Me.InclineInc.Index = 2
        Me.InclineInc.Text = "Incline Increment"
        '
        'SpeedMin
        '
        Me.SpeedMin.Index = 3
        Me.SpeedMin.Text = "Minimum Speed"
        '
        'SpeedMax
        '
        Me.SpeedMax.Index = 4
        Me.SpeedMax.Text = "Maximum Speed"
        '
        'SendTone
        '
        Me.SendTone.Index = 5
        Me.SendTone.Text = "Number of Times to Send Tone"
        '
        'SettingSep
        '
        Me.SettingSep.Index = 6
        Me.SettingSep.Text = "-"
        '
        'Feet
        '
        Me.Feet.Index = 7
        Me.Feet.Text = "Feet Abbreviation"
        '
        'Mile
        '
        Me.Mile.Index = 8
        Me.Mile.Text = "Mile Abbreviation"
        '
        'Factor
        '
        Me.Factor.Index = 9
        Me.Factor.Text = "Feet in a Mile"
        '
        'Setup
        '
        Me.Setup.Index = 2
        Me.Setup.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Manual, Me.Copy, Me.GPS})
        Me.Setup.Text = "S&etup"
        '
        'Manual
        '
        Me.Manual.Index = 0
        Me.Manual.Text = "Create/Modify Race"
        '
        'Copy
        '
        Me.Copy.Index = 1
        Me.Copy.Text = "Copy Race"
        '
        'GPS
        '
        Me.GPS.Index = 2
        Me.GPS.Text = "GPS Import"
        '
        'Help
        '
        Me.Help.Index = 3
        Me.Help.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.itmEULA, Me.itmLicensing, Me.About})
        Me.Help.Text = "&Help"
        '
        'itmEULA
        '
        Me.itmEULA.Index = 0
        Me.itmEULA.Text = "EULA"
        '
        'itmLicensing
        '
        Me.itmLicensing.Index = 1
        Me.itmLicensing.Text = "Licensing"
        '
        'About
        '
        Me.About.Index = 2
        Me.About.Text = "&About"
        '
        'frmTreadmillTracks
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.ClientSize = New System.Drawing.Size(792, 545)
        Me.Controls.Add(Me.chrtRace)
        Me.Controls.Add(Me.picAdd)
        Me.Controls.Add(Me.picRemove)
        Me.Controls.Add(Me.lstNotSelected)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.txtSpeed)
        Me.Controls.Add(Me.lstRaces)
        Me.Controls.Add(Me.cmdPause)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.lblTimerTotal)
        Me.Controls.Add(Me.lblNotSelected)
        Me.Controls.Add(Me.lblTotalLength)
        Me.Controls.Add(Me.lblTimer)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.lblSpeed)
        Me.Controls.Add(Me.lblRace)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(11, 57)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmTreadmillTracks"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Treadmill Tracks"
        CType(Me.chrtRace, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
