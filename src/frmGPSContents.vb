' Loads a GPS text export, works out from its first line whether it is tab-, comma- or fixed-width
' delimited, and lists every non-empty line. The first line's fields fill two combo boxes where
' the user picks the altitude and leg-length columns. The header flag and column choices live in
' the dictGPS settings list. Processing converts each row's values with LengthConv and keeps a
' running total of leg length, and saving writes a .rac file built from those processed rows.
' sGPSFile must be set before the form loads, because Load copies it into lblGPS, which
' ReadGPSFile opens.
Imports VB = Microsoft.VisualBasic

Friend Class frmGPSContents
	Inherits System.Windows.Forms.Form

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmGPSContents
	''' <summary>
	''' True only while DefInstance is constructing a form, so the constructor adopts that instance
	''' as the default.
	''' </summary>
	Private Shared m_InitializingDefInstance As Boolean
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		InitializeComponent()
	End Sub
	''' <summary>
	''' Lazily builds a new default form when none exists or the previous one was disposed; the flag
	''' around New makes the constructor register it.
	''' </summary>
	Public Shared Property DefInstance() As frmGPSContents
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmGPSContents
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region

#Region "Common user variable declarations"
    ''' <summary>
    ''' Settings keyed "HeaderLine", "LegColumn", "AltitudeColumn", "Feet", "Mile" and "FeetToMile";
    ''' FileSelected replaces the whole list with what ReadGPSIni returns.
    ''' </summary>
    Dim dictGPS As New SortedList
    ''' <summary>
    ''' HeaderLine clears all three and then sets exactly one.
    ''' </summary>
    Dim bDelimitTab, bDelimitComma, bFixedLength As Boolean
    ''' <summary>
    ''' One-based character positions where each fixed-width column begins in the first line;
    ''' cmdProcess slices data lines at these positions.
    ''' </summary>
    Dim iFixedStart() As Short
    Public sGPSFile As String
#End Region 'Common user variable declarations

#Region "FileSelected event procedure"
    Public Sub FileSelected()
        Me.lstProcessed.Items.Clear()
        Me.lstUnprocessed.Items.Clear()
        Me.txtDesc.Text = ""
        dictGPS = ReadGPSIni()
        ' A stored 0 unchecks the box; any other value checks it.
        If dictGPS.Item("HeaderLine") = 0 Then
            Me.chkHeader.CheckState = CheckState.Unchecked
        Else
            Me.chkHeader.CheckState = CheckState.Checked
        End If
        ' Save stays hidden until Process has built lstProcessed.
        Me.cmdSave.Visible = False
        Call ReadGPSFile()
    End Sub
    ''' <summary>
    ''' The first trimmed line goes to HeaderLine to fix the delimiter and column names. Every
    ''' non-empty trimmed line, including that first one, goes into lstUnprocessed.
    ''' </summary>
    Private Sub ReadGPSFile()
        'Reads the permanent GPS folder for the last GPS file reviewed in this process.
        If Not System.IO.File.Exists(lblGPS.Text) Then
            MsgBox("GPS file is not found", MsgBoxStyle.Critical, "GPS Processing")
            Me.Close()
            Exit Sub
        End If
        Dim iCount As Short
        Dim obj As System.IO.StreamReader
        Dim sLine As String
        Dim ex As Exception
        Try
            obj = System.IO.File.OpenText(lblGPS.Text)
            iCount = 1
            Do
                sLine = obj.ReadLine
                If Not sLine Is Nothing Then
                    sLine = Trim(sLine)
                    If iCount = 1 Then
                        'Find the delimiter
                        Call HeaderLine(sLine)
                        If Not bDelimitComma And Not bDelimitTab And Not bFixedLength Then
                            MsgBox("GPS file is not valid for this process to open", MsgBoxStyle.Critical)
                            Exit Do
                        End If
                    End If
                    If Len(sLine) > 0 Then lstUnprocessed.Items.Add(sLine)
                    iCount = iCount + 1
                Else
                    Exit Do
                End If
            Loop
        Catch ex
            MsgBox("GPS file could not be read: " & ex.Message, MsgBoxStyle.Critical, "GPS Processing")
        Finally
            ' Runs even after a read error, so the file handle is always released.
            If Not obj Is Nothing Then obj.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Tab takes priority over comma, so a line containing both is treated as tab-delimited.
    ''' Otherwise columns are split on runs of two or more spaces, so a name may contain single
    ''' spaces. Example: "Alt ft  Leg  Dist" gives the names "Alt ft", "Leg" and "Dist", starting at
    ''' positions 1, 9 and 14.
    ''' </summary>
    Private Sub HeaderLine(ByVal sLine As String)
        Dim sChar() As String
        Dim iStart As Short
        Dim j, k As Short
        Dim sFind As String
        bDelimitTab = False
        bDelimitComma = False
        bFixedLength = False
        iStart = InStr(1, sLine, vbTab)
        If iStart > 0 Then
            bDelimitTab = True
            sChar = Split(sLine, vbTab)
        Else
            iStart = InStr(1, sLine, ",")
            If iStart > 0 Then
                bDelimitComma = True
                sChar = Split(sLine, ",")
            Else
                bFixedLength = True
                sLine = Trim(sLine)
                iStart = InStr(1, sLine, "  ") ' Need two for separation - one for longer names
                k = 0
                sFind = sLine
                j = 1
                Do While iStart > 0
                    ReDim Preserve sChar(k)
                    ReDim Preserve iFixedStart(k)
                    sChar(k) = Mid(sLine, 1, iStart - 1)
                    If k > 0 Then
                        ' The search starts past the previous name, so a repeated name cannot
                        ' match the earlier column.
                        j = InStr(j + Len(sChar(k - 1)), sFind, sChar(k), CompareMethod.Text)
                    Else
                        j = InStr(j, sFind, sChar(k), CompareMethod.Text)
                    End If
                    iFixedStart(k) = j
                    sLine = Trim(Mid(sLine, iStart))
                    iStart = InStr(1, sLine, "  ")
                    k = k + 1
                Loop
                ReDim Preserve sChar(k)
                ReDim Preserve iFixedStart(k)
                sChar(k) = sLine
                ' The last column's position is taken from the end of the original line.
                iFixedStart(k) = InStrRev(sFind, sLine)
            End If
        End If
        'Have the character array now need to fill combo boxes for column choices
        Me.cmbLegLength.Items.Clear()
        Me.cmbAltitude.Items.Clear()
        Me.cmbLegLength.SelectedIndex = -1
        Me.cmbAltitude.SelectedIndex = -1
        ' Each column name goes into both combos, and the index saved in dictGPS reselects the
        ' matching entry.
        For iStart = LBound(sChar) To UBound(sChar)
            Me.cmbLegLength.Items.Add(sChar(iStart))
            Me.cmbAltitude.Items.Add(sChar(iStart))
            If dictGPS.Item("LegColumn") = iStart Then Me.cmbLegLength.SelectedIndex = iStart
            If dictGPS.Item("AltitudeColumn") = iStart Then Me.cmbAltitude.SelectedIndex = iStart
        Next iStart
    End Sub

#End Region 'FileSelected event procedure

#Region "CheckStateChanged event procedure"
	Private Sub chkHeader_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkHeader.CheckStateChanged
		If chkHeader.CheckState Then
            ' CheckState values are stored so that FileSelected's comparison with 0 reads them
            ' back.
            dictGPS.Item("HeaderLine") = CheckState.Checked
		Else
            dictGPS.Item("HeaderLine") = CheckState.Unchecked
		End If
	End Sub 'chkHeader_CheckStateChanged
#End Region

#Region "Text Changed event procedures"
    Private Sub cmbAltitude_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbAltitude.TextChanged
        ' Stores the zero-based column index, or -1 when nothing is selected.
        dictGPS.Item("AltitudeColumn") = Me.cmbAltitude.SelectedIndex
    End Sub 'cmbAltitude_TextChanged
    Private Sub cmbLegLength_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbLegLength.TextChanged
        dictGPS.Item("LegColumn") = Me.cmbLegLength.SelectedIndex
    End Sub 'cmbLegLength_TextChanged
#End Region

#Region "Click event procedures for ComandButtons"
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub 'cmdCancel_Click
    ''' <summary>
    ''' Row 0 of lstProcessed is the label row, which SaveRace skips. The header line is also split
    ''' here, but a non-numeric leg converts to 0 and is dropped.
    ''' </summary>
    Private Sub cmdProcess_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdProcess.Click
        'Process the file, calculating for altitude and length errors
        Dim i, j, k As Short
        Dim iCol As Short
        Dim dAlt, dLeg, dCumul As Double
        Dim sSplit() As String
        Dim s As String
        Me.cmdSave.Visible = True
        Me.lstProcessed.Items.Clear()
        Call WriteProcessLine("Altitude", "Leg Length", "Cumulative Length")
        'Fill array with fields
        dCumul = 0
        For i = 0 To (Me.lstUnprocessed.Items.Count - 1)
            If Len(Trim(lstUnprocessed.Items.Item(i))) > 0 Then
                If bDelimitTab Then
                    sSplit = Split(lstUnprocessed.Items.Item(i), vbTab)
                ElseIf bDelimitComma Then
                    sSplit = Split(lstUnprocessed.Items.Item(i), ",")
                Else
                    s = lstUnprocessed.Items.Item(i)
                    ' sSplit gets one more slot than there are columns; the extra slot is left
                    ' empty.
                    j = UBound(iFixedStart) + 1
                    ReDim sSplit(j)
                    For k = LBound(iFixedStart) To UBound(iFixedStart)
                        If k = UBound(iFixedStart) Then
                            ' The last column takes the rest of the line.
                            sSplit(k) = Trim(Mid(s, iFixedStart(k)))
                        Else
                            ' Width is the gap to the next column start; in the HeaderLine
                            ' example, 9 - 1 = 8 characters for "Alt ft".
                            iCol = iFixedStart(k + 1) - iFixedStart(k)
                            sSplit(k) = Trim(Mid(s, iFixedStart(k), iCol))
                        End If
                    Next k
                End If
                'Rewrite values into a list box with altitude in the first column and leg in the second
                If (UBound(sSplit) > dictGPS.Item("AltitudeColumn")) And (UBound(sSplit) > dictGPS.Item("LegColumn")) Then
                    dAlt = LengthConv(sSplit(dictGPS.Item("AltitudeColumn")))
                    dLeg = LengthConv(sSplit(dictGPS.Item("LegColumn")))
                    ' Zero, negative or unconvertible legs are dropped and do not add to the
                    ' running total.
                    If dLeg > 0 Then
                        dCumul = dLeg + dCumul
                        Call WriteProcessLine(Str(dAlt), Str(dLeg), Str(dCumul))
                    End If
                End If
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Str puts a leading space before non-negative numbers, so each part is trimmed before joining
    ''' with semicolons.
    ''' </summary>
    Private Sub WriteProcessLine(ByVal sAlt As String, ByVal sLeg As String, ByVal sCum As String)
        Dim sChar As String
        sChar = Trim(sAlt) & ";" & Trim(sLeg) & ";" & Trim(sCum)
        lstProcessed.Items.Add(sChar)
    End Sub
    ''' <summary>
    ''' Strips double and single quote marks, then tests whether the value ends with the "Feet"
    ''' suffix, ignoring case. If it does not, it tests the "Mile" suffix and multiplies by
    ''' FeetToMile. With no suffix, the value is read as a plain number. Non-numeric text yields 0,
    ''' and the result is rounded to 2 decimals. With Mile set to "mi", "1.5 MI" becomes "1.5"
    ''' before multiplying.
    ''' </summary>
    Private Function LengthConv(ByVal sOrig As String) As Double
        Dim iLen As Short
        Dim sChar As String
        Dim dConv As Double = 0
        sOrig = Trim(sOrig)
        ' Removing the quote marks lets values such as 12" or 5' parse as numbers.
        sOrig = Replace(sOrig, Chr(34), "")
        sOrig = Replace(sOrig, "'", "")
        iLen = Len(dictGPS.Item("Feet"))
        ' Math.Max keeps the start at 1 when the value is shorter than the suffix, so the whole
        ' value is compared.
        sChar = Mid(sOrig, Math.Max(Len(sOrig) - iLen + 1, 1), iLen)
        If StrComp(dictGPS.Item("Feet"), sChar, CompareMethod.Text) = 0 Then
            sOrig = Trim(Mid(sOrig, 1, Len(sOrig) - iLen))
            'Check to see that remaining characters make number
            If IsNumeric(sOrig) Then dConv = sOrig
        Else
            iLen = Len(dictGPS.Item("Mile"))
            sChar = Mid(sOrig, Math.Max(Len(sOrig) - iLen + 1, 1), iLen)
            If StrComp(dictGPS.Item("Mile"), sChar, CompareMethod.Text) = 0 Then
                sOrig = Trim(Mid(sOrig, 1, Len(sOrig) - iLen))
                'Check to see that remaining characters make number
                If IsNumeric(sOrig) Then
                    dConv = sOrig
                    dConv = dConv * dictGPS.Item("FeetToMile")
                End If
            Else
                sOrig = Trim(sOrig)
                If IsNumeric(sOrig) Then dConv = sOrig
            End If
        End If
        dConv = Math.Round(dConv, 2)
        Return dConv
    End Function

    ''' <summary>
    ''' A description is required first. An empty name, which InputBox also returns on Cancel,
    ''' leaves the form open.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Dim sFile As String
        If Len(Trim(Me.txtDesc.Text)) = 0 Then
            MsgBox("Please enter a description for the race", MsgBoxStyle.OKOnly, "GPS Processing")
            Exit Sub
        End If
        sFile = InputBox("Please enter the file name for the saved race", "File Name")
        sFile = Trim(sFile)
        If Len(sFile) > 0 Then
            Call SaveRace(sFile)
            Me.Close()
        Else
            MsgBox("File name not entered", MsgBoxStyle.OKOnly, "GPS Processing")
        End If
    End Sub
    ''' <summary>
    ''' ".rac" is appended to the name, and a name with no folder is created relative to the current
    ''' directory. The first line of the file is the description, followed by one
    ''' incline;leg;cumulative row per processed row.
    ''' </summary>
    Private Sub SaveRace(ByVal sFileName As String)
        'Saves the race definition file
        Dim i As Short
        Dim obj As System.IO.TextWriter
        Dim s As String
        Dim sNextRace(), sRace() As String
        Dim dInclin As Double
        sFileName = sFileName & ".rac"
        obj = System.IO.File.CreateText(sFileName)
        obj.WriteLine(txtDesc.Text)
        i = Me.lstProcessed.Items.Count
        If i > 1 Then 'First line is headers - was not processed, so start at second
            For i = 1 To lstProcessed.Items.Count - 1
                sRace = Split(lstProcessed.Items.Item(i), ";")
                ' The last row pairs with itself, so its next altitude equals its own altitude.
                If i = lstProcessed.Items.Count - 1 Then
                    sNextRace = Split(lstProcessed.Items.Item(i), ";")
                Else
                    sNextRace = Split(lstProcessed.Items.Item(i + 1), ";")
                End If
                ' Incline is computed from this row's altitude, the next row's altitude and this
                ' row's leg length.
                dInclin = InclineCalc(sRace(0), sNextRace(0), sRace(1))
                s = Trim(Str(dInclin)) & ";" & sRace(1) & ";" & sRace(2)
                obj.WriteLine(s)
            Next i
        End If
        obj.Close()
    End Sub

    Private Sub lstProcessed_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstProcessed.SelectedIndexChanged
        Dim sAns, sMsg() As String
        ' Clearing the list fires this event with index -1, so that case is ignored.
        If Me.lstProcessed.SelectedIndex < 0 Then Exit Sub
        sMsg = Split(Me.lstProcessed.Text, ";")
        ' Splitting on semicolons gives altitude, leg and cumulative length, in the order
        ' WriteProcessLine joined them.
        sAns = "Altitude: " & sMsg(0) & vbCrLf
        sAns = sAns & "Leg Length: " & sMsg(1) & vbCrLf
        sAns = sAns & "Cumulative Length: " & sMsg(2)
        MsgBox(sAns)
    End Sub

    Private Sub lstUnprocessed_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstUnprocessed.SelectedIndexChanged
        ' Shows the raw line as read from the file.
        MsgBox(Me.lstUnprocessed.Text)
    End Sub
#End Region
    Private Sub frmGPSContents_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblGPS.Text = sGPSFile
        ' The path must be in lblGPS before FileSelected runs, because ReadGPSFile opens
        ' lblGPS.Text.
        Call FileSelected()
    End Sub
End Class
