''' <summary>
''' Lists the save slots of a cartridge memory device in a ListView and moves save data between a
''' chosen slot and an .srm file, all through helpers on Form1 and port routines such as
''' カメレオンコマンド書込. Loading first probes each of the eight slots with ST_2400 and decodes each slot's
''' mode and block counts into the three class-level arrays. It then reads 64 KiB at &amp;HC00000
''' with ROM読込_FILE and adds rows based on the title or menu table it finds there. The read and
''' write handlers use the selected row's list position as the slot number into those arrays, so the
''' load must have run first. Writing goes through SRAM_WRITE2 and is checked by reading the same
''' range back and comparing CRCs.
''' </summary>
Public Class セーブ読書
    ''' <summary>
    ''' Mapping mode per slot 0–7, from bits 6–7 of the slot's status byte. 0 is shown as LoROM and
    ''' any other value as HiROM, and it also picks the SRAM start address in the read and write
    ''' handlers.
    ''' </summary>
    Dim MODE_2400(7, 0) As Integer
    ''' <summary>
    ''' Taken from bits 2–4 of the status byte plus one, so it ranges from 1 to 8. It is only
    ''' displayed.
    ''' </summary>
    Dim F_BLOCK_2400(7, 0) As Integer
    ''' <summary>
    ''' Save size in &amp;H800-byte units, from bits 0–1: 0→1, 1→4, 2→16, 3→0. A zero makes the read
    ''' and write handlers refuse the slot.
    ''' </summary>
    Dim B_BLOCK_2400(7, 0) As Integer

    ''' <summary>
    ''' Both device probes must succeed, or the form logs a retry hint and closes. Every slot probe
    ''' must then return its own index, after which the title at the start of the device decides
    ''' which rows are added.
    ''' </summary>
    Private Sub Button_ROM読込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ROM読込.Click
        Dim TEMP_DATA(&HFFFF) As Byte '64kbyteのバッファ
        Dim TITLE, INDEX_NO, MODE, F_BLOCK, B_BLOCK, TITLE_NAME As String
        Dim B_BLOCK_NO As Integer
        Dim STR_DATA(0) As String
        Dim INDEX As Integer

        Form1.IO基本設定()
        ' SFMシステムパワーオン
        If Form1.デバイス読込(&HC00000L) = False Then
            ' The hint is followed by a blank separator row, and the one-second pause keeps the
            ' log in view before the form closes.
            STR_DATA(0) = "再度「SFメモリ セーブデータ読込/書込」を開いてください。"
            Form1.ListView1.Items.Add(New System.Windows.Forms.ListViewItem(STR_DATA))
            STR_DATA(0) = ""
            Form1.ListView1.Items.Add(New System.Windows.Forms.ListViewItem(STR_DATA))
            Form1.ListView1.EnsureVisible(Form1.ListView1.Items.Count - 1)
            System.Threading.Thread.Sleep(1000)
            Me.Close()
            Exit Sub
        End If
        ' The second probe fails the same way as the first.
        If Form1.デバイス読込(&HE00000L) = False Then
            STR_DATA(0) = "再度「SFメモリ セーブデータ読込/書込」を開いてください。"
            Form1.ListView1.Items.Add(New System.Windows.Forms.ListViewItem(STR_DATA))
            STR_DATA(0) = ""
            Form1.ListView1.Items.Add(New System.Windows.Forms.ListViewItem(STR_DATA))
            Form1.ListView1.EnsureVisible(Form1.ListView1.Items.Count - 1)
            System.Threading.Thread.Sleep(1000)
            Me.Close()
            Exit Sub
        End If
        '8個のインデックスデータを取得
        For INDEX = 0 To 7
            ' Selects slot INDEX on the device and returns bytes 1 and 4 of a 16-byte block read
            ' at &H2400.
            Dim ARRAY_DATA() As Integer = ST_2400(INDEX)
            Dim INDEX_DATA As Integer = (ARRAY_DATA(1) >> 4) And &HF '上位4bit
            ' A mismatch ends the scan with no rows added, while array entries for earlier slots
            ' stay filled.
            If INDEX <> INDEX_DATA Then
                MsgBox("インデックスが取得できません。" + vbCrLf + _
                        "再度、「ゲーム情報取得」ボタンをクリックしてください。", MsgBoxStyle.Exclamation, _
                        "インデックスエラー")
                Exit Sub
            End If
            ' Example: status byte &H49 gives bits 2–4 = 2, so F_BLOCK is 3; bits 0–1 = 1, so
            ' B_BLOCK is 4; bits 6–7 = 1, so the slot shows as HiROM.
            F_BLOCK_2400(INDEX, 0) = (((ARRAY_DATA(4) >> 2) And 7) + 1)
            B_BLOCK_NO = ARRAY_DATA(4) And &H3
            If B_BLOCK_NO = &H0 Then
                B_BLOCK_2400(INDEX, 0) = 1
            ElseIf B_BLOCK_NO = &H1 Then
                B_BLOCK_2400(INDEX, 0) = 4
            ElseIf B_BLOCK_NO = &H2 Then
                B_BLOCK_2400(INDEX, 0) = 16
            ElseIf B_BLOCK_NO = &H3 Then
                B_BLOCK_2400(INDEX, 0) = 0
            End If
            MODE_2400(INDEX, 0) = (ARRAY_DATA(4) >> 6) And &H3
        Next
        Form1.One_Command(&H2400, 5, &HF, 7)
        ' Mode 0 with &H10000 reads two &H8000 chunks, at &HC00000 and &HC08000, into TEMP_DATA.
        ROM読込_FILE(TEMP_DATA, &HC00000L, &H10000L, 0)
        ' SIZE 20 copies 21 bytes (&H7FC0–&H7FD4 inclusive), which is why each compared title is
        ' 21 characters long.
        TITLE = SAV_ROM_TITLE(TEMP_DATA, &H7FC0, 20)
        If TITLE = "MENU PROGRAM         " Then
            ' The menu table replaces TEMP_DATA with the 64 KiB at &HC60000. Entries sit every
            ' &H2000 bytes, so there are at most eight rows.
            ROM読込_FILE(TEMP_DATA, &HC60000L, &H10000L, 0)
            For INDEX = 0 To &HFFFF Step &H2000
                ' Slot 0 always gets a fixed menu row without reading its entry.
                If INDEX = &H0 Then
                    Dim ListViewItems() As String = {"0", "メニュー", "LoROM", "1", "0"}
                    Me.ListView_SFM_MENU.Items.Add(New System.Windows.Forms.ListViewItem(ListViewItems))
                Else
                    ' An entry whose first byte is &HFF ends the table, and later entries are not
                    ' read.
                    If TEMP_DATA(INDEX) = &HFF Then Exit For
                    INDEX_NO = TEMP_DATA(INDEX + 0)
                    ' F_BLOCK is byte 3 divided by 4. B_BLOCK is the little-endian word at +5/+6
                    ' divided by &H10, so bytes &H00, &H01 give &H100/&H10 = 16.
                    F_BLOCK = TEMP_DATA(INDEX + 3) / 4
                    B_BLOCK = (TEMP_DATA(INDEX + 5) + TEMP_DATA(INDEX + 6) * &H100) / &H10
                    ' Takes 68 bytes (indexes 0 to &H43) from entry offset &H13 and decodes them
                    ' with code page 932.
                    Dim TEMP_DATA_2(67) As Byte
                    For INDEX_ROM As Integer = 0 To &H43
                        TEMP_DATA_2(INDEX_ROM) = TEMP_DATA(INDEX_ROM + INDEX + &H13)
                    Next
                    TITLE_NAME = System.Text.Encoding.GetEncoding(932).GetString(TEMP_DATA_2)
                    ' The mode is looked up by the entry's own index byte, while the read and
                    ' write handlers later use the row's position in the list.
                    If (MODE_2400(INDEX_NO, 0) = 0) Then
                        MODE = "LoROM"
                    Else
                        MODE = "HiROM"
                    End If
                    Dim ListViewItems() As String = {INDEX_NO, TITLE_NAME, MODE, F_BLOCK, B_BLOCK}
                    Me.ListView_SFM_MENU.Items.Add(New System.Windows.Forms.ListViewItem(ListViewItems))
                End If
            Next
            イネーブル設定()
        ElseIf TITLE = "ADD-ON BASE CASSETE  " Then
            '無印
            INDEX_NO = 0
            ' Each single-title branch describes only slot 0 from the probed arrays. The branches
            ' differ only in where the title comes from.
            F_BLOCK = F_BLOCK_2400(0, 0)
            B_BLOCK = B_BLOCK_2400(0, 0)
            TITLE_NAME = TITLE
            If (MODE_2400(0, 0) = 0) Then
                MODE = "LoROM"
            Else
                MODE = "HiROM"
            End If
            Dim ListViewItems() As String = {INDEX_NO, TITLE_NAME, MODE, F_BLOCK, B_BLOCK}
            Me.ListView_SFM_MENU.Items.Add(New System.Windows.Forms.ListViewItem(ListViewItems))
            イネーブル設定()
        ElseIf TITLE = "WWF SUPER WRESTLEMANI" OrElse _
               TITLE = "SUPER FORMATION SOCCE" OrElse _
               TITLE = "SP MOMOTAROU DENTETSU" OrElse _
               TITLE = "YUYU NO QUIZ DE GO!GO" OrElse _
               TITLE = "KENTOUOU WORLDCHAMPIO" Then
            INDEX_NO = 0
            F_BLOCK = F_BLOCK_2400(0, 0)
            B_BLOCK = B_BLOCK_2400(0, 0)
            TITLE_NAME = TITLE
            If (MODE_2400(0, 0) = 0) Then
                MODE = "LoROM"
            Else
                MODE = "HiROM"
            End If
            Dim ListViewItems() As String = {INDEX_NO, TITLE_NAME, MODE, F_BLOCK, B_BLOCK}
            Me.ListView_SFM_MENU.Items.Add(New System.Windows.Forms.ListViewItem(ListViewItems))
            イネーブル設定()
        ElseIf (TEMP_DATA(&H7FD5) = &H20 OrElse TEMP_DATA(&H7FD5) = &H23 OrElse TEMP_DATA(&H7FD5) = &H30 OrElse TEMP_DATA(&H7FD5) = &H32) AndAlso _
               (TEMP_DATA(&H7FD7) > 6 AndAlso TEMP_DATA(&H7FD7) < 14) Then
            ' Reached when the byte at &H7FD5 is &H20, &H23, &H30 or &H32 and the byte at &H7FD7
            ' is 7 to 13, the same range SAV_ROM_SIZE maps to a nonzero size. The title read at
            ' &H7FC0 is kept.
            INDEX_NO = 0
            F_BLOCK = F_BLOCK_2400(0, 0)
            B_BLOCK = B_BLOCK_2400(0, 0)
            TITLE_NAME = TITLE
            If (MODE_2400(0, 0) = 0) Then
                MODE = "LoROM"
            Else
                MODE = "HiROM"
            End If
            Dim ListViewItems() As String = {INDEX_NO, TITLE_NAME, MODE, F_BLOCK, B_BLOCK}
            Me.ListView_SFM_MENU.Items.Add(New System.Windows.Forms.ListViewItem(ListViewItems))
            イネーブル設定()
        ElseIf (TEMP_DATA(&HFFD5) = &H21 OrElse TEMP_DATA(&HFFD5) = &H31 OrElse TEMP_DATA(&HFFD5) = &H3A) AndAlso _
               (TEMP_DATA(&HFFD7) > 6 AndAlso TEMP_DATA(&HFFD7) < 14) Then
            ' This is the same test at the &HFFxx offsets with &H21, &H31 or &H3A, so the title is
            ' re-read from &HFFC0.
            INDEX_NO = 0
            F_BLOCK = F_BLOCK_2400(0, 0)
            B_BLOCK = B_BLOCK_2400(0, 0)
            TITLE_NAME = SAV_ROM_TITLE(TEMP_DATA, &HFFC0, 20)
            If (MODE_2400(0, 0) = 0) Then
                MODE = "LoROM"
            Else
                MODE = "HiROM"
            End If
            Dim ListViewItems() As String = {INDEX_NO, TITLE_NAME, MODE, F_BLOCK, B_BLOCK}
            Me.ListView_SFM_MENU.Items.Add(New System.Windows.Forms.ListViewItem(ListViewItems))
            イネーブル設定()
        ElseIf (TEMP_DATA(&H7FD8) = &H20 OrElse TEMP_DATA(&H7FD8) = &H30) AndAlso _
               (TEMP_DATA(&H7FDA) = &H0 OrElse TEMP_DATA(&H7FDA) = &H33 OrElse TEMP_DATA(&H7FDA) = &HFF) Then
            ' This fallback checks the bytes at &H7FD8 and &H7FDA, and uses SIZE 15, giving a
            ' 16-byte title.
            INDEX_NO = 0
            F_BLOCK = F_BLOCK_2400(0, 0)
            B_BLOCK = B_BLOCK_2400(0, 0)
            TITLE_NAME = SAV_ROM_TITLE(TEMP_DATA, &H7FC0, 15)
            If (MODE_2400(0, 0) = 0) Then
                MODE = "LoROM"
            Else
                MODE = "HiROM"
            End If
            Dim ListViewItems() As String = {INDEX_NO, TITLE_NAME, MODE, F_BLOCK, B_BLOCK}
            Me.ListView_SFM_MENU.Items.Add(New System.Windows.Forms.ListViewItem(ListViewItems))
            イネーブル設定()
        ElseIf (TEMP_DATA(&HFFD8) = &H21 OrElse TEMP_DATA(&HFFD8) = &H31) AndAlso _
               (TEMP_DATA(&HFFDA) = &H0 OrElse TEMP_DATA(&HFFDA) = &H33 OrElse TEMP_DATA(&HFFDA) = &HFF) Then
            ' Same fallback at &HFFD8 and &HFFDA, with a 16-byte title taken from &HFFC0.
            INDEX_NO = 0
            F_BLOCK = F_BLOCK_2400(0, 0)
            B_BLOCK = B_BLOCK_2400(0, 0)
            TITLE_NAME = SAV_ROM_TITLE(TEMP_DATA, &HFFC0, 15)
            If (MODE_2400(0, 0) = 0) Then
                MODE = "LoROM"
            Else
                MODE = "HiROM"
            End If
            Dim ListViewItems() As String = {INDEX_NO, TITLE_NAME, MODE, F_BLOCK, B_BLOCK}
            Me.ListView_SFM_MENU.Items.Add(New System.Windows.Forms.ListViewItem(ListViewItems))
            イネーブル設定()
        Else
            '不明ROM
            Dim ListViewItems() As String = {"0", "不明", "----", "-", "-"}
            ' The unknown row does not call イネーブル設定, so the read and write buttons are not enabled
            ' here and the load button stays available.
            Me.ListView_SFM_MENU.Items.Add(New System.Windows.Forms.ListViewItem(ListViewItems))
        End If
    End Sub
    ''' <summary>
    ''' Needs at least one row, since Items(0) is selected; every caller adds a row first. Disabling
    ''' the load button keeps a second click from appending a duplicate set of rows.
    ''' </summary>
    Public Sub イネーブル設定()
        Button2_読込.Enabled = True
        Button_書込.Enabled = True
        Button_ROM読込.Enabled = False
        ListView_SFM_MENU.Items(0).Selected = True
        ' Moves focus to the list so the preselected row shows as highlighted.
        ListView_SFM_MENU.Select()
    End Sub
    ''' <summary>
    ''' Reads B_BLOCK×&amp;H800 bytes of the selected slot's SRAM, shows a dump and CRC, and
    ''' optionally saves them to an .srm file.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2_読込.Click
        Dim CNT1, CNT2 As Integer
        Dim index As Integer
        Dim TITLE As String
        If ListView_SFM_MENU.SelectedItems.Count = 0 Then
            MsgBox("タイトルを選択してください。", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "選択エラー")
            Exit Sub
        End If
        ' The list position doubles as the slot number, which holds only while rows are in slot
        ' order.
        index = ListView_SFM_MENU.SelectedItems(0).Index
        TITLE = ListView_SFM_MENU.Items(index).SubItems(1).Text
        If B_BLOCK_2400(index, 0) = 0 Then
            MsgBox("セーブデータがありません。(Bブロック=0)", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "セーブエラー")
            Exit Sub
        End If
        Form1.IO基本設定()
        ' &H80 + index selects the slot, as in ST_2400.
        Form1.One_Command(&H2400, &H80 + index, &HF, 7)
        Label_R_CRC.Text = "読込中"
        ' Example: 4 blocks give &H2000 = 8192 bytes, and 16 blocks give &H8000.
        Dim READ_BYTE As Integer = B_BLOCK_2400(index, 0) * &H800
        Dim ADDR_START As Integer
        ' LoROM slots start at &H700000; any other mode starts at &H306000.
        If ((MODE_2400(index, 0) = 0)) Then
            CNT2 = 1
            ADDR_START = &H700000
        Else
            CNT2 = 2
            ADDR_START = &H306000
        End If
        Dim STR_DATA(0) As String
        STR_DATA(0) = "セーブデータ : 読込中"
        Form1.ListView1.Items.Add(New System.Windows.Forms.ListViewItem(STR_DATA))
        Form1.ListView1.EnsureVisible(Form1.ListView1.Items.Count - 1)                '最終行が表示されるようスクロール
        ' Lets the status line paint before the blocking transfer.
        My.Application.DoEvents()
        Form1.ROM_SRAM読込(CNT2, ADDR_START, READ_BYTE, 9)
        Form1.ダンプ表示2(0, READ_BYTE)
        ' Computes the CRC over the whole of Form1.データ１ as the read left it.
        Label_R_CRC.Text = Form1.CRC計算(Form1.データ１, 0, Form1.データ１.Length - 1)
        If CheckBox_保存.Checked Then
            STR_DATA(0) = "セーブデータ : 保存するファイル名を入力して下さい"
            Form1.ListView1.Items.Add(New System.Windows.Forms.ListViewItem(STR_DATA))
            Form1.ListView1.EnsureVisible(Form1.ListView1.Items.Count - 1)
            ' The row's title text is passed as the file name.
            If Form1.ファイル保存(Form1.データ１, TITLE, "srmファイル|*.srm") Then
                STR_DATA(0) = "セーブデータ : 保存完了"
                Form1.ListView1.Items.Add(New System.Windows.Forms.ListViewItem(STR_DATA))
            Else
                STR_DATA(0) = "セーブデータ : 保存キャンセル"
                Form1.ListView1.Items.Add(New System.Windows.Forms.ListViewItem(STR_DATA))
            End If
        Else
            STR_DATA(0) = "セーブデータ : 読込完了"
            Form1.ListView1.Items.Add(New System.Windows.Forms.ListViewItem(STR_DATA))
        End If
        STR_DATA(0) = ""
        Form1.ListView1.Items.Add(New System.Windows.Forms.ListViewItem(STR_DATA))
        Form1.ListView1.EnsureVisible(Form1.ListView1.Items.Count - 1)
        カメレオン入出力ポート設定(&HE0)
    End Sub
    ''' <summary>
    ''' Asks for confirmation, checks the slot, loads an .srm file, writes it to the slot's SRAM,
    ''' then verifies it by reading the range back.
    ''' </summary>
    Private Sub Button_書込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_書込.Click
        Dim DUMMY(&H40) As Byte
        Dim ANSWER As Integer
        ANSWER = MsgBox("書込を開始しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "書込み開始")
        If ANSWER = vbNo Then
            Exit Sub
        End If
        If ListView_SFM_MENU.SelectedItems.Count = 0 Then
            MsgBox("タイトルを選択してください。", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "選択エラー")
            Exit Sub
        End If
        Dim index As Integer = ListView_SFM_MENU.SelectedItems(0).Index
        If B_BLOCK_2400(index, 0) = 0 Then
            MsgBox("セーブがありません。(Bブロック=0)", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "セーブエラー")
            Exit Sub
        End If
        Form1.IO基本設定()
        ' Unlike the load handler, a failed probe here exits silently and leaves the form open.
        If Form1.デバイス読込(&HC00000L) = False Then
            Exit Sub
        End If
        If Form1.デバイス読込(&HE00000L) = False Then
            Exit Sub
        End If
        Form1.IO基本設定()
        Form1.One_Command(&H2400, &H80 + index, &HF, 7)
        Form1.データ１ = New Byte(0) {}
        カメレオン入出力ポート設定(&HFE)
        カメレオン制御ポート設定(&H9)
        アドレス設定(&H8000)
        ' Sends the same one-byte &H40 command at &H8000 that ST_2400 issues after selecting a
        ' slot. Its one-byte result in Form1.データ１ is not examined here.
        DUMMY(0) = &H40
        カメレオンコマンド書込(DUMMY, 1)
        カメレオンデータ読取(Form1.データ１, 1)
        カメレオン入出力ポート設定(&HFF)
        カメレオン制御ポート設定(&HF)
        Dim ADDR_START, CNT2 As Integer
        Dim WRITE_BYTE As Integer = B_BLOCK_2400(index, 0) * &H800
        Form1.書き込むファイル("srmファイル|*.srm")

        ' Everything below runs only when Form1.ファイルデータ is True after the file prompt.
        If Form1.ファイルデータ = True Then
            ' ReDim Preserve trims a longer file and zero-pads a shorter one to exactly
            ' WRITE_BYTE. For example, a 32 KiB file for a 4-block slot keeps its first 8192
            ' bytes.
            ReDim Preserve Form1.WriteData(WRITE_BYTE - 1)      'ファイルの読込は必要最低限とする)
            Label_W_CRC.Text = Form1.CRC計算(Form1.WriteData, 0, Form1.WriteData.Length - 1)
            Dim STR_DATA(0) As String
            STR_DATA(0) = "セーブデータ：書込中"
            Form1.ListView1.Items.Add(New System.Windows.Forms.ListViewItem(STR_DATA))
            Form1.ListView1.EnsureVisible(Form1.ListView1.Items.Count - 1)                '最終行が表示されるようスクロール
            My.Application.DoEvents()
            Form1.ProgressBar1.Value = 0
            Form1.ProgressBar1.Minimum = 0
            ' SRAM_WRITE2 steps the bar by 4 per four-byte command, so the maximum is the last
            ' byte index.
            Form1.ProgressBar1.Maximum = Form1.WriteData.Length - 1
            If (MODE_2400(index, 0) = 0) Then
                CNT2 = 0
                ADDR_START = &H700000
            Else
                CNT2 = 2
                ADDR_START = &H306000
            End If
            ' CNT1 1 and CNT2 9 go into every record and the control port. Mode 0 or 2 sets the
            ' chunk size and bank spacing.
            SRAM_WRITE2(CNT2, ADDR_START, WRITE_BYTE, 1, 9)
            ' Reads the same range back so the CRC of the file data can be compared with what the
            ' device now holds.
            Form1.ROM_SRAM読込(CNT2, ADDR_START, WRITE_BYTE, 9)
            Dim WRITE_CRC32 = Form1.CRC計算(Form1.WriteData, 0, Form1.WriteData.Length - 1)
            Dim READ_CRC32 = Form1.CRC計算(Form1.データ１, 0, Form1.データ１.Length - 1)

            ' A mismatch is only reported and the write is not retried.
            If WRITE_CRC32 = READ_CRC32 Then
                STR_DATA(0) = "セーブデータ：書込完了 [CRC32一致]"
                Form1.ListView1.Items.Add(New System.Windows.Forms.ListViewItem(STR_DATA))
            Else
                STR_DATA(0) = "セーブデータ：書込ファイルとCRC32が一致しません。"
                Form1.ListView1.Items.Add(New System.Windows.Forms.ListViewItem(STR_DATA))
                STR_DATA(0) = "再度、書込みしてください。"
                Form1.ListView1.Items.Add(New System.Windows.Forms.ListViewItem(STR_DATA))
            End If
            STR_DATA(0) = ""
            Form1.ListView1.Items.Add(New System.Windows.Forms.ListViewItem(STR_DATA))
            Form1.ListView1.EnsureVisible(Form1.ListView1.Items.Count - 1)
            Form1.ProgressBar1.Value = 0
            カメレオン入出力ポート設定(&HE0)
        End If
    End Sub
    ''' <summary>
    ''' Streams Form1.WriteData to the device four bytes per 52-byte command. It walks
    ''' WRITE_SIZE/WRITE_STEP chunks spaced BANK_STEP apart from START_ADDR.
    ''' </summary>
    Public Sub SRAM_WRITE2(ByVal MODE As Integer, ByVal START_ADDR As Integer, ByVal WRITE_SIZE As Integer, ByVal CNT1 As Integer, ByVal CNT2 As Integer)
        'SRAM書込
        ' MODE 0,LOROM 32k*256
        '      1,LOROM 32k*256 奇数のみ
        '      2,MODE1
        '      3,MODE1
        Dim DUMMY(&H40) As Byte
        Dim WRITE_STEP, BANK_STEP, DATA_STEP As Integer
        ' Chunk size is capped at &H8000 for modes 0 and 1, &H2000 for mode 2 and &H1000 for mode
        ' 3. Chunks are &H8000 apart for mode 0 and &H10000 apart otherwise.
        If (MODE = 0) Then 'Lorom
            If WRITE_SIZE < &H8000 Then
                WRITE_STEP = WRITE_SIZE
            Else
                WRITE_STEP = &H8000
            End If
            BANK_STEP = &H8000
        ElseIf (MODE = 1) Then
            If WRITE_SIZE < &H8000 Then
                WRITE_STEP = WRITE_SIZE
            Else
                WRITE_STEP = &H8000
            End If
            BANK_STEP = &H10000
        ElseIf MODE = 2 Then 'Hirom
            If WRITE_SIZE < &H2000 Then
                WRITE_STEP = WRITE_SIZE
            Else
                WRITE_STEP = &H2000
            End If
            BANK_STEP = &H10000
        ElseIf MODE = 3 Then
            If WRITE_SIZE < &H1000 Then
                WRITE_STEP = WRITE_SIZE
            Else
                WRITE_STEP = &H1000
            End If
            BANK_STEP = &H10000
        End If
        ' Offset into WriteData where the current chunk starts.
        DATA_STEP = 0
        カメレオン入出力ポート設定(&HFF)
        カメレオン制御ポート設定(CNT2)
        ' Example: mode 2 with &H8000 bytes gives four chunks, at &H306000, &H316000, &H326000 and
        ' &H336000, fed from data offsets 0, &H2000, &H4000 and &H6000.
        For INDEX1 As Integer = START_ADDR To START_ADDR + BANK_STEP * (WRITE_SIZE / WRITE_STEP - 1) Step BANK_STEP
            For INDEX2 As Integer = 0 To WRITE_STEP - 1 Step 4
                ' INDEX3 takes the values 0, &HD, &H1A and &H27, giving four 13-byte records that
                ' fill DUMMY(0–51). Each record carries the 24-bit address INDEX1+INDEX2, low byte
                ' first, and one data byte, and INDEX2 is bumped after each record.
                For INDEX3 As Integer = 0 To &H33 Step &HD
                    DUMMY(0 + INDEX3) = &H31
                    DUMMY(1 + INDEX3) = ((INDEX1 + INDEX2) And &HFF)
                    DUMMY(2 + INDEX3) = &H32
                    DUMMY(3 + INDEX3) = (((INDEX1 + INDEX2) >> 8) And &HFF)
                    DUMMY(4 + INDEX3) = &H34
                    DUMMY(5 + INDEX3) = (((INDEX1 + INDEX2) >> 16) And &HFF)
                    DUMMY(6 + INDEX3) = &H87
                    DUMMY(7 + INDEX3) = &H33
                    DUMMY(8 + INDEX3) = CNT1
                    DUMMY(9 + INDEX3) = &H30
                    DUMMY(10 + INDEX3) = Form1.WriteData(DATA_STEP + INDEX2)
                    DUMMY(11 + INDEX3) = &H33
                    DUMMY(12 + INDEX3) = CNT2
                    INDEX2 += 1
                Next
                ' Undoes the four increments so the For Step 4 alone advances INDEX2, for a net
                ' gain of 4 per command.
                INDEX2 -= 4
                カメレオンコマンド書込(DUMMY, 52)
                Form1.ProgressBar1.Step = 4
                Form1.ProgressBar1.PerformStep()
                My.Application.DoEvents()
            Next
            DATA_STEP += WRITE_STEP
        Next
    End Sub
    ''' <summary>
    ''' Reads READ_SIZE bytes from ADDR_START in READ_STEP chunks, each fetched with an 8-byte
    ''' &amp;H60 command. The array is a reference type, so the copies fill the caller's buffer even
    ''' though it is passed ByVal.
    ''' </summary>
    Sub ROM読込_FILE(ByVal DATA_FILE() As Byte, ByVal ADDR_START As Integer, ByVal READ_SIZE As Integer, ByVal MODE As Integer)
        'MODE 0,LOROM 32k*256
        '     1,LOROM 32k*256 奇数のみ
        '     2,MODE1
        '     3,MODE1
        Dim DUMMY(&H40) As Byte
        ' These fixed values go out as command bytes 5 and 6, the same 0 and 9 that ST_2400
        ' hard-codes.
        Dim ADDR_LOW As Byte = &H0
        Dim ADDR_HIGH As Byte = &H9
        Dim READ_STEP, BANK_STEP As Integer
        If MODE = 0 Then 'Lorom
            If READ_SIZE < &H8000 Then
                READ_STEP = READ_SIZE
            Else
                READ_STEP = &H8000
            End If
            BANK_STEP = &H8000
        ElseIf MODE = 1 Then
            If READ_SIZE < &H8000 Then
                READ_STEP = READ_SIZE
            Else
                READ_STEP = &H8000
            End If
            BANK_STEP = &H10000
        ElseIf MODE = 2 Then 'Hirom
            If READ_SIZE < &H2000 Then
                READ_STEP = READ_SIZE
            Else
                READ_STEP = &H2000
            End If
            BANK_STEP = &H10000
        ElseIf MODE = 3 Then
            If READ_SIZE < &H1000 Then
                READ_STEP = READ_SIZE
            Else
                READ_STEP = &H1000
            End If
            BANK_STEP = &H10000
        End If
        Dim TEMP_DATA(0 To READ_STEP - 1) As Byte
        Dim ADDR_STP As Integer = 0
        ' Example: mode 0 with &H10000 makes two passes, at ADDR_START and ADDR_START+&H8000,
        ' copied to offsets 0 and &H8000.
        For INDEX As Integer = 0 To (READ_SIZE / READ_STEP - 1)
            カメレオン入出力ポート設定(&HFE)
            カメレオン制御ポート設定(&HFF)
            カメレオン制御ポート設定(&H9)
            アドレス設定(ADDR_START + ADDR_STP)
            DUMMY(0) = &H60
            ' The length is split into its low 6 bits, the next 8 bits, and bits 14 and up, so
            ' &H8000 becomes 0, 0, 2. Only address bits 8–15 and 16–23 are sent, so &HC08000
            ' becomes &H80 and &HC0.
            DUMMY(1) = READ_STEP And &H3F
            DUMMY(2) = (READ_STEP >> 6) And &HFF
            DUMMY(3) = (READ_STEP >> 14) And &HFF
            DUMMY(4) = ((ADDR_START + ADDR_STP) >> 8) And &HFF
            DUMMY(5) = ADDR_LOW
            DUMMY(6) = ADDR_HIGH
            DUMMY(7) = ((ADDR_START + ADDR_STP) >> 16) And &HFF
            カメレオンコマンド書込(DUMMY, 8)
            カメレオンデータ読取(TEMP_DATA, READ_STEP)
            カメレオン制御ポート設定(&HFF)
            Array.Copy(TEMP_DATA, 0, DATA_FILE, INDEX * READ_STEP, READ_STEP)
            ADDR_STP += BANK_STEP
            My.Application.DoEvents()
        Next
        カメレオン入出力ポート設定(&HE0)
    End Sub
    ''' <summary>
    ''' Copies SIZE+1 bytes, ADDR through ADDR+SIZE inclusive, and decodes them with code page 932.
    ''' ADDR+SIZE must stay inside ROM_FILE.
    ''' </summary>
    Function SAV_ROM_TITLE(ByVal ROM_FILE() As Byte, ByVal ADDR As Integer, ByVal SIZE As Integer) As String
        Dim TEMP_DATA(SIZE) As Byte
        Dim INDEX As Integer
        For INDEX = ADDR To ADDR + SIZE
            TEMP_DATA(INDEX - ADDR) = ROM_FILE(INDEX)
        Next
        SAV_ROM_TITLE = System.Text.Encoding.GetEncoding(932).GetString(TEMP_DATA)
    End Function
    ''' <summary>
    ''' Returns, as Object, a two-element String array holding a code "0" or "1" and a map name. Any
    ''' unlisted byte falls through to "0" and "LoROM".
    ''' </summary>
    Function SAV_ROM_MODE(ByVal ROM_FILE() As Byte, ByVal ADDR As Integer)
        'INデータ
        'ROM_FILE イメージデータ
        'ADDR 読込アドレス
        'OUTデータ
        'MODE[0] MAP番号
        'MODE[1] MAP名
        Dim MODE(1) As String
        Select Case (ROM_FILE(ADDR))
            Case &H20
                MODE(0) = 0
                MODE(1) = "LoROM"
            Case &H21
                MODE(0) = 1
                MODE(1) = "HiROM"
            Case &H23
                MODE(0) = 0
                MODE(1) = "LoROM"
            Case &H30
                MODE(0) = 0
                MODE(1) = "HiROM"
            Case &H31
                MODE(0) = 1
                MODE(1) = "HiROM"
            Case &H32
                MODE(0) = 1
                MODE(1) = "HiROM"
            Case &H35
                MODE(0) = 1
                MODE(1) = "HiROM"
            Case &H3A
                MODE(0) = 1
                MODE(1) = "HiROM"
            Case Else
                MODE(0) = 0
                MODE(1) = "LoROM"
        End Select
        SAV_ROM_MODE = MODE
    End Function
    ''' <summary>
    ''' Bytes 7 to 9 give 1, then each step doubles up to 16 at &amp;HD. Any other byte gives 0.
    ''' </summary>
    Function SAV_ROM_SIZE(ByVal ROM_FILE() As Byte, ByVal ADDR As Integer) As Integer
        'INデータ
        'ROM_FILE イメージデータ
        'ADDR 読込アドレス
        'OUTデータ
        'SAV_ROM_SIZE mBit
        Select Case (ROM_FILE(ADDR))
            Case &H7
                SAV_ROM_SIZE = 1
            Case &H8
                SAV_ROM_SIZE = 1
            Case &H9
                SAV_ROM_SIZE = 1
            Case &HA
                SAV_ROM_SIZE = 2
            Case &HB
                SAV_ROM_SIZE = 4
            Case &HC
                SAV_ROM_SIZE = 8
            Case &HD
                SAV_ROM_SIZE = 16
            Case Else
                SAV_ROM_SIZE = 0
        End Select
    End Function
    ''' <summary>
    ''' The result is a String. Bytes 0–2 map to themselves, then each step doubles up to 64 at 7,
    ''' so 5 gives "16". Any other byte gives "0".
    ''' </summary>
    Function SAV_SRAM_SIZE(ByVal ROM_FILE() As Byte, ByVal ADDR As Integer) As String
        'INデータ
        'ROM_FILE イメージデータ
        'ADDR 読込アドレス
        'OUTデータ
        '戻り値 SRAM SIZE kBtye
        Select Case (ROM_FILE(ADDR))
            Case &H0
                SAV_SRAM_SIZE = 0
            Case &H1
                SAV_SRAM_SIZE = 1
            Case &H2
                SAV_SRAM_SIZE = 2
            Case &H3
                SAV_SRAM_SIZE = 4
            Case &H4
                SAV_SRAM_SIZE = 8
            Case &H5
                SAV_SRAM_SIZE = 16
            Case &H6
                SAV_SRAM_SIZE = 32
            Case &H7
                SAV_SRAM_SIZE = 64
            Case Else
                SAV_SRAM_SIZE = 0
        End Select
    End Function
    ''' <summary>
    ''' Selects slot &amp;H80+INDEX, sends the &amp;H40 exchange at &amp;H8000, then reads 16 bytes
    ''' at &amp;H2400. It returns, as Object, a five-element Integer array in which only elements 1
    ''' and 4 are set.
    ''' </summary>
    Function ST_2400(ByVal INDEX As Integer)
        'INデータ
        'INDEX インデックス番号 0〜7
        'OUTデータ
        '戻り値 配列
        'BLOCK_NO(1) (4) インデックス番号
        'BLOCK_NO(4) &H0 2 0 Lo 01 0 1
        '            &H4 2 0 Lo 10 0 1
        '            &H8 2 0 Lo 11 0 1
        '            &Hc 2 0 Hi 00 0 1
        '            &H10 2 0 Hi 01 0 1
        '            &H20 2 0 Hi 10 0 1
        '            &H6:64 7 1 Lo 01 8 Btye
        '            &H28:256 10 4 Lo 01 8 Btye
        Dim DUMMY(&H40) As Byte
        Dim BLOCK_NO(4) As Integer
        Form1.IO基本設定()
        Form1.One_Command(&H2400, &H80 + INDEX, &HF, 7) '0x7d00からデータ読込 2400モードならば &H1000があればOK
        Form1.データ１ = New Byte(&HF) {}
        カメレオン入出力ポート設定(&HFE)
        カメレオン制御ポート設定(&H9)
        カメレオン入出力ポート設定(&HFE)
        カメレオン制御ポート設定(&H9)
        アドレス設定(&H8000)
        DUMMY(0) = &H40
        カメレオンコマンド書込(DUMMY, 1)
        カメレオンデータ読取(Form1.データ１, 10)
        カメレオン入出力ポート設定(&HFF)
        カメレオン制御ポート設定(&HF)

        Form1.IO基本設定()
        ' Replacing the buffer discards the bytes from the first exchange before the second read.
        Form1.データ１ = New Byte(&HF) {}
        カメレオン入出力ポート設定(&HFE)
        カメレオン制御ポート設定(&H9)
        アドレス設定(&H2400)
        ' Uses the same layout as ROM読込_FILE. Length &H10 gives byte 1 = &H10 and bytes 2–3 = 0,
        ' and address &H002400 gives byte 4 = &H24 and byte 7 = 0.
        DUMMY(0) = &H60
        DUMMY(1) = &H10
        DUMMY(2) = &H0
        DUMMY(3) = &H0
        DUMMY(4) = &H24
        DUMMY(5) = &H0
        DUMMY(6) = &H9
        DUMMY(7) = &H0
        カメレオンコマンド書込(DUMMY, 8)
        カメレオンデータ読取(Form1.データ１, &H10)
        カメレオン入出力ポート設定(&HFF)
        カメレオン制御ポート設定(&HF)
        ' The caller checks that the high nibble of element 1 equals the slot index, and decodes
        ' element 4 into mode and block counts.
        BLOCK_NO(1) = Form1.データ１(&H1)
        BLOCK_NO(4) = Form1.データ１(&H4)
        ST_2400 = BLOCK_NO
    End Function
    ''' <summary>
    ''' Labels both buttons with the selected list position. An empty list leaves the labels alone,
    ''' and a deselection shows "No.?".
    ''' </summary>
    Private Sub ListView_SFM_MENU_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView_SFM_MENU.SelectedIndexChanged
        '選択解除時
        Dim index As Integer
        If ListView_SFM_MENU.Items.Count = 0 Then
            Exit Sub
        End If
        If ListView_SFM_MENU.SelectedItems.Count = 0 Then
            Button2_読込.Text = "No.? 読込"
            Button_書込.Text = "No.? 書込"
            Exit Sub
        End If
        index = ListView_SFM_MENU.SelectedItems(0).Index
        Button2_読込.Text = "No." & index & " 読込"
        Button_書込.Text = "No." & index & " 書込"
    End Sub
End Class
