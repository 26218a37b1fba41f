Imports System.Reflection
Imports System.Runtime.InteropServices
Public Class frmAbout
    ''' <summary>
    ''' Used only in the load handler, to fetch and read the registration status.
    ''' </summary>
    Dim myMethods As New Methods
    Public myOSVersion As String
    Public myOSVersionLabel As String
    ''' <summary>
    ''' Field order and sizes mirror the ANSI OSVERSIONINFO layout: five 4-byte integers followed by
    ''' a 128-character buffer that is marshalled inline.
    ''' </summary>
    Private Structure OSVERSIONINFO
        Dim dwOSVersionInfoSize As Integer
        Dim dwMajorVersion As Integer
        Dim dwMinorVersion As Integer
        Dim dwBuildNumber As Integer
        Dim dwPlatformId As Integer
        <VBFixedString(128), _
         MarshalAs(UnmanagedType.ByValTStr, _
         SizeConst:=128)> _
        Dim szCSDVersion As String
    End Structure
    ''' <summary>
    ''' A Declare with no charset marshals strings as ANSI, so the ByValTStr buffer is passed as 128
    ''' single-byte characters to match GetVersionExA.
    ''' </summary>
    Private Declare Function GetVersionEx _
            Lib "kernel32" Alias "GetVersionExA" _
            (ByRef lpVersionInformation As OSVERSIONINFO) _
            As Integer
    ''' <summary>
    ''' Reads the Windows version and sets myOSVersionLabel, with the version's name for NT 5.0, 5.1
    ''' and 6.0 and with its number alone for the others that it knows.
    ''' </summary>
    Public Sub myGetOS()
        Dim iReturn As Long
        Dim iPlatform As Long
        Dim iMajor As Long, iMinor As Long
        Dim VerInfo As OSVERSIONINFO

        VerInfo = New OSVERSIONINFO

        ' The API needs the size field set before the call. VBFixedString makes Len count the
        ' string as 128, so this gives 5 × 4 + 128 = 148 bytes.
        VerInfo.dwOSVersionInfoSize = Len(VerInfo)

        iReturn = GetVersionEx(VerInfo)
        iMajor = VerInfo.dwMajorVersion
        iPlatform = VerInfo.dwPlatformId
        iMinor = VerInfo.dwMinorVersion
        ' Platform 2 is the NT family and platform 1 is the Windows 9x family. The iMinor tests
        ' below run only when the platform is neither. If no branch matches, the label keeps its
        ' earlier value, which is Nothing on the first call.
        If (iPlatform = 2) Then
            ' Joins the numbers into text for the comparisons below. For example, major 5 and
            ' minor 1 give "5.1", which selects the WinXP label.
            myOSVersion = iMajor & "." & iMinor

            If myOSVersion = "5.0" Then
                myOSVersionLabel = "Windows version: Win2K (" & _
                                         iMajor & "." & iMinor & ")"

            ElseIf myOSVersion = "5.1" Then
                myOSVersionLabel = "Windows version: WinXP (" & _
                                         iMajor & "." & iMinor & ")"
            ElseIf myOSVersion = "6.0" Then
                myOSVersionLabel = "Windows version: Vista (" & _
                                         iMajor & "." & iMinor & ")"
            Else
                myOSVersionLabel = "Windows version: (" & iMajor & "." & iMinor & ")"
            End If
        ElseIf (iPlatform = 1) Then
            myOSVersionLabel = "Windows version: (" & iMajor & "." & iMinor & ")"
        ElseIf (iMinor = 10) Then
            myOSVersionLabel = "Windows version: (" & iMajor & "." & iMinor & ")"
        ElseIf (iMinor = 0) Then
            myOSVersionLabel = "Windows version: (" & iMajor & "." & iMinor & ")"
        ElseIf (iMinor = 90) Then
            myOSVersionLabel = "Windows version: (" & iMajor & "." & iMinor & ")"
        End If
    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Initialize all of the text displayed on the About Box. 

        Dim AssemblyCopyrightAttribute As System.Reflection.AssemblyCopyrightAttribute = CType(System.Attribute.GetCustomAttribute(System.Reflection.Assembly.GetExecutingAssembly(), GetType(System.Reflection.AssemblyCopyrightAttribute)), System.Reflection.AssemblyCopyrightAttribute)
        Dim AssemblyDescriptionAttribute As System.Reflection.AssemblyDescriptionAttribute = CType(System.Attribute.GetCustomAttribute(System.Reflection.Assembly.GetExecutingAssembly(), GetType(System.Reflection.AssemblyDescriptionAttribute)), System.Reflection.AssemblyDescriptionAttribute)

        lblName.Text = Application.ProductName
        lblVersion.Text = "Version: " & Application.ProductVersion

        lblCopyright.Text = AssemblyCopyrightAttribute.Copyright
        ' myGetOS must run first, because lblOSver reads the field that it sets.
        myGetOS()
        lblOSver.Text = myOSVersionLabel

        Label1.Text = "DKAppControl stops applications from launching without your permission." & vbCrLf & vbCrLf & _
                            " When an application tries to launch you have three (3) options:" & vbCrLf & _
                            " - 1 ST Option is Deny, this stops the application from launching at all." & vbCrLf & _
                            " - 2 ND Option is Launch, this will launch the application at that moment only." & vbCrLf & _
                            " - 3 RD Option is Authorize, this will allow the appliction to launch anytime." & vbCrLf & vbCrLf & _
                            "DKAppControl is used for Protecting your computer from UnAuthorized applications being installed or launched." & vbCrLf & _
                            "DKAppControl will help eliminate Malware, Trojans and Viruses from infecting your computer when used along with good AntiVirus, AntiSpyware and Firewall software." & vbCrLf & vbCrLf & _
                            "DKAppControl is not a substitute for and should be used with a good AntiVirus software program." & vbCrLf

        ' getRegStatus fills sRegStatus. The comparison below is an exact match on "Registered",
        ' and any other value is shown as a trial.
        myMethods.getRegStatus()
        If myMethods.sRegStatus = "Registered" Then
            btnRegister.Visible = False
            Label2.Text = "Registered version."
        Else
            ' Reads the limit from the main form's default instance.
            Label2.Text = "Trial version, max uses: " & mainfrm.max_limit
        End If

    End Sub

    Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
        Me.Close()
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Any error from starting the link target is silently ignored.
        On Error Resume Next
        ' The link text is passed to the shell, so a URL opens in whatever program is associated
        ' with it.
        System.Diagnostics.Process.Start(LinkLabel1.Text)
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        ' Shows the registration form's default instance modelessly, so the About box stays open.
        frmRegistration.Show()
    End Sub
End Class
