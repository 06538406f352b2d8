''' <summary>
''' Reads and writes single keys in Windows INI files through the ANSI private-profile functions;
''' each call names its section, key and file, and no state is kept.
''' </summary>
Module INICntrol

    'using INI file
    Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias "WritePrivateProfileStringA" ( _
    ByVal lpAppName As String, _
    ByVal lpKeyName As String, _
    ByVal lpString As String, _
    ByVal lpFileName As String) As Integer

    Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileStringA" ( _
    ByVal lpAppName As String, _
    ByVal lpKeyName As String, _
    ByVal lpDefault As String, _
    ByVal lpReturnedString As String, _
    ByVal nSize As Integer, _
    ByVal lpFileName As String) As Integer


    'KEY取得
    Public Function GetIni(ByVal ApName As String, ByVal KeyName As String, ByVal Defaults As String, ByVal Filename As String) As String

        Dim retstr As String

        retstr = Space(2048)
        ' The API copies the value, or Defaults when the key is absent, into this buffer and
        ' null-terminates it; with 2048 characters, at most 2047 come back.
        GetPrivateProfileString(ApName, KeyName, Defaults, retstr, Len(retstr), Filename)
        GetIni = Left(retstr, InStr(retstr, vbNullChar) - 1)

    End Function

    'Parameter Write
    Public Sub PutIni(ByVal ApName As String, ByVal KeyName As String, ByVal Param As String, ByVal Filename As String)

        WritePrivateProfileString(ApName, KeyName, Param, Filename)

    End Sub


End Module
