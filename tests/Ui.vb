Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test runs in a new empty working folder (the ini files and Licensing.dat live there) and
''' closes every form it opened.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly Folder As String

    Protected Sub New()
        Folder = Path.Combine(Path.GetTempPath(), "tt-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Directory.SetCurrentDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' The open forms of a type.
    ''' </summary>
    Protected Shared Function OpenForms(Of T As Form)() As List(Of T)
        Return Application.OpenForms.OfType(Of T).ToList()
    End Function

    ''' <summary>
    ''' Calls a member of a form that is not public, such as an event handler.
    ''' </summary>
    Protected Shared Function Run(ByVal target As Object, ByVal sName As String, ParamArray args() As Object) As Object
        Dim m As MethodInfo = target.GetType().GetMethod(sName, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        Return m.Invoke(target, args)
    End Function

    Protected Shared Sub Handle(ByVal target As Object, ByVal sHandler As String)
        Run(target, sHandler, target, EventArgs.Empty)
    End Sub

    Protected Shared Function Field(ByVal target As Object, ByVal sName As String) As Object
        Return target.GetType().GetField(sName, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    Protected Shared Sub SetField(ByVal target As Object, ByVal sName As String, ByVal value As Object)
        target.GetType().GetField(sName, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(target, value)
    End Sub

    ''' <summary>
    ''' Runs the action and answers each modal dialog it opens: a message box is closed and its
    ''' text returned, an input box gets the next answer.
    ''' </summary>
    Protected Shared Function Answer(ByVal action As Action, ParamArray answers() As String) As List(Of String)
        Dim lstSeen As New List(Of String)
        Dim iNext As Integer = 0
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Not f.Modal Then Continue For
                    Dim fi As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If fi IsNot Nothing Then
                        lstSeen.Add(CStr(fi.GetValue(f)))
                    Else
                        f.Controls.OfType(Of TextBox).First().Text = answers(iNext)
                        iNext += 1
                    End If
                    f.DialogResult = DialogResult.OK
                Next
            End Sub
        tmr.Start()
        Try
            action()
        Finally
            tmr.Stop()
            tmr.Dispose()
        End Try
        Return lstSeen
    End Function
End Class
