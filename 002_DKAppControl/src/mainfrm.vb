Imports Microsoft.Win32

''' <summary>
''' DKAppControl's main window. Started alone, it installs DKAppControl as the shell's handler for
''' .exe files when it is not yet, then offers the Denied list, the Startup items and About.
''' Started by that handler with a program's command line, it lets that program run when it is
''' on the Allowed list, and otherwise asks to Deny, Launch or Authorize it.
''' </summary>
Public Class mainfrm
    Private myMethods As New Methods

    ''' <summary>
    ''' The trial's number of uses that About and the install prompt show.
    ''' </summary>
    Public max_limit As Integer = 30

    Private Sub mainfrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If myCMD = "" Then
            grpApp.Visible = False
            ' frmPrompt's Cancel ends the program, so only OK comes back.
            If Not IsInstalled() AndAlso frmPrompt.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Install()
            End If
        Else
            lblApp.Text = myCMD
            myMethods.CheckApps(Trim(myCMD))
        End If
    End Sub

    Private Function IsInstalled() As Boolean
        Using Reg As RegistryKey = Registry.ClassesRoot.OpenSubKey("exefile\shell\open\command")
            Return Reg IsNot Nothing AndAlso LCase(Reg.GetValue("", "")).Contains("dkappcontrol.exe")
        End Using
    End Function

    ''' <summary>
    ''' Makes DKAppControl the shell's handler for .exe files, with the default password that
    ''' frmPrompt states, and marks it Enabled for DKACWD.
    ''' </summary>
    Private Sub Install()
        SaveSettingString(Registry.ClassesRoot, "exefile\shell\open\command", "", _
                          Chr(34) & Application.StartupPath & "\DKAppControl.exe"" ""%1"" %*", SaveStringType.REG_SZ)
        myMethods.SavePassword("password")
        SaveSettingString(Registry.CurrentUser, Methods.DKAC_KEY, "DKAC_Status", "Enabled", SaveStringType.REG_SZ)
    End Sub

    Private Sub btnDeny_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeny.Click
        myMethods.SaveDENIED(Trim(myCMD))
        Me.Close()
    End Sub

    Private Sub btnLaunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLaunch.Click
        If myMethods.CheckPassword(txtPassword.Text) Then
            Shell(Trim(myCMD), AppWinStyle.NormalFocus)
            Me.Close()
        Else
            MsgBox("Wrong password, the application was not launched.", MsgBoxStyle.Information, "DKAppControl")
        End If
    End Sub

    Private Sub btnAuthorize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAuthorize.Click
        If myMethods.CheckPassword(txtPassword.Text) Then
            myMethods.SaveIt(Trim(myCMD))
            myMethods.CheckApps(Trim(myCMD))
        Else
            MsgBox("Wrong password, the application was not authorized.", MsgBoxStyle.Information, "DKAppControl")
        End If
    End Sub

    Private Sub btnDenied_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDenied.Click
        frmDenied.Show()
    End Sub

    Private Sub btnStartup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartup.Click
        frmStartupList.Show()
    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        frmAbout.Show()
    End Sub

    Private Sub lblDKAppControl_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDKAppControl.DoubleClick
        frmPassword.Show()
    End Sub
End Class
