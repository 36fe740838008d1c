' Stand-in for the VB6 compatibility library's DriveListBox, DirListBox and FileListBox (the
' library is not to be had here): plain Windows Forms list boxes over this machine's folders.
Imports System.IO
Imports System.Linq

Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>
    ''' The machine's drives, here its mount roots. Drive is the chosen one.
    ''' </summary>
    Public Class DriveListBox
        Inherits ComboBox

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
            Dim sCurrent As String = Directory.GetCurrentDirectory()
            Dim sBest As String = ""
            For Each oDrive As DriveInfo In DriveInfo.GetDrives()
                Items.Add(oDrive.Name)
                If sCurrent.StartsWith(oDrive.Name) And Len(oDrive.Name) > Len(sBest) Then sBest = oDrive.Name
            Next
            SelectedIndex = Items.IndexOf(sBest)
        End Sub

        Public Property Drive() As String
            Get
                Return Text
            End Get
            Set(ByVal Value As String)
                Dim iIndex As Integer = Items.IndexOf(Value)
                If iIndex >= 0 Then SelectedIndex = iIndex
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The folders of Path, with ".." for the folder above. Double-clicking an entry, or setting
    ''' Path, lists that folder and raises Change.
    ''' </summary>
    Public Class DirListBox
        Inherits ListBox

        Private sPath As String

        Public Event Change As EventHandler

        Public Sub New()
            Path = Directory.GetCurrentDirectory()
        End Sub

        Public Property Path() As String
            Get
                Return sPath
            End Get
            Set(ByVal Value As String)
                sPath = System.IO.Path.GetFullPath(Value)
                Items.Clear()
                If Directory.GetParent(sPath) IsNot Nothing Then Items.Add("..")
                Dim sDirs() As String = Directory.GetDirectories(sPath)
                Array.Sort(sDirs)
                For Each sDir As String In sDirs
                    Items.Add(System.IO.Path.GetFileName(sDir))
                Next
                RaiseEvent Change(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            If SelectedIndex >= 0 Then Path = System.IO.Path.Combine(sPath, CStr(SelectedItem))
        End Sub
    End Class

    ''' <summary>
    ''' The files in Path that match Pattern, listed again by Refresh. FileName is the selected
    ''' file's name.
    ''' </summary>
    Public Class FileListBox
        Inherits ListBox

        Private sPath As String = Directory.GetCurrentDirectory()
        Private sPattern As String = "*.*"

        Public Property Path() As String
            Get
                Return sPath
            End Get
            Set(ByVal Value As String)
                sPath = Value
                ListFiles()
            End Set
        End Property

        Public Property Pattern() As String
            Get
                Return sPattern
            End Get
            Set(ByVal Value As String)
                sPattern = Value
                ListFiles()
            End Set
        End Property

        Public ReadOnly Property FileName() As String
            Get
                If SelectedIndex < 0 Then Return ""
                Return CStr(SelectedItem)
            End Get
        End Property

        Public Overrides Sub Refresh()
            ListFiles()
            MyBase.Refresh()
        End Sub

        ''' <summary>
        ''' The list, and so the selection, is kept while the files stay the same.
        ''' </summary>
        Private Sub ListFiles()
            Dim sFiles() As String = Array.ConvertAll(Directory.GetFiles(sPath, sPattern), AddressOf System.IO.Path.GetFileName)
            Array.Sort(sFiles)
            If sFiles.SequenceEqual(Items.Cast(Of String)) Then Exit Sub
            Items.Clear()
            Items.AddRange(sFiles)
        End Sub
    End Class

End Namespace
