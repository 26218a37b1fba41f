' Stand-in for the registry keys that Windows always holds and Mono's registry starts without:
' the current user's and the machine's Run keys, and the shell's handler for .exe files with
' Windows' own command. It creates what is missing and changes nothing that exists.
Imports Microsoft.Win32

Module WindowsRegistry
    Sub Main()
        Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run").Close()
        Registry.LocalMachine.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run").Close()
        Dim handler As RegistryKey = Registry.ClassesRoot.CreateSubKey("exefile\shell\open\command")
        If handler.GetValue("") Is Nothing Then handler.SetValue("", """%1"" %*")
        handler.Close()
    End Sub
End Module
