' Main form of a treadmill race player. It reads a race file of semicolon-separated rows, merges
' runs of rows with equal incline into legs listed in lstRaces, and charts them with LoadGraph.
' Start calls RunLeg, which parses the selected leg, converts the typed speed into distance per
' second, arms the one-second tmrLeg and sends a sound built from speed and incline in tenths.
' tmrLeg_Tick counts down the leg and race times and moves iSelectedLeg on when a leg ends, while
' SendStop halts it and arms tmrStop to repeat the stop sound. Settings live in two SortedLists,
' dictTread and dictGPS, which are reloaded by Reset and ReadFile and written back after each menu
' change.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class frmTreadmillTracks
	''' <summary>
	''' A new form becomes the shared default instance only when none exists yet and either the
	''' DefInstance getter is building it or this form type declares the program's entry point.
	''' </summary>
	Public Sub New()
		MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' Any exception from the reflection lookup is swallowed, so construction always
                ' goes on to InitializeComponent.
                Try 
                    'For the start-up form, the first instance created is the default instance.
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
#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmTreadmillTracks
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Lazily builds a new form when there is no instance or the previous one was disposed. The
    ''' setter simply replaces the shared reference.
    ''' </summary>
    Public Shared Property DefInstance() As frmTreadmillTracks
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' Raising the flag around New makes the constructor register itself as the default
                ' even when this is not the start-up form.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmTreadmillTracks()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmTreadmillTracks)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Each child form is created along with this form. The menu handlers replace one with a fresh
    ''' instance when Show raises an error, as it does after that form was closed and disposed.
    ''' </summary>
    Dim frmAbout As New frmAbout
    Dim frmCopy As New frmCopy
    Dim frmGPSContents As New frmGPSContents
    Dim frmManual As New frmManual
    Dim frmManualFile As New frmManualFile
    Dim frmLicensing As New frmLicensing
    Dim frmEULA As New frmEULA
    ''' <summary>
    ''' Last accepted speed text. txtSpeed_Leave compares against it to skip unchanged input and
    ''' restores it when input is rejected.
    ''' </summary>
    Private sPrevSpeed As String
    ''' <summary>
    ''' Zero-based index in lstRaces of the running leg. When it equals the item count, RunLeg ends
    ''' the race.
    ''' </summary>
    Private iSelectedLeg As Short
    ''' <summary>
    ''' Seconds left in the current leg. Zero tells RunLeg to compute a fresh time for the selected
    ''' leg.
    ''' </summary>
    Private lTime As Integer
    ''' <summary>
    ''' Seconds left in the whole race, shown by tmrLeg_Tick.
    ''' </summary>
    Private lTimeTotal As Integer
    ''' <summary>
    ''' Stop sounds still to send, counted down by tmrStop_Tick.
    ''' </summary>
    Private iStopTime As Short
    ''' <summary>
    ''' Distance covered in the current leg and in the race, each grown by dSpeed on every tick.
    ''' </summary>
    Private dLegDone As Double
    Private dTotalDone As Double
    ''' <summary>
    ''' Current speed in race length units per second, computed as speed times FeetToMile / 3600.
    ''' </summary>
    Private dSpeed As Double
    ''' <summary>
    ''' Length of the running leg, parsed from its list text in RunLeg.
    ''' </summary>
    Private dLeg As Double
    Private bStart As Boolean
    ''' <summary>
    ''' Race length in the file's units. ReadFile sets it, picAdd and picRemove adjust it, and
    ''' DisplayTotalLength divides it by FeetToMile.
    ''' </summary>
    Private dTotalLengthFeet As Double
    ''' <summary>
    ''' Next one-based chart row that LoadGraph writes.
    ''' </summary>
    Private lRowCount As Integer
    ''' <summary>
    ''' FeetToMile as a Short, compared with the total length to pick the bar scale.
    ''' </summary>
    Private iFactor As Short
    ''' <summary>
    ''' Leg sounds still to send. Start, speed changes and leg changes set it to SendTone, each
    ''' RunLeg call decrements it, and tmrLeg_Tick calls RunLeg again while it is positive. With
    ''' SendTone = 3 the sound plays on the start call and on the next two ticks.
    ''' </summary>
    Private iStartingLeg As Short
    ''' <summary>
    ''' Treadmill settings (LastSpeed, MinSpeed, MaxSpeed, MinIncline, MaxIncline, Round, SendTone),
    ''' read by ReadTreadmillIni and saved by WriteTreadmillIni.
    ''' </summary>
    Private dictTread As New SortedList
    ''' <summary>
    ''' Unit settings (FeetToMile, Feet, Mile), read by ReadGPSIni and saved by WriteGPSIni.
    ''' </summary>
    Private dictGPS As New SortedList
    Private Const sIni As String = "Treadmill.ini"
    ''' <summary>
    ''' Passed by tmrStop_Tick to SendSound as both the speed and the incline value.
    ''' </summary>
    Private Const iStop As Short = 252
    ''' <summary>
    ''' Length per chart bar. LoadGraph uses the small scale below half a mile, the large one above
    ''' three miles, and medium otherwise.
    ''' </summary>
    Private Const iGraphSmall As Short = 100
    Private Const iGraphMedium As Short = 1000
    Private Const iGraphLarge As Short = 2000

	Public Sub About_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles About.Click
        ' If Show fails, execution jumps to SetupFrm, which builds a new form. On Error GoTo 0
        ' there lets a second failure surface as an exception.
        On Error GoTo SetupFrm
        Me.frmAbout.Show()
        Me.frmAbout.BringToFront()
        Exit Sub

SetupFrm:
        On Error GoTo 0
        Me.frmAbout = New frmAbout
        Me.frmAbout.Show()
        Me.frmAbout.BringToFront()

	End Sub
	
    Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
        Call Reset()
    End Sub
	
    ''' <summary>
    ''' Pause stops the leg timer but keeps lTime, iSelectedLeg and the visible timer labels, so the
    ''' next Start resumes the same leg.
    ''' </summary>
    Private Sub cmdPause_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPause.Click
        Call SendStop(False)
    End Sub
	
    Private Sub cmdStart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStart.Click
        Dim dStartSpeed As Double
        Dim bStartOk As Boolean

        ' Only a numeric speed above zero is accepted. Zero, negative or non-numeric text shows a
        ' message and aborts the start.
        If IsNumeric(txtSpeed.Text) Then
            dStartSpeed = CDbl(txtSpeed.Text)
            If dStartSpeed = 0 Or dStartSpeed < 0 Then
                bStartOk = False
            Else
                bStartOk = True
            End If
        Else
            bStartOk = False
        End If
        If Not bStartOk Then
            MsgBox("Invalid speed.  Cannot start")
            Exit Sub
        End If

        ' A hidden timer label means a fresh start, after Reset or a full stop. Only then does the
        ' race rewind to the first leg, and DisplayTotalLength recomputes lTimeTotal. A visible
        ' label means resuming from a pause.
        If Not lblTimer.Visible Then
            iSelectedLeg = 0
            dTotalDone = 0
            Call DisplayTotalLength()
        End If

        lblTimer.Visible = True
        lblTimerTotal.Visible = True
        cmdStart.Visible = False
        cmdClear.Visible = False
        cmdStop.Visible = True
        cmdPause.Visible = True
        picAdd.Visible = False
        picRemove.Visible = False
        ' Arms the repeat count of leg sounds before the first RunLeg call, which uses one of
        ' them.
        iStartingLeg = CShort(dictTread.Item("SendTone"))
        Call RunLeg()
    End Sub

    ''' <summary>
    ''' Parses the selected leg's text, which is built as "Leg: n", "Length: x unit" and "Incline:
    ''' y%" joined by tabs. For example 3 mph with FeetToMile 5280 gives 4.4 units per second, so a
    ''' 1000 unit leg gets Int(227.27) - 1 = 226 seconds. Numeric line labels make Erl report the
    ''' failing step.
    ''' </summary>
    Private Sub RunLeg()
        On Error GoTo RunLegErr

        Dim dMph As Double
        Dim dIncline As Double
        Dim sS As String

100:
110:    iStartingLeg = iStartingLeg - 1

        'Process Speed
        dMph = CDbl(txtSpeed.Text)
        ' Converts miles per hour to race units per second: multiply by units per mile, then
        ' divide by 3600.
        dMph = dMph * dictGPS.Item("FeetToMile") / 60 / 60
        dSpeed = dMph

120:    If iSelectedLeg = lstRaces.Items.Count Then
            ' The index has moved past the last leg, so the race is over and a full stop follows.
            Call SendStop(True)
            Exit Sub
        End If
200:    lstRaces.SetSelected(iSelectedLeg, True)
        Dim s As String
		' Selecting the item first makes lstRaces.Text return that leg's string.
		s=lstRaces.Text
		Dim sArr() As String = Split(s, vbTab)
        Dim iPos As Short

210:    iPos = InStr(1, sArr(1), ":")
        ' Keeps the text after the colon, then cuts it at the first space to drop the unit, so "
        ' 1000 ft" becomes "1000".
        s = VB.Trim(Mid(sArr(1), iPos + 1))
        iPos = InStr(1, s, " ", CompareMethod.Text)
        If iPos > 0 Then s = VB.Trim(Mid(s, 1, iPos - 1))
        dLeg = CDbl(s)

220:    iPos = InStr(1, sArr(2), ":")
        s = VB.Trim(Mid(sArr(2), iPos + 1))
        iPos = InStr(1, s, "%", CompareMethod.Text)
        If iPos > 0 Then s = VB.Trim(Mid(s, 1, iPos - 1))
        dIncline = CDbl(s)

230:    Dim iSpeedTenths, iInclineTenths As Short

        ' SendSound takes whole tenths. Int floors the values, so a speed of 3.5 gives 35 and an
        ' incline of 2.5 gives 25.
        iSpeedTenths = Int(CDbl(txtSpeed.Text) * 10)
        iInclineTenths = Int(dIncline * 10)

300:    If lTime = 0 Then
            ' Runs only for a new leg. Repeat calls for extra sounds, or a resume after a pause,
            ' keep the running countdown.
            lTime = Int(dLeg / dMph)
            If lTime > 0 Then lTime = lTime - 1
            dLegDone = 0
            ' On the final leg the race countdown is set to match the leg countdown.
            If iSelectedLeg = lstRaces.Items.Count - 1 Then
                lTimeTotal = lTime
            End If

        End If

        ' Each one-second tick drives the countdowns and the distance sums in tmrLeg_Tick.
        tmrLeg.Interval = 1000
        tmrLeg.Enabled = True

400:    SendSound(iSpeedTenths, iInclineTenths)
        Exit Sub

RunLegErr:
        sS = "Error in RunLeg at " & Str(Erl()) & ": " & Err.Description
        MsgBox(sS, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Error")
    End Sub
	
    Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
        Call SendStop(True)
    End Sub
	
    ''' <summary>
    ''' bStop True is a full stop that resets progress and redraws the chart. False is a pause that
    ''' only halts the timer and hides Stop and Pause.
    ''' </summary>
    Private Sub SendStop(ByVal bStop As Boolean)


        tmrLeg.Enabled = False

        cmdStop.Visible = False
        cmdPause.Visible = False

        If bStop Then
            ' tmrLeg is already disabled at this point, so LoadGraph marks the first row as
            ' current.
            Call LoadGraph()
            picAdd.Visible = True
            picRemove.Visible = True
            lblTimer.Visible = False
            lblTimerTotal.Visible = False
            lTime = 0
            lTimeTotal = 0
            dLegDone = 0
            dTotalDone = 0
            iSelectedLeg = 0
        End If

        ' Stop sounds repeat SendTone times. tmrStop_Tick shows Start and Clear again once they
        ' are done.
        iStopTime = dictTread.Item("SendTone")
        tmrStop.Interval = 1000
        tmrStop.Enabled = True

        ' The current speed text is saved on both pause and stop.
        Call LastSpeed()
    End Sub
    Private Sub LastSpeed()
        ' Stored as typed. Reset reads it back as the starting speed when it is numeric and
        ' positive.
        dictTread("LastSpeed") = txtSpeed.Text
        Call WriteTreadmillIni(dictTread)
    End Sub
    ''' <summary>
    ''' Each call reinitializes the wave strings, builds a chirp from the two values and plays it.
    ''' Failures are reported by step label rather than raised.
    ''' </summary>
    Private Sub SendSound(ByVal iSpeed As Short, ByVal iIncline As Short)
        On Error GoTo SendSoundErr

        Dim s As String
        Dim sChirp As String

100:
200:    Call initializeWaveStrings()

210:    sChirp = sMakeWaveString(iSpeed, iIncline)

300:    Call PlayChirp(sChirp)
        Exit Sub

SendSoundErr:
        s = "Error in SendSound at " & Str(Erl()) & ": " & Err.Description
        MsgBox(s, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Error")
    End Sub
	
	Public Sub Copy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Copy.Click
        On Error GoTo SetupFrm

        Me.frmCopy.Show()
        Me.frmCopy.TopMost = True
        Me.frmCopy.BringToFront()
        Exit Sub
SetupFrm:
        On Error GoTo 0
        Me.frmCopy = New frmCopy
        Me.frmCopy.Show()
        Me.frmCopy.TopMost = True

	End Sub
	
    ''' <summary>
    ''' SendStop runs first so the speed is written to the ini before End terminates the program.
    ''' </summary>
    Public Sub ExitRace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ExitRace.Click
        'Exit race
        If tmrLeg.Enabled Then Call SendStop(True)
        End
    End Sub
	
    Public Sub Factor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Factor.Click
        'Change the number of feet in a mile

		Dim s As String
		' Cancelling InputBox returns an empty string, so only non-blank input is stored and
		' written back.
		s=InputBox("Please enter the number of feet in a mile" & vbNewLine & " (current value " & dictGPS.Item("FeetToMile") & ")","Feet to Mile")

		s=Trim(s)
		If Len(s)>0 Then
            dictGPS.Item("FeetToMile") = s
            Call WriteGPSIni(dictGPS)
        End If
    End Sub
	
    Public Sub Feet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Feet.Click
		'Change the feet abbreviation

		Dim s As String
		s=InputBox("Please enter feet abbreviation" & vbNewLine & " (current value " & dictGPS.Item("Feet") & ")","Feet Abbreviation")

		s=Trim(s)
		If Len(s)>0 Then
            dictGPS.Item("Feet") = s
            Call WriteGPSIni(dictGPS)
        End If
	End Sub

	''' <summary>
	''' Load shares Reset with the Clear button, so the form always opens in the no-race state.
	''' </summary>
	Private Sub frmTreadmillTracks_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Call Reset()
	End Sub

    ''' <summary>
    ''' Restores the no-race state: menus enabled, race controls hidden, timers off, both leg lists
    ''' cleared and both settings lists reloaded. The speed box gets LastSpeed when it is numeric
    ''' and above zero, otherwise MinSpeed.
    ''' </summary>
    Private Sub Reset()
        Setup.Enabled = True
        Setup.Visible = True
        Settings.Enabled = True
        Help.Enabled = True
        Race.Enabled = True
        SelectRace.Enabled = True
        ExitRace.Enabled = True
        lblFile.Visible = False
        lblSpeed.Visible = False
        lblRace.Visible = False
        lblTotalLength.Visible = False
        lblNotSelected.Visible = False
        lstRaces.Visible = False
        lstNotSelected.Visible = False
        txtSpeed.Visible = False
        cmdStart.Visible = False
        cmdStop.Visible = False
        cmdPause.Visible = False
        cmdClear.Visible = False
        tmrLeg.Enabled = False
        tmrStop.Enabled = False
        lblTimer.Visible = False
        lblTimerTotal.Visible = False

        dictGPS = ReadGPSIni()
        dictTread = ReadTreadmillIni()
        If IsNumeric(dictTread.Item("LastSpeed")) Then
            If CDec(dictTread.Item("LastSpeed")) > 0 Then
                txtSpeed.Text = dictTread.Item("LastSpeed")
            Else
                txtSpeed.Text = dictTread.Item("MinSpeed")
            End If
        Else
            txtSpeed.Text = dictTread.Item("MinSpeed")
        End If
        ' Baseline for txtSpeed_Leave, taken from the stored LastSpeed rather than from the text
        ' box.
        sPrevSpeed = Trim(Str(dictTread.Item("LastSpeed")))

        lTime = 0 : lTimeTotal = 0

        lstRaces.Items.Clear()
        lstNotSelected.Items.Clear()

        picAdd.Visible = False
        picRemove.Visible = False

        chrtRace.Visible = False

    End Sub

    ''' <summary>
    ''' Draws the race as one chart column with one row per bar, each bar as high as the leg's
    ''' incline. A leg gets about one bar per iScale feet, and at least one. Rows are numbered from 1,
    ''' and RowCount grows as rows are added.
    ''' </summary>
    Private Sub LoadGraph()
        On Error GoTo LoadGraphErr

	    Dim dLength As double
	    Dim dIncline As double

	    Dim i As Short
	    Dim iPos As Short
	    Dim iBar As Short
	    Dim iBars As Short
	    Dim iScale As Short
	    Dim sS As String

100:    If lstRaces.Items.Count = 0 Then
            chrtRace.Visible = False
            Exit Sub
        End If


110:    lRowCount = 1

120:    iFactor = dictGPS.Item("FeetToMile")

130:    chrtRace.AllowSelections = False
        chrtRace.AllowSeriesSelection = False
        chrtRace.AllowDithering = False
        chrtRace.AllowDynamicRotation = False
        chrtRace.Visible = True
        ' Zero gaps let consecutive bars form a continuous profile.
        chrtRace.Plot.BarGap = 0
        chrtRace.Plot.xGap = 0
        chrtRace.Plot.zGap = 0

        Dim sLength, sIncline As String

200:    chrtRace.RowCount = (lRowCount)

210:    For i = 0 To lstRaces.Items.Count - 1
            Dim sArr() As String = Split(CStr(lstRaces.Items.Item(i)), vbTab)
220:        sLength = sArr(1)
            ' Skips to the first space after the label, then cuts at the next space, so "Length:
            ' 1000 ft" gives "1000".
            iPos = InStr(sLength, " ")
            If iPos > 0 Then sLength = Mid(sLength, iPos + 1)
            iPos = InStr(sLength, " ")
            If iPos > 0 Then sLength = Mid(sLength, 1, iPos - 1)
            dLength = CDbl(sLength)

230:        sIncline = sArr(2)
            ' Same cut for the incline field: "Incline: 2.5%" gives "2.5%", then "2.5".
            iPos = InStr(sIncline, " ")
            If iPos > 0 Then sIncline = Mid(sIncline, iPos + 1)
            iPos = InStr(sIncline, "%")
            If iPos > 0 Then sIncline = Mid(sIncline, 1, iPos - 1)
            dIncline = CDbl(sIncline)

300:        iScale = iGraphMedium
            If iFactor > 0 Then
                If dTotalLengthFeet < iFactor / 2 Then
                    iScale = iGraphSmall
                End If
                If dTotalLengthFeet > iFactor * 3 Then
                    iScale = iGraphLarge
                End If
            End If

310:        If dLength < iScale Then
                iBars = 1
            Else
                iBars = CShort(dLength / iScale)
            End If

320:        sS = " "
            ' While running, the current leg's rows are labelled Chr(7) and passed legs Chr(8).
            ' When stopped, only the first leg gets Chr(7). All other rows get a space.
            If tmrLeg.Enabled Then
                If i = iSelectedLeg Then sS = Chr(7)
                If i < iSelectedLeg Then sS = Chr(8)
            Else
                If i = 0 Then sS = Chr(7)
            End If

330:        For iBar = 0 To iBars - 1
                ' RowCount is raised before each write so that Row always stays within range.
                chrtRace.RowCount = (lRowCount)

340:            chrtRace.Column = (1)
                chrtRace.Row = (lRowCount)
                chrtRace.Data = CStr(dIncline)

350:            chrtRace.RowLabel = sS

370:            lRowCount = lRowCount + 1
            Next
        Next

999:    Exit Sub

LoadGraphErr:
        sS = "Error in LoadGraph at " & Str(Erl()) & ": " & Err.Description
        MsgBox(sS, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Error")
    End Sub

    Public Sub GPS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GPS.Click
        Call GPSFileBrowse()
    End Sub
    Private Sub CallGPSContents(ByVal sGPSFile As String)
        On Error GoTo SetupFrm

        ' The path is set before Show so the form has it when it loads. The error branch repeats
        ' the assignment on the new instance.
        Me.frmGPSContents.sGPSFile = sGPSFile
        Me.frmGPSContents.Show()
        Me.frmGPSContents.TopMost = True
        Me.frmGPSContents.BringToFront()
        Exit Sub
SetupFrm:
        On Error GoTo 0
        Me.frmGPSContents = New frmGPSContents
        Me.frmGPSContents.sGPSFile = sGPSFile
        Me.frmGPSContents.Show()
        Me.frmGPSContents.TopMost = True
    End Sub

    Public Sub InclineInc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles InclineInc.Click
        'Change the incline increment

        Dim s As String
        s = InputBox("Please enter the incline increment" & vbNewLine & " (current value " & dictTread.Item("Round") & ")", "Incline Increment")

        s = Trim(s)
        ' Only a numeric value above zero is stored. Non-numeric text is ignored without a
        ' message.
        If Len(s) > 0 Then
            If IsNumeric(s) Then
                If CDbl(s) > 0 Then
                    dictTread.Item("Round") = s
                    Call WriteTreadmillIni(dictTread)
                Else
                    MsgBox("Incline increment must be above zero", MsgBoxStyle.Critical, "Incline Increment")
                End If
            End If
        End If
    End Sub

    Public Sub InclineMax_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles InclineMax.Click
        'Change Maximum incline

        Dim s As String
        s = InputBox("Please enter the maximum incline" & vbNewLine & " (current value " & dictTread.Item("MaxIncline") & ")", "Maximum Incline")

        s = Trim(s)
        If Len(s) > 0 Then
            If IsNumeric(s) Then
                ' The new maximum must not fall below the stored minimum. The minimum handler
                ' below applies the reverse check.
                If CDbl(s) < dictTread.Item("MinIncline") Then
                    MsgBox("Maximum incline cannot be less than minimum incline", MsgBoxStyle.Critical, "Maximum Incline")
                Else
                    dictTread.Item("MaxIncline") = s
                    Call WriteTreadmillIni(dictTread)
                End If
            End If
        End If
    End Sub

    Public Sub InclineMin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles InclineMin.Click
        'Change Minimum incline

        Dim s As String
        s = InputBox("Please enter the minimum incline" & vbNewLine & " (current value " & dictTread.Item("MinIncline") & ")", "Minimum Incline")

        s = Trim(s)
        If Len(s) > 0 Then
            If IsNumeric(s) Then
                If CDbl(s) > dictTread.Item("MaxIncline") Then
                    MsgBox("Minimum incline cannot be greater than maximum incline", MsgBoxStyle.Critical, "Maximum Incline")
                Else
                    dictTread.Item("MinIncline") = s
                    Call WriteTreadmillIni(dictTread)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A successful read locks the settings, help, race selection and setup menus and shows the
    ''' race controls. Only Reset enables those menus again.
    ''' </summary>
    Public Sub FileSelected()
        If ReadFile() Then
            txtSpeed.Visible = True
            Settings.Enabled = False
            Help.Enabled = False
            SelectRace.Enabled = False
            Setup.Enabled = False
            lblRace.Visible = True
            cmdStart.Visible = True
            cmdClear.Visible = True
            lblSpeed.Visible = True
            lstRaces.Visible = True
            txtSpeed.Visible = True
            lblTotalLength.Visible = True
            lstNotSelected.Visible = True
            picAdd.Visible = True
            picRemove.Visible = True
            lblNotSelected.Visible = True
        Else
            MsgBox("File is not a correct race file", MsgBoxStyle.Critical, "Error")
        End If
    End Sub
    Private Function ReadFile() As Boolean
        ReadFile = True

        Dim iCount As Short

        Dim dThis As Double
        Dim dLength As Double
        Dim dLastIncline As Double
        Dim dLegLength As Double

        Dim iLeg As Short

        Dim sData As String

        Dim arrStr() As String

        Dim srFile As System.IO.StreamReader
        Dim sLine As String

100:    sData = Nothing

110:    dictGPS = ReadGPSIni()
        dictTread = ReadTreadmillIni()

        ReadFile = True

120:    iLeg = 0 : dLastIncline = 0 : dLegLength = 0

200:    Try
            ' Any exception while opening or reading ends the read and makes ReadFile False.
            srFile = System.IO.File.OpenText(Me.lblFile.Text)
210:        Do
                ' The end-of-file Nothing line also passes through Case Else. Trim turns it into
                ' an empty string, so it is skipped and then ends the loop.
                iCount = iCount + 1
                sLine = srFile.ReadLine
                Select Case iCount
                    Case 1
                        Me.lblRace.Text = sLine


                    Case Else 'Read incline, speed, length
320:                    If Len(Trim(sLine)) > 0 Then
                            sData = sLine
                            'Skip if not numeric
                            arrStr = Split(sData, ";", 3)
                            If UBound(arrStr) = 2 AndAlso IsNumeric(arrStr(0)) AndAlso IsNumeric(arrStr(1)) AndAlso IsNumeric(arrStr(2)) Then
                                ' Overwritten on every numeric line, so the total ends as the
                                ' third field of the last numeric line: 350 in the example above.
                                dTotalLengthFeet = CDbl(arrStr(2))
                                dLength = CDbl(arrStr(1))
                                dThis = InclineCheck(CDbl(arrStr(0)))
                                ' The first numeric row seeds the leg. It then falls into the
                                ' equal-incline branch, which adds its length.
                                If iLeg = 0 Then
                                    dLastIncline = dThis
                                    dLegLength = 0
                                    iLeg = iLeg + 1
                                End If
                                If dThis = dLastIncline Then
                                    dLegLength = dLegLength + dLength
                                Else
                                    ' An incline change closes the previous leg. This text format
                                    ' is what RunLeg, LoadGraph, picAdd and picRemove parse back.
                                    sData = "Leg: " & Trim(Str(iLeg)) & vbTab & "Length: " & Trim(Str(dLegLength)) & " " & dictGPS.Item("Feet") & vbTab & "Incline: " & Trim(Str(dLastIncline)) & "%"
                                    Me.lstRaces.Items.Add(sData)
                                    iLeg = iLeg + 1
                                    dLegLength = dLength
                                    dLastIncline = dThis
                                End If
                            End If
                        End If
                End Select
            Loop While sLine IsNot Nothing
        Catch Ex As Exception
            ' After a failure, the code below still adds the partial last leg, updates the totals
            ' and closes the reader.
            ReadFile = False
        End Try


400:    If dLegLength > 0 Then
            sData = "Leg: " & Trim(Str(iLeg)) & vbTab & "Length: " & Trim(Str(dLegLength)) & " " & dictGPS.Item("Feet") & vbTab & "Incline: " & Trim(Str(dLastIncline)) & "%"
            Me.lstRaces.Items.Add(sData)
        End If

410:    Call DisplayTotalLength()

900:    If srFile IsNot Nothing Then srFile.Close() : srFile = Nothing

        Exit Function

    End Function

    ''' <summary>
    ''' Shows the total in miles, rounded to two decimals, so 7920 units with FeetToMile 5280 gives
    ''' 1.5. It then repairs the speed box and sets lTimeTotal. At 3 mph that is 4.4 units per
    ''' second, or 1800 seconds. It also clears dTotalDone and redraws the chart.
    ''' </summary>
    Private Sub DisplayTotalLength()
        On Error GoTo LengthErr

		Dim sS As String
		Dim dLength As Double

100:
200:	dLength =  System.Math.Round(dTotalLengthFeet / dictGPS.Item("FeetToMile"), 2)
		lblTotalLength.Text = "Length: " & VB.Trim(Str(dLength))
210:   lblTotalLength.Text = lblTotalLength.text & " " & dictGPS.item("Mile")

220:    If Not IsNumeric(txtSpeed.Text) Then txtSpeed.Text = 0

        ' Speeds below MinSpeed, including the 0 set just above for non-numeric text, are replaced
        ' by LastSpeed, or by MinSpeed if LastSpeed is not numeric.
        If CDbl(txtSpeed.Text) < dictTread.Item("MinSpeed") Then
            txtSpeed.Text = dictTread.Item("LastSpeed")
            If Not IsNumeric(txtSpeed.Text) Then
                txtSpeed.Text = dictTread.Item("MinSpeed")
            End If
        End If

        dLength = CDbl(txtSpeed.Text)
230:    dLength = dLength * dictGPS.Item("FeetToMile") / 60 / 60

        lTimeTotal = Int(dTotalLengthFeet / dLength)
        dTotalDone = 0

890:    Call LoadGraph()

900:    Exit Sub

LengthErr:
		sS = "Error in DisplayTotalLength at " & Str(Erl()) & ": " & Err.Description
        MsgBox(sS, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Error")

	End Sub

	Public Sub Manual_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Manual.Click
        On Error GoTo SetupFrm


        Me.frmManualFile.Show()
        Me.frmManualFile.TopMost = True
        Me.frmManualFile.BringToFront()
		Exit Sub
SetupFrm:
        On Error GoTo 0
        Me.frmManualFile = New frmManualFile
        Me.frmManualFile.Show()
        Me.frmManualFile.TopMost = True
    End Sub
	
    Public Sub Mile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mile.Click
        'Change the miles abbreviation

		Dim s As String
		s = InputBox("Please enter mile abbreviation" & vbNewLine & " (current value " & dictGPS.Item("Mile") & ")","Mile Abbreviation")

		s=Trim(s)
		If Len(s)>0 Then
            dictGPS.Item("Mile") = s
            Call WriteGPSIni(dictGPS)
        End If
	End Sub
	
    ''' <summary>
    ''' Moves the selected leg from lstNotSelected into lstRaces, kept in leg-number order, then
    ''' adds its length to the race total and redraws.
    ''' </summary>
    Private Sub picAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picAdd.Click

        Dim bFound As Boolean
        Dim iPos As Short
        Dim i As Short
        Dim s As String
        Dim iNumberFrom, iNumberTo, iLength, iSelected As Short
        Dim dLength As Double

        bFound = False
        ' Finds the first selected item. With nothing selected the click does nothing.
        For iPos = 0 To lstNotSelected.Items.Count - 1
            If lstNotSelected.GetSelected(iPos) Then
                bFound = True
                Exit For
            End If
        Next
        If Not bFound Then Exit Sub

        iSelected = iPos
        lstNotSelected.SetSelected(iPos, True)
        s=lstNotSelected.Text

        lstNotSelected.Items.RemoveAt(iPos)

        If lstRaces.Items.Count = 0 Then
            lstRaces.Items.Insert(0, s)
            lstRaces.SetSelected(0, True)
        Else
            ' The leg number sits between the first colon and the first tab, so "Leg: 3<Tab>..."
            ' gives 3.
            i = InStr(1, s, ":") + 1
            iLength = InStr(1, s, vbTab) - i
            iNumberFrom = CShort(Trim(Mid(s, i, iLength)))
		
			' Stops at the first leg with a higher number. If there is none, the loop ends with
			' iPos equal to the count and Insert appends the leg.
			For iPos = 0 To lstRaces.Items.Count - 1
				lstRaces.SetSelected(iPos, True)
				i = InStr(1, lstRaces.Text, ":") + 1
				iLength = InStr(1, lstRaces.Text, vbTab) - i
				iNumberTo = CShort(Trim(Mid(lstRaces.Text, i, iLength)))
				If iNumberFrom < iNumberTo Then
                    Exit For
                End If
			Next
			lstRaces.Items.Insert(iPos, s)
            lstRaces.SetSelected(iPos, True)
        End If

        ' Keeps a selection in the source list, stepping back one item when the removed item was
        ' the last.
        If lstNotSelected.Items.Count > 0 Then
            If iSelected = lstNotSelected.Items.Count Then iSelected = iSelected - 1
            lstNotSelected.SetSelected(iSelected, True)
        End If

        ' Mid takes everything after "Length:" to the end; the unit and the incline text are then
        ' cut at the first space after the number.
        iPos = InStr(1, s, "Length:", CompareMethod.Text) + 7
        iLength = InStr(iPos, s, vbTab)
        s = Trim(Mid(s, iPos, iLength))

        iPos = InStr(1, s, " ")
        If iPos > 0 Then s = Trim(Mid(s, 1, iPos - 1))
        ' A further cut at the first "m" drops everything from that letter on.
        iPos = InStr(1, s, "m")
        If iPos > 0 Then s = Trim(Mid(s, 1, iPos - 1))

		dLength = CDbl(s)
        ' The adjusted total flows through DisplayTotalLength into the length label, lTimeTotal
        ' and the chart.
        dTotalLengthFeet = dTotalLengthFeet + dLength

        Call DisplayTotalLength()


	End Sub
	
    ''' <summary>
    ''' Mirror of picAdd_Click: moves the selected race leg into lstNotSelected in leg-number order
    ''' and subtracts its length from the total.
    ''' </summary>
    Private Sub picRemove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picRemove.Click
        Dim bFound As Boolean
        Dim iPos As Short
        Dim i As Short
        Dim s As String
        Dim iNumberFrom, iNumberTo, iLength, iSelected As Short
        Dim dLength As Double

        bFound = False
        For iPos = 0 To lstRaces.Items.Count - 1
            If lstRaces.GetSelected(iPos) Then
                bFound = True
                Exit For
            End If
        Next
        If Not bFound Then Exit Sub

        iSelected = iPos
        lstRaces.SetSelected(iPos, True)
        s=lstRaces.Text

        lstRaces.Items.RemoveAt(iPos)

        If lstNotSelected.Items.Count = 0 Then
            lstNotSelected.Items.Insert(0, s)
            lstNotSelected.SetSelected(0, True)
        Else
            i = InStr(1, s, ":") + 1
            iLength = InStr(1, s, vbTab) - i
            iNumberFrom = CShort(Trim(Mid(s, i, iLength)))

            For iPos = 0 To lstNotSelected.Items.Count - 1
                lstNotSelected.SetSelected(iPos, True)
                i = InStr(1, lstNotSelected.Text, ":") + 1
                iLength = InStr(1, lstNotSelected.Text, vbTab) - i
                iNumberTo = CShort(Trim(Mid(lstNotSelected.Text, i, iLength)))
                If iNumberFrom < iNumberTo Then
                    Exit For
                End If
            Next
            lstNotSelected.Items.Insert(iPos, s)
            lstNotSelected.SetSelected(iPos, True)
        End If

        If lstRaces.Items.Count > 0 Then
            If iSelected = lstRaces.Items.Count Then iSelected = iSelected - 1
            lstRaces.SetSelected(iSelected, True)
        End If

        ' Adding 8 to the position of "Length:" skips the label and its following space. Trim
        ' absorbs any extra spaces.
        iPos = InStr(1, s, "Length:", CompareMethod.Text) + 8
        iLength = InStr(iPos, s, vbTab)
        s = Trim(Mid(s, iPos, iLength))

        iPos = InStr(1, s, " ")
        If iPos > 0 Then s = Trim(Mid(s, 1, iPos - 1))
        iPos = InStr(1, s, "m")
        If iPos > 0 Then s = Trim(Mid(s, 1, iPos - 1))

        dLength = CDbl(s)
        dTotalLengthFeet = dTotalLengthFeet - dLength

        Call DisplayTotalLength()


    End Sub

    Public Sub SelectRace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SelectRace.Click
        ' A cancelled dialog leaves lblFile empty. File.Exists is then False, so the form resets.
        Call FileBrowse()
        If System.IO.File.Exists(Me.lblFile.Text) Then
            Call FileSelected()
        Else
            Call Reset()
        End If
    End Sub
	
	Public Sub SendTone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SendTone.Click
        'Change how many times to send sound

        Dim s As String
        s = InputBox("Please enter the number of tones to send" & vbNewLine & " (current value " & dictTread.Item("SendTone") & ")", "Send Tone")

        s = Trim(s)
        If Len(s) > 0 Then
            If IsNumeric(s) Then
                ' The repeat count must be above zero. It is used both for leg sounds and for stop
                ' sounds.
                If CShort(s) > 0 Then
                    dictTread.Item("SendTone") = s
                    Call WriteTreadmillIni(dictTread)
                Else
                    MsgBox("Number of tones to send must be greater than zero", MsgBoxStyle.Critical, "Send Tone")
                End If
            End If
        End If
    End Sub

    Public Sub SpeedMax_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpeedMax.Click
        'Change the maximum speed

        Dim s As String
        s = InputBox("Please enter the maximum speed" & vbNewLine & " (current value " & dictTread.Item("MaxSpeed") & ")", "Maximum Speed")

        s = Trim(s)
        If Len(s) > 0 Then
            If IsNumeric(s) Then
                ' A new maximum below the stored minimum is rejected. SpeedMin_Click below applies
                ' the reverse check.
                If CDbl(s) < dictTread.Item("MinSpeed") Then
                    MsgBox("Maximum speed cannot be less than minimum speed", MsgBoxStyle.Critical, "Maximum speed")
                Else
                    dictTread.Item("MaxSpeed") = s
                    Call WriteTreadmillIni(dictTread)
                End If
            End If
        End If
    End Sub
	
    Public Sub SpeedMin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpeedMin.Click
        'Change the minimum speed

        Dim s As String
        s = InputBox("Please enter the minimum speed" & vbNewLine & " (current value " & dictTread.Item("MinSpeed") & ")", "Minimum Speed")

        s = Trim(s)
        If Len(s) > 0 Then
            If IsNumeric(s) Then
                If CDbl(s) > dictTread.Item("MaxSpeed") Then
                    MsgBox("Minimum speed cannot be greater than maximum speed", MsgBoxStyle.Critical, "Minimum speed")
                Else
                    dictTread.Item("MinSpeed") = s
                    Call WriteTreadmillIni(dictTread)
                End If
            End If
        End If
	End Sub

    ''' <summary>
    ''' Runs every second while a leg plays. It decrements both countdowns, clamped at zero, shows
    ''' them as m:ss and adds dSpeed to both distance sums. For example lTime 125 becomes 124, shown
    ''' as "Leg : 2:04".
    ''' </summary>
    Private Sub tmrLeg_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrLeg.Tick
        Dim lLegMinutes As Integer
        Dim lRaceMinutes As Integer

        Dim lLegSeconds As Integer
        Dim lRaceSeconds As Integer

        Dim sS As String

        lTime = lTime - 1
        If lTime < 0 Then lTime = 0
        lLegMinutes = Int(lTime / 60)
        lLegSeconds = lTime Mod 60

        lTimeTotal = lTimeTotal - 1
        If lTimeTotal < 0 Then lTimeTotal = 0
        lRaceMinutes = Int(lTimeTotal / 60)
        lRaceSeconds = lTimeTotal Mod 60

        dLegDone = dLegDone + dSpeed
        dTotalDone = dTotalDone + dSpeed

        sS = Trim(Str(lLegSeconds))
        ' Pads single-digit seconds to two digits.
        If Len(sS) = 1 Then sS = "0" & sS
        sS = "Leg : " & Trim(Str(lLegMinutes)) & ":" & sS
        lblTimer.Text = sS

        sS = Trim(Str(lRaceSeconds))
        If Len(sS) = 1 Then sS = "0" & sS
        sS = "Race: " & Trim(Str(lRaceMinutes)) & ":" & sS
        lblTimerTotal.Text = sS

        If lTime < 1 Then
            lTime = 0
        End If
        If lTimeTotal < 1 Then
            lTimeTotal = 0
        End If
100:    If iStartingLeg > 0 Then Call RunLeg()


        ' When the leg ends, the index moves on and the sound counter is refilled. On the next
        ' tick RunLeg loads the new leg's time, because lTime is zero, or stops the race if the
        ' index has passed the last leg.
        If lTime = 0 Then
            iStartingLeg = CShort(dictTread.Item("SendTone"))
            iSelectedLeg = iSelectedLeg + 1

            Call LoadGraph()
        End If
    End Sub
	
    ''' <summary>
    ''' Sends one stop sound per tick. With SendTone 3 it sends three, then turns itself off and
    ''' shows Start and Clear again.
    ''' </summary>
    Private Sub tmrStop_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrStop.Tick
        iStopTime = iStopTime - 1
		
        Call SendSound(iStop, iStop)
		
		If iStopTime < 1 Then
			tmrStop.Enabled = False
            cmdStart.Visible = True
            cmdClear.Visible = True
		End If
    End Sub
	
    Private Sub txtSpeed_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSpeed.Leave
        ' Nothing happens unless the text differs from the last accepted speed.
        If StrComp(sPrevSpeed, txtSpeed.Text) = 0 Then Exit Sub

        ' This local dSpeed shadows the field, so the field is written as Me.dSpeed.
        Dim dSpeed As Double
        Dim dDone As Double

        If IsNumeric(txtSpeed.Text) Then
            dSpeed = CDbl(txtSpeed.Text)
180:        dSpeed = System.Math.Round(dSpeed, 1)

            ' The range check uses the value rounded to one decimal. A speed out of range restores
            ' the previous text.
            If dSpeed < CDbl(dictTread.Item("MinSpeed")) Then
                MsgBox("New speed is below minimum")
                txtSpeed.Text = sPrevSpeed
            ElseIf dSpeed > CDbl(dictTread.Item("MaxSpeed")) Then
                MsgBox("New speed is above maximum")
                txtSpeed.Text = sPrevSpeed
            Else
                If tmrLeg.Enabled Then

                    ' While running, the remaining times are recomputed from the remaining
                    ' distance. With a 1000 unit leg, 440 done and a new speed of 4 mph (about
                    ' 5.867 per second), the leg gets Int(95.45) = 95 seconds.
                    Me.dSpeed = dSpeed * dictGPS.Item("FeetToMile") / 60 / 60
                    dDone = dLeg - dLegDone
                    If dDone < 0 Then dDone = 0
                    lTime = Int(dDone / Me.dSpeed)

                    dDone = dTotalLengthFeet - dTotalDone
                    If dDone < 0 Then dDone = 0
                    lTimeTotal = Int(dDone / Me.dSpeed)
                End If
                sPrevSpeed = txtSpeed.Text
            End If
        Else
            MsgBox("New speed is invalid")
            txtSpeed.Text = sPrevSpeed
        End If
        ' Runs even when the new speed was rejected, so the current speed tone is sent again.
        ' RunLeg keeps the recomputed lTime because it is not zero.
        If tmrLeg.Enabled Then
            'Hear speed tone
            iStartingLeg = CShort(dictTread.Item("SendTone"))
            Call RunLeg()
        End If
		
	End Sub
    ''' <summary>
    ''' The chosen path, or an empty string on cancel, is left in lblFile. SelectRace_Click and
    ''' ReadFile both read it from there.
    ''' </summary>
    Private Sub FileBrowse()
        opnFile.CheckFileExists = True
        opnFile.CheckPathExists = True
        opnFile.Multiselect = False
        opnFile.Title = "Select the Race for Treadmill Tracks"
        opnFile.Filter = "Race Files (*.rac)|*.rac"
        If opnFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblFile.Text = opnFile.FileName
        Else
            lblFile.Text = ""
        End If
    End Sub
    Private Sub GPSFileBrowse()
        opnFile.CheckFileExists = True
        opnFile.CheckPathExists = True
        opnFile.Multiselect = False
        opnFile.Title = "Select for a GPS File for Treadmill Tracks"
        opnFile.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.* "
        ' The GPS file form opens only when the dialog is confirmed.
        If opnFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            CallGPSContents(opnFile.FileName)

        End If
    End Sub

    Private Sub CallLicensingForm()
        On Error GoTo SetupFrm

        Me.frmLicensing.Show()
        ' The main form is sent back so the licensing form shows on top of it. CallEULAForm does
        ' the same for the EULA form.
        Me.SendToBack()
        Me.frmLicensing.BringToFront()
        Exit Sub
SetupFrm:
        On Error GoTo 0
        Me.frmLicensing = New frmLicensing
        Me.frmLicensing.Show()
        Me.SendToBack()
        Me.frmLicensing.BringToFront()
    End Sub

    Private Sub CallEULAForm()
        On Error GoTo SetupFrm

        Me.frmEULA.Show()
        Me.SendToBack()
        Me.frmEULA.BringToFront()
        Exit Sub
SetupFrm:
        On Error GoTo 0
        Me.frmEULA = New frmEULA
        Me.frmEULA.Show()
        Me.SendToBack()
        Me.frmEULA.BringToFront()
    End Sub


    Private Sub itmLicensing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles itmLicensing.Click
        Call CallLicensingForm()
    End Sub

    Private Sub itmEULA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles itmEULA.Click
        Call CallEULAForm()
    End Sub

End Class
