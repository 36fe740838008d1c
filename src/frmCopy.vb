Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmCopy
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			' An instance created inside DefInstance becomes the default instance.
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

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmCopy
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As frmCopy
		Get
			' A disposed form is replaced by a new one.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmCopy()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region

	' Cancel button
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		
		' Close window
		Me.Close()
		
	End Sub
	
	' The copy button
	Private Sub cmdCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopy.Click
        Dim SourceFile, DestFile, Mark As String
        ' Looks after copying a race file to a diff disk
        Dim dotpos As Short

        ' Test if new number entered
        ' If not display a message box telling the user.
        If Len(Trim(txtDest.Text)) = 0 Then
            MsgBox("New file name not entered", MsgBoxStyle.Critical, "Copy Race")
            Exit Sub
        End If

            ' Set source and destination strings

            SourceFile = dirRaces.Path & "\" & filRaces.FileName

            If Not System.IO.File.Exists(SourceFile) Then
                MsgBox("Source file " & SourceFile & " does not exist", MsgBoxStyle.Critical, "Copy Race")
                Exit Sub
            End If

            DestFile = Trim(txtDest.Text)
            ' InStr finds the first dot and returns 0 when there is none, so "race.v1" keeps its
            ' own extension and fails the .rac test below.
            dotpos = InStr(DestFile, ".")
            ' No extension entered
            If dotpos = 0 Then
                DestFile = DestFile & ".rac"
            End If
            ' Test for "." only entered
            Mark = Mid(DestFile, Len(DestFile), 1)

            ' A trailing dot gets "rac" added, e.g. "race." becomes "race.rac".
            If StrComp(Mark, ".") = 0 Then
                DestFile = DestFile & "rac"
            End If
            ' Math.Max keeps the start at 1 for names under four characters, since Mid needs a
            ' start of at least 1; e.g. "race.rac" (8 chars) starts at 5 and gives ".rac". Text
            ' compare (1) also accepts ".RAC".
            Mark = Mid(DestFile, Math.Max(Len(DestFile) - 3, 1), 4)
            ' Test for rac extension
            If StrComp(Mark, ".rac", 1) <> 0 Then
                MsgBox("File does not have an rac extension", MsgBoxStyle.Critical, "Copy Race")
                Exit Sub
            End If

            DestFile = dirDest.Path & "\" & DestFile

            ' File.Copy here does not overwrite and would throw, so an existing target is reported
            ' first.
            If System.IO.File.Exists(DestFile) Then
                MsgBox("Destination file already not exists", MsgBoxStyle.Critical, "Copy Race")
                Exit Sub
            End If

            ' Files have diff path do copy
            Try
                System.IO.File.Copy(SourceFile, DestFile)
            Catch ex As Exception
                MsgBox("Copy failed: " & ex.Message, MsgBoxStyle.Critical, "Copy Race")
                Exit Sub
            End Try
            Me.Close()

    End Sub

	' Destination directory change: just reset path
	Private Sub dirDest_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dirDest.Change
		
	End Sub
	
	' Change path in files list box
	Private Sub dirRaces_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dirRaces.Change
		
		filRaces.Path = dirRaces.Path
		filRaces.Refresh()
		
	End Sub
	
	' Change destination drive
	Private Sub drDest_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles drDest.SelectedIndexChanged
		
		Dim HoldDrive As String
		On Error GoTo ErrHandler
		HoldDrive = drDest.Drive
		dirDest.Path = HoldDrive
		Exit Sub
ErrHandler: 
		' If the drive cannot be read, go back to the drive of the current folder, the first two
		' characters such as "C:".
		HoldDrive = Mid(dirDest.Path, 1, 2)
		drDest.Drive = HoldDrive
	End Sub
	
	' Changing source drive - both dir and files change
	Private Sub drRaces_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles drRaces.SelectedIndexChanged
		
		Dim HoldDrive As String
		On Error GoTo ErrHandler
		HoldDrive = drRaces.Drive
		dirRaces.Path = HoldDrive
		filRaces.Path = HoldDrive
		Exit Sub
ErrHandler: 
		' Same recovery as the destination drive, using the source folder's drive.
		HoldDrive = Mid(dirRaces.Path, 1, 2)
		drRaces.Drive = HoldDrive
	End Sub
	
	Private Sub frmCopy_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		filRaces.Refresh()
	End Sub
	
	' Load form - set default path and pattern
	Private Sub frmCopy_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' This replaces the designer's "*.*" pattern, so only .rac files are listed.
		filRaces.Pattern = "*.rac"
		filRaces.Refresh()
	End Sub
End Class
