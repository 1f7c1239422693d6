''' <summary>
''' Reads and writes settings in Windows INI files through the ANSI profile-string API. GetIni and
''' PutIni take any section, key and file. The four short wrappers fix the file to
''' "&lt;AssemblyName&gt;.ini" beside the executable, with section "Main" for puti/geti and "Edit"
''' for puti_e/geti_e. Errors inside the wrappers are dropped by On Error Resume Next.
''' </summary>
Module M_ini_file
    Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias "WritePrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Values come back in a space-filled 255-character buffer, so longer values are cut short by
    ''' the API. The API puts a null after the value, and the text is cut just before the first
    ''' Chr(0). For example, "abc" fills the buffer as "abc", Chr(0) and spaces; InStr gives 4, so
    ''' Left returns "abc".
    ''' </summary>
    Public Function GetIni(ByVal ApName As String, ByVal KeyName As String, ByVal Defaults As String, ByVal Filename As String) As String
        Dim Ret As String
        '文字列を格納するバッファを確保
        Ret = Space(255)
        '設定値を取得
        GetPrivateProfileString(ApName, KeyName, Defaults, Ret, Len(Ret), Filename)
        'Return 変数に値を返す
        Return Left(Ret, InStr(Ret, Chr(0)) - 1)
    End Function

    Public Sub PutIni(ByVal ApName As String, ByVal KeyName As String, ByVal Param As String, ByVal Filename As String)
        '値を書き込む
        WritePrivateProfileString(ApName, KeyName, Param, Filename)
    End Sub

    Public Sub puti(ByVal item As String, ByVal data As String)
        On Error Resume Next
        PutIni("Main", item, data, System.Windows.Forms.Application.StartupPath & "\" & My.Application.Info.AssemblyName & ".ini")
    End Sub

    ''' <summary>
    ''' No return type is declared, so the result is typed Object and holds the string.
    ''' </summary>
    Public Function geti(ByVal item As String)
        On Error Resume Next
        ' A missing key or file yields the default "", so callers can't tell it apart from an
        ' empty value.
        Return GetIni("Main", item, "", System.Windows.Forms.Application.StartupPath & "\" & My.Application.Info.AssemblyName & ".ini")
    End Function
    Public Sub puti_e(ByVal item As String, ByVal data As String)
        On Error Resume Next
        PutIni("Edit", item, data, System.Windows.Forms.Application.StartupPath & "\" & My.Application.Info.AssemblyName & ".ini")
    End Sub

    Public Function geti_e(ByVal item As String)
        On Error Resume Next
        Return GetIni("Edit", item, "", System.Windows.Forms.Application.StartupPath & "\" & My.Application.Info.AssemblyName & ".ini")
    End Function
End Module
