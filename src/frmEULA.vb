Option Strict Off
Option Explicit On
''' <summary>
''' Form that shows the license text and asks the user to accept or decline it, or lets them just
''' close it once acceptance is already recorded. Its state comes from EULAAccepted when it loads.
''' Accepting hands control on to the licensing form, and declining ends the application.
''' </summary>
Public Class frmEULA
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Set only by Reset from EULAAccepted. It decides which buttons Reset shows; the click
	''' handlers call EULAAccept again rather than reading this flag.
	''' </summary>
	Private bAccepted As Boolean
	
	''' <summary>
	''' Standard form constructor. InitializeComponent must run before Reset, because Reset touches
	''' btnAccept, btnDecline, itmClose and txtEULA, which InitializeComponent creates.
	''' </summary>
	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	
	''' <summary>
	''' Puts the form into one of two mutually exclusive modes and then fills the text box. It runs
	''' on each Load, so the mode follows whatever EULAAccepted returns at that moment.
	''' </summary>
	Private Sub Reset()
		bAccepted = EULAAccepted()
		
		' Accepted mode hides both decision buttons and shows only itmClose, so the user cannot
		' accept twice or decline after accepting. Not-accepted mode is the reverse, and the only
		' way out is a decision.
		If bAccepted = True Then
			btnAccept.Visible = False
			btnDecline.Visible = False
			itmClose.Visible = True
		Else
			btnAccept.Visible = True
			btnDecline.Visible = True
			itmClose.Visible = False
		End If
		
        ' The whole agreement is built as one string on every Reset. Each Chr(13) & Chr(10) pair
        ' is a carriage return plus line feed, giving one line break, and two pairs in a row leave
        ' a blank line between sections. A doubled quote inside a literal yields one quote
        ' character in the displayed text.
        txtEULA.Text = "END-USER LICENSE AGREEMENT FOR ObvoDor SOFTWARE" & "IMPORTANT—READ CAREFULLY: This End-User License Agreement (""EULA"") is a legal agreement between you (either an individual or a single entity) and ObvoDor, LLC for the ObvoDor' software that accompanies this EULA, which includes associated media and ObvoDor Internet-based services (""Software"").  An amendment or addendum to this EULA may accompany the Software.  YOU AGREE TO BE BOUND BY THE TERMS OF THIS EULA BY INSTALLING, COPYING, OR USING THE SOFTWARE.  IF YOU DO NOT AGREE, DO NOT INSTALL, COPY, OR USE THE SOFTWARE; YOU MAY RETURN IT TO YOUR PLACE OF PURCHASE FOR A FULL REFUND, IF APPLICABLE." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "1.	GRANT OF LICENSE.  ObvoDor grants you the following rights provided that you comply with all terms and conditions of this EULA:" & Chr(13) & Chr(10) & "1.1	Installation and use.  You may install and use a copy of the Software on one personal computer or other device" & Chr(13) & Chr(10) & "1.2	Alternative Rights for Storage/Network Use.  You may install a copy of the Software on a network storage device, such as a server computer, and allow one access device, such as a personal computer, to access and use that licensed copy of the Software over a private network.  You must obtain a license to the Software for each additional device that accesses and uses the Software installed on the network storage device.  " & Chr(13) & Chr(10) & "1.3	License Grant for Documentation.  The documentation that accompanies the Software is licensed for internal, non-commercial reference purposes only." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "2.	DESCRIPTION OF OTHER RIGHTS AND LIMITATIONS" & Chr(13) & Chr(10) & "2.1	Mandatory Activation.  THERE ARE TECHNOLOGICAL MEASURES IN THIS SOFTWARE THAT ARE DESIGNED TO PREVENT UNLICENSED USE OF THE SOFTWARE.   You may not be able to exercise your rights to the Software under this EULA after a finite number of product launches unless you activate your copy of the Software in the manner described during the launch sequence.  You may also need to reactivate the Software if you modify your computer hardware or alter the Software.  ObvoDor will use those measures to confirm you have a legally licensed copy of the Software.  If you are not using a licensed copy of the Software, you are not allowed to install the Software or future Software updates.  ObvoDor will not collect any personally identifiable information from your device during this process." & Chr(13) & Chr(10) & "2.2	Internet-Based Services.  You may not use any ObvoDor Internet-based services associated with the Software in any manner that could damage, disable, overburden, or impair such services or interfere with any other party's use and enjoyment of them. You may not attempt to gain unauthorized access to any service, account, computer systems or networks associated with the Internet-based services.  " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "3.	RESERVATION OF RIGHTS AND OWNERSHIP.  ObvoDor reserves all rights not expressly granted to you in this EULA.  The Software is protected by copyright and other intellectual property laws and treaties. ObvoDor own the title, copyright, and other intellectual property rights in the Software.  The Software is licensed, not sold.  This EULA does not grant you any rights to trademarks or service marks of ObvoDor." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "4.	LIMITATIONS ON REVERSE ENGINEERING, DECOMPILATION, AND DISASSEMBLY.  You may not reverse engineer, decompile, or disassemble the Software, except and only to the extent that such activity is expressly permitted by applicable law notwithstanding this limitation." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "5.	NO RENTAL/COMMERCIAL HOSTING. You may not rent, lease, lend or provide commercial hosting services with the Software." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "6.	CONSENT TO USE OF DATA.  You agree that ObvoDor may collect and use technical information gathered as part of the product support services provided to you, if any, related to the Software.  ObvoDor may use this information solely to improve our products or to provide customized services or technologies to you and will not disclose this information in a form that personally identifies you." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "7.	ADDITIONAL SOFTWARE/SERVICES.  This EULA applies to updates, supplements, add-on components, or Internet-based services components, of the Software that ObvoDor may provide to you or make available to you after the date you obtain your initial copy of the Software, unless they are accompanied by separate terms.  ObvoDor reserves the right to discontinue Internet-based services provided to you or made available to you through the use of the Software." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "8.	UPGRADES. To use Software identified as an upgrade, you must first be licensed for the software identified by ObvoDor as eligible for the upgrade. After installing the upgrade, you may no longer use the original software that formed the basis for your upgrade eligibility, except as part of the upgraded software." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "9.	EXPORT RESTRICTIONS.  You acknowledge that the Software is subject to U.S. export jurisdiction.  You agree to comply with all applicable international and national laws that apply to the Software, including the U.S. Export Administration Regulations, as well as end-user, end-use, and destination restrictions issued by U.S. and other governments." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "10.	SEPARATION OF COMPONENTS.  The Software is licensed as a single product. Its component parts may not be separated for use on more than one device." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "11.	SOFTWARE TRANSFER.  Internal.  You may transfer your copy of the Software to a different device.  After the transfer, you must completely remove the Software from the former device.  Transfer to Third Party.  If you are the person who initially licensed the Software, you may make a one-time permanent transfer of this EULA,  Software and Certificate of Authenticity (if applicable) to another end user, provided that you do not retain any copies of the Software.  This transfer must include all of the Software (including all component parts, the media and printed materials, any upgrades, this EULA, and, if applicable, the Certificate of Authenticity).  The transfer may not be an indirect transfer, such as a consignment.  Prior to the transfer, the end user receiving the Software must agree to all the EULA terms." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "12.	TERMINATION.  Without prejudice to any other rights, ObvoDor may terminate this EULA if you fail to comply with the terms and conditions of this EULA. In such event, you must destroy all copies of the Software and all of its component parts." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "13.	EXCLUSION OF INCIDENTAL, CONSEQUENTIAL AND CERTAIN OTHER DAMAGES." & "  TO THE MAXIMUM EXTENT PERMITTED BY APPLICABLE LAW, IN NO EVENT SHALL ObvoDor BE LIABLE FOR ANY SPECIAL, INCIDENTAL, PUNITIVE, INDIRECT, OR CONSEQUENTIAL DAMAGES" & " WHATSOEVER (INCLUDING, BUT NOT LIMITED TO, DAMAGES FOR LOSS OF PROFITS OR CONFIDENTIAL OR OTHER INFORMATION, FOR BUSINESS INTERRUPTION, FOR PERSONAL INJURY, FOR LOSS OF PRIVACY, FOR FAILURE TO MEET ANY DUTY INCLUDING OF GOOD FAITH OR OF REASONABLE CARE, FOR NEGLIGENCE, AND FOR ANY OTHER PECUNIARY OR OTHER LOSS WHATSOEVER) ARISING OUT OF OR IN ANY WAY RELATED TO THE USE OF OR INABILITY TO USE THE SOFTWARE, THE PROVISION OF OR FAILURE TO PROVIDE SUPPORT OR OTHER SERVICES, INFORMATON, SOFTWARE, AND RELATED CONTENT THROUGH THE SOFTWARE OR OTHERWISE ARISING OUT OF THE USE OF THE SOFTWARE, OR OTHERWISE UNDER OR IN CONNECTION WITH ANY PROVISION OF THIS EULA, EVEN IN THE EVENT OF THE FAULT, TORT (INCLUDING NEGLIGENCE), MISREPRESENTATION, STRICT LIABILITY, BREACH OF CONTRACT OR BREACH OF WARRANTY OF ObvoDor, AND EVEN IF ObvoDor HAS BEEN ADVISED OF THE POSSIBILITY OF SUCH DAMAGES. " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "15.	LIMITATION OF LIABILITY AND REMEDIES. Notwithstanding any damages that you might incur for any reason whatsoever (including, without limitation, all damages referenced herein and all direct or general damages in contract or anything else), the entire liability of ObvoDor under any provision of this EULA and your exclusive remedy hereunder shall be limited to the greater of the actual damages you incur in reasonable reliance on the Software up to the amount actually paid by you for the Software.  The foregoing limitations, exclusions and disclaimers shall apply to the maximum extent permitted by applicable law, even if any remedy fails its essential purpose."
		
	End Sub
	
	''' <summary>
	''' Reset is deferred to Load so the controls exist and their visibility is set before the form
	''' first appears.
	''' </summary>
	Private Sub frmEULA_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Reset()
	End Sub
	
	''' <summary>
	''' Closes this form and shows the licensing form. The normal path takes Form.ActiveForm after
	''' the close. Any runtime error on that path, such as a Nothing result or a conversion failure,
	''' jumps to L0, which shows a newly created instance instead.
	''' </summary>
	Private Sub CallLicensingForm()
		' The unstructured handler covers every statement up to Exit Sub, including the assignment
		' and the Show call on the next lines.
		On Error GoTo L0
		
		Dim frmLicense As frmLicensing
		frmLicense = New frmLicensing
		
		' Me.Close runs before the licensing form is shown, so this form is already closing when
		' ActiveForm is read.
		Me.Close()
		' Option Strict Off lets the Form returned by ActiveForm be converted to frmLicensing at
		' run time. This replaces the instance created just above. If the active form is not a
		' frmLicensing, the conversion raises an error, and if ActiveForm is Nothing, Show does.
		frmLicense = System.Windows.Forms.Form.ActiveForm
		frmLicense.Show()
		
		Exit Sub
' Recovery path: creates a new licensing form, closes this one and shows the new form, so the user
' still reaches licensing after a failure above.
L0: 
		frmLicense = New frmLicensing
		Me.Close()
		frmLicense.Show()
		
	End Sub
	
	''' <summary>
	''' Kept as a separate method so the menu item has a single named action to call.
	''' </summary>
	Private Sub CallCloseForm()
		Me.Close()
	End Sub
	
	''' <summary>
	''' The End statement stops the entire application at once, not just this form. Declining
	''' therefore never reaches the licensing form or any later screen.
	''' </summary>
	Private Sub btnDecline_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDecline.Click
		
		End
		
	End Sub
	
	''' <summary>
	''' Records acceptance through EULAAccept and moves on only when it reports success. On failure
	''' the form stays open with both buttons still visible, so the user can try again or decline.
	''' </summary>
	Private Sub btnAccept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAccept.Click
		
		Dim bRes As Boolean
		
		bRes = EULAAccept()
		
		If bRes = True Then
			CallLicensingForm()
		Else
			' The style flags add up numerically: MsgBoxStyle.Critical (16) plus OKOnly (0) gives
			' 16, an error icon with a single OK button.
			MsgBox("Error occurred during acceptance", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "TreadmillTracks Error")
		End If
		
	End Sub
	
	''' <summary>
	''' Only reachable in accepted mode, because Reset hides itmClose otherwise. It closes the form
	''' without changing any stored state.
	''' </summary>
	Private Sub itmClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles itmClose.Click
		CallCloseForm()
	End Sub
End Class
