''' <summary>
''' The standard reflected CRC-32 (polynomial EDB88320). Compute(UInt32.MaxValue, buf, len) gives
''' zlib's crc32 of the first len bytes.
''' </summary>
Public Class CRC32
    Private Shared ReadOnly テーブル() As UInt32 = CRCテーブル作成()

    Private Shared Function CRCテーブル作成() As UInt32()
        Dim tbl(255) As UInt32
        For n As UInteger = 0 To 255
            Dim c As UInt32 = n
            For k = 0 To 7
                c = If((c And 1UI) <> 0, &HEDB88320UI Xor (c >> 1), c >> 1)
            Next
            tbl(n) = c
        Next
        Return tbl
    End Function

    Public Shared Function Compute(ByVal seed As UInt32, ByVal buf() As Byte, ByVal len As Integer) As UInt32
        Dim c As UInt32 = seed
        For i = 0 To len - 1
            c = テーブル((c Xor buf(i)) And &HFFUI) Xor (c >> 8)
        Next
        Return c Xor &HFFFFFFFFUI
    End Function
End Class
