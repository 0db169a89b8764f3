Imports System.Drawing.Text

''' <summary>
''' The program's globals, the PIC32 USB I/O board's DLL and the bus calls built on it. The board
''' takes a byte code: &amp;H31/&amp;H32/&amp;H34 address low/middle/high, &amp;H33 control port, &amp;H35
''' data port direction, &amp;H87 latch, &amp;H30 a data byte written at the address, &amp;H40 one byte
''' read there, &amp;H60 a block read (length in bytes 1 to 3); what is read comes back through
''' DLL_USB_READ.
''' </summary>
Module Module1
    Public CUSB_HANDLE As Integer
    Public オープンＳＷ As Integer
    Public 書込中SW As Integer
    Public マルチカート作成中 As Integer
    ''' <summary>1: the flash is written 128 bytes a command, with a status check each.</summary>
    Public sw128 As Integer = 1
    Public アドレス As Integer
    Public メッセージ As String
    Public LIST1 As ListView
    Public メイン_HDL As Form1
    ''' <summary>The hex dump's tables: each byte's two hex digits, and the character shown for it.</summary>
    Public 表示１６進文字列(255) As String
    Public 表示文字列(255) As String

    Public Declare Function DLL_USB_INIT Lib "pic32usb.dll" (ByRef handle As Integer, ByVal firmware() As Byte, ByVal mode() As Byte) As Integer
    Public Declare Function DLL_USB_CLOSE Lib "pic32usb.dll" (ByVal handle As Integer) As Integer
    Public Declare Function DLL_USB_WRITE Lib "pic32usb.dll" (ByVal handle As Integer, ByVal data() As Byte, ByVal length As Integer) As Integer
    Public Declare Function DLL_USB_READ Lib "pic32usb.dll" (ByVal handle As Integer, ByVal data() As Byte, ByVal length As Integer) As Integer

    Public Sub 表示１６進文字列テーブル初期設定()
        For i = 0 To 255
            表示１６進文字列(i) = Hex(i).PadLeft(2, "0"c)
        Next
    End Sub

    Public Sub 表示文字列テーブル初期設定()
        For i = 0 To 255
            表示文字列(i) = If(i >= &H20 AndAlso i < &H7F, Chr(i), ".")
        Next
    End Sub

    Public Sub カメレオン初期設定()
        カメレオン入出力ポート設定(&HFF)
        カメレオン制御ポート設定(&HF)
    End Sub

    Public Sub カメレオン入出力ポート設定(ByVal データ As Integer)
        カメレオンコマンド書込(New Byte() {&H35, CByte(データ And &HFF)}, 2)
    End Sub

    Public Sub カメレオン制御ポート設定(ByVal データ As Integer)
        カメレオンコマンド書込(New Byte() {&H33, CByte(データ And &HFF)}, 2)
    End Sub

    Public Sub アドレス設定(ByVal アドレス As Integer)
        カメレオンコマンド書込(New Byte() {&H31, CByte(アドレス And &HFF), &H32, CByte((アドレス >> 8) And &HFF), &H34, CByte((アドレス >> 16) And &HFF)}, 6)
    End Sub

    Public Sub カメレオンコマンド書込(ByVal コマンド() As Byte, ByVal 長さ As Integer)
        DLL_USB_WRITE(CUSB_HANDLE, コマンド, 長さ)
    End Sub

    Public Sub カメレオンデータ読取(ByVal データ() As Byte, ByVal 長さ As Integer)
        DLL_USB_READ(CUSB_HANDLE, データ, 長さ)
    End Sub

    ''' <summary>
    ''' A menu title picture: a 192×12 two-colour BMP (62-byte header, rows of 24 bytes bottom up)
    ''' with the text drawn in black on white.
    ''' </summary>
    Public Function BMP文字変換(ByVal 文字列 As String) As Byte()
        Dim bmp(62 + 24 * 12 - 1) As Byte
        Dim header() As Integer = {&H4D42, bmp.Length, 0, 62, 40, 192, 12, &H10001, 0, 24 * 12, 0, 0, 2, 0, 0, &HFFFFFF}
        Buffer.BlockCopy(BitConverter.GetBytes(CShort(&H4D42)), 0, bmp, 0, 2)
        For i = 1 To header.Length - 1
            Buffer.BlockCopy(BitConverter.GetBytes(header(i)), 0, bmp, 2 + (i - 1) * 4, 4)
        Next
        Using picture As New Bitmap(192, 12), g = Graphics.FromImage(picture), font As New Font(FontFamily.GenericSansSerif, 8, GraphicsUnit.Pixel)
            g.Clear(Color.White)
            g.TextRenderingHint = TextRenderingHint.SingleBitPerPixelGridFit
            g.DrawString(文字列, font, Brushes.Black, 0, 0)
            For y = 0 To 11
                For x = 0 To 191
                    If picture.GetPixel(x, y).GetBrightness() >= 0.5 Then
                        bmp(62 + (11 - y) * 24 + x \ 8) = bmp(62 + (11 - y) * 24 + x \ 8) Or CByte(&H80 >> (x Mod 8))
                    End If
                Next
            Next
        End Using
        Return bmp
    End Function
End Module

''' <summary>The board's firmware, handed to DLL_USB_INIT: vendor data that can't be had here, so a placeholder.</summary>
Module fw_bin_DEF
    Public fw_bin_HEX() As Byte = {0}
End Module
