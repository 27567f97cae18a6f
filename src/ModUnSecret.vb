' Checks entered words against a fixed set of blocked codes and records any hit as a string flag
' in the current user's registry, which later checks read back. ProcUnSecretCheck runs four words
' through ProcUnSecretKCheck, and any match writes "1" to the UnSecret value through RegSetValue.
' ProUnSecretRegCheck and ProUnSecretRegTestCheck read that value back through RegGetValue and
' react when it is "1". Two registry layers sit side by side: the ADVAPI32 imports behind
' RegSetValue and RegGetValue, and the managed Microsoft.Win32 registry behind RegSetValue2 and
' RegGetValue2.
Option Strict Off
Option Explicit On
Module ModUnSecret

    ''' <summary>
    ''' Every constant is five characters long. The fifteen that ProcUnSecretKCheck compares against
    ''' and the four that ProcUnSecret concatenates are disjoint, so editing one constant affects
    ''' only one of those two methods.
    ''' </summary>
    Public Const P_STR_UNSECRET As String = "Rns0Z"
    Public Const P_STR_UNSECRET2 As String = "lPo0h"
    Public Const P_STR_UNSECRET3 As String = "jvHs8"
    Public Const P_STR_UNSECRET4 As String = "skPk7"
    Public Const P_STR_UNSECRET5 As String = "cXakq"
    Public Const P_STR_UNSECRET6 As String = "nnQyu"
    Public Const P_STR_UNSECRET7 As String = "7Bjdk"
    Public Const P_STR_UNSECRET8 As String = "oxk6D"
    Public Const P_STR_UNSECRET9 As String = "4W80j"
    Public Const P_STR_UNSECRET10 As String = "gNjeg"
    Public Const P_STR_UNSECRET11 As String = "lJ4qp"
    Public Const P_STR_UNSECRET12 As String = "5JWsq"
    Public Const P_STR_UNSECRET13 As String = "Bdj47"
    Public Const P_STR_UNSECRET14 As String = "KoJSh"
    Public Const P_STR_UNSECRET15 As String = "Gs1ju"
    Public Const P_STR_UNSECRET16 As String = "gbJu4"
    Public Const P_STR_UNSECRET17 As String = "jI6gs"
    Public Const P_STR_UNSECRET18 As String = "fhYse"
    Public Const P_STR_UNSECRET19 As String = "KfGem"
    Public Const P_STR_UNSECRET20 As String = "OitSf"

    ''' <summary>
    ''' The A-suffixed aliases bind the ANSI entry points, so String arguments are marshalled in the
    ''' system's default ANSI code page. That is why RegSetValue sizes REG_SZ data with
    ''' Encoding.Default rather than by character count.
    ''' </summary>
    Private Declare Function RegCreateKeyEx _
        Lib "ADVAPI32" Alias "RegCreateKeyExA" _
        (ByVal hKey As Integer, _
         ByVal lpSubKey As String, _
         ByVal Reserved As Integer, _
         ByVal lpClass As String, _
         ByVal dwOptions As Integer, _
         ByVal samDesired As Integer, _
         ByVal lpSecurityAttributes As SECURITY_ATTRIBUTES, _
         ByVal phkResult As Integer, _
         ByVal lpdwDisposition As Integer) As Integer

    Private Declare Function RegSetValueEx _
        Lib "ADVAPI32" Alias "RegSetValueExA" _
        (ByVal hKey As Integer, _
         ByVal lpValueName As String, _
         ByVal Reserved As Integer, _
         ByVal dwType As Integer, _
         ByVal szData As String, _
         ByVal cbData As Integer) As Integer

    Private Declare Function RegOpenKeyEx _
        Lib "ADVAPI32" Alias "RegOpenKeyExA" _
        (ByVal hKey As Integer, _
         ByVal lpSubKey As String, _
         ByVal ulOptions As Integer, _
         ByVal samDesired As Integer, _
         ByVal phkResult As Integer) As Integer

    Private Declare Function RegQueryValueEx _
        Lib "ADVAPI32" Alias "RegQueryValueExA" _
        (ByVal hKey As Integer, _
         ByVal lpValueName As String, _
         ByVal lpReserved As Integer, _
         ByVal lpType As Integer, _
         ByVal lpData As String, _
         ByVal lpcbData As Integer) As Integer

    Private Declare Function RegCloseKey _
        Lib "ADVAPI32" _
        (ByVal hKey As Integer) As Integer

    ''' <summary>
    ''' Unlike the other imports this one is Public, and ProUnSecretRegDelete calls it directly.
    ''' </summary>
    Public Declare Function RegDeleteKey _
        Lib "ADVAPI32" Alias "RegDeleteKeyA" _
        (ByVal hKey As Long, _
         ByVal lpSubKey As String) As Integer

    ''' <summary>
    ''' Used only in RegSetValue's failure branch, to turn a Win32 error code into the system's
    ''' message text.
    ''' </summary>
    Private Declare Function FormatMessage _
        Lib "Kernel32.dll" Alias "FormatMessageA" _
        (ByVal dwFlags As FormatMessageOptions, _
         ByRef lpSource As IntPtr, _
         ByVal dwMessageId As Integer, _
         ByVal dwLanguageId As Integer, _
         ByVal lpBuffer As System.Text.StringBuilder, _
         ByVal nSize As Integer, _
         ByRef Arguments As IntPtr) As Integer

    Public Structure SECURITY_ATTRIBUTES
        Dim nLength As Integer
        Dim lpSecurityDescriptor As Integer
        Dim bInheritHandle As Integer
    End Structure
    Private Enum FormatMessageOptions As Integer
        MaxWidthMask = &HFF
        AllocateBuffer = &H100
        IgnoreInserts = &H200
        FromString = &H400
        FromHModule = &H800
        FromSystem = &H1000
        ArgumentArray = &H2000
    End Enum
    ''' <summary>
    ''' These are the predefined Win32 root key handles, passed straight through as hKey to the
    ''' ADVAPI32 calls.
    ''' </summary>
    Public Enum hKeyConstants As Integer
        HKEY_CLASSES_ROOT = &H80000000
        HKEY_CURRENT_USER = &H80000001
        HKEY_LOCAL_MACHINE = &H80000002
        HKEY_USERS = &H80000003
        HKEY_PERFORMANCE_DATA = &H80000004
        HKEY_CURRENT_CONFIG = &H80000005
        HKEY_DYN_DATA = &H80000006
    End Enum
    ''' <summary>
    ''' REG_DWORD and REG_DWORD_LITTLE_ENDIAN share the value 4, so a Case that lists both matches a
    ''' single value.
    ''' </summary>
    Public Enum RegTypeConstants As Integer
        REG_SZ = 1
        REG_DWORD = 4
        REG_DWORD_LITTLE_ENDIAN = 4
    End Enum

    Private Const ERROR_SUCCESS As Integer = 0
    Private Const REG_OPTION_NON_VOLATILE As Integer = 0
    Private Const KEY_QUERY_VALUE As Long = &H1
    Private Const KEY_ENUMERATE_SUB_KEYS As Long = &H8
    Private Const KEY_NOTIFY As Long = &H10
    Private Const KEY_CREATE_SUB_KEY As Long = &H4
    Private Const KEY_CREATE_LINK As Long = &H20
    Private Const KEY_SET_VALUE As Long = &H2
    ''' <summary>
    ''' The six rights OR together to 1+8+&amp;H10+4+&amp;H20+2 = &amp;H3F. Bit &amp;H100000 is not
    ''' among them, so the mask leaves &amp;H3F unchanged. By the same sum, KEY_READ is &amp;H19 and
    ''' KEY_WRITE is &amp;H6.
    ''' </summary>
    Private Const KEY_ALL_ACCESS As Long = _
        ((KEY_QUERY_VALUE Or KEY_ENUMERATE_SUB_KEYS Or _
          KEY_NOTIFY Or KEY_CREATE_SUB_KEY Or _
          KEY_CREATE_LINK Or KEY_SET_VALUE) And _
         (Not &H100000))

    Private Const KEY_READ As Long = _
        ((KEY_QUERY_VALUE Or KEY_ENUMERATE_SUB_KEYS Or _
          KEY_NOTIFY) And (Not &H100000))
    Private Const KEY_WRITE As Long = _
        ((KEY_SET_VALUE Or KEY_CREATE_SUB_KEY) And _
          (Not &H100000))
    Private Const FORMAT_MESSAGE_FROM_SYSTEM As Integer = &H1000

    ''' <summary>
    ''' intMode chooses the root: 1 ClassesRoot, 2 LocalMachine, 3 Users, 4 CurrentConfig, and any
    ''' other value CurrentUser. CreateSubKey opens the key or creates it. The result is never
    ''' assigned, so it is False on every path.
    ''' </summary>
    Public Function RegSetValue2(ByVal intMode As Integer, ByVal strSubKey As String, ByVal strValName As String, ByVal intType As Integer, ByVal varValue As Object) As Boolean
        ' Any exception, such as denied access or a value that cannot convert to the requested
        ' kind, jumps to ErrPoint and ends the function silently.
        On Error GoTo ErrPoint
        Dim oKey As Microsoft.Win32.RegistryKey
        If intMode = 1 Then
            oKey = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(strSubKey)
        ElseIf intMode = 2 Then
            oKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(strSubKey)
        ElseIf intMode = 3 Then
            oKey = Microsoft.Win32.Registry.Users.CreateSubKey(strSubKey)
        ElseIf intMode = 4 Then
            oKey = Microsoft.Win32.Registry.CurrentConfig.CreateSubKey(strSubKey)
        Else
            oKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(strSubKey)
        End If
        ' intType 0 writes a string and 1 writes a DWord. Any other value writes nothing, but the
        ' key has still been created.
        If intType = 0 Then
            oKey.SetValue(strValName, varValue, Microsoft.Win32.RegistryValueKind.String)
        ElseIf intType = 1 Then
            oKey.SetValue(strValName, varValue, Microsoft.Win32.RegistryValueKind.DWord)
        End If
        oKey.Close()
        Exit Function
ErrPoint:
    End Function

    ''' <summary>
    ''' Uses the same intMode mapping as RegSetValue2. OpenSubKey opens read-only and returns
    ''' Nothing for a missing key, so the result stays Nothing. GetValue also returns Nothing for a
    ''' missing value, and any exception likewise leaves Nothing.
    ''' </summary>
    Public Function RegGetValue2(ByVal intMode As Integer, ByVal strSubKey As String, ByVal strValName As String) As Object
        On Error GoTo ErrPoint
        Dim oKey As Microsoft.Win32.RegistryKey
        RegGetValue2 = Nothing
        If intMode = 1 Then
            oKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(strSubKey)
        ElseIf intMode = 2 Then
            oKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(strSubKey)
        ElseIf intMode = 3 Then
            oKey = Microsoft.Win32.Registry.Users.OpenSubKey(strSubKey)
        ElseIf intMode = 4 Then
            oKey = Microsoft.Win32.Registry.CurrentConfig.OpenSubKey(strSubKey)
        Else
            oKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(strSubKey)
        End If
        If oKey Is Nothing Then
            Exit Function
        End If
        RegGetValue2 = oKey.GetValue(strValName)
        oKey.Close()
        Exit Function
ErrPoint:
        Exit Function
    End Function

    ''' <summary>
    ''' Creates or opens the key and writes it according to lngType. It returns True only when
    ''' RegSetValueEx reports ERROR_SUCCESS. If the key cannot be created, the system's error text
    ''' appears in a MsgBox and False is returned. A lngType outside the listed cases closes the key
    ''' and returns False.
    ''' </summary>
    Public Function RegSetValue(ByVal lnghInKey As hKeyConstants, ByVal strSubKey As String, ByVal strValName As String, ByVal lngType As RegTypeConstants, ByVal varValue As Object) As Boolean

        Dim lngKeyHandle As Long
        Dim lngResult As Long
        Dim lngOutValue As Long
        Dim strOutValue As String
        Dim strParsedData As System.Text.StringBuilder

        RegSetValue = False
        lngResult = RegCreateKeyEx(lnghInKey, strSubKey, 0, "", REG_OPTION_NON_VOLATILE, KEY_ALL_ACCESS, Nothing, lngKeyHandle, 0)
        If lngResult = ERROR_SUCCESS Then

            Select Case lngType
                Case RegTypeConstants.REG_DWORD, RegTypeConstants.REG_DWORD_LITTLE_ENDIAN
                    lngOutValue = varValue
                    lngResult = RegSetValueEx(lngKeyHandle, strValName, 0, _
                                              RegTypeConstants.REG_DWORD, CStr(lngOutValue), Len(lngOutValue))
                    RegSetValue = (lngResult = ERROR_SUCCESS)
                Case RegTypeConstants.REG_SZ
                    strOutValue = CStr(varValue)
                    ' The size is in bytes plus one for the terminating null. For "1" that is 1+1
                    ' = 2, and a double-byte character adds 2, not 1.
                    lngResult = RegSetValueEx(lngKeyHandle, strValName, 0, _
                                              RegTypeConstants.REG_SZ, strOutValue, _
                                              System.Text.Encoding.Default.GetByteCount(strOutValue) + 1)
                    '.NET版（改行コードにより長さが変わる対策）追記
                    RegSetValue = (lngResult = ERROR_SUCCESS)
            End Select
            RegCloseKey(lngKeyHandle)
        Else
            ' The buffer's capacity of 255 is also passed as nSize, so the message text cannot
            ' exceed that buffer.
            strParsedData = New System.Text.StringBuilder(255)
            FormatMessage(FORMAT_MESSAGE_FROM_SYSTEM, System.IntPtr.Zero, CType(lngResult, Integer), 0, strParsedData, strParsedData.Capacity, System.IntPtr.Zero)
            MsgBox(strParsedData.ToString)
        End If
    End Function

    ''' <summary>
    ''' Returns varDefault unless both the key open and the value query succeed, so a missing key or
    ''' value yields the caller's default.
    ''' </summary>
    Public Function RegGetValue(ByVal lnghInKey As hKeyConstants, ByVal strSubKey As String, ByVal strValName As String, ByVal lngType As RegTypeConstants, ByVal varDefault As Object) As Object
        Dim lngKeyHandle As Long
        Dim lngResult As Long
        Dim lngOutValue As Long
        Dim strOutValue As String

        RegGetValue = varDefault
        ' Opens with KEY_ALL_ACCESS (&H3F) even though this method only reads.
        lngResult = RegOpenKeyEx(lnghInKey, strSubKey, 0, KEY_ALL_ACCESS, lngKeyHandle)
        If lngResult = ERROR_SUCCESS Then
            Select Case lngType
                Case RegTypeConstants.REG_DWORD, RegTypeConstants.REG_DWORD_LITTLE_ENDIAN
                    lngOutValue = 0
                    lngResult = RegQueryValueEx(lngKeyHandle, strValName, 0, _
                                                RegTypeConstants.REG_DWORD, CStr(lngOutValue), Len(lngOutValue))
                    If lngResult = ERROR_SUCCESS Then RegGetValue = lngOutValue
                Case RegTypeConstants.REG_SZ
                    ' Gives a 256-character buffer; the text is then cut at the first null. For a
                    ' stored "1" the buffer starts with "1" and a null, InStr returns 2, and Left$
                    ' keeps 1 character.
                    strOutValue = StrDup(256, " ")
                    lngResult = RegQueryValueEx(lngKeyHandle, strValName, 0, _
                                                RegTypeConstants.REG_SZ, strOutValue, Len(strOutValue))
                    If lngResult = ERROR_SUCCESS Then RegGetValue = _
                        Left$(strOutValue, InStr(strOutValue, vbNullChar) - 1)
            End Select
            lngResult = RegCloseKey(lngKeyHandle)
        End If
    End Function

    ''' <summary>
    ''' Concatenates the eighth, fifteenth and third constants, then the fifth with "v" appended,
    ''' keeping its last five characters. Because the fifth constant is five long, this drops its
    ''' first character. The result is twenty characters.
    ''' </summary>
    Public Function ProcUnSecret() As String
        ProcUnSecret = P_STR_UNSECRET8 _
                    & P_STR_UNSECRET15 _
                    & P_STR_UNSECRET3 _
                    & Right(P_STR_UNSECRET5 & "v", 5)
    End Function

    ''' <summary>
    ''' Returns False when the argument equals any of the fifteen listed constants and True
    ''' otherwise. The parameter is Object under Option Strict Off, so each comparison is
    ''' late-bound.
    ''' </summary>
    Public Function ProcUnSecretKCheck(ByVal strUnSecret As Object) As Boolean
        ProcUnSecretKCheck = True
        If strUnSecret = P_STR_UNSECRET Then
            ProcUnSecretKCheck = False
        ElseIf strUnSecret = P_STR_UNSECRET2 Then
            ProcUnSecretKCheck = False
        ElseIf strUnSecret = P_STR_UNSECRET4 Then
            ProcUnSecretKCheck = False
        ElseIf strUnSecret = P_STR_UNSECRET6 Then
            ProcUnSecretKCheck = False
        ElseIf strUnSecret = P_STR_UNSECRET7 Then
            ProcUnSecretKCheck = False
        ElseIf strUnSecret = P_STR_UNSECRET9 Then
            ProcUnSecretKCheck = False
        ElseIf strUnSecret = P_STR_UNSECRET10 Then
            ProcUnSecretKCheck = False
        ElseIf strUnSecret = P_STR_UNSECRET11 Then
            ProcUnSecretKCheck = False
        ElseIf strUnSecret = P_STR_UNSECRET13 Then
            ProcUnSecretKCheck = False
        ElseIf strUnSecret = P_STR_UNSECRET14 Then
            ProcUnSecretKCheck = False
        ElseIf strUnSecret = P_STR_UNSECRET16 Then
            ProcUnSecretKCheck = False
        ElseIf strUnSecret = P_STR_UNSECRET17 Then
            ProcUnSecretKCheck = False
        ElseIf strUnSecret = P_STR_UNSECRET18 Then
            ProcUnSecretKCheck = False
        ElseIf strUnSecret = P_STR_UNSECRET19 Then
            ProcUnSecretKCheck = False
        ElseIf strUnSecret = P_STR_UNSECRET20 Then
            ProcUnSecretKCheck = False
        End If
    End Function

    ''' <summary>
    ''' All four words are always checked, with no early exit, and lngChk only records whether any
    ''' matched. That way the registry is written at most once per call. The method returns False on
    ''' any match and True otherwise.
    ''' </summary>
    Public Function ProcUnSecretCheck(ByVal strWord1 As String, ByVal strWord2 As String, ByVal strWord3 As String, ByVal strWord4 As String) As Boolean
        Dim lngChk As Integer
        ProcUnSecretCheck = True
        lngChk = 0
        If ProcUnSecretKCheck(strWord1) = False Then
            lngChk = 1
        End If
        If ProcUnSecretKCheck(strWord2) = False Then
            lngChk = 1
        End If
        If ProcUnSecretKCheck(strWord3) = False Then
            lngChk = 1
        End If
        If ProcUnSecretKCheck(strWord4) = False Then
            lngChk = 1
        End If
        If lngChk = 1 Then
            ' RegSetValue's result is ignored, so False is returned even if the write fails.
            ' Nothing in this module writes any other value to UnSecret, so once set the flag
            ' persists across runs.
            RegSetValue(ModUnSecret.hKeyConstants.HKEY_CURRENT_USER, "Software\LorroTor\DFS", "UnSecret", ModUnSecret.RegTypeConstants.REG_SZ, "1")
            ProcUnSecretCheck = False
        End If
    End Function

    ''' <summary>
    ''' A missing key or value yields the "" default. The value goes through TextNullConv before
    ''' being compared, and only the exact string "1" leads to MainFormEnabled(False).
    ''' </summary>
    Public Sub ProUnSecretRegCheck()
        Dim varValue As String
        varValue = RegGetValue(ModUnSecret.hKeyConstants.HKEY_CURRENT_USER, "Software\LorroTor\DFS", "UnSecret", ModUnSecret.RegTypeConstants.REG_SZ, "")
        If TextNullConv(varValue) = "1" Then
            MainFormEnabled(False)
        End If
    End Sub

    Public Sub ProUnSecretRegDelete()
        ' Targets the DelPos subkey, not the DFS key holding the UnSecret flag. Win32 RegDeleteKey
        ' does not remove a key that still has subkeys, and its result is ignored here.
        RegDeleteKey(ModUnSecret.hKeyConstants.HKEY_CURRENT_USER, "Software\LorroTor\DelPos")
    End Sub

    Public Function ProcUnSecretRegTest() As Boolean
        Dim varValue As String
        ' Writes the flag unconditionally, the same write ProcUnSecretCheck makes on a match. The
        ' function's result is never assigned, so it returns False.
        RegSetValue(ModUnSecret.hKeyConstants.HKEY_CURRENT_USER, "Software\LorroTor\DFS", "UnSecret", ModUnSecret.RegTypeConstants.REG_SZ, "1")
    End Function

    ''' <summary>
    ''' Performs the same read as ProUnSecretRegCheck but only reports the flag, returning False
    ''' when it is "1", and leaves the reaction to the caller.
    ''' </summary>
    Public Function ProUnSecretRegTestCheck() As Boolean
        Dim varValue As String
        ProUnSecretRegTestCheck = True
        varValue = RegGetValue(ModUnSecret.hKeyConstants.HKEY_CURRENT_USER, "Software\LorroTor\DFS", "UnSecret", ModUnSecret.RegTypeConstants.REG_SZ, "")
        If TextNullConv(varValue) = "1" Then
            ProUnSecretRegTestCheck = False
        End If

    End Function
End Module
