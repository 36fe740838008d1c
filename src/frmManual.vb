' Lets the user build, edit, reorder, load and save a list of race legs, each a length and an
' incline percentage, while a running total of feet is kept. Every leg lives only as a display
' string in lstRace of the form "Length: <n> <unit><Tab>Incline: <x>%", and the add, delete,
' select and save routines all split that same string to get the numbers back. txtCumulativeFeet
' holds the running total, and each change to it redraws the total in miles through its
' TextChanged handler. Reset must fill the unit labels and factor from the configuration before
' any leg is built or parsed, because every parse compares against those labels. lstChange is only
' a scratch list for rebuilding lstRace.
Imports System.IO
Friend Class frmManual
	Inherits System.Windows.Forms.Form
	'The objective of this program is to create a text file that will read and then produce
	'a GPS compatible template.

	Private dictGPS As New SortedList 'Contains the configuration items needed to run this part of the program.

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmManual
	Private Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' Hands out one shared form, and builds a new one when none exists yet or the last one was
	''' disposed. m_InitializingDefInstance is True only while that constructor runs.
	''' </summary>
	Public Shared Property DefInstance() As frmManual
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmManual()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmManual)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region

	''' <summary>
	''' Adds a new leg, or replaces the selected one when an item is selected. The total is kept in
	''' feet: with a factor of 1000, replacing "Length: 2 Mile" by 500 feet takes 2000 off the total
	''' and then adds 500.
	''' </summary>
	Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
		'Add to list box contents.
		'Listbox contents will typicaly show in feet
		Dim nString As String
		Dim i As Short
		Dim iStart As Short
		Dim iLength As Double
		Dim sMeasure As String
		Dim sExist As String
		Dim iCompare As Double
		Dim iItem As Short
		iItem = -1

		If Not IsNumeric(txtLength.Text) Then
			MsgBox("Length is not numeric")
			Exit Sub
		End If
		If Not IsNumeric(txtIncline.Text) Then
			MsgBox("Incline is not numeric")
			Exit Sub
		End If

		' With several items selected, the last one wins.
		For i = 0 To lstRace.Items.Count - 1
			If lstRace.GetSelected(i) Then
				iItem = i
			End If
		Next i
		iLength = CDbl(txtLength.Text)
		' Mile lengths become feet here so the total stays in feet; the list text still shows the
		' typed value and its unit.
		If optMile.Checked Then iLength = iLength * CDbl(txtFactor.Text)

		nString = "Length: " & txtLength.Text & " "
		If OptFeet.Checked Then
			nString = nString & OptFeet.Text
		Else
			nString = nString & optMile.Text
		End If
		nString = nString & vbTab & "Incline: " & txtIncline.Text & "%"

		If iItem = -1 Then
			lstRace.Items.Add(nString)
		Else
			' Takes the old leg apart: the text before the tab is "Length: 2 Mile", the part after
			' the first space is "2 Mile", the number is "2" and the unit is "Mile". StrComp with
			' 1 compares as text, so letter case does not matter.
			iStart = InStr(1, lstRace.Items.Item(iItem), vbTab)
			sExist = Mid(CStr(lstRace.Items.Item(iItem)), 1, iStart - 1)
			iStart = InStr(1, sExist, " ")
			sExist = Mid(sExist, iStart + 1)
			iStart = InStr(1, sExist, " ")
			iCompare = CDbl(Mid(sExist, 1, iStart - 1))
			sMeasure = Mid(sExist, iStart + 1)
			If StrComp(sMeasure, optMile.Text, 1) = 0 Then iCompare = iCompare * CDbl(txtFactor.Text)
			lstRace.Items.Item(iItem) = nString
			txtCumulativeFeet.Text = Str(CDbl(txtCumulativeFeet.Text) - iCompare)
			' Clearing the selection means the next Add appends a leg instead of overwriting this
			' one again.
			lstRace.SetSelected(iItem, False)
		End If

		txtCumulativeFeet.Text = Str(CDbl(txtCumulativeFeet.Text) + iLength)
		txtLength.Focus()


	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		' Reset empties the list and reloads the configuration, so legs that were not saved are
		' lost.
		Call Reset()
		Me.Close()
	End Sub

	Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
		lstRace.Items.Clear()
		txtCumulativeFeet.Text = "0"
	End Sub

	''' <summary>
	''' Parses the selected leg the same way as cmdAdd_Click, takes its length in feet off the
	''' total, then refills lstRace without it through lstChange. Nothing happens when no item is
	''' selected.
	''' </summary>
	Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
		'Find the item to delete and build the list again without that item.
		Dim i As Short
		Dim iStart As Short
		Dim iItem As Short

		Dim iCompare As Double
		Dim sExist As String
		iItem = -1
		For i = 0 To lstRace.Items.Count - 1
			If lstRace.GetSelected(i) Then
				iItem = i
			End If
		Next i
		If iItem = -1 Then Exit Sub

		iStart = InStr(1, lstRace.Items.Item(iItem), vbTab)
		sExist = Mid(CStr(lstRace.Items.Item(iItem)), 1, iStart - 1)
		iStart = InStr(1, sExist, " ")
		sExist = Mid(sExist, iStart + 1)
		iStart = InStr(1, sExist, " ")
		iCompare = CDbl(Mid(sExist, 1, iStart - 1))
		If StrComp(Mid(sExist, iStart + 1), optMile.Text, 1) = 0 Then
			iCompare = iCompare * CDbl(txtFactor.Text)
		End If
		txtCumulativeFeet.Text = Str(CDbl(txtCumulativeFeet.Text) - iCompare)
		lstChange.Items.Clear()
		If iItem > 0 Then
			For i = 0 To iItem - 1
				lstChange.Items.Add(lstRace.Items.Item(i))
			Next i
		End If
		If iItem < lstRace.Items.Count Then
			For i = iItem + 1 To lstRace.Items.Count - 1
				lstChange.Items.Add(lstRace.Items.Item(i))
			Next i
		End If
		lstRace.Items.Clear()
		For i = 0 To lstChange.Items.Count - 1
			lstRace.Items.Add(lstChange.Items.Item(i))
		Next i
		lstChange.Items.Clear()

	End Sub

	''' <summary>
	''' Always saves before closing; there is no confirmation step.
	''' </summary>
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		Call SaveRace()
		Me.Close()
	End Sub

	''' <summary>
	''' Writes the description as the first line, then one line per leg of the form
	''' "incline;length;cumulative". Both lengths are in feet, and the cumulative value is summed
	''' again from zero instead of being read from txtCumulativeFeet.
	''' </summary>
	Private Sub SaveRace()
		'Save list contents to selected file
		Dim fsStreamWriter As TextWriter
		Dim i As Short
		Dim iFactor As Double
		Dim iStart As Short
		Dim sMeasure As String
		Dim sExtract As String
		Dim sExtractIn As String
		Dim sOut As String
		Dim iLength As Double
		Dim iCumulative As Double

		' CreateText overwrites any file already at that path.
		fsStreamWriter = System.IO.File.CreateText(txtFile.Text)
		fsStreamWriter.WriteLine(txtDescription.Text)

		iFactor = CDbl(txtFactor.Text)

		i = lstRace.Items.Count
		If i > 0 Then
			iCumulative = 0
			For i = 0 To lstRace.Items.Count - 1
				sExtractIn = CStr(lstRace.Items.Item(i))
				iStart = InStr(1, sExtractIn, vbTab)
				' Items with no tab are skipped and add nothing to the cumulative value.
				If iStart > 0 Then
					sExtract = Mid(sExtractIn, 1, iStart - 1)
					sMeasure = Mid(sExtractIn, iStart + 1)
					iStart = InStr(1, sExtract, " ")
					sExtract = Mid(sExtract, iStart + 1)
					' A leg whose length part holds the feet label is read as feet; any other leg
					' is taken as miles and multiplied by the factor.
					iStart = InStr(1, sExtract, OptFeet.Text)
					If iStart > 0 Then
						iLength = CDbl(Trim(Mid(sExtract, 1, iStart - 1)))
					Else
						iStart = InStr(1, sExtract, " ")
						iLength = CDbl(Trim(Mid(sExtract, 1, iStart - 1)))
						iLength = iLength * iFactor
					End If
					iStart = InStr(1, sMeasure, " ")
					sMeasure = Mid(sMeasure, iStart + 1)
					iStart = InStr(1, sMeasure, "%")
					sMeasure = Mid(sMeasure, 1, iStart - 1)
					'Write incline; length; cumulative feet after this leg
					iCumulative = iCumulative + iLength
					' Str puts a leading space before positive numbers, which Trim removes.
					sOut = Trim(sMeasure) & ";" & Trim(Str(iLength)) & ";" & Trim(Str(iCumulative))
					fsStreamWriter.WriteLine(sOut)
				End If
			Next i
		End If


		fsStreamWriter.Close()

	End Sub

	Private Sub frmManual_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Reset()

	End Sub

	''' <summary>
	''' Reloads dictGPS on every call, so the unit labels and the factor always come from the
	''' current configuration. Feet is the default unit.
	''' </summary>
	Private Sub Reset()
		lstRace.Items.Clear()
		txtCumulativeFeet.Text = "0"

		dictGPS = ReadGPSIni()
		OptFeet.Text = CStr(dictGPS.Item("Feet"))
		optMile.Text = CStr(dictGPS.Item("Mile"))
		txtFactor.Text = CStr(dictGPS.Item("FeetToMile"))
		OptFeet.Checked = True
		optMile.Checked = False
		txtLength.Text = ""
		txtIncline.Text = ""
	End Sub

	Private Sub LoadExisting()
		'Retrieve existing file and populate the listbox lstRace
		Dim Stream As StreamReader = Nothing
		Dim i As Short
		Dim iPos As Short
		Dim sIn As String
		Dim sLength As String
		Dim sIncline As String


		Try
			Stream = File.OpenText(txtFile.Text)
			i = 0
			Do
				'Read data until the end of the file
				sIn = Trim(Stream.ReadLine)
				i = i + 1
				If i = 1 Then txtDescription.Text = sIn
				If i > 1 And Len(sIn) > 0 Then
					iPos = InStr(1, sIn, ";")
					If iPos > 0 Then 'Data exists for occuring rank
						sIncline = Mid(sIn, 1, iPos - 1)
						sIn = Mid(sIn, iPos + 1)
						iPos = InStr(1, sIn, ";")
						If iPos > 0 Then
							sLength = Mid(sIn, 1, iPos - 1)
							If IsNumeric(sLength) And IsNumeric(sIncline) Then ExistingRaceLeg(sLength, sIncline)
						End If
					End If
				End If
			Loop Until Stream.EndOfStream
		Catch ex As Exception
			' A read error keeps the legs read so far and reports the message.
			MsgBox("Race file could not be read: " & ex.Message, MsgBoxStyle.Critical, "Error")
		End Try
		If Stream IsNot Nothing Then Stream.Close()
		lstRace.Refresh()
	End Sub

	''' <summary>
	''' Loaded lengths are always shown in feet, since SaveRace stores feet.
	''' </summary>
	Private Sub ExistingRaceLeg(ByVal sLength As String, ByVal sIncline As String)

		Dim nString As String

		nString = "Length: " & Trim(sLength) & " " & OptFeet.Text & vbTab
		nString = nString & "Incline: " & Trim(sIncline) & "%"

		lstRace.Items.Add(nString)

		txtCumulativeFeet.Text = CStr(CDbl(txtCumulativeFeet.Text) + CDbl(sLength))

	End Sub

	''' <summary>
	''' Copies the selected leg back into the edit boxes and sets the unit option. For "Length: 2
	''' Mile&lt;Tab&gt;Incline: 3%" this gives length "2", the mile option and incline "3".
	''' </summary>
	Private Sub lstRace_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstRace.SelectedIndexChanged
		'Load the current listbox information back to the length and incline text boxes
		Dim i As Short
		Dim iStart As Short
		Dim iItem As Short
		Dim sExist As String
		Dim sMeasure As String
		iItem = -1
		For i = 0 To lstRace.Items.Count - 1
			If lstRace.GetSelected(i) Then
				iItem = i
			End If
		Next i
		If iItem = -1 Then Exit Sub
		sExist = CStr(lstRace.Items.Item(iItem))
		iStart = InStr(1, sExist, vbTab)
		If iStart > 0 Then
			sMeasure = Mid(sExist, 1, iStart - 1)
			sExist = Mid(sExist, iStart + 1)
			iStart = InStr(1, sMeasure, " ")
			sMeasure = Mid(sMeasure, iStart + 1)

			' Any unit text that does not contain the feet label is treated as miles.
			iStart = InStr(1, sMeasure, OptFeet.Text)
			If iStart > 0 Then
				OptFeet.Checked = True
				optMile.Checked = False
			Else
				OptFeet.Checked = False
				optMile.Checked = True
			End If
			iStart = InStr(1, sMeasure, " ")
			sMeasure = Trim(Mid(sMeasure, 1, iStart - 1))

			iStart = InStr(1, sExist, " ")
			sExist = Mid(sExist, iStart + 1)
			iStart = InStr(1, sExist, "%")
			sExist = Mid(sExist, 1, iStart - 1)

			txtLength.Text = sMeasure
			txtIncline.Text = sExist

		End If

	End Sub

	''' <summary>
	''' Keeps the two unit options exclusive. The assignments run only when this option becomes
	''' checked, so clearing the other option does not set off a loop.
	''' </summary>
	Private Sub OptFeet_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptFeet.CheckedChanged
		If eventSender.Checked Then
			OptFeet.Checked = True
			optMile.Checked = False
		End If
	End Sub

	Private Sub optMile_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optMile.CheckedChanged
		If eventSender.Checked Then
			OptFeet.Checked = False
			optMile.Checked = True
		End If
	End Sub

	''' <summary>
	''' Swaps the selected item with the one below it by rebuilding the list through lstChange.
	''' iItem starts at the last index, so having no selection exits just like selecting the last
	''' item.
	''' </summary>
	Private Sub picDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picDown.Click
		'Moves the selcted item downward
		'Error if no items or roll selected
		Dim i As Short
		Dim iItem As Short

		iItem = lstRace.Items.Count - 1
		For i = 0 To lstRace.Items.Count - 1
			If lstRace.GetSelected(i) Then
				iItem = i
			End If
		Next i
		If iItem = lstRace.Items.Count - 1 Then Exit Sub 'Can't move the last item down

		'Load all of the upward items first
		lstChange.Items.Clear()
		If iItem - 1 >= 0 Then
			For i = 0 To iItem - 1
				lstChange.Items.Add(lstRace.Items.Item(i))
			Next i
		End If
		'Insert the moved down item
		lstChange.Items.Add(lstRace.Items.Item(iItem + 1))
		lstChange.Items.Add(lstRace.Items.Item(iItem))
		If iItem + 2 < lstRace.Items.Count Then
			For i = iItem + 2 To lstRace.Items.Count - 1
				lstChange.Items.Add(lstRace.Items.Item(i))
			Next i
		End If
		'Rewrite list box
		lstRace.Items.Clear()
		For i = 0 To lstChange.Items.Count - 1
			lstRace.Items.Add(lstChange.Items.Item(i))
		Next i
		lstChange.Items.Clear()

	End Sub

	''' <summary>
	''' Swaps the selected item with the one above it. iItem starts at 0, so having no selection
	''' exits just like selecting the first item.
	''' </summary>
	Private Sub picUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picUp.Click
		'Moves the selcted item Upward
		Dim i As Short
		Dim iItem As Short

		iItem = 0
		For i = 0 To lstRace.Items.Count - 1
			If lstRace.GetSelected(i) Then
				iItem = i
			End If
		Next i
		If iItem = 0 Then Exit Sub 'Can't move the first item

		'Load all of the upward items first
		lstChange.Items.Clear()
		If iItem - 2 >= 0 Then
			For i = 0 To iItem - 2
				lstChange.Items.Add(lstRace.Items.Item(i))
			Next i
		End If
		'Insert the moved up item
		lstChange.Items.Add(lstRace.Items.Item(iItem))
		lstChange.Items.Add(lstRace.Items.Item(iItem - 1))
		If iItem < lstRace.Items.Count Then
			For i = iItem + 1 To lstRace.Items.Count - 1
				lstChange.Items.Add(lstRace.Items.Item(i))
			Next i
		End If
		'Rewrite list box
		lstRace.Items.Clear()
		For i = 0 To lstChange.Items.Count - 1
			lstRace.Items.Add(lstChange.Items.Item(i))
		Next i
		lstChange.Items.Clear()
	End Sub

	''' <summary>
	''' Shows the total in miles, rounded to two places. With a factor of 1000, 1500 feet shows as
	''' "1.5" and the mile label. Text that is not numeric clears the display.
	''' </summary>
	Private Sub CumulativeFeetChange()
		Dim iFeet As Double
		Dim iMiles As Double

		If Not IsNumeric(txtCumulativeFeet.Text) Then
			iFeet = 0
			iMiles = 0
			txtCumulative.Text = ""
		Else
			iFeet = CDbl(txtCumulativeFeet.Text)
			If iFeet = 0 Then
				iMiles = 0
			Else
				iMiles = Math.Round(CDbl(txtCumulativeFeet.Text) / CDbl(txtFactor.Text), 2)
			End If
			txtCumulative.Text = Trim(Str(iMiles)) & " " & optMile.Text

		End If

	End Sub

	Private Sub txtCumulativeFeet_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCumulativeFeet.TextChanged
		Call CumulativeFeetChange()
	End Sub

	''' <summary>
	''' Only a path that exists causes a load, and it replaces the current list and total instead of
	''' adding to them.
	''' </summary>
	Private Sub txtFile_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFile.TextChanged
		If File.Exists(txtFile.Text) Then
			lstRace.Items.Clear()
			txtCumulativeFeet.Text = "0"
			Call LoadExisting()
		End If
	End Sub
End Class
