''' <summary>
''' An about window that fills its version and product labels on load, shows a fixed message box
''' when the message label is clicked, closes from its close menu item, and opens Internet Explorer
''' at a fixed address when the picture is clicked. DefInstance keeps one shared form for callers
''' and builds a new one when none is held or the held one is disposed. The constructor stores
''' itself as that shared form while DefInstance is building it, or when it is the application's
''' entry-point type.
''' </summary>
Friend Class frmAbout
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        ' Only a form built while the slot is empty claims it, so a later form never replaces an
        ' existing one, even a disposed one, until DefInstance does.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    ' EntryPoint is Nothing for an assembly without an entry point, and the empty
                    ' Catch then leaves the slot unset instead of failing construction.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
    End Sub

#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmAbout
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmAbout
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag makes the constructor store the new form, so the field is already set
                ' before the assignment below.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmAbout
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmAbout)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = sVersion
        lblProductName.Text = Application.ProductName.ToString
    End Sub
    Private Sub lblCompanyProduct_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Msg As String = "Everyone brings out the choice wine " & vbCrLf & _
                            "first and then the cheaper wine after " & vbCrLf & _
                            "the guests have had too much to drink; " & vbCrLf & _
                            "but you have saved the best till now."
        MsgBox(Msg, vbOKOnly, "John 2:10")
    End Sub
    Private Sub lblMsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMsg.Click
        Dim Msg As String = "Everyone brings out the choice wine " & vbCrLf & _
                            "first and then the cheaper wine after " & vbCrLf & _
                            "the guests have had too much to drink; " & vbCrLf & _
                            "but you have saved the best till now."
        MsgBox(Msg, vbOKOnly, "John 2:10")

    End Sub
    Private Sub itmClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles itmClose.Click
        Me.Close()
    End Sub
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        System.Diagnostics.Process.Start("IExplore.exe", "http://www.vendor-site.example/")
    End Sub


End Class
