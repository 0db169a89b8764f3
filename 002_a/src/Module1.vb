''' <summary>
''' Wraps the ANSI Windows profile functions to read and write single INI keys. GetIni passes a
''' 255-character buffer and keeps the text up to the first null character that the call writes.
''' PutIni writes the value under the given section and key. Both show any exception in a message
''' box instead of raising it. When that happens, GetIni returns Nothing because its result is never
''' assigned.
''' </summary>
Module Module1

    Public Declare Function WritePrivateProfileString Lib _
    "KERNEL32.DLL" Alias "WritePrivateProfileStringA" _
    (ByVal lpAppName As String, _
    ByVal lpKeyName As String, ByVal lpString As String, _
    ByVal lpFileName As String) As Integer
    Public Declare Function GetPrivateProfileString Lib _
    "KERNEL32.DLL" Alias "GetPrivateProfileStringA" _
    (ByVal lpAppName As String, _
    ByVal lpKeyName As String, ByVal lpDefault As String, _
    ByVal lpReturnedString As String, ByVal nSize As Integer, _
    ByVal lpFileName As String) As Integer

    Public Function GetIni(ByVal ApName As String, _
                            ByVal KeyName As String, _
                            ByVal Defaults As String, _
                            ByVal Filename As String) As String

        Try
            Dim Buf As String
            Buf = Space(255)
            GetPrivateProfileString(ApName, KeyName, Defaults, _
                Buf, Len(Buf), Filename)

            GetIni = Left(Buf, InStr(Buf, Chr(0)) - 1)
        Catch et As Exception
            MessageBox.Show(et.ToString())
        End Try

    End Function

    Public Sub PutIni(ByVal ApName As String, _
                        ByVal KeyName As String, _
                        ByVal Param As String, _
                        ByVal Filename As String)
        Try
            WritePrivateProfileString(ApName, KeyName, Param, _
                Filename)
        Catch et As Exception
            MessageBox.Show(et.ToString())
        End Try

    End Sub

End Module
