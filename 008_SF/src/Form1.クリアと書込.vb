' Manages the form's numbered ROM slots and writes a cartridge's flash and save memory. Each slot
' index keys a row of controls plus a Hidden_Sector size triple (0 device, 1 SRAM, 2 ROM). A clear
' button empties its slot and moves entry back to the previous slot. 隠しセクター and マルチメニュー turn those
' sizes, and their sums over earlier slots, into 256-byte hidden sector images and 8 KiB menu
' records in SFM_FILE_CONB. フラッシュ書込み writes the hidden sectors and a given image, split at 2 MiB
' between the C00000 and E00000 areas, and checks each step by reading it back and comparing CRC32
' strings against データ１; SRAMクリア does the same for a zeroed 32 KiB save area.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Slots above 0 are allowed only when slot 0's title label matches the menu program title
    ''' exactly, including the trailing spaces that pad it to 21 characters, the same width as the
    ''' title bytes copied in マルチメニュー. Otherwise the user is warned, slot INDEX is cleared and False
    ''' is returned. Slot 0 always passes.
    ''' </summary>
    Function メニュー確認(INDEX As Integer) As Boolean
        メニュー確認 = True
        If INDEX > 0 AndAlso Label_TITLE0.Text <> "MENU PROGRAM         " Then
            MsgBox("複数書込みの場合は、" & vbCrLf & "「menu / 1」にROMタイトル「MENU PROGRAM」のsmcファイルをセットして下さい。", _
                   MsgBoxStyle.Exclamation, "MENU PROGRAM エラー")
            クリア(INDEX)
            メニュー確認 = False
        End If
    End Function

    '========================================================================================
    '   書込みデータの種類選択
    '========================================================================================
    Private Sub Button_クリア1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_クリア1.Click
        クリア_ボタン(1)
    End Sub
    Private Sub Button_クリア2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_クリア2.Click
        クリア_ボタン(2)
    End Sub
    Private Sub Button_クリア3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_クリア3.Click
        クリア_ボタン(3)
    End Sub
    Private Sub Button_クリア4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_クリア4.Click
        クリア_ボタン(4)
    End Sub
    Private Sub Button_クリア5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_クリア5.Click
        クリア_ボタン(5)
    End Sub
    Private Sub Button_クリア6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_クリア6.Click
        クリア_ボタン(6)
    End Sub
    Private Sub Button_クリア7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_クリア7.Click
        クリア_ボタン(7)
    End Sub

    ''' <summary>
    ''' Resets one slot's labels to dashes and zeroes its three Hidden_Sector sizes, so a cleared
    ''' slot adds nothing to the running totals that 隠しセクター and マルチメニュー compute for later slots.
    ''' </summary>
    Sub クリア(INDEX As Integer)
        TB_ROMFILE_NAME(INDEX).Text = ""
        ' The bitmap name is cleared only for slots above 0; slot 0 holds the menu program.
        If INDEX > 0 Then
            TextBox_bitmap(INDEX).Text = ""
        End If
        Label_TITLE(INDEX).Text = "----------------"
        Label_MODE(INDEX).Text = "----"
        Label_ROMSIZE(INDEX).Text = "-"
        Label_SRAMSIZE(INDEX).Text = "-"
        Hidden_Sector(INDEX, 0) = 0
        Hidden_Sector(INDEX, 1) = 0
        Hidden_Sector(INDEX, 2) = 0
    End Sub

    ''' <summary>
    ''' Clears slot INDEX and moves the editing point back one slot: file entry and drag-and-drop
    ''' pass from INDEX to INDEX-1, this clear button is disabled and the previous one re-enabled.
    ''' INDEX must be at least 1 because INDEX-1 is used unguarded; the INDEX &gt; 1 test keeps
    ''' Button_クリア(0) untouched.
    ''' </summary>
    Sub クリア_ボタン(INDEX As Integer)
        クリア(INDEX)
        If INDEX > 1 Then
            Button_クリア(INDEX - 1).Enabled = True
        End If
        Button_クリア(INDEX).Enabled = False
        TB_ROMFILE_NAME(INDEX - 1).Enabled = True
        TB_ROMFILE_NAME(INDEX).Enabled = False
        TB_ROMFILE_NAME(INDEX - 1).AllowDrop = True
        TB_ROMFILE_NAME(INDEX).AllowDrop = False
        TextBox_bitmap(INDEX).Enabled = False
        ' The slot is marked as holding no ROM before F_Bブロック数 runs for the preceding slot.
        ROM_SET(INDEX) = False
        F_Bブロック数(INDEX - 1)
    End Sub

    Sub ビットマップクリア(INDEX As Integer)
        TextBox_bitmap(INDEX).Text = ""
    End Sub
    '========================================================================================
    '   フラッシュデータ書込み処理
    '========================================================================================
    Sub フラッシュ書込み(W_FILE As Byte(), SEC_C0 As Byte(), SEC_E0 As Byte(), SEC_E0_BO As Boolean)

        カセット認識エラー = False
        'クロックカウンタの初期化
        IO基本設定()
        ' Returns before anything is written when no device is recognised at C00000. カセット認識エラー is
        ' the only failure reported to the caller; CRC mismatches below are only logged.
        If デバイス読込(&HC00000) = False Then
            カセット認識エラー = True
            Return
        End If

        ListView1.Items.Add(New ListViewItem(New String() {"C00000エリア : ブートセクター書込中"}))
        ListView1.EnsureVisible(ListView1.Items.Count - 1)

        '隠しセクタ書込
        隠しセクター書込(SEC_C0, &HC00000)

        '隠しセクタ読込
        隠しセクター読込(&HC00000)

        ' データ１ is read as the buffer filled by the preceding read-back. Equal CRC32 strings for
        ' the source and that buffer mean the hidden sector verified, and a mismatch does not stop
        ' the write.
        Dim crc1 As String = CRC計算(SEC_C0, 0, SEC_C0.Length - 1)
        Dim crc3 As String = CRC計算(データ１, 0, データ１.Length - 1)
        If crc1 = crc3 Then
            ListView1.Items.Add(New ListViewItem(New String() {"C00000エリア : ブートセクター書込完了 [CRC32一致]"}))
            ListView1.EnsureVisible(ListView1.Items.Count - 1)
        Else
            ListView1.Items.Add(New ListViewItem(New String() {"C00000エリア : 書込ファイルとCRC32が一致しません。[エラー]"}))
            ListView1.EnsureVisible(ListView1.Items.Count - 1)
        End If


        ' The E00000 hidden sector is optional. When requested, the device is re-initialised and
        ' checked at that base, and a failure returns after the C00000 sector has already been
        ' written.
        If SEC_E0_BO = True Then

            ListView1.Items.Add(New ListViewItem(New String() {"E00000エリア : ブートセクター書込中"}))
            ListView1.EnsureVisible(ListView1.Items.Count - 1)

            'クロックカウンタの初期化
            IO基本設定()

            'デバイスチェック
            If デバイス読込(&HE00000) = False Then
                カセット認識エラー = True

                Return
            End If

            '隠しセクタ書込
            隠しセクター書込(SEC_E0, &HE00000)

            '隠しセクタ読込
            隠しセクター読込(&HE00000)

            Dim crc_e0 As String = CRC計算(SEC_E0, 0, SEC_E0.Length - 1)
            Dim crc_e0_2 As String = CRC計算(データ１, 0, データ１.Length - 1)
            If crc_e0 = crc_e0_2 Then
                ListView1.Items.Add(New ListViewItem(New String() {"E00000エリア : ブートセクター書込完了 [CRC32一致]"}))
                ListView1.EnsureVisible(ListView1.Items.Count - 1)
            Else
                ListView1.Items.Add(New ListViewItem(New String() {"E00000エリア : 書込ファイルとCRC32が一致しません。[エラー]"}))
                ListView1.EnsureVisible(ListView1.Items.Count - 1)
            End If

        End If

        Dim B_data As Byte() = Nothing
        Dim B_data2 As Byte() = Nothing

        ' Splits the image at 2 MiB: the first &H200000 bytes go to C00000 and the rest to E00000.
        ' A 3 MiB file (&H300000) gives B_data &H200000 bytes and B_data2 &H100000. At or under 2
        ' MiB, B_data2 is a one-byte placeholder, and the same length test below keeps it from
        ' being written.
        If W_FILE.Length > &H200000 Then
            ReDim B_data(&H1FFFFF)
            ReDim B_data2((W_FILE.Length - &H200000) - 1)
            Array.Copy(W_FILE, 0, B_data, 0, &H200000)
            Array.Copy(W_FILE, &H200000, B_data2, 0, B_data2.Length)
        Else
            ReDim B_data(W_FILE.Length - 1)
            ReDim B_data2(0)
            Array.Copy(W_FILE, 0, B_data, 0, B_data.Length)
        End If
        'プログレスバーの初期化
        ProgressBar1.Value = 0
        ProgressBar1.Minimum = 0
        ' The range covers the whole image, both areas, not just B_data.
        ProgressBar1.Maximum = W_FILE.Length - 1

        'フラッシュROM書き込み
        SFM書込(B_data, &HC00000)
        ' Lets the log and progress bar repaint between the write and the verifying read.
        My.Application.DoEvents()

        ' Reads back exactly B_data.Length bytes from C00000, so the CRC below covers the same
        ' span as the source.
        ROM_SRAM読込(0, &HC00000, B_data.Length, 9)

        Dim crc As String = CRC計算(B_data, 0, B_data.Length - 1)
        Dim crc2 As String = CRC計算(データ１, 0, データ１.Length - 1)
        If crc = crc2 Then
            ListView1.Items.Add(New ListViewItem(New String() {"C00000エリア : 書込完了 [CRC32一致]"}))
            ListView1.EnsureVisible(ListView1.Items.Count - 1)
        Else
            ListView1.Items.Add(New ListViewItem(New String() {"C00000エリア : 書込ファイルとCRC32が一致しません。[エラー]"}))
            ListView1.EnsureVisible(ListView1.Items.Count - 1)
        End If

        ' The second area is written and verified only under the same length test used for the
        ' split.
        If W_FILE.Length > &H200000 Then

            ListView1.Items.Add(New ListViewItem(New String() {""}))
            ListView1.EnsureVisible(ListView1.Items.Count - 1)

            SFM書込(B_data2, &HE00000)
            My.Application.DoEvents()

            ROM_SRAM読込(0, &HE00000, B_data2.Length, 9)

            Dim crc_others As String = CRC計算(B_data2, 0, B_data2.Length - 1)
            Dim crc_others2 As String = CRC計算(データ１, 0, データ１.Length - 1)
            If crc_others = crc_others2 Then
                ListView1.Items.Add(New ListViewItem(New String() {"E00000エリア : 書込完了 [CRC32一致]"}))
                ListView1.EnsureVisible(ListView1.Items.Count - 1)
            Else
                ListView1.Items.Add(New ListViewItem(New String() {"E00000エリア : 書込ファイルとCRC32が一致しません。[エラー]"}))
                ListView1.EnsureVisible(ListView1.Items.Count - 1)
            End If
        End If

        ListView1.Items.Add(New ListViewItem(New String() {""}))
        ListView1.EnsureVisible(ListView1.Items.Count - 1)

        'プログレスバーの初期化
        ProgressBar1.Value = 0
    End Sub
    '========================================================================================
    '   SRAMデータ書込み処理
    '========================================================================================
    Sub SRAMクリア()
        ' ReDim without Preserve yields &H8000 (32 KiB) zero bytes, which are the expected content
        ' after clearing.
        ReDim WriteData(&H7FFF)

        ListView1.Items.Add(New ListViewItem(New String() {"セーブデータ : クリア中"}))
        ListView1.EnsureVisible(ListView1.Items.Count - 1)
        My.Application.DoEvents()

        'プログレスバーの初期化
        ProgressBar1.Value = 0
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = WriteData.Length - 1
        'SRAM書き込み
        セーブ読書.SRAM_WRITE2(&H2, &H306000, &H8000, 1, 9)
        ' Reads the same &H8000 bytes at &H306000 back in mode 2. The CRC of the zeroed WriteData
        ' is the expected value, and a mismatch asks the user to rewrite.
        ROM_SRAM読込(2, &H306000, &H8000, 9)


        Dim crc_others As String = CRC計算(WriteData, 0, WriteData.Length - 1)
        Dim crc_others2 As String = CRC計算(データ１, 0, データ１.Length - 1)
        If crc_others = crc_others2 Then
            ListView1.Items.Add(New ListViewItem(New String() {"セーブデータ : クリア完了 [CRC32一致]"}))
            ListView1.EnsureVisible(ListView1.Items.Count - 1)
        Else
            ListView1.Items.Add(New ListViewItem(New String() {"セーブデータ : 書込みデータとCRC32が一致しません。"}))
            ListView1.Items.Add(New ListViewItem(New String() {"再度、書換してください。"}))
            ListView1.EnsureVisible(ListView1.Items.Count - 1)
        End If

        ListView1.Items.Add(New ListViewItem(New String() {""}))
        ListView1.EnsureVisible(ListView1.Items.Count - 1)

        'プログレスバーの初期化
        ProgressBar1.Value = 0
    End Sub
    '===============================================================================
    '   隠しセクター設定
    '===============================================================================
    Sub 隠しセクター(CUNT As Integer)
        Dim LP As Integer
        'すべて消去
        For LP = 0 To 255
            ' Both 256-byte images start as &HFF, the erased flash value, so any byte not set
            ' below stays &HFF.
            Hidden_Sector_C0(LP) = &HFF
            Hidden_Sector_E0(LP) = &HFF
        Next
        'Product Code
        Hidden_Sector_C0(1) = &H11
        ' Product code bytes sit at odd offsets 1 to 15. The slot loop writes only even offsets,
        ' so these survive within entries 0 and 1, and the odd bytes of later entries stay &HFF.
        Hidden_Sector_C0(3) = &H22
        Hidden_Sector_C0(5) = &H99
        Hidden_Sector_C0(7) = &H12
        Hidden_Sector_C0(9) = &H31
        Hidden_Sector_C0(11) = &H23
        Hidden_Sector_C0(13) = &H59
        Hidden_Sector_C0(15) = &H59


        ' Slot LP fills the even bytes of the 8-byte entry starting at LP*8, for CUNT entries.
        For LP = 0 To CUNT - 1
            Dim rom_size As Integer = Hidden_Sector(LP, 2)
            Dim sram_size As Integer = Hidden_Sector(LP, 1)
            Dim device_size As Integer = Hidden_Sector(LP, 0)

            Dim size2 As String
            Dim rom_size_conb As String
            Dim sram_size_conb As String
            Dim device_size_conb As String

            Dim data1, data2, data2b As Integer

            size2 = "0"

            ' ROM size becomes a 2-bit code: 0 gives 11, 1 gives 00, 2 to 4 give 01, and anything
            ' larger gives 10.
            If rom_size = 0 Then
                rom_size_conb = "11"
            ElseIf rom_size = 1 Then
                rom_size_conb = "00"
            ElseIf rom_size >= 2 AndAlso rom_size <= 4 Then
                rom_size_conb = "01"
            ElseIf rom_size >= 5 AndAlso rom_size <= 16 Then
                rom_size_conb = "10"
            Else
                rom_size_conb = "10"
            End If

            ' SRAM sizes 1 to 8 map to their value minus 1 in 3 bits; any other value, including
            ' 0, gives 000.
            If sram_size = 1 Then
                sram_size_conb = "000"
            ElseIf sram_size = 2 Then
                sram_size_conb = "001"
            ElseIf sram_size = 3 Then
                sram_size_conb = "010"
            ElseIf sram_size = 4 Then
                sram_size_conb = "011"
            ElseIf sram_size = 5 Then
                sram_size_conb = "100"
            ElseIf sram_size = 6 Then
                sram_size_conb = "101"
            ElseIf sram_size = 7 Then
                sram_size_conb = "110"
            ElseIf sram_size = 8 Then
                sram_size_conb = "111"
            Else
                sram_size_conb = "000"
            End If

            If device_size = 1 Then
                device_size_conb = "00"
            ElseIf device_size = 2 Then
                device_size_conb = "01"
            Else
                device_size_conb = "00"
            End If
            ' Packs device (2 bits), a 0 bit, SRAM (3 bits) and ROM (2 bits) into one byte. Device
            ' 2, SRAM 3 and ROM 4 give 01 0 010 01 = &H49. An empty slot (all sizes 0) gives
            ' 00000011 = &H03.
            data1 = Convert.ToInt32(device_size_conb & size2 & sram_size_conb & rom_size_conb, 2)

            ' data2 and data2b are paired: &HAA/&HAA with no ROM, &H29/&H4A for device size 1, and
            ' &H61/&HA5 for device size 2. Only these device sizes are mapped when ROM is present.
            If rom_size = 0 Then
                data2 = &HAA
            ElseIf device_size = 1 AndAlso rom_size > 0 Then
                data2 = &H29
            ElseIf device_size = 2 AndAlso rom_size > 0 Then
                data2 = &H61
            End If

            If rom_size = 0 Then
                data2b = &HAA
            ElseIf device_size = 1 AndAlso rom_size > 0 Then
                data2b = &H4A
            ElseIf device_size = 2 AndAlso rom_size > 0 Then
                data2b = &HA5
            End If

            Dim data3 As Integer
            If LP = 0 Then
                data3 = 0
            Else
                Dim SRAM_SIZE_TOTAL As Integer = 0
                Dim ROM_SIZE_TOTAL As Integer = 0
                Dim SRAM_SIZE_Value As Integer = 0
                Dim ROM_SIZE_Value As Integer = 0
                For LP2 = 0 To LP - 1
                    SRAM_SIZE_Value = Hidden_Sector(LP2, 1)
                    ROM_SIZE_Value = Hidden_Sector(LP2, 2)
                    SRAM_SIZE_TOTAL = SRAM_SIZE_TOTAL + SRAM_SIZE_Value
                    ROM_SIZE_TOTAL = ROM_SIZE_TOTAL + ROM_SIZE_Value
                Next
                ' Encodes the totals of all earlier slots: SRAM total in the high nibble and ROM
                ' total, wrapped to 4 bits, in the low nibble. Earlier slots with ROM 4, SRAM 1
                ' and ROM 8, SRAM 2 give 3 and 12, so data3 = &H30 + &H0C = &H3C. A ROM total of
                ' 20 would keep only 4. Slot 0 has nothing before it, so it gets 0.
                data3 = (SRAM_SIZE_TOTAL << 4) + (ROM_SIZE_TOTAL And &HF)
            End If

            Hidden_Sector_C0(0 + (LP * 8)) = data1
            Hidden_Sector_C0(2 + (LP * 8)) = data2
            Hidden_Sector_C0(4 + (LP * 8)) = data2b
            Hidden_Sector_C0(6 + (LP * 8)) = data3

        Next

        'FIX
        Hidden_Sector_C0(&HF0) = &H83
        ' The constant trailer at &HF0 to &HFF is written after the slot loop, so it wins over any
        ' slot entry that reaches that far.
        Hidden_Sector_C0(&HF1) = &H52
        Hidden_Sector_C0(&HF2) = &H83
        Hidden_Sector_C0(&HF3) = &H73
        Hidden_Sector_C0(&HF4) = &H81
        Hidden_Sector_C0(&HF5) = &H5B
        Hidden_Sector_C0(&HF6) = &H95
        Hidden_Sector_C0(&HF7) = &H69
        Hidden_Sector_C0(&HF8) = &H82
        Hidden_Sector_C0(&HF9) = &HC5
        Hidden_Sector_C0(&HFA) = &H82
        Hidden_Sector_C0(&HFB) = &HB7
        Hidden_Sector_C0(&HFC) = &H81
        Hidden_Sector_C0(&HFD) = &H49
        Hidden_Sector_C0(&HFE) = &H81
        Hidden_Sector_C0(&HFF) = &H49

        'Product Code
        Hidden_Sector_E0(146) = &H55
        ' Apart from these three &H55/&H00 pairs at 146, 166 and 182, the E00000 image stays all
        ' &HFF.
        Hidden_Sector_E0(147) = &H0
        Hidden_Sector_E0(166) = &H55
        Hidden_Sector_E0(167) = &H0
        Hidden_Sector_E0(182) = &H55
        Hidden_Sector_E0(183) = &H0
    End Sub
    '===============================================================================
    '   マルチメニュー設定
    '===============================================================================
    Sub マルチメニュー(CUNT As Integer)
        Dim LP, LP2 As Integer
        ' 48*8*1024 = &H60000. Menu records sit 8 KiB (&H2000) apart from here, with record LP at
        ' Slot + LP*&H2000.
        Const Slot As Integer = 48 * 8 * 1024
        ' Erases records 1 to 7 (Slot+&H2000 through Slot+&HFFFF, seven 8 KiB blocks) to &HFF.
        ' Record 0 at Slot is not touched here.
        For LP = Slot + &H2000 To Slot + &HFFFF
            SFM_FILE_CONB(LP) = &HFF
        Next
        ' Slot 0 is the menu program, so records are built only for slots 1 to CUNT-1.
        For LP = 1 To CUNT - 1

            SFM_FILE_CONB(Slot + 0 + (LP * &H2000)) = LP
            Dim SRAM_SIZE_TOTAL As Integer = 0
            Dim ROM_SIZE_TOTAL As Integer = 0
            Dim SRAM_SIZE_Value As Integer = 0
            Dim ROM_SIZE_Value As Integer = 0
            For LP2 = 0 To LP - 1
                SRAM_SIZE_Value = Hidden_Sector(LP2, 1)
                ROM_SIZE_Value = Hidden_Sector(LP2, 2)
                SRAM_SIZE_TOTAL = SRAM_SIZE_TOTAL + SRAM_SIZE_Value
                ROM_SIZE_TOTAL = ROM_SIZE_TOTAL + ROM_SIZE_Value
            Next
            ' Bytes 1 and 2 hold the unwrapped SRAM and ROM totals of all earlier slots, including
            ' slot 0. These are the same sums 隠しセクター packs into data3.
            SFM_FILE_CONB(Slot + 1 + (LP * &H2000)) = SRAM_SIZE_TOTAL
            SFM_FILE_CONB(Slot + 2 + (LP * &H2000)) = ROM_SIZE_TOTAL
            SFM_FILE_CONB(Slot + 3 + (LP * &H2000)) = (Hidden_Sector(LP, 1) * 4)
            SFM_FILE_CONB(Slot + 4 + (LP * &H2000)) = &H0
            ' ROM size times &H10 is stored little-endian in bytes 5 and 6. Size 16 is
            ' special-cased because 16*&H10 = &H100 overflows byte 5, giving &H00, &H01. Size 4
            ' gives &H40, &H00.
            If Hidden_Sector(LP, 2) = 16 Then
                SFM_FILE_CONB(Slot + 5 + (LP * &H2000)) = &H0
                SFM_FILE_CONB(Slot + 6 + (LP * &H2000)) = &H1
            Else
                SFM_FILE_CONB(Slot + 5 + (LP * &H2000)) = Hidden_Sector(LP, 2) * &H10
                SFM_FILE_CONB(Slot + 6 + (LP * &H2000)) = &H0
            End If
            ' Bytes 7 to 11 are an ASCII prefix, and the seven bytes 12 to 18 are then zeroed.
            SFM_FILE_CONB(Slot + 7 + (LP * &H2000)) = &H53 'S
            SFM_FILE_CONB(Slot + 8 + (LP * &H2000)) = &H48 'H
            SFM_FILE_CONB(Slot + 9 + (LP * &H2000)) = &H56 'V
            SFM_FILE_CONB(Slot + 10 + (LP * &H2000)) = &H43 'C
            SFM_FILE_CONB(Slot + 11 + (LP * &H2000)) = &H2D '-
            For LPE = &H0 To &H6
                'Reserve
                SFM_FILE_CONB(Slot + 12 + (LP * &H2000) + LPE) = 0
            Next
            ' The 21 title bytes (&H0 to &H14) fill offsets 19 to 39, matching the 21-character
            ' title width checked in メニュー確認.
            For LPE2 = &H0 To &H14
                'Rom TITLE
                SFM_FILE_CONB(Slot + 19 + (LP * &H2000) + LPE2) = SMC_ROM_TITLE(LP, LPE2)
            Next
            '--------------------------
            'Reserve
            For LPE = &H0 To &H16
                ' Zeroes offsets 40 to 62, ending just before the 384-byte picture area at offset
                ' 63 (64 - 1).
                SFM_FILE_CONB(Slot + 40 + (LP * &H2000) + LPE) = 0
            Next
            ' Both branches fill offsets 63 to 446 exactly: either a packed user bitmap, or 24
            ' default bytes followed by 360 zeros.
            If CheckBox_BMP使用.Checked = True Then
                For LPE = &H0 To 383
                    SFM_FILE_CONB(Slot + 64 - 1 + LPE + (LP * &H2000)) = 0
                Next
                ビットマップ変換()

                Dim cnt As Integer = 0
                ' Walks 288 SFM_BITMAP entries. Each maps source byte cnt+62 of bitmap(LP) to
                ' target offsets, and column 0 chooses how: 1 copies the byte whole, while 2 and 4
                ' split it into nibbles across two target bytes. Other values write nothing.
                Do
                    If SFM_BITMAP(cnt, 0) = 1 Then
                        SFM_FILE_CONB(Slot + 64 - 1 + SFM_BITMAP(cnt, 1) + (LP * &H2000)) = bitmap(LP)(cnt + 62)
                    ElseIf SFM_BITMAP(cnt, 0) = 2 Then
                        'LeftShift(右シフト演算後、左シフトしてビットは削除して上位４ビットだけにする)
                        Dim Reg1 As Integer = (bitmap(LP)(cnt + 62) >> 4) << 4
                        Dim Reg2 As Integer = (bitmap(LP)(cnt + 62) And &HF) << 4

                        ' Reg3 is read before either write, so the low nibble is added to the
                        ' target byte's earlier content.
                        Dim Reg3 As Integer = SFM_FILE_CONB(Slot + 64 - 1 + SFM_BITMAP(cnt, 2) + (LP * &H2000))
                        ' Mode 2 with source &HA5: the column 1 byte becomes &HA0 + 15 = &HAF, and
                        ' &H50 is added into the column 2 byte, masked to 8 bits.
                        SFM_FILE_CONB(Slot + 64 - 1 + SFM_BITMAP(cnt, 1) + (LP * &H2000)) = Reg1 + 15
                        SFM_FILE_CONB(Slot + 64 - 1 + SFM_BITMAP(cnt, 2) + (LP * &H2000)) = (Reg3 + Reg2) And &HFF

                    ElseIf SFM_BITMAP(cnt, 0) = 4 Then
                        ' Mode 4 with source &HA5: &H0A is added into the byte just before the
                        ' column 1 offset, and that offset itself becomes &H50 + 15 = &H5F.
                        Dim Reg1 As Integer = bitmap(LP)(cnt + 62) >> 4
                        Dim Reg2 As Integer = (bitmap(LP)(cnt + 62) And &HF) << 4
                        Dim Reg3 As Integer = SFM_FILE_CONB(Slot + 64 - 1 + SFM_BITMAP(cnt, 1) + (LP * &H2000) - 1)

                        SFM_FILE_CONB(Slot + 64 - 1 + SFM_BITMAP(cnt, 1) + (LP * &H2000) - 1) = (Reg3 + Reg1) And &HFF
                        SFM_FILE_CONB(Slot + 64 - 1 + SFM_BITMAP(cnt, 1) + (LP * &H2000)) = Reg2 + 15

                    End If
                    cnt = cnt + 1
                Loop Until cnt > 287
                For LPE = &H0 To 383
                    ' Inverts all 384 bytes after packing. The filler nibble 15 in each split byte
                    ' ends as 0, and untouched zero bytes become &HFF.
                    SFM_FILE_CONB(Slot + 64 - 1 + LPE + (LP * &H2000)) = Not SFM_FILE_CONB(Slot + 64 - 1 + LPE + (LP * &H2000))
                Next
            Else
                初期設定ビットマップ()
                ' SFM_BMP supplies 24 default bytes per slot, filled by 初期設定ビットマップ just above.
                For LPE = &H0 To 23
                    SFM_FILE_CONB(Slot + 64 - 1 + (LP * &H2000) + LPE) = SFM_BMP(LP, LPE)
                Next
                ' Zeroes the remaining 360 bytes, offsets 87 to 446.
                For LPE = &H0 To 359
                    SFM_FILE_CONB(Slot + 87 + (LP * &H2000) + LPE) = 0
                Next
            End If
            ' Offsets 447 to 472 take a fixed 26-byte ASCII string right after the picture area,
            ' identical for every slot.
            SFM_FILE_CONB(Slot + 447 + (LP * &H2000)) = &H30 '0
            SFM_FILE_CONB(Slot + 448 + (LP * &H2000)) = &H39 '9
            SFM_FILE_CONB(Slot + 449 + (LP * &H2000)) = &H2F '/
            SFM_FILE_CONB(Slot + 450 + (LP * &H2000)) = &H33 '3
            SFM_FILE_CONB(Slot + 451 + (LP * &H2000)) = &H30 '0
            SFM_FILE_CONB(Slot + 452 + (LP * &H2000)) = &H2F '/
            SFM_FILE_CONB(Slot + 453 + (LP * &H2000)) = &H31 '1
            SFM_FILE_CONB(Slot + 454 + (LP * &H2000)) = &H39 '9
            SFM_FILE_CONB(Slot + 455 + (LP * &H2000)) = &H39 '9
            SFM_FILE_CONB(Slot + 456 + (LP * &H2000)) = &H37 '7
            SFM_FILE_CONB(Slot + 457 + (LP * &H2000)) = &H30 '0
            SFM_FILE_CONB(Slot + 458 + (LP * &H2000)) = &H30 '0
            SFM_FILE_CONB(Slot + 459 + (LP * &H2000)) = &H3A ':
            SFM_FILE_CONB(Slot + 460 + (LP * &H2000)) = &H30 '0
            SFM_FILE_CONB(Slot + 461 + (LP * &H2000)) = &H30 '0
            SFM_FILE_CONB(Slot + 462 + (LP * &H2000)) = &H3A ':
            SFM_FILE_CONB(Slot + 463 + (LP * &H2000)) = &H30 '0
            SFM_FILE_CONB(Slot + 464 + (LP * &H2000)) = &H30 '0
            SFM_FILE_CONB(Slot + 465 + (LP * &H2000)) = &H4C 'L
            SFM_FILE_CONB(Slot + 466 + (LP * &H2000)) = &H41 'A
            SFM_FILE_CONB(Slot + 467 + (LP * &H2000)) = &H57 'W
            SFM_FILE_CONB(Slot + 468 + (LP * &H2000)) = &H30 '0
            SFM_FILE_CONB(Slot + 469 + (LP * &H2000)) = &H30 '0
            SFM_FILE_CONB(Slot + 470 + (LP * &H2000)) = &H30 '0
            SFM_FILE_CONB(Slot + 471 + (LP * &H2000)) = &H30 '0
            SFM_FILE_CONB(Slot + 472 + (LP * &H2000)) = &H30 '0
            '--------------------------
        Next
    End Sub

End Class
