Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' What the tests share: the registry, answering the modal windows that the code opens,
''' waiting while this thread's messages are pumped, and finding the programs that the code starts.
''' </summary>
Module Helpers
    Public Const DKAC_KEY As String = "Software\Microsoft\Windows\CurrentVersion\Zalnenor\exefile"
    Public Const RUN_KEY As String = "Software\Microsoft\Windows\CurrentVersion\Run"

    ' Mono's registry writes a key out, and reads it anew, only once it is closed: each call
    ' below closes its key.
    Sub SetValue(ByVal root As RegistryKey, ByVal path As String, ByVal name As String, ByVal value As String)
        Using key As RegistryKey = root.CreateSubKey(path)
            key.SetValue(name, value)
        End Using
    End Sub

    Function GetValue(ByVal root As RegistryKey, ByVal path As String, ByVal name As String) As Object
        Using key As RegistryKey = root.OpenSubKey(path)
            Return key?.GetValue(name)
        End Using
    End Function

    ''' <summary>
    ''' Runs the registry stand-in, as the start commands do, for the keys that Windows always holds.
    ''' </summary>
    Sub WindowsKeys()
        Process.Start(Path.Combine(Application.StartupPath, "WindowsRegistry.exe")).WaitForExit()
    End Sub

    ''' <summary>
    ''' Runs action while a timer on this thread hands each modal window that opens, message boxes
    ''' among them, to answer; returns the captions of those windows.
    ''' </summary>
    Function Answering(ByVal answer As Action(Of Form), ByVal action As Action) As List(Of String)
        Dim seen As New List(Of Form)
        Dim captions As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso Not seen.Contains(f))
                               If dialog Is Nothing Then Exit Sub
                               seen.Add(dialog)
                               captions.Add(dialog.Text)
                               answer(dialog)
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Dispose()
        End Try
        Return captions
    End Function

    Function Answering(ByVal result As DialogResult, ByVal action As Action) As List(Of String)
        Return Answering(Sub(f) f.DialogResult = result, action)
    End Function

    ''' <summary>
    ''' Pumps this thread's messages, once at least, until done gives True, for 30 seconds at most.
    ''' That also takes in the quit message that Application.Exit (CheckApps) leaves under Mono,
    ''' which would end the next message box's loop at once.
    ''' </summary>
    Function WaitFor(ByVal done As Func(Of Boolean)) As Boolean
        Dim until As Date = Now.AddSeconds(30)
        Do
            Application.DoEvents()
            If done() Then Return True
            Threading.Thread.Sleep(50)
        Loop Until Now > until
        Return False
    End Function

    ''' <summary>
    ''' The running programs whose command line names exe.
    ''' </summary>
    Function Programs(ByVal exe As String) As List(Of Process)
        Return Process.GetProcesses().Where(Function(p) CommandLine(p).Contains(exe)).ToList()
    End Function

    Private Function CommandLine(ByVal p As Process) As String
        Try
            Return File.ReadAllText("/proc/" & p.Id & "/cmdline")
        Catch ex As IOException
            Return ""
        End Try
    End Function
End Module
