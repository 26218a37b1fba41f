Option Explicit On

Imports Microsoft.Win32
Module ModRegistry
  

#Region "declration"

  Private Declare Function RegCloseKey Lib "advapi32.dll" (ByVal hKey As Integer) As Integer

  Private Declare Function RegQueryValueEx Lib "advapi32.dll" Alias "RegQueryValueExA" _
                                           (ByVal hKey As Integer, _
                                           ByVal lpValueName As String, _
                                           ByVal lpReserved As Integer, _
                                           ByRef lpType As Integer, _
                                           ByVal lpData As String, _
                                           ByRef lpcbData As Integer) As Integer

  Private Declare Function RegOpenKey Lib "advapi32.dll" Alias "RegOpenKeyA" _
                                      (ByVal hKey As Integer, _
                                      ByVal lpSubKey As String, _
                                      ByRef phkResult As Integer) As Integer

  Private Declare Function RegCreateKey Lib "advapi32.dll" Alias "RegCreateKeyA" _
                                        (ByVal hKey As Integer, _
                                        ByVal lpSubKey As String, _
                                        ByRef phkResult As Integer) As Integer

  Private Declare Function RegSetValueEx Lib "advapi32.dll" Alias "RegSetValueExA" _
                                         (ByVal hKey As Integer, _
                                         ByVal lpValueName As String, _
                                         ByVal Reserved As Integer, _
                                         ByVal dwType As Integer, _
                                         ByVal lpData As String, _
                                         ByVal cbData As Integer) As Integer

#End Region

  ''' <summary>
  ''' The member values equal the Win32 REG_* type codes, so they can be passed to RegSetValueEx and
  ''' compared with GetValueType results without translation.
  ''' </summary>
  Public Enum SaveStringType
    REG_SZ = 1
    REG_EXPAND_SZ = 2
    REG_MULTI_SZ = 7
  End Enum

  Public Function GetSettingString(ByVal hKey As RegistryKey, _
                                   ByVal strPath As String, _
                                   ByVal strValue As String, _
                                   Optional ByVal DontExpand As Boolean = False) As String

    '///Load values from Win registry.
    Dim RegKey As RegistryKey
    Dim lResult As Integer
    Dim hCurKey As Integer
    Dim hOpenKey As Integer
    Dim lBufferSize As Integer
    Dim lValueType As Integer
    Dim KeyVal As String
    Dim KeyValType As Integer

    KeyValType = GetValueType(hKey, strPath, strValue)

    'If expansion is not wanted OR this is not a plain or expand string value,
    'we need to use the APIs to retrieve the real value
    'not one that's already been expanded
    If DontExpand Or KeyValType > SaveStringType.REG_EXPAND_SZ Then

      '///Get the real value by preventing expansion.
      If hKey Is Registry.ClassesRoot Then
        ' These are the predefined root handles of the Win32 registry API. VB reads &H80000000 as
        ' a negative Int32, so they fit the Integer handle type. A root that matches none of the
        ' branches leaves hCurKey at 0.
        hCurKey = &H80000000
      ElseIf hKey Is Registry.CurrentUser Then
        hCurKey = &H80000001
      ElseIf hKey Is Registry.LocalMachine Then
        hCurKey = &H80000002
      ElseIf hKey Is Registry.Users Then
        hCurKey = &H80000003
      ElseIf hKey Is Registry.CurrentConfig Then
        hCurKey = &H80000005
      ElseIf hKey Is Registry.DynData Then
        hCurKey = &H80000006
      ElseIf hKey Is Registry.PerformanceData Then
        hCurKey = &H80000004
      End If

      '///open the key given to this function
      lResult = RegOpenKey(hCurKey, strPath, hOpenKey)

      'Now Query the value.
      lResult = RegQueryValueEx(hOpenKey, strValue, 0, lValueType, KeyVal, lBufferSize)
      If lResult = 0 Then
        ' The buffer is pre-filled to the size the first call reported, because the API writes
        ' into it and must not overrun it. That size counts the terminating nulls, which are cut off.
        KeyVal = New String(" "c, lBufferSize)
        lResult = RegQueryValueEx(hOpenKey, strValue, 0, 0, KeyVal, lBufferSize)
        GetSettingString = KeyVal.TrimEnd(Chr(0))
      End If
      '///let go of the key
      lResult = RegCloseKey(hOpenKey)

    Else

      '///It can't be an expand value
      RegKey = hKey.OpenSubKey(strPath)
      '///in case the Registry returns Nothing.
      If Not RegKey Is Nothing Then
        GetSettingString = RegKey.GetValue(strValue, "")
        ' Only the unnamed default value gets the placeholder text. A named value that is empty
        ' stays "".
        If GetSettingString.Length = 0 And strValue.Length = 0 Then GetSettingString = "(value not set)"

        RegKey.Close()
      End If

    End If

  End Function

  Public Function SaveSettingString(ByVal hKey As RegistryKey, _
                                    ByVal strPath As String, _
                                    ByVal strValue As String, _
                                    ByVal strData As String, _
                                    ByVal sType As SaveStringType) As Boolean

    '///Save a string to Win registry.
    '///Path HAS to be fully qualified from HKEY_XXXX or 'My Computer'
    '///This will add a bogus Value Name like "(value not set)" if one isn't provided.
    '///So, don't provide a value name unless you'd better provide data.

    Dim RegKey As RegistryKey
    Dim hCurKey As Integer
    Dim lRegResult As Integer
    Dim lValueType As Integer
    Dim lResult As Boolean

    ' A missing key is created first, so the open or create that follows has a target.
    If Not IsKey(hKey, strPath) Then CreateKey(hKey, PathOnly(strPath), FileOnly(strPath))

    'an easy way to have something visible, when a value or a key isn't present
    If strValue.Length = 0 And strData.Length = 0 Then strData = "(value not set)"

    ' RegistryKey.SetValue with a String always stores REG_SZ, so the other string types have to
    ' be written through RegSetValueEx with an explicit type code.
    If sType <> SaveStringType.REG_SZ Then

      If hKey Is Registry.ClassesRoot Then
        hCurKey = &H80000000
      ElseIf hKey Is Registry.CurrentUser Then
        hCurKey = &H80000001
      ElseIf hKey Is Registry.LocalMachine Then
        hCurKey = &H80000002
      ElseIf hKey Is Registry.Users Then
        hCurKey = &H80000003
      ElseIf hKey Is Registry.CurrentConfig Then
        hCurKey = &H80000005
      ElseIf hKey Is Registry.DynData Then
        hCurKey = &H80000006
      ElseIf hKey Is Registry.PerformanceData Then
        hCurKey = &H80000004
      End If

      'Create Key..
      lRegResult = RegCreateKey(hCurKey, strPath, lValueType)
      'Set Value. The byte count takes the terminating null, and a multi-string ends with two.
      If sType = SaveStringType.REG_MULTI_SZ Then strData &= vbNullChar
      lRegResult = RegSetValueEx(lValueType, strValue, 0, sType, strData, strData.Length + 1)
      lResult = (lRegResult = 0)
      '///let go of the key
      lRegResult = RegCloseKey(lValueType)

    Else

      RegKey = hKey.OpenSubKey(strPath, True)
      '///in case the Registry returns Nothing.
      If Not RegKey Is Nothing Then
        RegKey.SetValue(strValue, strData)

        '///make sure the data is written
        RegKey.Flush()
        RegKey.Close()
        lResult = True
      End If

    End If

    Return lResult

  End Function

  Public Function GetSettingInteger(ByRef hKey As RegistryKey, _
                                     ByRef strPath As String, _
                                     ByRef strValue As String) As Integer

    '/// read integer values from registry.
    Dim Registry As RegistryKey = hKey.OpenSubKey(strPath)

    '///in case the Registry returns Nothing.
    If Not Registry Is Nothing Then

      GetSettingInteger = Registry.GetValue(strValue, 0)
      Registry.Close()
    Else
      ' -1 means the key could not be opened. A missing value inside an existing key returns 0.
      GetSettingInteger = -1
    End If

  End Function

  Public Function SaveSettingInteger(ByVal hKey As RegistryKey, _
                                     ByVal strPath As String, _
                                     ByVal strValue As String, _
                                     ByVal intData As Integer) As Boolean

    '/// save integer settings to registry.
    Dim Registry As RegistryKey = hKey.OpenSubKey(strPath, True)

    '///in case the Registry returns Nothing.
    If Not Registry Is Nothing Then
      Registry.SetValue(strValue, intData)
      '///make sure the data is written
      Registry.Flush()
      Registry.Close()
      Return True
    End If

  End Function

  Public Function GetSettingByte(ByRef hKey As RegistryKey, _
                                 ByRef strPath As String, _
                                 ByRef strValue As String) As Byte()

    '///read byte (binary) values from the Registry.
    Dim Registry As RegistryKey = hKey.OpenSubKey(strPath)

    '///in case the Registry returns Nothing.

    Dim bytes() As Byte
    If Not Registry Is Nothing Then
      bytes = Registry.GetValue(strValue, Nothing)
      Registry.Close()
      Return bytes
    Else
      Return bytes
    End If
  End Function

  Public Function SaveSettingByte(ByVal hKey As RegistryKey, _
                                  ByVal strPath As String, _
                                  ByVal strValue As String, _
                                  ByVal byteData() As Byte, _
                                  Optional ByVal SetEmpty As Boolean = False) As Boolean

    '///save byte arrays (binary) to the Registry.
    Dim Registry As RegistryKey = hKey.OpenSubKey(strPath, True)

    '///in case the Registry returns Nothing.
    If Not Registry Is Nothing Then
      '///An easy way to insert a 1 byte of empty data.
      If SetEmpty Then
        Registry.SetValue(strValue, New Byte() {0})
      Else
        Registry.SetValue(strValue, byteData)
      End If
      '///make sure the data is written
      Registry.Flush()
      Registry.Close()
      Return True

    End If

  End Function

  Public Sub SaveSettingEmptyByte(ByVal hKey As RegistryKey, _
                                  ByVal strPath As String, _
                                  ByVal strValueName As String)

    '///Create a key with no value unless we pass in a ValueName option to create it.
    Dim lValueType As Integer
    Dim lCurKey As Integer
    Dim lResult As Integer

    If hKey Is Registry.ClassesRoot Then
      lCurKey = &H80000000
    ElseIf hKey Is Registry.CurrentUser Then
      lCurKey = &H80000001
    ElseIf hKey Is Registry.LocalMachine Then
      lCurKey = &H80000002
    ElseIf hKey Is Registry.Users Then
      lCurKey = &H80000003
    ElseIf hKey Is Registry.CurrentConfig Then
      lCurKey = &H80000005
    ElseIf hKey Is Registry.DynData Then
      lCurKey = &H80000006
    ElseIf hKey Is Registry.PerformanceData Then
      lCurKey = &H80000004
    End If

    'Create Key..
    lResult = RegCreateKey(lCurKey, strPath, lValueType)

    'Only add a ValueName, if it is provided
    'set value: note ==> REG_BINARY = 3 ==> Empty Value!
    lResult = RegSetValueEx(lValueType, strValueName, 0, 3, CStr(0L), 0)
    '///let go of the key
    lResult = RegCloseKey(lValueType)

  End Sub

  '///Delete a given value name only.
  Public Function DeleteValue(ByVal hKey As RegistryKey, _
                              ByVal strPath As String, _
                              ByVal strValue As String) As Boolean

    Dim Registry As RegistryKey = hKey.OpenSubKey(strPath, True)

    '///in case the Registry returns Nothing.
    If Not Registry Is Nothing Then
      ' RegistryKey.DeleteValue throws when the value does not exist. The key is closed, and that
      ' exception reaches the caller.
      Try
        Registry.DeleteValue(strValue)
      Finally
        Registry.Close()
      End Try
      Return True
    End If

  End Function

  '///return all subkeys beginning at the given path
  Public Function GetAllKeys(ByVal hKey As RegistryKey, _
                             ByVal strPath As String) As String()

    ' Errors, for example denied access on open, are skipped, and the result is Nothing.
    On Error Resume Next

    Dim Registry As RegistryKey

    Registry = hKey.OpenSubKey(strPath)

    '///in case the Registry returns Nothing.
    If Not Registry Is Nothing Then
      GetAllKeys = Registry.GetSubKeyNames
      Registry.Close()
    End If

  End Function

  '///return TRUE or FALSE on whether a given path has subkeys
  Public Function HasSubKeys(ByVal hKey As RegistryKey, _
                             ByVal strPath As String) As Boolean

    On Error Resume Next

    Dim Registry As RegistryKey

    Registry = hKey.OpenSubKey(strPath)

    '///in case the Registry returns Nothing.
    If Not Registry Is Nothing Then
      ' False both when there are no subkeys and when the key cannot be opened.
      HasSubKeys = Registry.SubKeyCount <> 0
      Registry.Close()
    End If

  End Function

  '///Simple way to determine if a key exists
  Public Function IsKey(ByVal hKey As RegistryKey, _
                        ByVal strPath As String) As Boolean

    On Error Resume Next

    ' The key is opened for reading, so a key the user may only read exists too.
    Dim Registry As RegistryKey = hKey.OpenSubKey(strPath)

    '///in case the Registry returns Nothing.
    If Not Registry Is Nothing Then
      IsKey = True
      Registry.Close()
    End If
  End Function

  '///Return a key name that is not currently in use
  Public Function GetSafeKeyName(ByVal hKey As RegistryKey, _
                                 ByVal strPath As String, _
                                 ByVal NewName As String, _
                                 Optional ByVal AsNew As Boolean = False) As String

    Dim SubKeys() As String
    Dim FoundKey As Boolean
    Dim KeyPosition As Integer = 1
    Dim BaseName As String

    BaseName = NewName
    If AsNew Then
      BaseName = "New Key"
      NewName = "New Key #1"
    End If

    On Error Resume Next

    ' If the key cannot be opened, the result is Nothing rather than a name.
    Dim Registry As RegistryKey = hKey.OpenSubKey(strPath, True)

    If Not Registry Is Nothing Then
      If Registry.SubKeyCount = 0 Then
        '///no subkeys so just return the current name
        GetSafeKeyName = NewName
      Else
        SubKeys = Registry.GetSubKeyNames()
        Do
          For FNum As Integer = 0 To Registry.SubKeyCount - 1
            If SubKeys(FNum) = NewName Then
              '///found it, so incrememt and try again
              FoundKey = True
              Exit For
            End If
          Next

          If Not FoundKey Then
            '///Didn't find the key so we're good to go
            GetSafeKeyName = NewName
            Exit Do
          End If

          KeyPosition += 1
          FoundKey = False
          '///try again with next increment
          NewName = BaseName & " #" & CStr(KeyPosition)
        Loop
      End If

      Registry.Close()

    End If
  End Function

  Public Function GetSafeValueName(ByVal hKey As RegistryKey, _
                                   ByVal strPath As String, _
                                   ByVal NewName As String, _
                                   Optional ByVal AsNew As Boolean = False) As String

    Dim SubValues() As String
    Dim FoundValue As Boolean
    Dim ValuePosition As Integer = 1
    Dim BaseName As String

    BaseName = NewName
    If AsNew Then
      BaseName = "New Value"
      NewName = "New Value #1"
    End If

    On Error Resume Next

    '///Make sure Value Names are unique per key
    Dim Registry As RegistryKey = hKey.OpenSubKey(strPath, True)

    If Not Registry Is Nothing Then
      If Registry.ValueCount = 0 Then
        '///no values so just return the current name
        GetSafeValueName = NewName
      Else
        SubValues = Registry.GetValueNames()
        Do
          For FNum As Integer = 0 To Registry.ValueCount - 1
            If SubValues(FNum) = NewName Then
              '///found it, so incrememt and try again
              FoundValue = True
              Exit For
            End If
          Next

          If Not FoundValue Then
            '///Didn't find the Value Name, so no conflicts
            GetSafeValueName = NewName
            Exit Do
          End If

          ValuePosition += 1
          FoundValue = False
          '///try again with next increment
          NewName = BaseName & " #" & CStr(ValuePosition)
        Loop

      End If

      Registry.Close()

    End If
  End Function

  '///Delete a given key and all subkeys
  Public Function DeleteKey(ByVal hKey As RegistryKey, _
                            ByVal strPath As String) As Boolean

    ' DeleteSubKeyTree throws for a missing key or denied access. Any error jumps past the Return,
    ' so the function returns its default of False.
    On Error GoTo ExitRoutine
    hKey.DeleteSubKeyTree(strPath)
    '///No error if it gets here
    Return True

ExitRoutine:

  End Function

  '///Create a new key
  Public Function CreateKey(ByVal hKey As RegistryKey, _
                            ByVal strPath As String, _
                            ByVal NewKeyName As String) As Boolean

    Dim Registry As RegistryKey = hKey.OpenSubKey(strPath, True)

    If Not Registry Is Nothing Then
      ' CreateSubKey opens the key if it already exists, so repeating a create is not an error.
      ' False means only that the parent path could not be opened.
      Registry.CreateSubKey(NewKeyName)
      Registry.Close()
      Return True
    End If

  End Function

  '///Rename a given value name
  Public Function RenameValue(ByVal hKey As RegistryKey, _
                              ByVal strPath As String, _
                              ByVal strValue As String, _
                              ByVal NewValueName As String) As Boolean

    Dim bBinary() As Byte
    Dim iNum As Integer
    Dim sString As String

    ' Types 3 and 4 are the Win32 codes for REG_BINARY and REG_DWORD. The copy under the new name
    ' is written before the old value is deleted; a value of any other type is left as it is.
    Select Case GetValueType(hKey, strPath, strValue)
      Case SaveStringType.REG_SZ
        sString = GetSettingString(hKey, strPath, strValue)
        SaveSettingString(hKey, strPath, NewValueName, sString, SaveStringType.REG_SZ)
      Case SaveStringType.REG_EXPAND_SZ
        sString = GetSettingString(hKey, strPath, strValue, True)
        SaveSettingString(hKey, strPath, NewValueName, sString, SaveStringType.REG_EXPAND_SZ)
      Case 3
        bBinary = GetSettingByte(hKey, strPath, strValue)
        SaveSettingByte(hKey, strPath, NewValueName, bBinary)
      Case 4
        iNum = GetSettingInteger(hKey, strPath, strValue)
        SaveSettingInteger(hKey, strPath, NewValueName, iNum)
      Case SaveStringType.REG_MULTI_SZ
        sString = GetSettingString(hKey, strPath, strValue)
        SaveSettingString(hKey, strPath, NewValueName, sString, SaveStringType.REG_MULTI_SZ)
      Case Else
        Return False
    End Select

    Return DeleteValue(hKey, strPath, strValue)

  End Function

  '///Rename a given key
  Public Function RenameKey(ByVal hKey As RegistryKey, _
                            ByVal strPath As String, _
                            ByVal NewKeyName As String) As Boolean

    Dim iNum As Integer
    Dim lReg As Integer
    Dim sString As String
    Dim sPath As String
    Dim sKey As String
    Dim sValue As String
    Dim bBinary() As Byte
    Dim NewPath As String

    sPath = PathOnly(strPath)
    sKey = FileOnly(strPath)

    NewPath = sPath & "\" & NewKeyName
    '///Create the new key first
    CreateKey(hKey, sPath, NewKeyName)

    Dim ValuesColl() As String
    '///Get all values and subkeys below the given path
    RecurseAllSubKeyValues(hKey, strPath, ValuesColl)

    If Not ValuesColl Is Nothing AndAlso ValuesColl.Length > 0 Then
      '///Go through each entry and save to the new path
      For X As Integer = 0 To ValuesColl.GetUpperBound(0) - 1
        sValue = FileOnly(ValuesColl(X))
        sPath = PathOnly(ValuesColl(X))
        ' This swaps the old key path prefix for the new one, so each value keeps its position
        ' relative to the renamed key.
        sKey = sPath.Replace(strPath, NewPath)

        lReg = GetValueType(hKey, sPath, sValue)
        '///REG_SZ has an invalid value
        If sValue = "" Then lReg = SaveStringType.REG_SZ
        '///Only the string saves create a missing key, so the target key is created first
        CreateKey(hKey, PathOnly(sKey), FileOnly(sKey))
        Select Case lReg
          Case SaveStringType.REG_SZ
            sString = GetSettingString(hKey, sPath, sValue)

            SaveSettingString(hKey, sKey, sValue, sString, SaveStringType.REG_SZ)
          Case SaveStringType.REG_EXPAND_SZ
            sString = GetSettingString(hKey, sPath, sValue, True)
            SaveSettingString(hKey, sKey, sValue, sString, SaveStringType.REG_EXPAND_SZ)
          Case 3
            bBinary = GetSettingByte(hKey, sPath, sValue)

            SaveSettingByte(hKey, sKey, sValue, bBinary)
          Case 4
            iNum = GetSettingInteger(hKey, sPath, sValue)
            SaveSettingInteger(hKey, sKey, sValue, iNum)
          Case SaveStringType.REG_MULTI_SZ
            sString = GetSettingString(hKey, sPath, sValue)
            SaveSettingString(hKey, sKey, sValue, sString, SaveStringType.REG_MULTI_SZ)
          Case Else
            '///A type with no copy here: the old key is kept
            Return False
        End Select

      Next X

    End If
    '///Finally, delete the old key and everyting below it.
    Return DeleteKey(hKey, strPath)

  End Function

  '///Recursive loop to get all key paths. make sure key value contain the proper data as wella s subkeys
  Private Sub RecurseAllSubKeyValues(ByVal hKey As RegistryKey, _
                                     ByVal strPath As String, _
                                     ByRef ValuesColl() As String)

    On Error Resume Next

    Dim Registry As RegistryKey
    Dim sKeyNames() As String
    Dim vCount As Integer
    Dim vTotal As Integer
    Dim KCount As Integer

    Registry = hKey.OpenSubKey(strPath, True)
    If Not Registry Is Nothing Then
      vCount = Registry.ValueCount
      KCount = Registry.SubKeyCount
      If vCount <> 0 Then
        sKeyNames = Registry.GetValueNames()
        vTotal = ValuesColl.GetUpperBound(0)
        ReDim Preserve ValuesColl(vTotal + vCount)
        For rCount As Integer = 0 To vCount - 1
          ValuesColl(vTotal) = strPath & "\" & sKeyNames(rCount)
          vTotal = vTotal + 1
        Next
      Else
        vTotal = ValuesColl.GetUpperBound(0)
        ReDim Preserve ValuesColl(vTotal + 1)
        ValuesColl(vTotal) = strPath & "\"
      End If

      '/// call itself recursively to get all the values at all subkey levels from within a given key
      If KCount <> 0 Then

        sKeyNames = Registry.GetSubKeyNames()
        For rCount As Integer = 0 To KCount - 1
          RecurseAllSubKeyValues(hKey, strPath & "\" & sKeyNames(rCount), ValuesColl)
        Next
      End If

      Registry.Close()
    End If
  End Sub

  '///Return all value names in an array
  Public Function GetAllValues(ByVal hKey As RegistryKey, _
                               ByVal strPath As String, _
                               ByRef mNames() As String) As Boolean

    On Error Resume Next

    Dim Registry As RegistryKey = hKey.OpenSubKey(strPath)

    ' When the key cannot be opened, mNames is left untouched and the result is False.
    If Not Registry Is Nothing Then
      mNames = Registry.GetValueNames()
      GetAllValues = True
      Registry.Close()
    End If

  End Function

  '///Return the type of value in the registry
  Public Function GetValueType(ByVal hKey As RegistryKey, _
                               ByVal strPath As String, _
                               ByVal strValueName As String) As Integer

    Dim lResult As Integer
    Dim hCurKey As Integer
    Dim hOpenKey As Integer
    Dim lBufferSize As Integer
    Dim lValueType As Integer

    '///Start looking for the type 
    If hKey Is Registry.ClassesRoot Then
      hCurKey = &H80000000
    ElseIf hKey Is Registry.CurrentUser Then
      hCurKey = &H80000001
    ElseIf hKey Is Registry.LocalMachine Then
      hCurKey = &H80000002
    ElseIf hKey Is Registry.Users Then
      hCurKey = &H80000003
    ElseIf hKey Is Registry.CurrentConfig Then
      hCurKey = &H80000005
    ElseIf hKey Is Registry.DynData Then
      hCurKey = &H80000006
    ElseIf hKey Is Registry.PerformanceData Then
      hCurKey = &H80000004
    End If

    '///open the key passed in.
    strPath = RemoveBackSlash(strPath)
    lResult = RegOpenKey(hCurKey, strPath, hOpenKey)

    '///Query the value name passed in
    lResult = RegQueryValueEx(hOpenKey, strValueName, 0, lValueType, CStr(0L), lBufferSize)

    '///Let go of the key.
    lResult = RegCloseKey(hOpenKey)
    GetValueType = lValueType

  End Function

  Public Sub GetRootKeyAndPath(ByVal FullPath As String,
                               ByRef Rootkey As RegistryKey,
                               ByRef strPath As String)

    '///Set Rootkey member to the proper Root Key object
    '///strPath contains the entire key path except for the Root key
    Dim sKeyChunks() As String
    Dim sWorkString As String
    Dim sRoot As String

    '///nothing to do
    If FullPath.Length = 0 Then Exit Sub

    '///make sure we have a key to deal with
    If FullPath.IndexOf("\") = -1 Then Exit Sub

    ' The first segment is the tree's display root. The second names the hive. For "My
    ' Computer\HKEY_CURRENT_USER\Software\X", sRoot is "HKEY_CURRENT_USER" and the first two
    ' segments, with their backslashes, are removed from the path.
    sKeyChunks = Split(FullPath, "\")
    sWorkString = AddBackSlash(FullPath)
    strPath = sWorkString.Replace(sKeyChunks(0) & "\" & sKeyChunks(1) & "\", "")
    sRoot = sKeyChunks(1)
    ' An unrecognised hive name leaves Rootkey unchanged.
    Select Case sRoot
      Case "HKEY_CLASSES_ROOT"
        Rootkey = Registry.ClassesRoot
      Case "HKEY_CURRENT_USER"
        Rootkey = Registry.CurrentUser
      Case "HKEY_LOCAL_MACHINE"
        Rootkey = Registry.LocalMachine
      Case "HKEY_USERS"
        Rootkey = Registry.Users
      Case "HKEY_CURRENT_CONFIG"
        Rootkey = Registry.CurrentConfig
      Case "HKEY_DYNDATA"
        Rootkey = Registry.DynData
      Case "HKEY_PERFORMANCE_DATA"
        Rootkey = Registry.PerformanceData
    End Select
    strPath = RemoveBackSlash(strPath)
  End Sub

  '///return just the Root Key portion of the given string
  Public Function GetRootKeyString(ByVal FullPath As String) As String
    Dim sKeyChunks() As String

    sKeyChunks = Split(FullPath, "\")
    ' At least one backslash is required, or index 1 does not exist.
    Return sKeyChunks(1)

  End Function

  Public Sub ImportKey(ByVal sInFile As String)

    '///Import a Key file to the registry
    ShellFile("regedit.exe", "/I /S " & GetDosPath(sInFile), AppWinStyle.Hide)
  End Sub

  Public Sub ExportKey(ByVal hKey As RegistryKey, _
                       ByVal strPath As String, _
                       ByVal sfile As String)

    '///Export Key settings to a file
    Dim sKeyName As String

    '///Create the file first
    FileAppend(sfile, "")

    If hKey Is Registry.ClassesRoot Then
      sKeyName = "HKEY_CLASSES_ROOT\"
    ElseIf hKey Is Registry.CurrentUser Then
      sKeyName = "HKEY_CURRENT_USER\"
    ElseIf hKey Is Registry.LocalMachine Then
      sKeyName = "HKEY_LOCAL_MACHINE\"
    ElseIf hKey Is Registry.Users Then
      sKeyName = "HKEY_USERS\"
    ElseIf hKey Is Registry.CurrentConfig Then
      sKeyName = "HKEY_CURRENT_CONFIG\"
    ElseIf hKey Is Registry.DynData Then
      sKeyName = "HKEY_DYN_DATA\"
    ElseIf hKey Is Registry.PerformanceData Then
      sKeyName = "HKEY_PERFORMANCE_DATA\"
    End If
    ' The key path is quoted so spaces survive the command line. For CurrentUser and "Software\X",
    ' this gives "HKEY_CURRENT_USER\Software\X" in quotes.
    sKeyName = """" & sKeyName & strPath & """"
    '///Spaces inOuput filename - need dos pathname
    ShellFile("regedit.exe", "/E " & GetDosPath(sfile) & " " & sKeyName, AppWinStyle.Hide)

  End Sub

  '///Return a path without its last part: "A\B\C" gives "A\B"
  Public Function PathOnly(ByVal strPath As String) As String
    Return Left(strPath, Math.Max(InStrRev(strPath, "\") - 1, 0))
  End Function

  '///Return the last part of a path: "A\B\C" gives "C", and "A\B\" gives ""
  Public Function FileOnly(ByVal strPath As String) As String
    Return Mid(strPath, InStrRev(strPath, "\") + 1)
  End Function

  Public Function AddBackSlash(ByVal strPath As String) As String
    If strPath.EndsWith("\") Then Return strPath
    Return strPath & "\"
  End Function

  Public Function RemoveBackSlash(ByVal strPath As String) As String
    Return strPath.TrimEnd("\"c)
  End Function

  '///A file name that a command line takes whole, spaces and all
  Public Function GetDosPath(ByVal sFile As String) As String
    Return """" & sFile & """"
  End Function

  '///Run a program with its arguments
  Public Function ShellFile(ByVal sFile As String, ByVal sArgs As String, ByVal Style As AppWinStyle) As Integer
    Return Shell(sFile & " " & sArgs, Style)
  End Function

  '///Add text to the end of a file, creating it when missing
  Public Sub FileAppend(ByVal sFile As String, ByVal sText As String)
    System.IO.File.AppendAllText(sFile, sText)
  End Sub

End Module
