Imports Microsoft.Win32

Module ModCommandLine
    ''' <summary>
    ''' The command line DKAppControl was started with: the program that the shell is starting, with
    ''' its arguments, or "" when DKAppControl was started alone.
    ''' </summary>
    Public myCMD As String = Command()
End Module

''' <summary>
''' DKAppControl's settings, under DKAC_KEY in the current user's registry: the password, the
''' registration status and the Allowed and Denied lists. Each list is a subkey whose value names
''' are its entries.
''' </summary>
Public Class Methods
    Public Const DKAC_KEY As String = "Software\Microsoft\Windows\CurrentVersion\Zalnenor\exefile"
    Private Const ALLOWED_KEY As String = DKAC_KEY & "\Allowed"
    Private Const DENIED_KEY As String = DKAC_KEY & "\Denied"

    Public sRegStatus As String

    Private Function ReadSetting(ByVal sName As String) As String
        Using Reg As RegistryKey = Registry.CurrentUser.OpenSubKey(DKAC_KEY)
            If Reg Is Nothing Then Return ""
            Return Reg.GetValue(sName, "")
        End Using
    End Function

    Private Function ReadList(ByVal sKey As String) As String()
        Dim sApps() As String = {}
        GetAllValues(Registry.CurrentUser, sKey, sApps)
        Return sApps
    End Function

    Public Sub getRegStatus()
        sRegStatus = ReadSetting("RegStatus")
    End Sub

    Public Sub SavePassword(ByVal sPassword As String)
        Using Reg As RegistryKey = Registry.CurrentUser.CreateSubKey(DKAC_KEY)
            Reg.SetValue("Password", sPassword)
        End Using
    End Sub

    ''' <summary>
    ''' True when the password typed is not empty and is the one saved.
    ''' </summary>
    Public Function CheckPassword(ByVal sPassword As String) As Boolean
        Return sPassword <> "" AndAlso sPassword = ReadSetting("Password")
    End Function

    ''' <summary>
    ''' Adds an application's command line to the Allowed list.
    ''' </summary>
    Public Sub SaveIt(ByVal sApp As String)
        SaveSettingString(Registry.CurrentUser, ALLOWED_KEY, sApp, sApp, SaveStringType.REG_SZ)
    End Sub

    Public Sub SaveDENIED(ByVal sApp As String)
        SaveSettingString(Registry.CurrentUser, DENIED_KEY, sApp, sApp, SaveStringType.REG_SZ)
    End Sub

    Public Sub CheckDENIEDApps()
        frmDenied.ListBox1.Items.Clear()
        frmDenied.ListBox1.Items.AddRange(ReadList(DENIED_KEY))
    End Sub

    ''' <summary>
    ''' Takes the entry selected in frmDenied off the Denied list.
    ''' </summary>
    Public Sub DeleteIt()
        DeleteValue(Registry.CurrentUser, DENIED_KEY, frmDenied.ListBox1.SelectedItem.ToString)
    End Sub

    Public Sub DeleteDENIED()
        DeleteIt()
    End Sub

    ''' <summary>
    ''' When cmd is on the Allowed list (quotes aside, in any case), it is started directly, not
    ''' through the shell's handler for .exe files, and DKAppControl closes. Otherwise this returns.
    ''' </summary>
    Public Sub CheckApps(ByVal cmd As String)
        If cmd = "" Then Exit Sub
        For Each sApp As String In ReadList(ALLOWED_KEY)
            If StrComp(sApp.Replace("""", ""), cmd.Replace("""", ""), CompareMethod.Text) = 0 Then
                Shell(cmd, AppWinStyle.NormalFocus)
                Application.Exit()
                Exit Sub
            End If
        Next
    End Sub
End Class
