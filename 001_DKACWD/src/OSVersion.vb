''' <summary>
''' The running operating system's version, as getAppRunningAsRole reads it.
''' </summary>
Public Class OSVersion
    ''' <summary>
    ''' The major version number, for example 6 for Vista and later.
    ''' </summary>
    Public Shared Function getOSVersion() As Integer
        Return Environment.OSVersion.Version.Major
    End Function
End Class
