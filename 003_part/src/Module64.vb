' Wraps two native extraction entry points, LMzip64 and LMlha64, passing a command line and output
' buffer and returning the native integer result unchanged.
Option Compare Text

Module Module64
    Private Declare Function Unzip Lib "LMzip64" (ByVal hwnd As IntPtr, ByVal szCmdLine As String, ByVal szOutput() As Byte, ByVal dwSize As Integer) As Integer
    Private Declare Function Unlha Lib "LMlha64" (ByVal hwnd As IntPtr, ByVal szCmdLine As String, ByVal szOutput() As Byte, ByVal dwSize As Integer) As Integer

    Public Function BIT64_ZIP(ByVal CmdLine As String, ByVal Output() As Byte) As Integer
        Dim i As Integer
        ' Passes a zero window handle and a fixed size of 4096, whatever Output's actual length.
        i = Unzip(0, CmdLine, Output, 4096)
        Return i
    End Function
    Public Function BIT64_LHA(ByVal CmdLine As String, ByVal Output() As Byte) As Integer
        Dim i As Integer
        ' Uses the same zero handle and fixed 4096 size as the ZIP wrapper.
        i = Unlha(0, CmdLine, Output, 4096)
        Return i
    End Function
End Module
