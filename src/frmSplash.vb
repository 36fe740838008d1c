' Runs as the startup form. A ten-second timer or any key press hands control on through
' FormTransfer. With a valid license key, it opens the main frmTreadmillTracks form and loads a
' file named on the command line. Otherwise it shows the licensing form if the EULA was accepted,
' or the EULA form if not. The splash is then hidden rather than closed: Application.Run is bound
' to it, so closing it would end the message loop.
Option Strict Off
Option Explicit On

Imports System.IO
Imports VB = Microsoft.VisualBasic
Friend Class frmSplash
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Windows Forms requires a single-threaded apartment on the UI thread.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New frmSplash)
    End Sub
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
    Private Shared m_vb6FormDefInstance As frmSplash
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmSplash
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmSplash
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmSplash)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    ''' <summary>
    ''' Every key transfers at once; Handled is set only when the key code is 0.
    ''' </summary>
    Private Sub frmSplash_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        '*********************************************************************
        '*  Form_KeyPress
        '*
        '*  Abstract
        '*      Simulate a mouse click.
        '*
        '*********************************************************************

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        FormTransfer()
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
    Private Sub frmSplash_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' The interval is in milliseconds, so this is ten seconds.
        tmrDisplay.Interval = 10000
        tmrDisplay.Enabled = True

    End Sub
    Private Sub tmrDisplay_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrDisplay.Tick
        ' Disabling the timer first keeps a later tick from opening the next form a second time.
        tmrDisplay.Enabled = False
        FormTransfer()
    End Sub
    Private Sub FormTransfer()
        '*********************************************************************
        '*  FormTransfer
        '*
        '*  Abstract
        '*      Passes control to the main Treadmill Tracks form.
        '*
        '*********************************************************************
        Dim strCommand As String

        strCommand = VB.Command

        tmrDisplay.Enabled = False
        '
        'Note: Strip off any quotes or extra spaces in the command line file spec.
        strCommand = Replace(Replace(strCommand, Chr(34), ""), "'", ""): strCommand = Trim(strCommand)

        Dim sc As New Collections.SortedList
        sc = LicenseInfo()
        ' SortedList returns Nothing for a missing key, and CBool(Nothing) is False, so a missing
        ' "ValidKey" entry counts as unlicensed.
        If CBool(sc("ValidKey")) = True Then
            Dim frmTT As New frmTreadmillTracks
            frmTT.Show()
            If Len(strCommand) > 0 Then
                ' A command-line file is loaded only if it exists. Its path goes into lblFile
                ' before FileSelected is called.
                If File.Exists(strCommand) = True Then
                    frmTT.lblFile.Text = strCommand
                    frmTT.FileSelected()
                End If
            End If
            Me.Hide()
        Else
            If EULAAccepted() = True Then
                Dim frmLic As New frmLicensing
                Me.Hide()
                frmLic.Show()
            Else
                Dim frmEULA As New frmEULA
                Me.Hide()
                frmEULA.Show()
            End If
        End If

    End Sub

    Private Sub Frame1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormTransfer()
    End Sub

End Class
