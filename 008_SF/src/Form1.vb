' Holds per-slot state for eight slots (indices 0 to 7), covering file names, byte buffers,
' titles, flags and slot controls, and its constructor just runs the designer setup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim timer_ctr As Integer
    Dim 初期設定完了 As Integer

    Public データ１() As Byte
    Public WriteData() As Byte
    ''' <summary>
    ''' VB bounds are inclusive, so (7) gives eight entries, matching the other per-slot arrays.
    ''' </summary>
    Dim FILENAME(7) As String
    Dim FILENAME_BITMAP(7) As String

    ''' <summary>
    ''' Each starts as a one-byte array (bound 0) rather than Nothing, so Length is 1 until
    ''' reassigned.
    ''' </summary>
    Dim SMC_ROM_FILE0(0)  As Byte
    Dim SMC_ROM_FILE1(0)  As Byte
    Dim SMC_ROM_FILE2(0)  As Byte
    Dim SMC_ROM_FILE3(0)  As Byte
    Dim SMC_ROM_FILE4(0)  As Byte
    Dim SMC_ROM_FILE5(0)  As Byte
    Dim SMC_ROM_FILE6(0)  As Byte
    Dim SMC_ROM_FILE7(0)  As Byte

    Dim SFM_FILE_CONB() As Byte

    Dim Hidden_Sector_C0(255) As Byte
    Dim Hidden_Sector_E0(255) As Byte

    Dim bitmap1(0) As Byte
    Dim bitmap2(0) As Byte
    Dim bitmap3(0) As Byte
    Dim bitmap4(0) As Byte
    Dim bitmap5(0) As Byte
    Dim bitmap6(0) As Byte
    Dim bitmap7(0) As Byte

    ''' <summary>
    ''' 8 by 21 bytes: the first index picks the slot, the second runs 0 to 20.
    ''' </summary>
    Dim SMC_ROM_TITLE(7, 20) As Byte
    Dim SMC_ROM_FILE(7) As Object
    Dim bitmap(7) As Object
    Dim チェック初期 As Boolean = False
    Dim ROM_SET(7) As Boolean
    Dim TB_ROMFILE_NAME(7) As TextBox
    Dim TextBox_bitmap(7) As TextBox
    Dim Label_TITLE(7) As Label
    Dim Label_MODE(7) As Label
    Dim Label_ROMSIZE(7) As Label
    Dim Label_SRAMSIZE(7) As Label
    Dim Button_クリア(7) As Button
    Dim Hidden_Sector(7, 2) As Integer
    Dim カセット認識エラー As Boolean
    Dim SFM_BITMAP(287, 2) As Integer
    Dim SFM_BMP(7, 23) As Byte

    Dim seq_no As Integer = 0
    Dim no As Integer
    Dim メニュー保存 As Boolean = False

    Public ファイルデータ As Boolean


    ''' <summary>
    ''' 256 Integers, all zero until filled.
    ''' </summary>
    Public CRC32Table(255) As Integer

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
