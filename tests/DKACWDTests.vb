Imports System.Drawing
Imports System.IO
Imports System.Security.Principal
Imports Microsoft.Win32
Imports DKACWD

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Tests share the real registry and the processes that the forms start, so the assembly turns off
''' parallel runs and each test sets the handler and DKAC_Status it needs before it starts a form.
''' </summary>
Public Class DKACWDTests
    ''' <summary>
    ''' The handler command names dkappcontrol.exe, which DKAppCFG matches by substring in any case,
    ''' so DKAppCFG writes Enabled even though this path holds no file. NOT_INSTALLED is Windows'
    ''' own command, which DKAppCFG reads as Disabled.
    ''' </summary>
    Private Const INSTALLED As String = """/opt/DKAppControl.exe"" ""%1"" %*"
    Private Const NOT_INSTALLED As String = """%1"" %*"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so the keys that Windows always holds are
    ''' created, where missing, before every test.
    ''' </summary>
    Public Sub New()
        WindowsKeys()
        ' What MyApplication's AuthenticationMode.Windows sets; root is an administrator.
        Threading.Thread.CurrentPrincipal = New WindowsPrincipal(WindowsIdentity.GetCurrent())
    End Sub

    ''' <summary>
    ''' Sets the shell's handler for .exe files, which DKAppCFG checks, and DKAC_Status.
    ''' </summary>
    Private Shared Sub SetRegistry(ByVal handler As String, ByVal status As String)
        ' Each write goes through Helpers.SetValue, which closes its key, so the separate DKAppCFG
        ' process reads the new values.
        SetValue(Registry.ClassesRoot, "exefile\shell\open\command", "", handler)
        SetValue(Registry.CurrentUser, DKAC_KEY, "DKAC_Status", status)
    End Sub

    ''' <summary>
    ''' Opens the key anew on each call, so it sees what DKAppCFG has written since; it gives
    ''' Nothing when the key or value is missing.
    ''' </summary>
    Private Shared Function Status() As String
        Return GetValue(Registry.CurrentUser, DKAC_KEY, "DKAC_Status")
    End Function

    ''' <summary>
    ''' The start-up work that the first test checks has run by the time Show returns: the silent
    ''' DKAppCFG run, the tray menu and the timer.
    ''' </summary>
    Private Shared Function Started() As frmDKACWD
        Dim form As New frmDKACWD
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub Start_HidesItself_BuildsTheTrayMenu_AndShowsWhatTheSilentCheckWrote()
        ' The status is preset to Disabled while the handler names DKAppControl, so an Enabled
        ' read afterwards can only come from the silent DKAppCFG run at start.
        SetRegistry(INSTALLED, "Disabled")
        Using form = Started()
            ' Hidden: not a window of its own until Show.
            Assert.False(form.TopLevel)
            Assert.Equal("Monitoring Module is running with admin privileges.", form.lblRunas.Text)
            ' Later tests click these items by index: 1 is &Show and 3 is &Exit.
            Assert.Equal({"&About", "&Show", "-", "&Exit"}, form.NotifyIcon1.ContextMenu.MenuItems.Cast(Of MenuItem).Select(Function(m) m.Text))
            Assert.Equal("Enabled", Status())
            Assert.Equal("DKAppControl is Active", form.lblStatus.Text)
            Assert.Equal(Color.Lime, form.lblStatus.ForeColor)
            Assert.Equal("DKAppControl is Active", form.NotifyIcon1.Text)
            Assert.True(form.Timer1.Enabled)
            ' 600000 ms, so the silent check repeats every ten minutes.
            Assert.Equal(600000, form.Timer1.Interval)
        End Using
    End Sub

    <Fact>
    Public Sub TimerTick_RunsTheSilentCheck_AndShowsInactive()
        SetRegistry(INSTALLED, "Enabled")
        Using form = Started()
            ' The handler changes after start, so only a timer tick's new silent check can turn
            ' the label In-active.
            SetRegistry(NOT_INSTALLED, "Enabled")
            ' With 100 ms the tick falls well inside WaitFor's 30 seconds. WaitFor pumps this
            ' thread's messages, and the timer can only tick through them.
            form.Timer1.Interval = 100
            Assert.True(WaitFor(Function() form.lblStatus.Text = "DKAppControl is In-active"))
            Assert.Equal(Color.Red, form.lblStatus.ForeColor)
            Assert.Equal("DKAppControl is In-active", form.NotifyIcon1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CheckStatus_RunsDKAppCFGWithItsPrompt_AndFollowsTheNewStatus()
        SetRegistry(NOT_INSTALLED, "Disabled")
        Using form = Started()
            Assert.Equal("DKAppControl is In-active", form.lblStatus.Text)
            ' The handler is switched before the click, so DKAppCFG writes Enabled and the label
            ' must change from the In-active seen just above.
            SetRegistry(INSTALLED, "Disabled")
            ' DKAppCFG's prompt is its own program's window: that program is ended once it has
            ' written the status.
            Task.Run(Sub()
                         ' The click waits for DKAppCFG, whose message box would block that wait
                         ' forever. Once the status has changed, the background task ends every
                         ' DKAppCFG process, which lets PerformClick return.
                         Threading.SpinWait.SpinUntil(Function() Status() = "Enabled", 30000)
                         Programs("DKAppCFG.exe").ForEach(Sub(p) p.Kill())
                     End Sub)
            form.CheckStatusToolStripMenuItem.PerformClick()
            Assert.Equal("DKAppControl is Active", form.lblStatus.Text)
            Assert.Equal("Interaction with DKAppCFG is working.", form.lblDKACWDStatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CheckStatus_WithoutDKAppCFG_ShowsItsOwnErrorMessage()
        SetRegistry(INSTALLED, "Enabled")
        ' DKAppCFG is looked for beside the test program. Renaming it makes its start fail.
        Dim cfg As String = Path.Combine(Application.StartupPath, "DKAppCFG.exe")
        Using form = Started()
            File.Move(cfg, cfg & ".away")
            Try
                ' Exactly one modal window opens, captioned DKACWD, which is the form's own
                ' message rather than a system one; OK dismisses it.
                Assert.Equal({"DKACWD"}, Answering(DialogResult.OK, AddressOf form.Button4.PerformClick))
            Finally
                ' Finally puts DKAppCFG back even when the assertion fails, so later tests still
                ' find it.
                File.Move(cfg & ".away", cfg)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LaunchDKAppControl_StartsItFromTheSameFolder_AtItsInstallPrompt()
        ' Not installed: DKAppControl opens its install prompt, whose image is read with the
        ' assemblies in DKAppControl's own folder.
        SetRegistry(NOT_INSTALLED, "Disabled")
        Using form = Started()
            ' Button6 starts DKAppControl.
            form.Button6.PerformClick()
            Assert.Equal("Interaction with DKAppControl is working.", form.lblDKACWDStatus.Text)
        End Using
        ' Programs finds processes through /proc, so this waits up to 30 seconds for the started
        ' DKAppControl to appear.
        Assert.True(WaitFor(Function() Programs("DKAppControl.exe").Any()))
        ' The Id taken here separates that process from any later one of the same name.
        Dim id As Integer = Programs("DKAppControl.exe").First().Id
        ' One that can't make its prompt ends within this time; one at its prompt waits.
        Threading.Thread.Sleep(5000)
        ' Only a process that is blocked at its modal prompt is still alive after the five-second
        ' sleep.
        Dim waiting As Boolean = Programs("DKAppControl.exe").Any(Function(p) p.Id = id)
        ' Ended here because a process waiting at its prompt would otherwise outlive the test.
        If waiting Then Process.GetProcessById(id).Kill()
        Assert.True(waiting, "DKAppControl ended instead of waiting at its install prompt.")
    End Sub

    <Fact>
    Public Sub RunAtStartup_WritesTheDKACValue_ThenOverwritesIt()
        ' The test expects exactly this preset value back after the second click, so a leftover
        ' value from elsewhere can't pass it.
        SetValue(Registry.CurrentUser, RUN_KEY, "DKAC", "<NonRun>")
        SetRegistry(INSTALLED, "Enabled")
        Using form = Started()
            form.RunAtStartupToolStripMenuItem1.PerformClick()
            Assert.True(form.RunAtStartupToolStripMenuItem1.Checked)
            ' The value joins StartupPath and the exe name with a backslash, whatever the
            ' platform's own separator.
            Assert.Equal(Application.StartupPath & "\DKACWD.exe", GetValue(Registry.CurrentUser, RUN_KEY, "DKAC"))
            form.RunAtStartupToolStripMenuItem1.PerformClick()
            Assert.False(form.RunAtStartupToolStripMenuItem1.Checked)
            Assert.Equal("<NonRun>", GetValue(Registry.CurrentUser, RUN_KEY, "DKAC"))
        End Using
    End Sub

    <Fact>
    Public Sub ShowFromTheTray_ThenSendToTray()
        SetRegistry(INSTALLED, "Enabled")
        Using form = Started()
            ' Item 1 is &Show, as the menu order asserted in the first test shows.
            form.NotifyIcon1.ContextMenu.MenuItems(1).PerformClick()
            Assert.True(form.Visible)
            form.SendToTrayToolStripMenuItem.PerformClick()
            ' Hidden: not a window of its own until Show.
            Assert.False(form.TopLevel)
        End Using
    End Sub

    <Fact>
    Public Sub About_ShowsItsMessage()
        SetRegistry(INSTALLED, "Enabled")
        Using form = Started()
            ' Answering answers the About box with OK; the one caption returned shows that exactly
            ' one modal window opened.
            Assert.Equal({"About"}, Answering(DialogResult.OK, AddressOf form.AboutToolStripMenuItem.PerformClick))
        End Using
    End Sub

    <Fact>
    Public Sub Exit_ClosesOnlyOnYes()
        SetRegistry(INSTALLED, "Enabled")
        Using form = Started()
            ' Answering No leaves the form open. Answering Yes through the tray's &Exit item
            ' (index 3) disposes it, so both routes ask the same question.
            Assert.Equal({"Exit - DKAppControl?"}, Answering(DialogResult.No, AddressOf form.ExitToolStripMenuItem.PerformClick))
            Assert.False(form.IsDisposed)
            Answering(DialogResult.Yes, AddressOf form.NotifyIcon1.ContextMenu.MenuItems(3).PerformClick)
            Assert.True(form.IsDisposed)
        End Using
    End Sub
End Class
