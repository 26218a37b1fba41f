' Stand-in for the DKAppCFG checker program, which DKACWD runs with and without /silentmode and
' waits for. It writes to DKAC_Status whether the shell's handler for .exe files runs
' DKAppControl.exe; without /silentmode it also shows that status in a message box.
Imports Microsoft.Win32

Module DKAppCFG
    Sub Main(ByVal args As String())
        Dim handler As RegistryKey = Registry.ClassesRoot.OpenSubKey("exefile\shell\open\command")
        Dim command As String = ""
        If handler IsNot Nothing Then command = handler.GetValue("", "")
        Dim status As String = "Disabled"
        If command.ToLower.Contains("dkappcontrol.exe") Then status = "Enabled"
        ' Closed at once, which writes the status out before the message box waits.
        Using Reg As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Zalnenor\exefile")
            Reg.SetValue("DKAC_Status", status)
        End Using
        If Array.IndexOf(args, "/silentmode") < 0 Then
            MsgBox("DKAppControl is " & status & ".", MsgBoxStyle.Information, "DKAppCFG")
        End If
    End Sub
End Module
