' Lists the programs that start automatically at logon and lets the user remove them or add them
' to an allowed list. Values under the Run key of the current user and of the local machine fill
' REG_List, in groups 0 and 1. Files in the user's Startup folder fill STR_List, with each
' shortcut's resolved target. The remove buttons delete registry values or files, append each
' removal to remStpupItms in the application folder, and reload the affected list. The add buttons
' strip quotes from each selected path and pass it to myMethods.SaveIt.
Imports Shell32
Imports System
Imports System.IO
Imports Microsoft.Win32

Public Class frmStartupList
    ''' <summary>
    ''' Shared instance, used only for SaveIt in the two add handlers.
    ''' </summary>
    Dim myMethods As New Methods
    ''' <summary>
    ''' Reassigned by every load_reg call; the key is opened read-only and closed once it has been
    ''' listed.
    ''' </summary>
    Public regShellCU As RegistryKey
    Public regShellLM As RegistryKey
    ''' <summary>
    ''' Rebuilds REG_List, putting current-user values in group 0 and local-machine values in group
    ''' 1, so the form must define at least two groups. Each item shows the value name with its data
    ''' as the second column, and its Tag holds the value name that Button11 deletes. If either key
    ''' is missing, OpenSubKey returns Nothing and the loop raises an error. The error handler then
    ''' leaves the list partly filled.
    ''' </summary>
    Private Sub load_reg()
        On Error GoTo errHandler

        Dim MyKey As RegistryKey

        MyKey = Registry.CurrentUser
        regShellCU = MyKey.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", False)

        REG_List.Items.Clear()

        For Each oValue As String In regShellCU.GetValueNames
            Dim oGroup As ListViewGroup = REG_List.Groups.Item(0)
            Dim oItem As New ListViewItem(oValue)
            oItem.SubItems.Add(regShellCU.GetValue(oValue))
            oItem.Group = oGroup
            oItem.Tag = oValue
            REG_List.Items.Add(oItem)
        Next
        ' An error in the current-user section skips the whole local-machine section.
        regShellCU.Close()
        'For Local Machine
        Dim MyKeyLM As RegistryKey
        MyKeyLM = Registry.LocalMachine
        regShellLM = MyKeyLM.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", False)

        For Each oValue As String In regShellLM.GetValueNames
            Dim oGroup2 As ListViewGroup = REG_List.Groups.Item(1)
            Dim oItem2 As New ListViewItem(oValue)
            oItem2.SubItems.Add(regShellLM.GetValue(oValue).ToString)
            oItem2.Group = oGroup2
            oItem2.Tag = oValue
            REG_List.Items.Add(oItem2)
        Next
        regShellLM.Close()

        Exit Sub
errHandler:
        MsgBox("Startup List: LoadReg" & " - " & "Error: " & Err.Number & " " & Err.Description)
        Return
    End Sub
    ''' <summary>
    ''' Resolves a .lnk file through the Shell32 namespace: the folder from the directory, the item
    ''' from the file name, then the ShellLinkObject's Path. Errors in the folder and item lookups
    ''' reach the caller's handler. Later errors are resumed, so a failed link falls through and
    ''' returns Nothing.
    ''' </summary>
    Private Function getShortcutTarget(ByVal shortcutPath As String, ByVal shortcutName As String) As String
        Dim shell As New Shell()
        Dim folder As Folder = shell.NameSpace(shortcutPath)
        Dim item As FolderItem = folder.ParseName(shortcutName)
        'Teste the Link
        On Error Resume Next

        Dim link As ShellLinkObject = CType(item.GetLink, ShellLinkObject)
        Return link.Path
    End Function
    ''' <summary>
    ''' Reads the working directory of an existing .lnk file through a WSH shortcut object. A
    ''' missing file or another extension gives an empty string. An exception is shown in a message
    ''' box and also yields an empty string.
    ''' </summary>
    Private Function GetWorkingDirectoryFromLnk(ByVal Path As String) As String
        Try
            If File.Exists(Path) Then
                Dim ext As String = System.IO.Path.GetExtension(Path).ToLower
                Select Case ext
                    Case ".lnk"
                        Dim objSH As New IWshRuntimeLibrary.WshShell()
                        Dim myshortcut As IWshRuntimeLibrary.WshShortcut = CType(objSH.CreateShortcut(Path), IWshRuntimeLibrary.WshShortcut)
                        Dim myWorkingDir As String = myshortcut.WorkingDirectory
                        objSH = Nothing
                        myshortcut = Nothing
                        Return myWorkingDir
                    Case Else
                        Return ""
                End Select
            Else
                Return ""
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Info")
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' Rebuilds STR_List from every file in the Startup folder and its subfolders. Each item's Tag
    ''' holds the full path that Button14 deletes.
    ''' </summary>
    Private Sub load_Startup()

        On Error GoTo errHandler
        '
        ' Load Startup Folder items
        '
        Dim fileName As String
        Dim startupPath As String
        Dim oAllStartupItemsLst As String()
        Dim oAppPath As String
        Dim oName As String
        Dim oExt As String
        Dim oPath As String

        startupPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Startup)
        oAllStartupItemsLst = Directory.GetFiles(startupPath, "*.*", SearchOption.AllDirectories)

        STR_List.Items.Clear()

        For Each fileName In oAllStartupItemsLst
            oName = System.IO.Path.GetFileNameWithoutExtension(fileName)
            oExt = System.IO.Path.GetExtension(fileName)
            ' Strips the name, the extension and the separating backslash. For example,
            ' "C:\S\App.lnk" has 12 characters, minus 7 for "App.lnk" and 1 for the backslash, so
            ' Mid keeps the first 4 characters, "C:\S".
            oPath = Mid(fileName, 1, Len(fileName) - Len(oName & oExt) - 1)
            
            If oExt.ToLower <> ".ini" Then
                Dim oAllStartupItemsMIN As String
                Dim oItem As New ListViewItem(oName)
                oItem.Tag = fileName

                If oExt.ToLower = ".lnk" Then
                    oAppPath = getShortcutTarget(oPath, oName & ".lnk")
                    ' A target containing "{" is not treated as a file path. Instead the path is
                    ' guessed as the working directory plus the shortcut name plus ".exe". When
                    ' the working directory is empty, the result is just the name plus ".exe".
                    If oAppPath Like "*{*" Then
                        Dim strWorkingDir As String = GetWorkingDirectoryFromLnk(fileName)
                        If strWorkingDir <> "" Then strWorkingDir = AddBackSlash(strWorkingDir)
                        oAllStartupItemsMIN = strWorkingDir & oName & ".exe"
                        oItem.SubItems.Add(oAllStartupItemsMIN)
                    ElseIf oAppPath Like "*:\*" Then
                        oItem.SubItems.Add(oAppPath)
                    End If
                Else
                    oItem.SubItems.Add("Not a Shortcut, no target path...")
                End If
                ' A file whose base name is exactly "target" (case-sensitive) is never listed.
                If oItem.Text <> "target" Then STR_List.Items.Add(oItem)
            End If
        Next
        Exit Sub
errHandler:
        MsgBox("Startup List: LoadStartup" & " - " & "Error: " & Err.Number & " " & Err.Description)
        Return
    End Sub
    ''' <summary>
    ''' Registry items load before Startup folder items. Both loaders trap their own errors, so this
    ''' handler sees only errors raised outside them. Error 53 resumes at the next statement.
    ''' </summary>
    Private Sub frmStartupList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo errHandler

        load_reg()
        load_Startup()

        Exit Sub
errHandler:
        Select Case Err.Number
            Case 53
                Resume Next
        End Select
        MsgBox("Startup List Load Error: " & Err.Number & " " & Err.Description, MsgBoxStyle.Information, "DKAppControl")
    End Sub
    ''' <summary>
    ''' Deletes the selected Run values through a writable key opened per item; writing under
    ''' LocalMachine normally needs elevated rights. The log file is opened before the confirmation,
    ''' so a cancel still creates or touches it. Each value is deleted by its Tag (value name), but
    ''' the log records the command column.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        On Error GoTo errHandler
        'Log information
        Dim LogIt As String = Application.StartupPath
        FileOpen(1, LogIt & "\remStpupItms", OpenMode.Append)
        If Me.REG_List.SelectedItems.Count > 0 Then
            If MsgBox("Are you sure you want to remove selected key?", _
            MsgBoxStyle.YesNo, "Registry Startup item") = MsgBoxResult.Yes Then
                For Each selectedItem As ListViewItem In REG_List.SelectedItems
                    If selectedItem.Group Is REG_List.Groups(0) Then
                        Dim runKeyCU As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                        runKeyCU.DeleteValue(selectedItem.Tag)
                        runKeyCU.Close()
                        PrintLine(1, "Removed - Current_User Key: " & selectedItem.SubItems(1).Text & " " & Today & " at: " & TimeOfDay)
                    Else
                        Dim runKeyLM As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                        runKeyLM.DeleteValue(selectedItem.Tag)
                        runKeyLM.Close()
                        PrintLine(1, "Removed - Local_Machine Key: " & selectedItem.SubItems(1).Text & " " & Today & " at: " & TimeOfDay)
                    End If
                Next
                ' Reloaded once all are removed: a reload clears the selected items' groups.
                load_reg()
            End If
        End If
        FileClose(1)
        Exit Sub
errHandler:
        Select Case Err.Number
            ' Error 55 means file number 1 is already open. Execution resumes and keeps writing to
            ' that open file.
            Case 55
                Resume Next
        End Select
        ' Any other error stops the loop, so later selections are neither deleted nor logged and
        ' REG_List is not reloaded.
        FileClose(1)
        MsgBox("Startup List: Remove Key" & " - " & "Error: " & Err.Number & " " & Err.Description)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Deletes each selected Startup folder file by the full path in its Tag and logs that path.
    ''' File number 1 is shared with Button11's log.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        On Error GoTo errHandler
        'Log information
        Dim LogIt As String = Application.StartupPath
        FileOpen(1, LogIt & "\remStpupItms", OpenMode.Append)
        If Me.STR_List.SelectedItems.Count > 0 Then
            If MsgBox("Are you sure you want to delete selected Shortcut?", _
                MsgBoxStyle.YesNo, "Startup folder item") = MsgBoxResult.Yes Then
                For Each selectedItem As ListViewItem In STR_List.SelectedItems
                    File.Delete(selectedItem.Tag)
                    PrintLine(1, "Removed - Startup Folder Item: " & selectedItem.Tag & " " & Today & " at: " & TimeOfDay)
                Next
                load_Startup()
            End If
        End If
        FileClose(1)
        Exit Sub
errHandler:
        ' An error ends the loop early, so STR_List keeps showing items that were already deleted.
        FileClose(1)
        MsgBox("Startup List: Remove from Startup Folder" & " - " & "Error: " & Err.Number & " " & Err.Description)
        Exit Sub

    End Sub
    ''' <summary>
    ''' Sends each selected command line, trimmed and with every double quote removed, to SaveIt.
    ''' For example, "C:\P\a.exe" /s becomes C:\P\a.exe /s. Error 5 jumps to exitHandler without a
    ''' message so the cursor is still restored.
    ''' </summary>
    Private Sub cmdAdd2AList1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd2AList1.Click
        On Error GoTo errHandler
        If REG_List.SelectedItems.Count = 0 Then Exit Sub

        If MsgBox("Are you sure you want to add the selected item(s)" & _
                   "to the Allowed list?", MsgBoxStyle.YesNo, "Registry Startup item") = MsgBoxResult.Yes Then
            Cursor.Current = Cursors.WaitCursor
            Dim ix As Integer
            For ix = 0 To REG_List.SelectedItems.Count - 1
                Dim dItem As String = Trim(REG_List.SelectedItems(ix).SubItems(1).Text)
                dItem = dItem.Replace("""", "")
                myMethods.SaveIt(dItem)
            Next

        End If
exitHandler:
        Cursor.Current = Cursors.Default
        Exit Sub
errHandler:
        If Err.Number = 5 Then GoTo exitHandler
        MsgBox("Startup List: Add to Allowed" & " - " & "Error: " & Err.Number & " " & Err.Description)
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Works like cmdAdd2AList1 for Startup folder items, but shows each path first and sets no
    ''' wait cursor. Error 5 ends the handler with no message.
    ''' </summary>
    Private Sub cmdAdd2AList2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd2AList2.Click
        On Error GoTo errHandler
        If STR_List.SelectedItems.Count = 0 Then Exit Sub
        If MsgBox("Are you sure you want to add the selected item(s)" & _
                   "to the Allowed list?", MsgBoxStyle.YesNo, "Startup item") = MsgBoxResult.Yes Then
            Dim ix As Integer
            For ix = 0 To STR_List.SelectedItems.Count - 1
                ' A shortcut whose target matched no pattern has no path to add.
                If STR_List.SelectedItems(ix).SubItems.Count < 2 Then Continue For
                MsgBox("Selected item: " & STR_List.SelectedItems(ix).SubItems(1).Text, MsgBoxStyle.Information, "Startup item")
                Dim dItem As String = Trim(STR_List.SelectedItems(ix).SubItems(1).Text)
                dItem = dItem.Replace("""", "")
                myMethods.SaveIt(dItem)
            Next
        End If
        Exit Sub
errHandler:
        If Err.Number = 5 Then Exit Sub
        MsgBox("Deneied List: Add to Allowed" & " " & "Error: " & Err.Number & " " & Err.Description)
    End Sub
    ''' <summary>
    ''' Closes the form without further saving; removals and additions have already been applied by
    ''' the button handlers.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
