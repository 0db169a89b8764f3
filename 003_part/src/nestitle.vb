' Exposes one module-level byte array, shared program-wide without qualification.
Imports Microsoft.Win32


Module nestitle
    ''' <summary>
    ''' Starts as Nothing, since no size or contents are set here.
    ''' </summary>
    Public nestitleテーブル As Byte()


End Module
