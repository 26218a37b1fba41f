' Keeps the tray icon, its tooltip and the status labels in step with the DKAC_Status value under
' a per-user registry key, and launches the DKAppCFG and DKAppControl programs that sit beside
' this executable. getDKAppControlStatus picks one of four icons from two inputs: the registry
' value, and whether lblDKACWDStatus holds exactly the DKAppCFG success text, so that label
' doubles as the error flag that each launcher sets. Load runs in a fixed order: hide the form,
' check the role (which may end the process), read the Run key, build the tray menu, read the
' status, run DKAppCFG silently, read again, and start the timer. Each timer tick repeats the
' read, silent run and read with the timer stopped, then restarts it.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.IO
Imports System.Security.Permissions
Imports System.Diagnostics

''' <summary>
''' Hidden tray form that shows the DKAC_Status registry value through the tray icon and labels, and
''' runs DKAppCFG silently at load and then every 10 minutes. There is no close box, so it exits
''' only through the Exit menu items, which go through the confirmation in frmDKACWD_Closing.
''' </summary>
Public Class frmDKACWD

    'This regShell variable is declared here as I call it in 2 different subs.
    Public regShell As RegistryKey

    'Declare Reg for Registry access.
    Private Reg As RegistryKey

    'This creates the tray icon menu.
    Private TrayContextMenu As New ContextMenu()

    ' Holds the DKAppControl status text.
    Dim sDKAppControlStatus As String = String.Empty

    '=================================================================================
    'Runs DKAppControl.exe
    Sub runDKAppControl()
        ' Run DKAppControl
        Dim DKAppControlPath As String
        ' Only an exception whose message contains the file-not-found text takes the balloon
        ' branch; any other launch failure goes to a message box and leaves the label as it was.
        DKAppControlPath = Application.StartupPath & "\DKAppControl.exe"
        Try
            Dim myProcess As New Process()
            Dim myRunProcess As New ProcessStartInfo()
            myRunProcess.FileName = DKAppControlPath
            ' Close releases the process handle without waiting, so DKAppControl keeps running on
            ' its own and this method returns at once.
            myProcess = Process.Start(myRunProcess)
            myProcess.Close()

            ' This text differs from the DKAppCFG success string that getDKAppControlStatus
            ' compares against, so status reads pick the error icons until a DKAppCFG run sets the
            ' label again.
            lblDKACWDStatus.Text = "Interaction with DKAppControl is working."
            lblDKACWDStatus.ForeColor = Color.Blue
        Catch ex As Exception
            If ex.Message.Contains("The system cannot find the file specified") Then
                lblDKACWDStatus.Text = "Interaction with DKAppControl is NOT working, file DKAPCFG.exe was not found!"
                lblDKACWDStatus.ForeColor = Color.Red
                NotifyIcon1.BalloonTipTitle = "DKACWD - Initialize DKAppControl - Error:"
                NotifyIcon1.BalloonTipText = "Interaction with DKAppControl is NOT working, file DKAPCFG.exe was not found!"
                NotifyIcon1.BalloonTipIcon = ToolTipIcon.Error
                ' Showing the balloon raises BalloonTipShown, whose handler rereads the status and
                ' so swaps in the error icon right away.
                NotifyIcon1.ShowBalloonTip(30)
            Else
                MsgBox("Launch DKAppControl - Error:" & vbNewLine & ex.Message, MsgBoxStyle.Information, "DKACWD")
            End If
        End Try
    End Sub


    '=================================================================================
    'Checks running Windows OS and if is Vista or triub we can figure out if a user is
    'running the program with Admin privileges.
    Sub getAppRunningAsRole()
        'Checks for Admin privileges
        Try
            ' Values above 5 get the role check; 5 and below only report the user name and never
            ' prompt or end the process.
            Dim ThisOS As Integer = OSVersion.getOSVersion()

            If (ThisOS > 5) Then
                ' A false result shows the instructions and ends the process.
                If My.User.IsInRole(ApplicationServices.BuiltInRole.Administrator) Then
                    lblRunas.Text = "Monitoring Module is running with admin privileges."
                Else
                    lblRunas.Text = "Monitoring Module is running as user: " & Environment.UserName
                    ' The End after the prompt stops the process at once, so the rest of
                    ' frmDKACWD_Load never runs and no exit confirmation appears.
                    vistaPromptUserToRunAsAdmin()
                    End
                End If
            Else
                lblRunas.Text = "Monitoring Module is running as user: " & Environment.UserName
            End If
        Catch ex As Exception
            ' The error is only shown, and frmDKACWD_Load carries on with the rest of its steps.
            MsgBox("Running as Role - Error:" & vbNewLine & ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Information, "DKACWD")
        End Try
    End Sub

    '=================================================================================
    'Checks the menu option for Run at Startup.
    Sub fileStartupCheckMark()
        Try
            ' This local shadows the Reg field, so getDKAppControlStatus's key is not touched
            ' here.
            Dim Reg As RegistryKey = Registry.CurrentUser
            ' The check mark's state before the click picks the branch, so each click flips both
            ' the mark and the registry value.
            If RunAtStartupToolStripMenuItem1.Checked = False Then
                RunAtStartupToolStripMenuItem1.Checked = True
                regShell = Reg.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                ' The written path uses the fixed name DKACWD.exe, while checkDKACWDStartupStatus
                ' compares against the running executable's path, so the mark is restored on the
                ' next load only when the executable has that name in that folder.
                regShell.SetValue("DKAC", Application.StartupPath & "\DKACWD.exe")
            Else
                RunAtStartupToolStripMenuItem1.Checked = False
                regShell = Reg.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                ' The value is overwritten rather than deleted, so it stays present but no longer
                ' matches the executable path, and the next load leaves the mark off.
                regShell.SetValue("DKAC", "<NonRun>")
            End If
            ' If the Run key cannot be opened, SetValue throws and the catch shows the error; the
            ' check mark has already changed by then.
            regShell.Close()
        Catch ex As Exception
            MsgBox("Run at Startup - Error:" & vbNewLine & ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Information, "DKACWD")
        End Try
    End Sub

    '=================================================================================
    'Exits the application from the File option and context menu.
    Sub exitDKACWD()
        Try
            ' Close raises frmDKACWD_Closing, where the Yes/No prompt can cancel the exit.
            Me.Close()
        Catch ex As Exception
            MsgBox("Exit - Error:" & vbNewLine & ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Information, "DKACWD")
        End Try
    End Sub

    '=================================================================================
    'Sets DKACWD to run with Admin privileges for Windows OS versions Vista or newer.
    Sub vistaPromptUserToRunAsAdmin()
        Try
            ' Shows the instructions only; getAppRunningAsRole ends the process once the box is
            ' dismissed.
            MsgBox("DKACWD must be run as Administrator." & vbNewLine & vbNewLine & _
                   "Note: To run in Vista or later, " & Chr(34) & "Run as administrator" & Chr(34) & "." & vbNewLine & vbNewLine & _
                   "Please following the instructions below to run properly." & vbNewLine & _
                   "1. Navigate to the folder where DKACWD.exe is located." & vbNewLine & _
                   "2. Right click on DKACWD.exe" & vbNewLine & _
                   "3. Click Properties, and then select the Compatibility tab." & vbNewLine & _
                   "4. Under Privilege Level..." & vbNewLine & _
                   "   ...select " & Chr(34) & "Run this program as an administrator" & Chr(34) & ", and then click OK." & vbNewLine & _
                   "5. Finally run DKACWD.exe again.", MsgBoxStyle.Information, "DKACWD - cannot run properly")
        Catch ex As Exception
            MsgBox("Set DKACWD to run as Admin directions - Error:" & vbNewLine & ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Information, "DKACWD")
        End Try
    End Sub

    '=================================================================================
    'ABout form display triggers in the File and/or context menu.
    Sub aboutDKACWD()
        Try
            MsgBox("DKACWD monitors the status of DKAppControl." & vbNewLine & _
                    vbNewLine & _
                   "Developed by TelreRel, LLC" & vbNewLine & _
                   "Copyright 2010 All Rights Reserved.", MsgBoxStyle.Information, "About")
        Catch ex As Exception
            MsgBox("About - Error:" & vbNewLine & ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Information, "DKACWD")
        End Try
    End Sub

    '=================================================================================
    'Shows the DKACWD form triggers in the File and/or context menu.
    Sub showDKACWD()
        Try
            Me.WindowState = FormWindowState.Normal
            ' Centres the form on the primary working area; for example, a 1040-pixel-high area
            ' and a 300-pixel form give a Top of 370. This also undoes the Left of 10000 set by
            ' hideDKACWD.
            Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
            Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
            Me.Show()
            ' Restores the TopLevel flag that hideDKACWD clears.
            Me.TopLevel = True
        Catch ex As Exception
            MsgBox("Show - Error:" & vbNewLine & ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Information, "DKACWD")
        End Try
    End Sub

    '=================================================================================
    'Hides the DKACWD form from the File and/or context menu.
    Sub hideDKACWD()
        Try
            ' Moving the form far off screen before hiding keeps it out of view even if something
            ' shows it again without recentring.
            Me.TopLevel = False
            Me.Left = 10000
            Me.Hide()
        Catch ex As Exception
            MsgBox("Hide - Error:" & vbNewLine & ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Information, "DKACWD")
        End Try
    End Sub


    '=================================================================================
    'Runs the DKAppCFG.exe with prompts.
    Sub runDKAppCFGWithPrompts()
        ' Run DKAppCFG
        Dim DKAppCFGPath As String
        ' Same flow as runDKAppCFGSilentmode but with no arguments, so DKAppCFG runs with its own
        ' prompts.
        DKAppCFGPath = Application.StartupPath & "\DKAppCFG.exe"
        Try
            Dim myProcess As New Process()
            Dim myRunProcess As New ProcessStartInfo()
            myRunProcess.FileName = DKAppCFGPath
            myProcess = Process.Start(myRunProcess)
            ' Waiting blocks the UI thread, so the form and tray icon do not respond until
            ' DKAppCFG exits.
            myProcess.WaitForExit()
            myProcess.Close()

            lblDKACWDStatus.Text = "Interaction with DKAppCFG is working."
            lblDKACWDStatus.ForeColor = Color.Blue
        Catch ex As Exception
            If ex.Message.Contains("The system cannot find the file specified") Then
                lblDKACWDStatus.Text = "Interaction with DKAppCFG is NOT working, file DKAPCFG.exe was not found!"
                lblDKACWDStatus.ForeColor = Color.Red
                NotifyIcon1.BalloonTipTitle = "DKACWD - Initialize DKAppCFG - Error:"
                NotifyIcon1.BalloonTipText = "Interaction with DKAppCFG is NOT working, file DKAPCFG.exe was not found!"
                NotifyIcon1.BalloonTipIcon = ToolTipIcon.Error
                NotifyIcon1.ShowBalloonTip(30)
            Else
                MsgBox("Process DKAppCFG - Error:" & vbNewLine & ex.Message, MsgBoxStyle.Information, "DKACWD")
            End If
        End Try
        ' Runs after the Try whatever the outcome, so the icon reflects the label text the Try or
        ' Catch just set.
        getDKAppControlStatus()
    End Sub

    '=================================================================================
    'Runs the DKAppCFG.exe in silent, no prompt mode.
    Sub runDKAppCFGSilentmode()
        ' Run DKAppCFG
        Dim DKAppCFGPath As String
        Dim Arguments As String
        DKAppCFGPath = Application.StartupPath & "\DKAppCFG.exe"
        ' The /silentmode argument is the only difference from runDKAppCFGWithPrompts.
        Arguments = "/silentmode"

        Try
            Dim myProcess As New Process()
            Dim myRunProcess As New ProcessStartInfo()
            myRunProcess.FileName = DKAppCFGPath
            myRunProcess.Arguments = Arguments
            myProcess = Process.Start(myRunProcess)
            ' Blocks until DKAppCFG exits, so the registry read that follows sees whatever
            ' DKAppCFG wrote.
            myProcess.WaitForExit()
            myProcess.Close()

            lblDKACWDStatus.Text = "Interaction with DKAppCFG is working."
            lblDKACWDStatus.ForeColor = Color.Blue
        Catch ex As Exception
            If ex.Message.Contains("The system cannot find the file specified") Then
                lblDKACWDStatus.Text = "Interaction with DKAppCFG is NOT working, file DKAPCFG.exe was not found!"
                lblDKACWDStatus.ForeColor = Color.Red
                NotifyIcon1.BalloonTipTitle = "DKACWD - Initialize DKAppCFG - Error:"
                NotifyIcon1.BalloonTipText = "Interaction with DKAppCFG is NOT working, file DKAPCFG.exe was not found!"
                NotifyIcon1.BalloonTipIcon = ToolTipIcon.Error
                NotifyIcon1.ShowBalloonTip(30)
            Else
                MsgBox("Process DKAppCFG - Error:" & vbNewLine & ex.Message, MsgBoxStyle.Information, "DKACWD")
            End If
        End Try
        getDKAppControlStatus()
    End Sub

    '=================================================================================
    ' Checks the status of the Run at Startup check mark.
    Sub checkDKACWDStartupStatus()
        ' No handler of its own. A failure here lands in frmDKACWD_Load's catch and skips the tray
        ' menu, status reads and timer start that follow.
        Dim Reg As RegistryKey = Registry.CurrentUser
        ' Opened read-only, since this only compares the value.
        regShell = Reg.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", False)
        ' Both sides are lowercased, so the match ignores case. A match only sets the mark and
        ' nothing here clears it, so with no match the mark keeps its designer state.
        If (LCase(regShell.GetValue("DKAC")) = Application.ExecutablePath.ToLower) Then
            RunAtStartupToolStripMenuItem1.Checked = True
        End If
        regShell.Close()
    End Sub
    '=================================================================================
    ' Checks the status of DKAppControl and display it in the lblStatus label.
    Sub getDKAppControlStatus()
        'Open the registry key for access.
        Reg = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Zalnenor\exefile", True)

        ' If the key does not exist, Reg is Nothing and the exception goes to the caller's
        ' handler. A value other than Enabled or Disabled, or no value, leaves the icon, tooltip
        ' and label unchanged.
        If (Reg.GetValue("DKAC_Status") = "Enabled") Then
            sDKAppControlStatus = "DKAppControl is Active"
            ' Only the exact DKAppCFG success text counts as no error; for example, after DKAppCFG
            ' was not found the label holds the red text and an Enabled value gives
            ' IconActiveError.
            If lblDKACWDStatus.Text = "Interaction with DKAppCFG is working." Then
                NotifyIcon1.Icon = My.Resources.IconActive
                NotifyIcon1.Text = "DKAppControl is Active"
            Else
                NotifyIcon1.Icon = My.Resources.IconActiveError
                NotifyIcon1.Text = "DKAppControl is Active; [DKAppCFG - Error] see notification."
            End If
            lblStatus.Text = sDKAppControlStatus
            lblStatus.ForeColor = Color.Lime
        ElseIf (Reg.GetValue("DKAC_Status") = "Disabled") Then
            sDKAppControlStatus = "DKAppControl is In-active"
            If lblDKACWDStatus.Text = "Interaction with DKAppCFG is working." Then
                NotifyIcon1.Icon = My.Resources.IconInactive
                NotifyIcon1.Text = "DKAppControl is In-active"
            Else
                NotifyIcon1.Icon = My.Resources.IconInactiveError
                NotifyIcon1.Text = "DKAppControl is In-active; [DKAppCFG - Error] see notification."
            End If
            lblStatus.Text = sDKAppControlStatus
            lblStatus.ForeColor = Color.Red
        End If
        ' Closed, so that the next read sees what DKAppCFG has written since.
        Reg.Close()

    End Sub


    '=================================================================================
    ' When this form loads it runs the following.
    Private Sub frmDKACWD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Seeds the label with the success text, so the first status read, before any DKAppCFG
            ' run, picks the non-error icons.
            lblDKACWDStatus.Text = "Interaction with DKAppCFG is working."
            lblDKACWDStatus.ForeColor = Color.Blue

            'First we make certain this form is never visible.
            'Just in case we run the application the form in design mode is visible.
            hideDKACWD()

            'Check if user is running with Admin privileges
            getAppRunningAsRole()

            'Check the registry value for DKACWD in the HKEY_CURRENT_USER
            'If registry matches this executable's path, then we place a check mark next to the Run at Startup menu item,
            'otherwise we do not check the Run at Startup menu item.
            checkDKACWDStartupStatus()

            'Add systray menu items.
            TrayContextMenu.MenuItems.Add("&About", New System.EventHandler(AddressOf mnuAbout_click))
            ' The classic ContextMenu items call the same helpers as the form's menu items, so
            ' both menus behave alike.
            TrayContextMenu.MenuItems.Add("&Show", New System.EventHandler(AddressOf mnuShow_click))
            TrayContextMenu.MenuItems.Add("-")
            TrayContextMenu.MenuItems.Add("&Exit", New System.EventHandler(AddressOf mnuExit_click))

            'Add context menu to systray Icon.
            NotifyIcon1.ContextMenu = TrayContextMenu
            ' The icon is made visible only after the menu is attached, so the menu is ready when
            ' the icon first appears.
            NotifyIcon1.Visible = True

            ' Reads the status left from before this run, then again after the silent DKAppCFG run
            ' has had the chance to change it.
            getDKAppControlStatus()

            runDKAppCFGSilentmode()

            getDKAppControlStatus()

            ' The interval is 600000 ms, which is 10 minutes.
            Timer1.Interval = (600000)
            Timer1.Start()

        Catch ex As Exception
            MsgBox("Auto Startup check - Error:" & vbNewLine & ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Information, "DKACWD")
        End Try
    End Sub

    Private Sub frmDKACWD_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        ' Yes lets the close go ahead; any other answer cancels it and the form and tray icon
        ' stay.
        If MessageBox.Show("Do you want to close and Exit DKAppControl's Monitoring module?" & vbNewLine & vbNewLine & "Note: DKAppControl may become In-Active and your system will be unprotected if you exit the monitoring module.", _
                            "Exit - DKAppControl?", _
                           MessageBoxButtons.YesNo) = _
                           Windows.Forms.DialogResult.Yes Then
            ' Cancel starts out False, so this line keeps the default and only the No branch
            ' changes it.
            e.Cancel = False
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub mnuShow_click(ByVal sender As Object, ByVal e As System.EventArgs)
        showDKACWD()
    End Sub
    Private Sub mnuAbout_click(ByVal sender As Object, ByVal e As System.EventArgs)
        aboutDKACWD()
    End Sub
    Private Sub mnuExit_click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Goes through exitDKACWD, so exiting from the tray menu also shows the confirmation.
        exitDKACWD()
    End Sub



    Private Sub RunAtStartupToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunAtStartupToolStripMenuItem1.Click
        ' The toggle and the registry write both happen in fileStartupCheckMark.
        fileStartupCheckMark()
    End Sub


    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub

    ''' <summary>
    ''' Shows the raw DKAC_Status value, including the case that getDKAppControlStatus ignores: a
    ''' value other than Enabled or Disabled is shown as it is.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Reg = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Zalnenor\exefile", True)
            If (Reg.GetValue("DKAC_Status") = "Enabled") Then
                MsgBox("Is Enabled")
            ElseIf (Reg.GetValue("DKAC_Status") = "Disabled") Then
                MsgBox("Is Disabled")
            Else
                MsgBox("DKAC_Status: " & Reg.GetValue("DKAC_Status"))
            End If
            ' Closing the key here keeps this read from leaving the shared Reg field open.
            Reg.Close()
        Catch ex As Exception
            MsgBox("DKAC Status - Error:" & vbNewLine & ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Information, "DKACWD")
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Runs the same silent path as the timer, including the status read at its end.
        runDKAppCFGSilentmode()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The command is the quoted %1 followed by %*, the default open command for executable
        ' files, which runs the file with its arguments.
        Dim command As String = Chr(34) & "%1" & Chr(34) & " %*"
        Dim Reg As RegistryKey
        ' The key is opened before the Try, so an exception while opening it is not caught by the
        ' handler below.
        Reg = Registry.ClassesRoot.OpenSubKey("exefile\shell\open\command", True)
        Try
            Dim regPermission As RegistryPermission = New RegistryPermission(RegistryPermissionAccess.AllAccess, "HKEY_CLASSES_ROOT\exefile\shell\open\command")
            regPermission.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_CLASSES_ROOT\exefile\shell\open\command")
            regPermission.SetPathList(RegistryPermissionAccess.AllAccess, "HKEY_CLASSES_ROOT\exefile\shell\open\command")
            Dim sRegCommand As String = String.Empty
            ' Reads the key's default, unnamed value.
            sRegCommand = Reg.GetValue("")
            ' A match means the open command is the default one; the app reports that and then
            ' ends the process with End, skipping the Closing prompt.
            If sRegCommand = command Then
                Reg.Close()
                MsgBox("System is currently set to normal.", MsgBoxStyle.Information, "DKAppControl")
                End
            Else
                ' Any other value, including a missing one, is reported as installed.
                Reg.Close()
                MsgBox("DKAppControl is currently installed.", MsgBoxStyle.Information, "DKAppControl")
            End If
        Catch exc As Exception
            Reg.Close()
            MsgBox(exc.Message)
        End Try
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Stopping the timer keeps ticks from overlapping while DKAppCFG runs or a message box
        ' pumps messages.
        Timer1.Stop()
        Try
            ' The same read, silent run and read as at load.
            getDKAppControlStatus()
            runDKAppCFGSilentmode()
            getDKAppControlStatus()
        Catch ex As Exception
            MsgBox("Interval check - Error:" & vbNewLine & ex.Message, MsgBoxStyle.Information, "DKACWD")
        End Try
        ' In a Try of its own, so it runs even after a caught error, and the timer starts again.
        Try
            ' The extra read refreshes the icon once more before the timer starts again.
            getDKAppControlStatus()
        Catch ex As Exception
            MsgBox("Interval check - Error:" & vbNewLine & ex.Message, MsgBoxStyle.Information, "DKACWD")
        End Try
        ' Restarting here counts the next 10 minutes from the end of this tick, not from its
        ' start.
        Timer1.Start()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Blocks until the interactive DKAppCFG run exits, then refreshes the status.
        runDKAppCFGWithPrompts()
    End Sub

    Private Sub NotifyIcon1_BalloonTipShown(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.BalloonTipShown
        Try
            ' A balloon is shown only after a launcher failure, so this read picks up the error
            ' icon. Both calls read the same value one after the other.
            getDKAppControlStatus()
            getDKAppControlStatus()
        Catch ex As Exception
            MsgBox("Tray icon - Error:" & vbNewLine & ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Information, "DKACWD")
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking the tray icon does nothing; the form is shown through the Show menu item.
    ''' </summary>
    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Sends the form back off screen and hidden, as at load.
        hideDKACWD()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' Same About box as the tray menu item.
        aboutDKACWD()
    End Sub

    Private Sub FileToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem1.Click

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Goes through the same Closing confirmation as the tray Exit item.
        exitDKACWD()
    End Sub

    Private Sub SendToTrayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendToTrayToolStripMenuItem.Click
        ' Hides the form the same way as Button5.
        hideDKACWD()
    End Sub

    Private Sub CheckStatusToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckStatusToolStripMenuItem.Click
        ' Runs DKAppCFG with its prompts and refreshes the icon once it exits.
        runDKAppCFGWithPrompts()
    End Sub

    Private Sub LaunchDKAppControlToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LaunchDKAppControlToolStripMenuItem.Click
        ' Launches DKAppControl without waiting; its label text makes later status reads pick the
        ' error icons until DKAppCFG runs again.
        runDKAppControl()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Same launch as the Launch DKAppControl menu item.
        runDKAppControl()
    End Sub


    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
