''' <summary>
''' The FDS game table: for each of 293 games its ID, title and the start of its CRCs in FDS_crc_tbl
''' (four per-side counts, then the CRCs). The data is a game database that can't be had here, so
''' the table is empty: no ID matches.
''' </summary>
Module CRC_FDS_TBL
    Public FDS_gid_tbl() As String = Enumerable.Repeat("", 293).ToArray()
    Public FDS_nam_tbl(292) As String
    Public FDS_ptr_tbl(292) As Integer
    Public FDS_crc_tbl(3) As UInt32
End Module

''' <summary>The NES CRC table, 4 bytes (big-endian) a game, read from the NES_CRC_TBL resource at start.</summary>
Module NES_CRC_TBLX
    Public nes_crc_tbl() As Byte
End Module
