' Lets the user browse drives, directories and *.rac files to build a path in txtFile, with the
' three lists kept in step as each one changes. On Select, the typed path is given a .rac
' extension if it lacks one, checked, and then passed to the default frmManual instance before
' this dialog closes. A shared default instance is created lazily and re-created after disposal.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class frmManualFile
	Inherits System.Windows.Forms.Form

	Private Shared m_vb6FormDefInstance As frmManualFile
	Private Shared m_InitializingDefInstance As Boolean

	''' <summary>
	''' The new form becomes the default instance either when DefInstance is building it or when
	''' this type declares the entry point. The empty Catch also covers a Nothing EntryPoint.
	''' </summary>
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
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	''' <summary>
	''' The flag raised around New is what makes the constructor register the new form as the
	''' default instance.
	''' </summary>
	Public Shared Property DefInstance() As frmManualFile
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmManualFile
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmManualFile)
			m_vb6FormDefInstance = Value
		End Set
	End Property

	Private Sub cmdSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelect.Click
		
		Dim strFile As String
		Dim iPos1 As Short
		Dim iPos2 As Short
		Dim strText As String
		strFile = VB.Trim(txtFile.Text)
		'
		'Note: assign default extension of ".rac", if none specified...
		iPos1 = InStrRev(strFile, ".", , CompareMethod.Binary)
		' Examples: "C:\races\day1" has no period and becomes "C:\races\day1.rac". In
		' "C:\my.dir\day1" the last backslash (10) follows the last period (6), so the period
		' belongs to a folder and ".rac" is appended too.
		If iPos1 = 0 Then
			strFile = strFile & ".rac"
		Else
			iPos2 = InStrRev(strFile, "\", , CompareMethod.Binary)
			If iPos2 > iPos1 And iPos2 > 0 Then
				strFile = strFile & ".rac"
			End If
		End If
		'
		'Note: Eliminate period ending...
		strText = Mid(strFile, Len(strFile), 1)
		' "C:\races\day1." has a period and no later backslash, so only "rac" is added here,
		' giving "C:\races\day1.rac".
		If StrComp(strText, ".") = 0 Then
			strFile = strFile & "rac"
		End If
		'
		'Note: must have an rac extension...
		strText = Mid(strFile, Len(strFile) - 3, 4)
		' The comparison ignores case; a name that is only ".rac", alone or after a slash such as
		' "C:\.rac", is rejected.
		If StrComp(strText, ".rac", 1) <> 0 Then
			GoTo LBadExtension
		Else
			' Prefixing "\" shifts positions by one, so this takes the character before ".rac"
			' plus ".rac" and still works when the whole name is ".rac". Example: "C:\.rac"
			' (length 7) gives "\C:\.rac", and positions 4 to 8 read "\.rac".
			strText = Mid("\" & strFile, Len(strFile) - 3, 5)
			If StrComp(strText, "\" & ".rac", 1) = 0 Or StrComp(strText, "/" & ".rac", 1) = 0 Then
				GoTo LBadExtension
			End If
		End If
		' DefInstance creates frmManual if it is missing or disposed, so the path can be written
		' into its txtFile right after Show.
		Me.Close()
		frmManual.DefInstance.Show()
		frmManual.DefInstance.txtFile.Text = strFile
		GoTo LExitSub
LBadExtension: 
		MsgBox("File does not have an rac extension", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "File Name Error")
		
LExitSub: 
	End Sub
	
	''' <summary>
	''' The trailing backslash is added only beyond three characters, because a drive root such as
	''' "C:\" already ends in one.
	''' </summary>
	Private Sub dirRaces_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dirRaces.Change
		'
		'Note: update file listbox...
		filRaces.Path = dirRaces.Path
		filRaces.Refresh()
		txtFile.Text = dirRaces.Path
		If Len(txtFile.Text) > 3 Then
			txtFile.Text = txtFile.Text & "\"
		End If
	End Sub
	
	
	''' <summary>
	''' When the chosen drive cannot be opened, the handler puts the drive list back to the first
	''' two characters of the current directory, such as "C:".
	''' </summary>
	Private Sub drRaces_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles drRaces.SelectedIndexChanged
		Dim strHolder As String
		
		On Error GoTo LDriveError
		strHolder = drRaces.Drive
		dirRaces.Path = strHolder
		filRaces.Path = strHolder
		txtFile.Text = dirRaces.Path
		If Len(txtFile.Text) > 3 Then
			txtFile.Text = txtFile.Text & "\"
		End If
999: 
		Exit Sub
		
LDriveError: 
		strHolder = Mid(dirRaces.Path, 1, 2)
		drRaces.Drive = strHolder
		
	End Sub
	
	Private Sub filRaces_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles filRaces.SelectedIndexChanged
		
		Dim varFileListItem As String
		varFileListItem = filRaces.FileName
		' Any name containing ".rac" anywhere, in any case, is copied into the text box as a full
		' path.
		If InStr(1, varFileListItem, ".rac", 1) > 0 Then
			txtFile.Text = (dirRaces.Path & "\") & varFileListItem
		End If
		
	End Sub
	
	Private Sub frmManualFile_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		' Refreshing on activation shows files added or removed while the dialog was inactive.
		filRaces.Refresh()
	End Sub
	
	Private Sub frmManualFile_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		cmdSelect.Visible = True
		filRaces.Pattern = "*.rac"
		filRaces.Refresh()
		txtFile.Text = dirRaces.Path & "\"
		
	End Sub
	
	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		Me.Close()
	End Sub
End Class
