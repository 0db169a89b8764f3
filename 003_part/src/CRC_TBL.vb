''' <summary>
''' Module members are shared process-wide. The name tables are game databases that can't be had here,
''' so each starts empty: no CRC matches.
''' </summary>
Module CRC_TBL

    Public nes_nam_tbl() As String = {}

    Public GB_NAM_TBL() As Byte = {}

    Public PCE_crc_tbl() As Integer = {}
    Public PCE_nam_tbl() As String = {}

    Public GG_crc_tbl() As Integer = {}
    Public GG_nam_tbl() As String = {}

    Public MSX_crc_tbl() As Integer = {}
    Public MSX_nam_tbl() As String = {}

    Public SMS_crc_tbl() As Integer = {}
    Public SMS_nam_tbl() As String = {}

    Public NGP_crc_tbl() As Integer = {}
    Public NGP_nam_tbl() As String = {}


End Module
