' Stand-in for the Windows shell's COM types that frmStartupList uses, Shell32 and
' IWshRuntimeLibrary: only the members it calls. A shortcut's target path and working directory
' are read from the .lnk file itself, in the shell link file format.
Imports System.IO
Imports System.Text

Namespace Shell32
    Public Class Shell
        Public Function [NameSpace](ByVal vDir As Object) As Folder
            Return New Folder(CStr(vDir))
        End Function
    End Class

    Public Class Folder
        Private ReadOnly sDir As String

        Friend Sub New(ByVal sDir As String)
            Me.sDir = sDir
        End Sub

        Public Function ParseName(ByVal bName As String) As FolderItem
            Return New FolderItem(Path.Combine(sDir, bName))
        End Function
    End Class

    Public Class FolderItem
        Private ReadOnly sFile As String

        Friend Sub New(ByVal sFile As String)
            Me.sFile = sFile
        End Sub

        Public ReadOnly Property GetLink() As Object
            Get
                Return New ShellLinkObject With {.Path = New ShortcutFile(sFile).Target}
            End Get
        End Property
    End Class

    Public Class ShellLinkObject
        Public Property Path As String
    End Class
End Namespace

Namespace IWshRuntimeLibrary
    Public Class WshShell
        Public Function CreateShortcut(ByVal PathLink As String) As Object
            Return New WshShortcut With {.WorkingDirectory = New ShortcutFile(PathLink).WorkingDirectory}
        End Function
    End Class

    Public Class WshShortcut
        Public Property WorkingDirectory As String
    End Class
End Namespace

''' <summary>
''' The target path (from the link info's local base path and common path suffix) and the working
''' directory (the third of the optional strings) of a .lnk file.
''' </summary>
Friend Class ShortcutFile
    Friend Target As String = ""
    Friend WorkingDirectory As String = ""

    Friend Sub New(ByVal sFile As String)
        Dim b As Byte() = File.ReadAllBytes(sFile)
        Dim flags As Integer = BitConverter.ToInt32(b, 20)
        Dim pos As Integer = 76
        ' HasLinkTargetIDList: the ID list is skipped.
        If (flags And &H1) <> 0 Then pos += 2 + BitConverter.ToUInt16(b, pos)
        ' HasLinkInfo, with VolumeIDAndLocalBasePath.
        If (flags And &H2) <> 0 Then
            If (BitConverter.ToInt32(b, pos + 8) And &H1) <> 0 Then
                Target = ZeroEnded(b, pos + BitConverter.ToInt32(b, pos + 16)) & ZeroEnded(b, pos + BitConverter.ToInt32(b, pos + 24))
            End If
            pos += BitConverter.ToInt32(b, pos)
        End If
        ' The name, relative path and working directory strings, in that order; IsUnicode gives UTF-16.
        Dim charSize As Integer = If((flags And &H80) <> 0, 2, 1)
        For Each bit As Integer In {&H4, &H8, &H10}
            If (flags And bit) <> 0 Then
                Dim count As Integer = BitConverter.ToUInt16(b, pos) * charSize
                If bit = &H10 Then WorkingDirectory = If(charSize = 2, Encoding.Unicode, Encoding.Default).GetString(b, pos + 2, count)
                pos += 2 + count
            End If
        Next
    End Sub

    Private Shared Function ZeroEnded(ByVal b As Byte(), ByVal start As Integer) As String
        Return Encoding.Default.GetString(b, start, Array.IndexOf(b, CByte(0), start) - start)
    End Function
End Class
