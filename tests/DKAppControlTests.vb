Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32
Imports DKAppControl

''' <summary>
''' Implements IDisposable so that xUnit calls Dispose after each test, which deletes that test's
''' marker file.
''' </summary>
Public Class DKAppControlTests
    Implements IDisposable
    Private Const HANDLER_KEY As String = "exefile\shell\open\command"
    ''' <summary>
    ''' A new Guid for each test instance, so a marker file found can only come from this test's
    ''' launch.
    ''' </summary>
    Private ReadOnly marker As String = Path.Combine(Path.GetTempPath(), "dkac-" & Guid.NewGuid.ToString("N"))
    ' A program's command line as the shell hands it on: it leaves the marker file behind.
    Private ReadOnly touch As String = """/usr/bin/touch"" " & marker

    Public Sub New()
        WindowsKeys()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(marker)
    End Sub

    ''' <summary>
    ''' DKAppControl's default form instances are the same objects its code opens by bare name, such
    ''' as frmDenied.Show, so the tests reach the windows the code shows.
    ''' </summary>
    Private Shared ReadOnly Property Forms As DKAppControl.My.MyProject.MyForms
        Get
            Return DKAppControl.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' DKAppControl as its install leaves it, with empty lists.
    ''' </summary>
    Private Shared Sub Installed()
        ' Passing False means a missing key throws nothing. This clears the password, both lists
        ' and DKAC_Status together.
        Registry.CurrentUser.DeleteSubKeyTree(DKAC_KEY, False)
        ' The handler names DKAppControl.exe, so IsInstalled is true and mainfrm opens no install
        ' prompt.
        SetValue(Registry.ClassesRoot, HANDLER_KEY, "", """/opt/DKAppControl.exe"" ""%1"" %*")
        ' The same password that Install saves.
        SetValue(Registry.CurrentUser, DKAC_KEY, "Password", "password")
    End Sub

    Private Shared Function Started(ByVal cmd As String) As mainfrm
        ' mainfrm_Load reads myCMD during Show, so it must be set first. "" means started alone.
        ' Any other command goes to CheckApps, whose Application.Exit can close the form before
        ' Show returns.
        myCMD = cmd
        Dim form As New mainfrm
        form.Show()
        Return form
    End Function

    Private Shared Function Allowed() As String()
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(DKAC_KEY & "\Allowed")
            ' A missing Allowed key gives an empty array rather than Nothing.
            Return If(key?.GetValueNames(), {})
        End Using
    End Function

    Private Function Launched() As Boolean
        ' The marker file is written only by the touch command itself, so finding it within
        ' WaitFor's 30 seconds shows that the command really ran.
        Return WaitFor(Function() File.Exists(marker))
    End Function

    <Fact>
    Public Sub StartedAlone_OnAFreshRegistry_InstallsOnceTheTermsAreAgreedTo()
        ' An empty DKAC_KEY and Windows' own handler make IsInstalled false, so Load opens
        ' frmPrompt.
        Registry.CurrentUser.DeleteSubKeyTree(DKAC_KEY, False)
        SetValue(Registry.ClassesRoot, HANDLER_KEY, "", """%1"" %*")
        Dim okAtFirst As Boolean = True
        ' The handler records OK_Button's state before it ticks CheckBox1, which shows that OK is
        ' disabled until the terms are agreed to.
        Dim captions = Answering(Sub(prompt As frmPrompt)
                                     okAtFirst = prompt.OK_Button.Enabled
                                     prompt.CheckBox1.Checked = True
                                     prompt.OK_Button.PerformClick()
                                 End Sub, Sub() Started("").Dispose())
        Assert.Equal({"{{{Caution}}} - DKAppControl"}, captions)
        Assert.False(okAtFirst)
        ' Install's handler command is the quoted exe in StartupPath, then "%1", then %*.
        Assert.Equal("""" & Application.StartupPath & "\DKAppControl.exe"" ""%1"" %*", GetValue(Registry.ClassesRoot, HANDLER_KEY, ""))
        Assert.Equal("Enabled", GetValue(Registry.CurrentUser, DKAC_KEY, "DKAC_Status"))
        ' Install saved the default password "password".
        Assert.True(New Methods().CheckPassword("password"))
        ' Started again: no prompt.
        Assert.Empty(Answering(DialogResult.Cancel, Sub() Started("").Dispose()))
    End Sub

    <Fact>
    Public Sub Launch_StartsTheProgramOnce_OnlyWithTheRightPassword()
        Installed()
        Using form = Started(touch)
            Assert.Equal(touch, form.lblApp.Text)
            form.txtPassword.Text = "wrong"
            ' With a wrong password, one message box opens, captioned DKAppControl, and the form
            ' stays open for another try.
            Assert.Equal({"DKAppControl"}, Answering(DialogResult.OK, AddressOf form.btnLaunch.PerformClick))
            Assert.False(form.IsDisposed)
            form.txtPassword.Text = "password"
            form.btnLaunch.PerformClick()
            ' With the right password, Shell runs and then Me.Close disposes the form.
            Assert.True(form.IsDisposed)
        End Using
        Assert.True(Launched())
        ' Launch starts the program once and writes nothing to the Allowed list.
        Assert.Empty(Allowed())
    End Sub

    <Fact>
    Public Sub CheckPassword_TakesTheSavedPassword_AndNeverAnEmptyOne()
        Dim methods As New Methods
        methods.SavePassword("")
        ' An empty password is refused before any comparison, even when the saved one is empty
        ' too.
        Assert.False(methods.CheckPassword(""))
        methods.SavePassword("secret")
        ' The test expects "Secret" to fail against "secret", so the comparison must treat case as
        ' different.
        Assert.False(methods.CheckPassword("Secret"))
        Assert.True(methods.CheckPassword("secret"))
    End Sub

    <Fact>
    Public Sub Deny_PutsTheProgramOnTheDeniedList_AndStartsNothing()
        Installed()
        Using form = Started(touch)
            ' Deny saves the command to the Denied list and closes without Shell.
            form.btnDeny.PerformClick()
            Assert.True(form.IsDisposed)
        End Using
        Using form = Started("")
            form.btnDenied.PerformClick()
            ' The Denied list holds exactly the command line saved, because a value's name is its
            ' entry.
            Assert.Equal({touch}, Forms.frmDenied.ListBox1.Items.Cast(Of String))
            Forms.frmDenied.Button1.PerformClick()
        End Using
        ' Half a second gives a wrongly started program time to leave the marker file.
        Threading.Thread.Sleep(500)
        Assert.False(File.Exists(marker))
    End Sub

    <Fact>
    Public Sub Authorize_StartsTheProgram_AndItsNextStartAsksNothing()
        Installed()
        Using form = Started(touch)
            form.txtPassword.Text = "password"
            ' Authorize saves the command, and CheckApps then finds it, starts it and calls
            ' Application.Exit, which disposes the form.
            form.btnAuthorize.PerformClick()
            Assert.True(form.IsDisposed)
        End Using
        Assert.True(Launched())
        ' The marker file is deleted so that the second Launched can only see the second start.
        File.Delete(marker)
        Using form = Started(touch)
            ' CheckApps ran during Load and matched the Allowed entry, so the program started and
            ' the form was disposed before any button could be pressed.
            Assert.True(form.IsDisposed)
        End Using
        Assert.True(Launched())
    End Sub

    <Fact>
    Public Sub DeniedList_AddToAllowed_MovesTheSelectedEntry_OrSaysNothingIsSelected()
        Installed()
        Dim methods As New Methods
        methods.SaveDENIED("/usr/bin/one")
        ' Two entries, so the test can show that moving one leaves the other in place.
        methods.SaveDENIED("/usr/bin/two")
        Using form = Started("")
            form.btnDenied.PerformClick()
            Dim denied = Forms.frmDenied
            ' With nothing selected, one message box opens, captioned DKAppControl, and the
            ' Allowed list stays empty.
            Assert.Equal({"DKAppControl"}, Answering(DialogResult.OK, AddressOf denied.cmdAddApp.PerformClick))
            Assert.Empty(Allowed())
            denied.ListBox1.SelectedItem = "/usr/bin/two"
            ' With an entry selected, one question opens, captioned "Startup List"; Yes takes the
            ' entry off Denied and adds it to Allowed.
            Assert.Equal({"Startup List"}, Answering(DialogResult.Yes, AddressOf denied.cmdAddApp.PerformClick))
            Assert.Equal({"/usr/bin/one"}, denied.ListBox1.Items.Cast(Of String))
            Assert.Equal({"/usr/bin/two"}, Allowed())
            denied.Button1.PerformClick()
            form.btnDenied.PerformClick()
            ' On reopening, the list still holds only the entry that remained, so the move was
            ' written to the registry and not only to the ListBox.
            Assert.Equal({"/usr/bin/one"}, Forms.frmDenied.ListBox1.Items.Cast(Of String))
            Forms.frmDenied.Button1.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub StartupItems_ListsBothRunKeysInTheirGroups_AndRemoveKeyDeletesAndLogsEachSelected()
        Installed()
        ' One quoted path with an argument and one bare path, so the log format can be checked for
        ' both.
        SetValue(Registry.CurrentUser, RUN_KEY, "TestCU", """/opt/cu app"" /min")
        SetValue(Registry.CurrentUser, RUN_KEY, "TestCU2", "/opt/cu2")
        SetValue(Registry.LocalMachine, RUN_KEY, "TestLM", "/opt/lm")
        ' The log is deleted so that ReadAllText sees only this run's lines.
        File.Delete(Path.Combine(Application.StartupPath, "remStpupItms"))
        Using form = Started("")
            ' Mono has no startup folder: that half shows its own error.
            Answering(DialogResult.OK, AddressOf form.btnStartup.PerformClick)
            Dim list As frmStartupList = Forms.frmStartupList
            Dim items = list.REG_List.Items.Cast(Of ListViewItem).ToDictionary(Function(i) i.Text)
            ' Groups(0) holds the current user's Run entries and Groups(1) the machine's.
            Assert.Same(list.REG_List.Groups(0), items("TestCU").Group)
            Assert.Same(list.REG_List.Groups(1), items("TestLM").Group)
            items("TestCU").Selected = True
            items("TestCU2").Selected = True
            ' Both selected entries are removed after a single confirmation.
            Assert.Equal({"Registry Startup item"}, Answering(DialogResult.Yes, AddressOf list.Button11.PerformClick))
            Assert.Null(GetValue(Registry.CurrentUser, RUN_KEY, "TestCU"))
            Assert.Null(GetValue(Registry.CurrentUser, RUN_KEY, "TestCU2"))
            Assert.DoesNotContain(list.REG_List.Items.Cast(Of ListViewItem), Function(i) i.Text.StartsWith("TestCU"))
            Dim log As String = File.ReadAllText(Path.Combine(Application.StartupPath, "remStpupItms"))
            ' Each log line is "Removed - Current_User Key: ", then the value as stored, quotes
            ' included, then a space.
            Assert.Contains("Removed - Current_User Key: ""/opt/cu app"" /min ", log)
            Assert.Contains("Removed - Current_User Key: /opt/cu2 ", log)
            ' A removal that fails, of a value gone since the list was read, closes the log: the
            ' startup folder's removal opens it again without an error.
            list.REG_List.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "TestLM").Selected = True
            Using run As RegistryKey = Registry.LocalMachine.OpenSubKey(RUN_KEY, True)
                ' The value is deleted behind the list's back, so the list's own deletion of it
                ' fails.
                run.DeleteValue("TestLM")
            End Using
            ' Two modal windows open here: the confirmation and one more.
            Assert.Equal(2, Answering(DialogResult.Yes, AddressOf list.Button11.PerformClick).Count)
            Assert.Empty(Answering(DialogResult.OK, AddressOf list.Button14.PerformClick))
            list.Button1.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub ModRegistry_AMissingBinaryValueIsNothing_AndAMissingKeyIsNotRenamed()
        Installed()
        ' A missing binary value reads as Nothing rather than throwing.
        Assert.Null(GetSettingByte(Registry.CurrentUser, DKAC_KEY, "Missing"))
        ' RenameKey returns False for a missing key.
        Assert.False(RenameKey(Registry.CurrentUser, DKAC_KEY & "\Missing\Key", "Renamed"))
    End Sub

    <Fact>
    Public Sub StartupItems_AddToAllowed_SavesWithoutQuotes_SoTheShellsNextStartAsksNothing()
        Installed()
        ' The Run entry's command is quoted as the shell hands it on.
        SetValue(Registry.CurrentUser, RUN_KEY, "TestTouch", touch)
        Using form = Started("")
            Answering(DialogResult.OK, AddressOf form.btnStartup.PerformClick)
            Dim list As frmStartupList = Forms.frmStartupList
            list.REG_List.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "TestTouch").Selected = True
            Answering(DialogResult.Yes, AddressOf list.cmdAdd2AList1.PerformClick)
            ' The entry is stored without quotes. CheckApps strips quotes from both sides before
            ' comparing, so the quoted command below still matches.
            Assert.Equal({touch.Replace("""", "")}, Allowed())
            list.Button1.PerformClick()
        End Using
        Using form = Started(touch)
            Assert.True(form.IsDisposed)
        End Using
        Assert.True(Launched())
        Using run As RegistryKey = Registry.CurrentUser.OpenSubKey(RUN_KEY, True)
            ' The Run key is shared with other tests, so the entry is removed here.
            run.DeleteValue("TestTouch")
        End Using
    End Sub

    <Fact>
    Public Sub ChangePassword_FromTheLabelsDoubleClick_IsTheOneTheNextLaunchTakes()
        Installed()
        Using form = Started("")
            ' Control.OnDoubleClick is protected, and nothing public raises DoubleClick, so
            ' reflection calls it to fire the label's handler.
            GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.lblDKAppControl, {EventArgs.Empty})
            Dim password = Forms.frmPassword
            Assert.True(password.Visible)
            password.TextBox1.Text = "changed"
            ' Saving the new password shows one message box, captioned DKAppControl.
            Assert.Equal({"DKAppControl"}, Answering(DialogResult.OK, AddressOf password.Button1.PerformClick))
        End Using
        Using form = Started(touch)
            form.txtPassword.Text = "password"
            ' The old password is now refused and its message box is answered; the new one, used
            ' next, launches the program.
            Answering(DialogResult.OK, AddressOf form.btnLaunch.PerformClick)
            form.txtPassword.Text = "changed"
            form.btnLaunch.PerformClick()
        End Using
        Assert.True(Launched())
    End Sub

    <Fact>
    Public Sub About_ShowsTheTrialLineAndCopyright_AndRegisterOpensRegistration()
        Installed()
        Using form = Started("")
            form.btnAbout.PerformClick()
            Dim about As frmAbout = Forms.frmAbout
            ' The About line is built from max_limit, which is 30 here.
            Assert.Equal("Trial version, max uses: " & form.max_limit, about.Label2.Text)
            Assert.True(about.btnRegister.Visible)
            Assert.Equal("Copyright © TelreRel, LLC 2010", about.lblCopyright.Text)
            Assert.StartsWith("DKAppControl stops applications", about.Label1.Text)
            ' Register opens frmRegistration, whose link label holds the site's address.
            about.btnRegister.PerformClick()
            Dim registration As frmRegistration = Forms.frmRegistration
            Assert.True(registration.Visible)
            Assert.Equal("http://www.vendor.example", registration.LinkLabel1.Text)
            registration.Button1.PerformClick()
            about.butOK.PerformClick()
        End Using
    End Sub
End Class
