' Drives a flash cartridge board through the カメレオン port routines and holds the Form1 menu and
' button handlers that use them. Every read has the same shape: port values &HFE and &H9, an
' address, command bytes, the read itself, then back to &HFF and &HF. Writes go out as 13-byte
' bus-write codes built by バス書込コード and sent by One_Command or batched by WRITE_128BYTE. Flash
' commands are wrapped in the unlock cycle of Three_Command, Status_Command polls progress, and
' Reset_Command ends each operation. Read results land in the shared データ１ array, which the dump,
' save and decode routines then use, so each read replaces the last one.
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills rows 1 to 7 of SFM_BMP with 24 fixed byte values each, in columns 0 to 23. Row 0 and
    ''' any column past 23 are not set here.
    ''' </summary>
    Public Sub 初期設定ビットマップ()
        SFM_BMP(1, 0) = &H0
        SFM_BMP(1, 1) = &H0
        SFM_BMP(1, 2) = &H1
        SFM_BMP(1, 3) = &H80
        SFM_BMP(1, 4) = &H3
        SFM_BMP(1, 5) = &H80
        SFM_BMP(1, 6) = &H1
        SFM_BMP(1, 7) = &H80
        SFM_BMP(1, 8) = &H1
        SFM_BMP(1, 9) = &H80
        SFM_BMP(1, 10) = &H1
        SFM_BMP(1, 11) = &H80
        SFM_BMP(1, 12) = &H1
        SFM_BMP(1, 13) = &H80
        SFM_BMP(1, 14) = &H1
        SFM_BMP(1, 15) = &H80
        SFM_BMP(1, 16) = &H1
        SFM_BMP(1, 17) = &H80
        SFM_BMP(1, 18) = &H1
        SFM_BMP(1, 19) = &H80
        SFM_BMP(1, 20) = &H1
        SFM_BMP(1, 21) = &H80
        SFM_BMP(1, 22) = &H1
        SFM_BMP(1, 23) = &H80

        SFM_BMP(2, 0) = &H0
        SFM_BMP(2, 1) = &H0
        SFM_BMP(2, 2) = &H3
        SFM_BMP(2, 3) = &H80
        SFM_BMP(2, 4) = &H6
        SFM_BMP(2, 5) = &HC0
        SFM_BMP(2, 6) = &HC
        SFM_BMP(2, 7) = &H60
        SFM_BMP(2, 8) = &HC
        SFM_BMP(2, 9) = &H60
        SFM_BMP(2, 10) = &H0
        SFM_BMP(2, 11) = &H60
        SFM_BMP(2, 12) = &H0
        SFM_BMP(2, 13) = &HC0
        SFM_BMP(2, 14) = &H1
        SFM_BMP(2, 15) = &H80
        SFM_BMP(2, 16) = &H3
        SFM_BMP(2, 17) = &H0
        SFM_BMP(2, 18) = &H6
        SFM_BMP(2, 19) = &H0
        SFM_BMP(2, 20) = &HC
        SFM_BMP(2, 21) = &H0
        SFM_BMP(2, 22) = &HF
        SFM_BMP(2, 23) = &HE0

        SFM_BMP(3, 0) = &H0
        SFM_BMP(3, 1) = &H0
        SFM_BMP(3, 2) = &H7
        SFM_BMP(3, 3) = &HC0
        SFM_BMP(3, 4) = &HC
        SFM_BMP(3, 5) = &H60
        SFM_BMP(3, 6) = &HC
        SFM_BMP(3, 7) = &H60
        SFM_BMP(3, 8) = &H0
        SFM_BMP(3, 9) = &H60
        SFM_BMP(3, 10) = &H0
        SFM_BMP(3, 11) = &H60
        SFM_BMP(3, 12) = &H1
        SFM_BMP(3, 13) = &HC0
        SFM_BMP(3, 14) = &H0
        SFM_BMP(3, 15) = &H60
        SFM_BMP(3, 16) = &HC
        SFM_BMP(3, 17) = &H60
        SFM_BMP(3, 18) = &HC
        SFM_BMP(3, 19) = &H60
        SFM_BMP(3, 20) = &HC
        SFM_BMP(3, 21) = &H60
        SFM_BMP(3, 22) = &H7
        SFM_BMP(3, 23) = &HC0

        SFM_BMP(4, 0) = &H0
        SFM_BMP(4, 1) = &H0
        SFM_BMP(4, 2) = &H0
        SFM_BMP(4, 3) = &HC0
        SFM_BMP(4, 4) = &H1
        SFM_BMP(4, 5) = &HC0
        SFM_BMP(4, 6) = &H3
        SFM_BMP(4, 7) = &HC0
        SFM_BMP(4, 8) = &H6
        SFM_BMP(4, 9) = &HC0
        SFM_BMP(4, 10) = &H6
        SFM_BMP(4, 11) = &HC0
        SFM_BMP(4, 12) = &HC
        SFM_BMP(4, 13) = &HC0
        SFM_BMP(4, 14) = &H18
        SFM_BMP(4, 15) = &HC0
        SFM_BMP(4, 16) = &H1F
        SFM_BMP(4, 17) = &HE0
        SFM_BMP(4, 18) = &H0
        SFM_BMP(4, 19) = &HC0
        SFM_BMP(4, 20) = &H0
        SFM_BMP(4, 21) = &HC0
        SFM_BMP(4, 22) = &H0
        SFM_BMP(4, 23) = &HC0

        SFM_BMP(5, 0) = &H0
        SFM_BMP(5, 1) = &H0
        SFM_BMP(5, 2) = &HF
        SFM_BMP(5, 3) = &HE0
        SFM_BMP(5, 4) = &HC
        SFM_BMP(5, 5) = &H0
        SFM_BMP(5, 6) = &HC
        SFM_BMP(5, 7) = &H0
        SFM_BMP(5, 8) = &HF
        SFM_BMP(5, 9) = &HC0
        SFM_BMP(5, 10) = &HC
        SFM_BMP(5, 11) = &H60
        SFM_BMP(5, 12) = &H0
        SFM_BMP(5, 13) = &H60
        SFM_BMP(5, 14) = &H0
        SFM_BMP(5, 15) = &H60
        SFM_BMP(5, 16) = &H0
        SFM_BMP(5, 17) = &H60
        SFM_BMP(5, 18) = &HC
        SFM_BMP(5, 19) = &H60
        SFM_BMP(5, 20) = &HC
        SFM_BMP(5, 21) = &H60
        SFM_BMP(5, 22) = &H7
        SFM_BMP(5, 23) = &HC0

        SFM_BMP(6, 0) = &H0
        SFM_BMP(6, 1) = &H0
        SFM_BMP(6, 2) = &H3
        SFM_BMP(6, 3) = &HC0
        SFM_BMP(6, 4) = &H6
        SFM_BMP(6, 5) = &H60
        SFM_BMP(6, 6) = &HC
        SFM_BMP(6, 7) = &H60
        SFM_BMP(6, 8) = &HC
        SFM_BMP(6, 9) = &H0
        SFM_BMP(6, 10) = &HF
        SFM_BMP(6, 11) = &HC0
        SFM_BMP(6, 12) = &HE
        SFM_BMP(6, 13) = &H60
        SFM_BMP(6, 14) = &HC
        SFM_BMP(6, 15) = &H60
        SFM_BMP(6, 16) = &HC
        SFM_BMP(6, 17) = &H60
        SFM_BMP(6, 18) = &HC
        SFM_BMP(6, 19) = &H60
        SFM_BMP(6, 20) = &H6
        SFM_BMP(6, 21) = &H60
        SFM_BMP(6, 22) = &H3
        SFM_BMP(6, 23) = &HC0

        SFM_BMP(7, 0) = &H0
        SFM_BMP(7, 1) = &H0
        SFM_BMP(7, 2) = &HF
        SFM_BMP(7, 3) = &HE0
        SFM_BMP(7, 4) = &H0
        SFM_BMP(7, 5) = &H60
        SFM_BMP(7, 6) = &H0
        SFM_BMP(7, 7) = &H60
        SFM_BMP(7, 8) = &H0
        SFM_BMP(7, 9) = &HC0
        SFM_BMP(7, 10) = &H0
        SFM_BMP(7, 11) = &HC0
        SFM_BMP(7, 12) = &H0
        SFM_BMP(7, 13) = &HC0
        SFM_BMP(7, 14) = &H1
        SFM_BMP(7, 15) = &H80
        SFM_BMP(7, 16) = &H1
        SFM_BMP(7, 17) = &H80
        SFM_BMP(7, 18) = &H1
        SFM_BMP(7, 19) = &H80
        SFM_BMP(7, 20) = &H3
        SFM_BMP(7, 21) = &H0
        SFM_BMP(7, 22) = &H3
        SFM_BMP(7, 23) = &H0
    End Sub

    ''' <summary>
    ''' Does nothing until チェック初期 is True. After that, unchecking disables all seven bitmap boxes,
    ''' and checking re-enables only the slots whose ROM file name box is enabled.
    ''' </summary>
    Private Sub CheckBox_BMP使用_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_BMP使用.CheckedChanged
        If チェック初期 = True Then
            If CheckBox_BMP使用.Checked = False Then
                For i As Integer = 1 To 7
                    TextBox_bitmap(i).Enabled = False
                Next
            End If
            If CheckBox_BMP使用.Checked = True Then
                For i As Integer = 1 To 7
                    ' A slot whose ROM name box is disabled keeps its bitmap box disabled even
                    ' when the option is turned on.
                    If TB_ROMFILE_NAME(i).Enabled = True Then
                        TextBox_bitmap(i).Enabled = True
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Brings the board to the state the other routines expect. It writes 9 to 9216 (&amp;H2400,
    ''' the address ステータス_2400 reads and labels "2400"), reads one byte back from there, and sends
    ''' four more writes only when that byte is &amp;H7D.
    ''' </summary>
    Public Sub IO基本設定()
        Dim CMD(64) As Byte
        ' &HFF and &HF are the idle values that every read in this file restores. One_Command
        ' writes are always sent in this state.
        Call カメレオン入出力ポート設定(&HFF)
        Call カメレオン制御ポート設定(&HF)
        Call One_Command(9216, 9, 15, 7)

        ReDim データ１(0)
        ' Switches to the read values (&HFE, &H9). These must be set before アドレス設定 and the
        ' command, as in every read here.
        Call カメレオン入出力ポート設定(&HFE)
        Call カメレオン制御ポート設定(&H9)
        アドレス = 9216
        Call アドレス設定(アドレス)
        ' A single &H40 command byte followed by a one-byte read is the short read also used by
        ' Reset_Command and Status_Command.
        CMD(0) = &H40
        Call カメレオンコマンド書込(CMD, 1)

        Call カメレオンデータ読取(データ１, 1)
        Call カメレオン入出力ポート設定(&HFF)
        Call カメレオン制御ポート設定(&HF)

        ' 9217 is &H2401, the byte SIZE_IO_2401 decodes. On any value other than &H7D, none of
        ' these four writes happen.
        If データ１(0) = &H7D Then
            Call One_Command(9217, &H28, 15, 7)
            Call One_Command(9217, &H84, 15, 7)
            Call One_Command(9216, 6, 15, 7)
            Call One_Command(9216, &H39, 15, 7)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the chip at BANK_ADDR answers the product-ID command with &amp;HC2 in
    ''' byte 0 and &amp;HF3 in byte 2. On any other answer it logs a recognition error and a
    ''' power-cycle request.
    ''' </summary>
    Public Function デバイス読込(ByVal BANK_ADDR As Integer) As Boolean
        'カメレオンの通信速度が速いので、２回実行すると初期の動作をしない場合がある。

        デバイス読込 = False
        Dim CMD(64) As Byte

        ' Replaces データ１ with a 16-byte buffer, which the 16-byte read below fills.
        ReDim データ１(15)

        'SFMボード
        Call One_Command(9216, &H2, 15, 7)                              'イレースモード
        Call One_Command(9216, &H4, 15, 7)                              'ライトモード

        ' &H90 goes through the unlock cycle, so the following read at BANK_ADDR returns ID bytes
        ' rather than array contents.
        Call Three_Command(BANK_ADDR, &H90)                             '製品IDアクセス


        Call カメレオン入出力ポート設定(&HFE)
        Call カメレオン制御ポート設定(&H9)
        Call アドレス設定(BANK_ADDR)
        CMD(0) = &H60                                                'カメレオンコマンド設定
        CMD(1) = &H10                                                'カメレオンコマンド設定
        CMD(2) = &H0                                                 'CHPE 0=20bit  1=24bit
        CMD(3) = &H0
        ' CMD(4) and CMD(7) carry bits 8–15 and 16–23 of the address. For &HC00000 they are &H00
        ' and &HC0, and for &HE00000 they are &H00 and &HE0.
        CMD(4) = ((BANK_ADDR >> 8) And &HFF)
        CMD(5) = &H0
        CMD(6) = &H9
        CMD(7) = ((BANK_ADDR >> 16) And &HFF)
        Call カメレオンコマンド書込(CMD, 8)

        ' Sixteen bytes arrive in データ１(0) to データ１(15). デバイス読込_Click dumps all of them.
        Call カメレオンデータ読取(データ１, 16)
        Call カメレオン入出力ポート設定(&HFF)
        Call カメレオン制御ポート設定(&HF)

        ' Only bytes 0 and 2 are compared. Both sides of the non-short-circuit And are evaluated,
        ' which is harmless here.
        If データ１(0) = &HC2 And データ１(2) = &HF3 Then
            デバイス読込 = True
        Else
            Dim s1(0) As String
            ' Hex$ does not pad, so &HC00000 is logged as "C00000エリア : カセット認識エラー".
            s1(0) = Hex$(BANK_ADDR) & "エリア : カセット認識エラー"
            Dim itm1 As New System.Windows.Forms.ListViewItem(s1)
            ListView1.Items.Add(itm1)
            Dim s2(0) As String
            s2(0) = "本体の電源を入れ直してください。"
            Dim itm2 As New System.Windows.Forms.ListViewItem(s2)
            ListView1.Items.Add(itm2)
            Dim s3(0) As String
            s3(0) = ""
            Dim itm3 As New System.Windows.Forms.ListViewItem(s3)
            ListView1.Items.Add(itm3)
            ListView1.EnsureVisible(ListView1.Items.Count - 1)
        End If

        ' Runs on both outcomes, so the chip leaves ID mode whether or not it was recognised.
        Call Reset_Command(BANK_ADDR)

    End Function

    ''' <summary>
    ''' Fills データ１(0..255) with the 256 bytes at BANK_ADDR + &amp;HFF00 after putting the chip into
    ''' its hidden-sector mode. It ends with Reset_Command.
    ''' </summary>
    Public Sub 隠しセクター読込(ByVal BANK_ADDR As Integer) '限定メモ未対応
        Dim CMD(64) As Byte
        ReDim データ１(255)

        ' These five single writes go straight to BANK_ADDR without the unlock cycle, in the order
        ' the inline comments give.
        Call One_Command(BANK_ADDR, &H38, 15, 7)                        '隠しセクター開始

        Call One_Command(BANK_ADDR, &HD0, 15, 7)                        '隠しセクター　word書込

        Call One_Command(BANK_ADDR, &H71, 15, 7)                        '隠しセクター終了

        Call One_Command(BANK_ADDR, &H72, 15, 7)                        '強制リセット


        Call One_Command(BANK_ADDR, &H75, 15, 7)                        '隠しセクター開始


        Call カメレオン入出力ポート設定(&HFE)
        Call カメレオン制御ポート設定(&H9)
        ' For &HC00000 the read starts at &HC0FF00, which gives CMD(4) = &HFF and CMD(7) = &HC0
        ' below.
        Call アドレス設定(BANK_ADDR + &HFF00)
        CMD(0) = &H60 + 0                                               'カメレオンコマンド設定
        CMD(1) = &H0                                                    'カメレオンコマンド設定
        ' This command differs from the 16-byte one in デバイス読込 only in CMD(1) and CMD(2), and it is
        ' followed by a 256-byte read instead of 16.
        CMD(2) = &H4                                                    'CHPE 0=20bit  1=24bit
        CMD(3) = &H0
        CMD(4) = (((BANK_ADDR + &HFF00) >> 8) And &HFF)
        CMD(5) = &H0
        CMD(6) = &H9
        CMD(7) = (((BANK_ADDR + &HFF00) >> 16) And &HFF)
        Call カメレオンコマンド書込(CMD, 8)
        ' データ１ was sized to 256 bytes above. バックアップ copies exactly these 256 bytes into its file.
        Call カメレオンデータ読取(データ１, 256)
        Call カメレオン入出力ポート設定(&HFF)
        Call カメレオン制御ポート設定(&HF)

        Call Reset_Command(BANK_ADDR)

    End Sub


    ''' <summary>
    ''' Writes W_Data to the hidden sector at BANK_ADDR + &amp;HFF00 in 128-byte chunks. Each chunk
    ''' is preceded by the &amp;H77 command at BANK_ADDR + &amp;H10000 and the &amp;H99 command at
    ''' BANK_ADDR. The status reads here are not checked, and nothing is retried.
    ''' </summary>
    Public Sub 隠しセクター書込(ByVal W_Data() As Byte, ByVal BANK_ADDR As Integer) '限定メモ未対応
        Dim CMD(64) As Byte


        Call Three_Command(BANK_ADDR + &H10000, &H77)                   '隠しセクタロックビット 保護

        Call Three_Command(BANK_ADDR, &HE0)                             '隠しセクター開始

        ' The returned status byte is discarded. The call serves only to issue the status command.
        Call Status_Command(BANK_ADDR)

        My.Application.DoEvents()                                       'ボタンの連打を避ける為
        ' The one-second pause runs on the UI thread after DoEvents, so the form is unresponsive
        ' for that time.
        System.Threading.Thread.Sleep(1000)
        ' A 256-byte file gives two passes, i = 0 and i = &H80. An empty array gives none, but the
        ' initial commands and the final reset still run.
        For i As Integer = 0 To W_Data.Length - 1 Step &H80             'word書込 128-1024 byte

            Call Three_Command(BANK_ADDR + &H10000, &H77)               '隠しセクタロックビット 保護

            Call Three_Command(BANK_ADDR, &H99)                         '隠しセクター word書込
            ' The chunk lands at BANK_ADDR + &HFF00 + i, for example &HC0FF80 on the second pass
            ' for chip &HC00000. A short last chunk is trimmed by WRITE_128BYTE.
            Call WRITE_128BYTE(BANK_ADDR + &HFF00, i, W_Data)           'left

            Call Status_Command(BANK_ADDR)


        Next i

        Call Reset_Command(BANK_ADDR)


    End Sub

    ''' <summary>
    ''' Erases the chip at BANK_ADDR, polls for the erase to finish, and then programs W_DATA from
    ''' offset 0. sw128 picks between checked 128-byte chunks and unchecked 32 KB blocks.
    ''' ProgressBar1 advances only in 128-byte mode.
    ''' </summary>
    Public Sub SFM書込(ByVal W_DATA() As Byte, ByVal BANK_ADDR As Integer)
        Dim CMD(64) As Byte

        Dim 書き込みバイト数 As Integer
        Dim 再送回数 As Integer = 0

        '初期化処理
        Call IO基本設定()
        ' 9216 is &H2400. These are the same two mode writes that デバイス読込 and セクター解除プロテクト send
        ' first.
        Call One_Command(9216, &H2, 15, 7)                              'イレースモード
        Call One_Command(9216, &H4, 15, 7)                              'ライトモード
        My.Application.DoEvents()

        'SFMボード
        Call Three_Command(BANK_ADDR, &H80)                             'SFM Command 808080・・・
        ' Together with the &H80 sequence before it, this starts the erase. The polling loop below
        ' then waits on it.
        Call Three_Command(BANK_ADDR, &H10)                             'SFM Command 101010・・・

        Dim s1(0) As String
        s1(0) = Hex$(BANK_ADDR) & "エリア : イレース中"
        Dim itm1 As New System.Windows.Forms.ListViewItem(s1)
        ListView1.Items.Add(itm1)
        ListView1.EnsureVisible(ListView1.Items.Count - 1)
        My.Application.DoEvents()

        ' Six polls 500 ms apart, so about three seconds at most. If none reaches &H80, no
        ' completion line is logged and writing still begins.
        For ERASEcount As Integer = 0 To 5
            System.Threading.Thread.Sleep(500)
            My.Application.DoEvents()
            Dim pbar As Byte
            pbar = Status_Command(BANK_ADDR)
            ' The erase counts as done once the status byte has bit 7 set (&H80 or more).
            If pbar >= &H80 Then '80 1更新散乱
                Dim s2(0) As String
                s2(0) = Hex$(BANK_ADDR) & "エリア : イレース完了"
                Dim itm2 As New System.Windows.Forms.ListViewItem(s2)
                ListView1.Items.Add(itm2)
                ListView1.EnsureVisible(ListView1.Items.Count - 1)
                Exit For
            End If
        Next

        Dim s3(0) As String
        ' The start time is logged so the duration can be read off the log.
        s3(0) = Hex$(BANK_ADDR) & "エリア : 書込中 " & Format(Now, "HH:mm:ss")
        Dim itm3 As New System.Windows.Forms.ListViewItem(s3)
        ListView1.Items.Add(itm3)
        ListView1.EnsureVisible(ListView1.Items.Count - 1)
        My.Application.DoEvents()

        'bank書き込み処理

        書き込みバイト数 = 0
        ' sw128 = 1 gives 128-byte chunks and sw128 = 0 gives &H8000-byte blocks.
        If sw128 = 1 Then
            書き込みバイト数 = 128
        End If

        If sw128 = 0 Then
            書き込みバイト数 = &H8000
        End If

        ' A &H100000-byte file makes 8192 passes in 128-byte mode or 32 passes in &H8000 mode. The
        ' Step is read once, when the loop starts.
        For i As Integer = 0 To W_DATA.Length - 1 Step 書き込みバイト数

            Console.WriteLine("書込み W_DATA.Length:" & Hex$(W_DATA.Length) & " i:" & Hex$(i))

            ' In 128-byte mode each chunk gets its own &HA0 program command here. WRITE_8000h_BYTE
            ' sends one per page itself.
            If sw128 = 1 Then Call Three_Command(BANK_ADDR, &HA0)

            '書き込み処理
            If sw128 = 1 Then
                Call WRITE_128BYTE(BANK_ADDR, i, W_DATA)
            End If

            If sw128 = 0 Then
                ' Writes up to &H8000 bytes as 256 pages. Its status is read below but is acted on
                ' only in 128-byte mode.
                Call WRITE_8000h_BYTE(BANK_ADDR, i, W_DATA)
            End If
            Dim pbar As Byte
            pbar = Status_Command(BANK_ADDR)
            If sw128 = 1 Then
                ' In 128-byte mode a status below &H80 steps i back by 128 so that Next lands on
                ' the same offset and the chunk is sent again. For example, i = &H100 becomes
                ' &H80, then &H100 again. This repeats up to five times for the same chunk, after
                ' which an error is logged and writing stops. The bar only moves for accepted chunks.
                If pbar < &H80 Then '80 1更新散乱
                    再送回数 += 1
                    If 再送回数 > 5 Then
                        Dim s4(0) As String
                        s4(0) = Hex$(BANK_ADDR) & "エリア : 書込エラー " & Hex$(i)
                        Dim itm4 As New System.Windows.Forms.ListViewItem(s4)
                        ListView1.Items.Add(itm4)
                        ListView1.EnsureVisible(ListView1.Items.Count - 1)
                        ' Leaving the loop skips the remaining chunks, but Reset_Command below
                        ' still runs.
                        Exit For
                    End If
                    i -= 128
                Else
                    再送回数 = 0
                    ' Each accepted chunk moves the bar by 128, so the bar's maximum must be set
                    ' elsewhere in bytes for the bar to fill.
                    ProgressBar1.Step = 128
                    ProgressBar1.PerformStep()
                End If
            End If

            My.Application.DoEvents()

        Next

        ' Returns the chip to read mode after the last chunk or after the error exit.
        Call Reset_Command(BANK_ADDR)

    End Sub

    ''' <summary>
    ''' Sends &amp;HF0 through the unlock cycle, then does a one-byte read at BANK_ADDR. The byte
    ''' read lands in CMD(0) and is not used.
    ''' </summary>
    Public Sub Reset_Command(ByVal BANK_ADDR As Integer)
        Dim CMD(64) As Byte
        Call Three_Command(BANK_ADDR, &HF0)
        Call カメレオン入出力ポート設定(&HFE)
        Call カメレオン制御ポート設定(&H9)
        Call アドレス設定(BANK_ADDR)
        CMD(0) = &H40 + 0
        Call カメレオンコマンド書込(CMD, 1)
        ' The read completes the transaction so the ports can go back to idle.
        Call カメレオンデータ読取(CMD, 1)
        Call カメレオン入出力ポート設定(&HFF)
        Call カメレオン制御ポート設定(&HF)
    End Sub

    ''' <summary>
    ''' Returns one byte read at BANK_ADDR right after the &amp;H70 status command. SFM書込 treats
    ''' values of &amp;H80 or more as finished.
    ''' </summary>
    Public Function Status_Command(ByVal BANK_ADDR As Integer) As Byte '00,11,22 SFM で使用する
        Dim CMD(64) As Byte
        Dim DATA(0) As Byte

        ' This is the same sequence Three_Command(BANK_ADDR, &H70) would send, written out inline.
        Call One_Command(BANK_ADDR + &HAAAA, &HAA, 15, 7)
        Call One_Command(BANK_ADDR + &H5554, &H55, 15, 7)
        Call One_Command(BANK_ADDR + &HAAAA, &H70, 15, 7)               'status

        Call カメレオン入出力ポート設定(&HFE)
        Call カメレオン制御ポート設定(&H9)
        Call アドレス設定(BANK_ADDR)
        CMD(0) = &H40 + 0
        Call カメレオンコマンド書込(CMD, 1)
        ' The read goes to BANK_ADDR itself, not the +&HAAAA command address.
        Call カメレオンデータ読取(DATA, 1)
        Call カメレオン入出力ポート設定(&HFF)
        Call カメレオン制御ポート設定(&HF)
        Return DATA(0)
    End Function

    ''' <summary>
    ''' Sends &amp;H60 and then &amp;H40 through the unlock cycle, issues the status command, and
    ''' logs three status reads taken one second apart. Start and finish lines bracket the output in
    ''' ListView1.
    ''' </summary>
    Public Sub セクター解除プロテクト(ByVal BANK_ADDR As Integer)

        Dim CMD(64) As Byte


        Dim s1(0) As String
        s1(0) = Hex$(BANK_ADDR) & " セクター解除　開始"
        Dim itm1 As New System.Windows.Forms.ListViewItem(s1)
        ListView1.Items.Add(itm1)

        Dim s2(0) As String
        s2(0) = ""
        Dim itm2 As New System.Windows.Forms.ListViewItem(s2)
        ListView1.Items.Add(itm2)

        ListView1.EnsureVisible(ListView1.Items.Count - 1)

        Call IO基本設定()
        Call One_Command(9216, &H2, 15, 7)                              'イレースモード
        Call One_Command(9216, &H4, 15, 7)                              'ライトモード

        ' The order matters: &H60 first, then &H40, each with its own unlock cycle.
        Call Three_Command(BANK_ADDR, &H60)
        Call Three_Command(BANK_ADDR, &H40)

        ReDim データ１(0)

        Call One_Command(BANK_ADDR + &HAAAA, &HAA, 15, 7)
        Call One_Command(BANK_ADDR + &H5554, &H55, 15, 7)
        Call One_Command(BANK_ADDR + &HAAAA, &H70, 15, 7)               'status

        ' The read port values are set once for all three reads and restored only after the loop
        ' ends.
        Call カメレオン入出力ポート設定(&HFE)
        Call カメレオン制御ポート設定(&H9)

        ' Three passes with one-second sleeps keep the UI thread busy for about three seconds.
        ' DoEvents lets each line appear as it comes.
        For i As Integer = 0 To 2
            Call アドレス設定(BANK_ADDR)
            CMD(0) = &H40 + 0
            Call カメレオンコマンド書込(CMD, 1)
            Call カメレオンデータ読取(データ１, 1)

            Dim s3(0) As String
            ' Hex$ does not pad, so a status of &H08 shows as "8".
            s3(0) = "ステータス　" & Hex$(データ１(0))
            Dim itm3 As New System.Windows.Forms.ListViewItem(s3)
            ListView1.Items.Add(itm3)
            ListView1.EnsureVisible(ListView1.Items.Count - 1)
            My.Application.DoEvents()
            System.Threading.Thread.Sleep(1000)

        Next

        Call カメレオン入出力ポート設定(&HFF)
        Call カメレオン制御ポート設定(&HF)
        ' Reset follows the restore to idle, because Three_Command writes are sent in the idle
        ' state.
        Call Reset_Command(BANK_ADDR)

        Dim s4(0) As String
        s4(0) = ""
        Dim itm4 As New System.Windows.Forms.ListViewItem(s4)
        ListView1.Items.Add(itm4)


        Dim s5(0) As String
        s5(0) = Hex$(BANK_ADDR) & " セクター解除　完了"
        Dim itm5 As New System.Windows.Forms.ListViewItem(s5)
        ListView1.Items.Add(itm5)

        Dim s6(0) As String
        s6(0) = ""
        Dim itm6 As New System.Windows.Forms.ListViewItem(s6)
        ListView1.Items.Add(itm6)

        ListView1.EnsureVisible(ListView1.Items.Count - 1)

    End Sub

    ''' <summary>
    ''' Reads 16 bytes from &amp;H2400, shows bytes 0 to 7 in one row, and decodes bytes 1, 4, 5
    ''' with 6, and 7. Bytes 0, 2 and 3 are only shown, and bytes 8 to 15 are neither shown nor
    ''' decoded.
    ''' </summary>
    Public Sub ステータス_2400()
        Dim CMD(64) As Byte
        ReDim データ１(15)
        'SRAM32K読み込み ポーリング

        Call カメレオン入出力ポート設定(&HFE)
        Call カメレオン制御ポート設定(&H9)
        Call アドレス設定(9216)
        CMD(0) = &H60                                                'カメレオンコマンド設定
        CMD(1) = &H10                                                'カメレオンコマンド設定
        CMD(2) = &H0                                                 'CHPE 0=20bit  1=24bit
        CMD(3) = &H0
        ' These are the constants デバイス読込 would compute for 9216: (9216 >> 8) And &HFF = &H24, and
        ' 9216 >> 16 = 0.
        CMD(4) = &H24
        CMD(5) = &H0
        CMD(6) = &H9
        CMD(7) = &H0
        Call カメレオンコマンド書込(CMD, 8)

        Call カメレオンデータ読取(データ１, 16)
        Call カメレオン入出力ポート設定(&HFF)
        Call カメレオン制御ポート設定(&HF)

        Dim s1(0) As String
        s1(0) = "ADDR 00 01 02 03 04 05 06 07"
        Dim itm1 As New System.Windows.Forms.ListViewItem(s1)
        ListView1.Items.Add(itm1)

        Dim s2(0) As String
        ' Each byte is padded to two hex digits so the row lines up under the "00 01 … 07" header.
        s2(0) = "2400 " & Hex$(データ１(0)).PadLeft(2, "0"c) _
      & " " & Hex$(データ１(1)).PadLeft(2, "0"c) _
      & " " & Hex$(データ１(2)).PadLeft(2, "0"c) _
      & " " & Hex$(データ１(3)).PadLeft(2, "0"c) _
      & " " & Hex$(データ１(4)).PadLeft(2, "0"c) _
      & " " & Hex$(データ１(5)).PadLeft(2, "0"c) _
      & " " & Hex$(データ１(6)).PadLeft(2, "0"c) _
      & " " & Hex$(データ１(7)).PadLeft(2, "0"c)
        Dim itm2 As New System.Windows.Forms.ListViewItem(s2)
        ListView1.Items.Add(itm2)
        Dim s3(0) As String
        s3(0) = ""
        Dim itm3 As New System.Windows.Forms.ListViewItem(s3)
        ListView1.Items.Add(itm3)

        ' Each decoder appends its own lines to ListView1, in this order.
        SIZE_IO_2401(データ１(1))
        SIZE_IO_2404(データ１(4))
        SIZE_IO_24056(データ１(5), データ１(6))
        SIZE_IO_2407(データ１(7))

        Dim s4(0) As String
        s4(0) = ""
        Dim itm4 As New System.Windows.Forms.ListViewItem(s4)
        ListView1.Items.Add(itm4)

        ListView1.EnsureVisible(ListView1.Items.Count - 1)
    End Sub

    ''' <summary>
    ''' Splits one byte into four fields and logs each one. Bits 1–0 are shown as two digits, bit 2
    ''' and bit 3 alone, and bits 7–4 as an index, where 0 is reported as the menu.
    ''' </summary>
    Public Sub SIZE_IO_2401(ByVal DATA As Integer)

        ' The string runs bit 7 first, so Substring(6, 2) is bits 1–0, position 5 is bit 2,
        ' position 4 is bit 3, and Substring(0, 4) is bits 7–4. For &H28, TEMP = "00101000" gives
        ' 0, 0, 1 and index 2.
        Dim TEMP As String = Convert.ToString(DATA, 2).PadLeft(8, "0"c)
        Dim m1 As String = TEMP.Substring((8 - 2), 2)
        Dim m1d As Integer = Convert.ToInt32(m1, 2)
        Dim m2d As Integer = Convert.ToInt32(TEMP.Substring((3 + 2), 1), 2)
        Dim m3d As Integer = Convert.ToInt32(TEMP.Substring((2 + 2), 1), 2)
        Dim m4 As String = TEMP.Substring(0, (8 - 4))
        Dim m4d As Integer = Convert.ToInt32(m4, 2)

        Dim s1(0) As String
        s1(0) = "■$2401 [" & Hex$(DATA).PadLeft(2, "0"c) & "] [" & TEMP & "]"
        Dim itm1 As New System.Windows.Forms.ListViewItem(s1)
        ListView1.Items.Add(itm1)

        Dim s2(0) As String
        s2(0) = "[------" & m1 & "] [" & m1d & "]"
        Dim itm2 As New System.Windows.Forms.ListViewItem(s2)
        ListView1.Items.Add(itm2)

        Dim s3(0) As String
        s3(0) = "[-----" & m2d & "--] [" & m2d & "]" & " release /WP state"
        Dim itm3 As New System.Windows.Forms.ListViewItem(s3)
        ListView1.Items.Add(itm3)

        Dim s4(0) As String
        s4(0) = "[----" & m3d & "---] [" & m3d & "]" & " disable ROM reading?"
        Dim itm4 As New System.Windows.Forms.ListViewItem(s4)
        ListView1.Items.Add(itm4)

        ' An upper nibble of 0 gets the "Menu(Index 0)" wording, and 1 to 15 get "Index n".
        If m4d = 0 Then
            Dim s5(0) As String
            s5(0) = "[" & m4 & "----] [" & m4d & "]" & " Menu(Index 0)"
            Dim itm5 As New System.Windows.Forms.ListViewItem(s5)
            ListView1.Items.Add(itm5)
        Else
            Dim s5(0) As String
            s5(0) = "[" & m4 & "----] [" & m4d & "]" & " Index " & m4d
            Dim itm5 As New System.Windows.Forms.ListViewItem(s5)
            ListView1.Items.Add(itm5)
        End If

    End Sub

    ''' <summary>
    ''' Decodes the size and mode byte: bits 1–0 select the SRAM size, bits 4–2 the ROM size, bit 5
    ''' is shown raw, and bits 7–6 select the mode. For &amp;H84, TEMP = "10000100" gives SRAM 0 (2
    ''' KB), ROM 1 (1 MB), bit 5 = 0 and mode 2 (Forced HIROM).
    ''' </summary>
    Public Sub SIZE_IO_2404(ByVal DATA As Integer)
        Dim TEMP As String = Convert.ToString(DATA, 2).PadLeft(8, "0"c)
        Dim m2 As Integer = Convert.ToInt32(TEMP.Substring(8 - 2, 2), 2)
        ' Substring(3, 3) covers positions 3 to 5, that is bits 4, 3 and 2.
        Dim m3 As Integer = Convert.ToInt32(TEMP.Substring(2 + 1, 3), 2)
        Dim m4 As Integer = Convert.ToInt32(TEMP.Substring(0 + 2, 1), 2)
        Dim m5 As Integer = Convert.ToInt32(TEMP.Substring(0, (8 - 6)), 2)

        Dim s1(0) As String
        s1(0) = "■$2404 [" & Hex$(DATA).PadLeft(2, "0"c) & "] [" & TEMP & "]"
        Dim itm1 As New System.Windows.Forms.ListViewItem(s1)
        ListView1.Items.Add(itm1)

        If m2 = 0 Then
            Dim s21(0) As String
            s21(0) = "[------00] SRAM SIZE : 2Kbyte(16Kbit 1block)"
            Dim itm21 As New System.Windows.Forms.ListViewItem(s21)
            ListView1.Items.Add(itm21)
        ElseIf m2 = 1 Then
            Dim s22(0) As String
            s22(0) = "[------01] SRAM SIZE : 8Kbyte(64Kbit 4block)"
            Dim itm22 As New System.Windows.Forms.ListViewItem(s22)
            ListView1.Items.Add(itm22)
        ElseIf m2 = 2 Then
            Dim s23(0) As String
            s23(0) = "[------10] SRAM SIZE : 32Kbyte(256Kbit 16block)"
            Dim itm23 As New System.Windows.Forms.ListViewItem(s23)
            ListView1.Items.Add(itm23)
        Else
            Dim s2f(0) As String
            s2f(0) = "[------11] SRAM SIZE : 0Kbyte"
            Dim itm2f As New System.Windows.Forms.ListViewItem(s2f)
            ListView1.Items.Add(itm2f)
        End If

        ' Three bits give values 0 to 7, and every one has a branch, so one ROM size line is
        ' always logged.
        If m3 = 0 Then
            Dim s31(0) As String
            s31(0) = "[---000--] ROM SIZE : 512Kbyte(4Mbit 1block)"
            Dim itm31 As New System.Windows.Forms.ListViewItem(s31)
            ListView1.Items.Add(itm31)
        ElseIf m3 = 1 Then
            Dim s32(0) As String
            s32(0) = "[---001--] ROM SIZE : 1Mbyte(8Mbit 2block)"
            Dim itm32 As New System.Windows.Forms.ListViewItem(s32)
            ListView1.Items.Add(itm32)
        ElseIf m3 = 2 Then
            Dim s33(0) As String
            s33(0) = "[---010--] ROM SIZE : 1.5Mbyte(12Mbit 3block)"
            Dim itm33 As New System.Windows.Forms.ListViewItem(s33)
            ListView1.Items.Add(itm33)
        ElseIf m3 = 3 Then
            Dim s34(0) As String
            s34(0) = "[---011--] ROM SIZE : 2Mbyte(16Mbit 4block)"
            Dim itm34 As New System.Windows.Forms.ListViewItem(s34)
            ListView1.Items.Add(itm34)
        ElseIf m3 = 4 Then
            Dim s35(0) As String
            s35(0) = "[---100--] ROM SIZE : 2.5Mbyte(20Mbit 5block)"
            Dim itm35 As New System.Windows.Forms.ListViewItem(s35)
            ListView1.Items.Add(itm35)
        ElseIf m3 = 5 Then
            Dim s36(0) As String
            s36(0) = "[---101--] ROM SIZE : 3Mbyte(24Mbit 6block)"
            Dim itm36 As New System.Windows.Forms.ListViewItem(s36)
            ListView1.Items.Add(itm36)
        ElseIf m3 = 6 Then
            Dim s37(0) As String
            s37(0) = "[---110--] ROM SIZE : 3.5Mbyte(28Mbit 7block)"
            Dim itm37 As New System.Windows.Forms.ListViewItem(s37)
            ListView1.Items.Add(itm37)
        ElseIf m3 = 7 Then
            Dim s38(0) As String
            s38(0) = "[---111--] ROM SIZE : 4Mbyte(32Mbit 8block)"
            Dim itm38 As New System.Windows.Forms.ListViewItem(s38)
            ListView1.Items.Add(itm38)
        End If

        Dim s4f(0) As String
        ' Bit 5 has no label and is logged as its bare digit.
        s4f(0) = "[--" & m4 & "-----]"
        Dim itm4f As New System.Windows.Forms.ListViewItem(s4f)
        ListView1.Items.Add(itm4f)

        If m5 = 0 Then
            Dim s51(0) As String
            s51(0) = "[00------] MODE : Lorom"
            Dim itm51 As New System.Windows.Forms.ListViewItem(s51)
            ListView1.Items.Add(itm51)
        ElseIf m5 = 1 Then
            Dim s52(0) As String
            s52(0) = "[01------] MODE : Hirom"
            Dim itm52 As New System.Windows.Forms.ListViewItem(s52)
            ListView1.Items.Add(itm52)
        ElseIf m5 = 2 Then
            Dim s53(0) As String
            s53(0) = "[10------] MODE : Forced HIROM"
            Dim itm53 As New System.Windows.Forms.ListViewItem(s53)
            ListView1.Items.Add(itm53)
        ElseIf m5 = 3 Then
            Dim s54(0) As String
            s54(0) = "[11------] MODE : Forced HIROM:ALL"
            Dim itm54 As New System.Windows.Forms.ListViewItem(s54)
            ListView1.Items.Add(itm54)
        End If
    End Sub

    ''' <summary>
    ''' Bytes 5 and 6 are judged only as a pair. Three known pairs get a description, and any other
    ''' pair is echoed with "?".
    ''' </summary>
    Public Sub SIZE_IO_24056(ByVal DATA1 As Integer, ByVal DATA2 As Integer)

        Dim s1(0) As String
        s1(0) = "■$2405 [" & Hex$(DATA1).PadLeft(2, "0"c) & "]  $2406 [" & Hex$(DATA2).PadLeft(2, "0"c) & "]"
        Dim itm1 As New System.Windows.Forms.ListViewItem(s1)
        ListView1.Items.Add(itm1)

        If DATA1 = &H29 And DATA2 = &H4A Then
            Dim s2(0) As String
            s2(0) = "[29,4A] Lorom with SRAM"
            Dim itm2 As New System.Windows.Forms.ListViewItem(s2)
            ListView1.Items.Add(itm2)
        ElseIf DATA1 = &H61 And DATA2 = &HA5 Then
            Dim s3(0) As String
            s3(0) = "[61,A5] Hirom with SRAM"
            Dim itm3 As New System.Windows.Forms.ListViewItem(s3)
            ListView1.Items.Add(itm3)
        ElseIf DATA1 = &HAA And DATA2 = &HAA Then
            Dim s4(0) As String
            s4(0) = "[AA,AA] Lorom/Hirom without SRAM"
            Dim itm4 As New System.Windows.Forms.ListViewItem(s4)
            ListView1.Items.Add(itm4)
        Else
            Dim s5(0) As String
            s5(0) = "[" & Hex$(DATA1).PadLeft(2, "0"c) & "," & Hex$(DATA2).PadLeft(2, "0"c) & "] ?"
            Dim itm5 As New System.Windows.Forms.ListViewItem(s5)
            ListView1.Items.Add(itm5)
        End If
    End Sub

    ''' <summary>
    ''' Splits the byte into its two nibbles. The low one is logged as the SRAM base and the high
    ''' one as the ROM base. For &amp;H81, m1 = "0001" (1) and m2 = "1000" (8).
    ''' </summary>
    Public Sub SIZE_IO_2407(ByVal DATA As Integer)

        Dim TEMP As String = Convert.ToString(DATA, 2).PadLeft(8, "0"c)
        ' TEMP is always 8 characters, so each Substring is already 4 long and PadLeft changes
        ' nothing.
        Dim m1 As String = TEMP.Substring((4), (8 - 4)).PadLeft(4, "0"c)
        Dim m1d As Integer = Convert.ToInt32(m1, 2)
        Dim m2 As String = TEMP.Substring(0, (8 - 4)).PadLeft(4, "0"c)
        Dim m2d As Integer = Convert.ToInt32(m2, 2)

        Dim s1(0) As String
        s1(0) = "■$2407 [" & Hex$(DATA).PadLeft(2, "0"c) & "] (" & TEMP & ")"
        Dim itm1 As New System.Windows.Forms.ListViewItem(s1)
        ListView1.Items.Add(itm1)

        Dim s2(0) As String
        s2(0) = "[----" & m1 & "] [" & m1d & "] SRAM Base in 2K units"
        Dim itm2 As New System.Windows.Forms.ListViewItem(s2)
        ListView1.Items.Add(itm2)

        Dim s3(0) As String
        s3(0) = "[" & m2 & "----] [" & m2d & "] ROM Base in 512K units (bit7 set for HIROM:MENU on jsmith's blank cart)"
        Dim itm3 As New System.Windows.Forms.ListViewItem(s3)
        ListView1.Items.Add(itm3)

        Dim s4(0) As String
        s4(0) = ""
        Dim itm4 As New System.Windows.Forms.ListViewItem(s4)
        ListView1.Items.Add(itm4)

        ListView1.EnsureVisible(ListView1.Items.Count - 1)
    End Sub


    ''' <summary>One bus write as the board's byte code: data at addr, between the control port values cnt1 and cnt2.</summary>
    Private Function バス書込コード(ByVal addr As Integer, ByVal data As Integer, ByVal cnt1 As Integer, ByVal cnt2 As Integer) As Byte()
        ' The address is split into three bytes, low first. For addr &HC0AAAA, data &HAA, cnt1 15
        ' and cnt2 7, the result is 31 AA 32 AA 34 C0 87 33 0F 30 AA 33 07. data is masked, but a
        ' cnt value outside 0 to 255 would make CByte throw.
        Return New Byte() {&H31, CByte(addr And &HFF), &H32, CByte((addr >> 8) And &HFF), &H34, CByte((addr >> 16) And &HFF), _
                           &H87, &H33, CByte(cnt1), &H30, CByte(data And &HFF), &H33, CByte(cnt2)}
    End Function

    ''' <summary>One bus write: data at addr, between the control port values cnt1 and cnt2.</summary>
    Public Sub One_Command(ByVal addr As Integer, ByVal data As Integer, ByVal cnt1 As Integer, ByVal cnt2 As Integer)
        ' The length is always 13, the size of the code built above.
        Call カメレオンコマンド書込(バス書込コード(addr, data, cnt1, cnt2), 13)
    End Sub

    ''' <summary>The flash unlock cycle, then the command: &amp;HAA at +&amp;HAAAA, &amp;H55 at +&amp;H5554, cmd at +&amp;HAAAA.</summary>
    Public Sub Three_Command(ByVal BANK_ADDR As Integer, ByVal cmd As Integer)
        ' For BANK_ADDR &HE00000 the three writes go to &HE0AAAA, &HE05554 and &HE0AAAA. Every
        ' flash command in this file except the hidden-sector mode writes goes through here.
        Call One_Command(BANK_ADDR + &HAAAA, &HAA, 15, 7)
        Call One_Command(BANK_ADDR + &H5554, &H55, 15, 7)
        Call One_Command(BANK_ADDR + &HAAAA, cmd, 15, 7)
    End Sub

    ''' <summary>Writes W_DATA from offset on (128 bytes, or to its end) at BANK_ADDR + offset, one bus write a byte.</summary>
    Public Sub WRITE_128BYTE(ByVal BANK_ADDR As Integer, ByVal offset As Integer, ByVal W_DATA() As Byte)
        ' The last chunk is shortened to what remains. With a 300-byte array and offset 256, count
        ' = 44. Callers keep offset below the length.
        Dim count As Integer = Math.Min(128, W_DATA.Length - offset)
        ' Room for one 13-byte bus-write code per byte. For 128 bytes that is 1664 bytes.
        Dim CMD(count * 13 - 1) As Byte
        For i As Integer = 0 To count - 1
            ' Each byte goes to its own address, BANK_ADDR + offset + i. The codes are packed end
            ' to end rather than sent as 128 separate calls.
            Array.Copy(バス書込コード(BANK_ADDR + offset + i, W_DATA(offset + i), 15, 7), 0, CMD, i * 13, 13)
        Next
        ' The whole chunk goes out in one transfer.
        Call カメレオンコマンド書込(CMD, CMD.Length)
    End Sub

    ''' <summary>Writes a 32 KB block as 128-byte pages, each after its own program command.</summary>
    Public Sub WRITE_8000h_BYTE(ByVal BANK_ADDR As Integer, ByVal offset As Integer, ByVal W_DATA() As Byte)
        ' For offset &H8000 with a &H10000-byte array, pages run from &H8000 to &HFF80, which is
        ' 256 pages. A shorter array ends the block early.
        For page As Integer = offset To Math.Min(offset + &H8000, W_DATA.Length) - 1 Step 128
            Call Three_Command(BANK_ADDR, &HA0)
            Call WRITE_128BYTE(BANK_ADDR, page, W_DATA)
        Next
    End Sub

    ''' <summary>Reads SIZE bytes from ADDR into データ１, the way セーブ読書.ROM読込_FILE reads (mode 0: 32 KB banks in a row).</summary>
    Public Sub ROM_SRAM読込(ByVal MODE As Integer, ByVal ADDR As Integer, ByVal SIZE As Integer, ByVal CNT As Integer)
        ' データ１ is resized to exactly SIZE bytes before the read fills it, so whatever was read
        ' before is lost.
        ReDim データ１(SIZE - 1)
        セーブ読書.ROM読込_FILE(データ１, ADDR, SIZE, MODE)
    End Sub

    ''' <summary>The CRC-32 of data(first) to data(last), as 8 hex digits. CRC32Table is made on first use.</summary>
    Public Function CRC計算(ByVal data() As Byte, ByVal first As Integer, ByVal last As Integer) As String
        ' The table is built once. Entry 1 is non-zero after building, which is why it serves as
        ' the test.
        If CRC32Table(1) = 0 Then
            For n As Integer = 0 To 255
                Dim c As UInteger = CUInt(n)
                For k As Integer = 0 To 7
                    ' Eight shift-and-XOR steps with the reflected polynomial &HEDB88320 give the
                    ' standard CRC-32 table entry for n.
                    c = If((c And 1UI) <> 0, &HEDB88320UI Xor (c >> 1), c >> 1)
                Next
                ' The bytes of the UInteger are reinterpreted as an Int32. CInt would throw for
                ' values above Int32.MaxValue.
                CRC32Table(n) = BitConverter.ToInt32(BitConverter.GetBytes(c), 0)
            Next
        End If
        ' The register starts at all ones and is inverted at the end, as standard CRC-32 requires.
        Dim crc As UInteger = &HFFFFFFFFUI
        For i As Integer = first To last
            ' Each byte is XORed with the low 8 bits of the register to pick a table entry. That
            ' entry is then XORed with the register shifted right by 8.
            crc = BitConverter.ToUInt32(BitConverter.GetBytes(CRC32Table(CInt((crc Xor data(i)) And &HFFUI))), 0) Xor (crc >> 8)
        Next
        ' With an empty range (last < first) the loop does not run, and the result is &HFFFFFFFF
        ' Xor &HFFFFFFFF = "00000000".
        Return Hex(crc Xor &HFFFFFFFFUI).PadLeft(8, "0"c)
    End Function

    ''' <summary>A hex dump of データ１ into the log: the address, 16 bytes and their characters a line.</summary>
    Public Sub ダンプ表示2(ByVal start As Integer, ByVal size As Integer)
        ' Lines step by 16 from start. ダンプ表示2(&H7FC0, &H40) prints four lines, 007FC0 to 007FF0.
        ' The indexes are absolute, so start + size must fit inside データ１.
        For line As Integer = start To start + size - 1 Step 16
            Dim hex16 As String = "", text As String = ""
            For i As Integer = line To Math.Min(line + 15, start + size - 1)
                hex16 &= 表示１６進文字列(データ１(i)) & " "
                text &= 表示文字列(データ１(i))
            Next
            ' The hex part is padded to 48 characters, three per byte times 16, so the text column
            ' lines up even on a short last line.
            ListView1.Items.Add(New ListViewItem(Hex(line).PadLeft(6, "0"c) & " " & hex16.PadRight(48) & text))
        Next
        ListView1.EnsureVisible(ListView1.Items.Count - 1)
    End Sub

    ''' <summary>Saves data through SaveFileDialog1; False when the user cancels.</summary>
    Public Function ファイル保存(ByVal data() As Byte, ByVal name As String, ByVal filter As String) As Boolean
        ' The name is cut at its first NUL, as the Windows dialog shows it; Mono refuses a NUL in a path.
        SaveFileDialog1.FileName = Trim(name.Split(Chr(0))(0))
        ' Only the filter set here applies, because each call replaces the previous filter.
        SaveFileDialog1.Filter = filter
        ' Cancel returns False before anything is written.
        If SaveFileDialog1.ShowDialog(Me) <> DialogResult.OK Then Return False
        ' An existing file at the chosen path is overwritten.
        File.WriteAllBytes(SaveFileDialog1.FileName, data)
        Return True
    End Function

    ''' <summary>Reads the file chosen in an open dialog into WriteData; ファイルデータ tells whether one was chosen.</summary>
    Public Sub 書き込むファイル(ByVal filter As String)
        ' The dialog is disposed on leaving the Using block.
        Using dialog As New OpenFileDialog
            dialog.Filter = filter
            ファイルデータ = dialog.ShowDialog(Me) = DialogResult.OK
            ' On cancel WriteData keeps its previous contents. Callers must check ファイルデータ before
            ' using it.
            If ファイルデータ Then WriteData = File.ReadAllBytes(dialog.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' SFメモリ書換: the set slots one after another, each in its F blocks of 512 KB, then the boot
    ''' sectors, the menu directory (several games), both flash chips with their CRC checks, and the
    ''' save RAM cleared.
    ''' </summary>
    Private Sub Button_書換_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_書換.Click
        ' Counts the set slots from 0 and stops at the first unset slot or at 8. Slots after a gap
        ' are not used.
        Dim CUNT As Integer = 0
        Do While CUNT < 8 AndAlso ROM_SET(CUNT)
            CUNT += 1
        Loop
        ' With no slot set, nothing else runs and the flags below are not set.
        If CUNT = 0 Then
            MsgBox("書込むSMCファイルをセットして下さい")
            Exit Sub
        End If
        書込中SW = 1
        マルチカート作成中 = 1
        ' Hidden_Sector(i, 1) gives the number of 512 KB blocks for slot i. Their total sets the
        ' image size.
        Dim F合計 As Integer = 0
        For i As Integer = 0 To CUNT - 1
            F合計 += Hidden_Sector(i, 1)
        Next
        ' For two slots of 2 and 4 blocks, F合計 = 6 and the image is 6 × &H80000 = &H300000 bytes.
        ReDim SFM_FILE_CONB(F合計 * &H80000 - 1)
        ' Filling with &HFF means any space a ROM does not cover matches erased flash.
        For i As Integer = 0 To SFM_FILE_CONB.Length - 1
            SFM_FILE_CONB(i) = &HFF
        Next
        Dim 位置 As Integer = 0
        For i As Integer = 0 To CUNT - 1
            Dim rom() As Byte = SMC_ROM_FILE(i)
            ' A size that is 512 more than a multiple of 4096 is taken to carry a 512-byte header,
            ' which is skipped. For example, &H100200 bytes starts copying at 512.
            Dim ヘッダー As Integer = If(rom.Length Mod 4096 = 512, 512, 0)
            ' Copying stops at the slot's block size, so a longer ROM is cut off and a shorter one
            ' leaves &HFF behind it.
            Array.Copy(rom, ヘッダー, SFM_FILE_CONB, 位置, Math.Min(rom.Length - ヘッダー, Hidden_Sector(i, 1) * &H80000))
            位置 += Hidden_Sector(i, 1) * &H80000
        Next
        隠しセクター(CUNT)
        ' The menu directory is built only when more than one slot is set.
        If CUNT > 1 Then マルチメニュー(CUNT)
        フラッシュ書込み(SFM_FILE_CONB, Hidden_Sector_C0, Hidden_Sector_E0, True)
        ' The save RAM is cleared only when フラッシュ書込み did not end with a recognition error.
        If カセット認識エラー = False Then SRAMクリア()
        書込中SW = 0
        マルチカート作成中 = 0
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ListView1.Items.Clear()
    End Sub

    Private Sub セーブ読み書きToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles セーブ読み書きToolStripMenuItem.Click
        セーブ読書.Show()
    End Sub

    Private Sub スーファミToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles スーファミToolStripMenuItem.Click
        スーファミターボ読書.Show()
    End Sub

    ''' <summary>The whole cassette, both chips ($C00000, $E00000) then their hidden sectors, into one file.</summary>
    Private Sub バックアップToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バックアップToolStripMenuItem.Click
        ' Both chips must identify first. OrElse skips the &HE00000 check once &HC00000 fails, and
        ' nothing is read or saved.
        IO基本設定()
        If デバイス読込(&HC00000) = False OrElse デバイス読込(&HE00000) = False Then Exit Sub
        ' This reads both chips as one 4 MB range starting at &HC00000.
        ROM_SRAM読込(0, &HC00000, &H400000, 9)
        ' The file layout is &H400200 bytes: 4 MB of flash, then 256 bytes of the &HC00000 hidden
        ' sector at &H400000, then the &HE00000 hidden sector at &H400100.
        Dim BACKUP(&H4001FF) As Byte
        Array.Copy(データ１, BACKUP, &H400000)
        隠しセクター読込(&HC00000)
        Array.Copy(データ１, 0, BACKUP, &H400000, 256)
        隠しセクター読込(&HE00000)
        Array.Copy(データ１, 0, BACKUP, &H400100, 256)
        ファイル保存(BACKUP, "SFMEMORY", "バックアップファイル|*.bin")
    End Sub

    ''' <summary>Writes a バックアップ file back: both chips and both hidden sectors, through フラッシュ書込み.</summary>
    Private Sub SFメモリ復元ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SFメモリ復元ToolStripMenuItem.Click
        書き込むファイル("バックアップファイル|*.bin")
        ' Nothing is written unless a file was chosen.
        If ファイルデータ = False Then Exit Sub
        Dim FLASH(&H3FFFFF) As Byte, SEC_C0(255) As Byte, SEC_E0(255) As Byte
        ' This is the same layout that バックアップ writes. A file shorter than &H400200 bytes makes one
        ' of these copies throw.
        Array.Copy(WriteData, FLASH, &H400000)
        Array.Copy(WriteData, &H400000, SEC_C0, 0, 256)
        Array.Copy(WriteData, &H400100, SEC_E0, 0, 256)
        フラッシュ書込み(FLASH, SEC_C0, SEC_E0, True)
    End Sub

    Private Sub メニュー吸い出しToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles メニュー吸い出しToolStripMenuItem.Click
        ' Only the &HC00000 chip is checked, since only its first 512 KB is read.
        IO基本設定()
        If デバイス読込(&HC00000) = False Then Exit Sub
        ' The first &H80000 bytes of the &HC00000 chip are saved as a ROM file.
        ROM_SRAM読込(0, &HC00000, &H80000, 9)
        ファイル保存(データ１, "MENU PROGRAM", "smcファイル|*.smc;*.sfc")
    End Sub

    ''' <summary>A satellite-broadcast cassette's save is read and written by セーブ読書, which knows its header.</summary>
    Private Sub ツクール読込書込ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ツクール読込書込ToolStripMenuItem.Click
        セーブ読書.Show()
    End Sub

    ''' <summary>The bank that a デバッグ chip item names in its text, e.g. "チップ2($E00000)".</summary>
    Private Function チップ番地(ByVal item As Object) As Integer
        ' The six characters from position 7 of the item text are read as hex. "チップ2($E00000)"
        ' gives "E00000", which is 14680064. The menu text must keep this form.
        Return CInt("&H" & Mid(item.Text, 7, 6))
    End Function

    Private Sub デバイス読込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles チップ1C00000ToolStripMenuItem2.Click, チップ2E00000ToolStripMenuItem2.Click
        IO基本設定()
        ' The dump appears only when the ID check passes. On failure the error lines are already
        ' logged.
        If デバイス読込(チップ番地(sender)) Then ダンプ表示2(0, 16)
    End Sub

    ''' <summary>
    ''' Reads and dumps all 256 hidden-sector bytes of the chip named by the clicked item. IO基本設定 is
    ''' not called first here.
    ''' </summary>
    Private Sub ブートセクター読込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles チップ1C00000ToolStripMenuItem3.Click, チップ2E00000ToolStripMenuItem3.Click
        隠しセクター読込(チップ番地(sender))
        ダンプ表示2(0, 256)
    End Sub

    Private Sub ブートセクター書込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles チップ1C00000ToolStripMenuItem4.Click, チップ2E00000ToolStripMenuItem4.Click
        書き込むファイル("binファイル|*.bin")
        ' The chosen file is written as-is to the hidden sector of the clicked chip.
        If ファイルデータ Then 隠しセクター書込(WriteData, チップ番地(sender))
    End Sub

    Private Sub チップ書込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles チップ1C00000ToolStripMenuItem5.Click, チップ2E00000ToolStripMenuItem5.Click
        書き込むファイル("smcファイル|*.smc;*.sfc;*.bin")
        ' SFM書込 itself runs IO基本設定, then erases the chip before programming it.
        If ファイルデータ Then SFM書込(WriteData, チップ番地(sender))
    End Sub

    Private Sub セクター解除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles チップ1C00000ToolStripMenuItem.Click, チップ2E00000ToolStripMenuItem.Click
        セクター解除プロテクト(チップ番地(sender))
    End Sub

    Private Sub INDEXバンク設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles INDEXバンク設定ToolStripMenuItem.Click
        バンク設定.Show()
    End Sub

    Private Sub IO24002407読込ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IO24002407読込ToolStripMenuItem1.Click
        ステータス_2400()
    End Sub

    ''' <summary>The mapper's setup, after which the flash reads linearly from $C00000.</summary>
    Private Sub リニアモード設定ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles リニアモード設定ToolStripMenuItem1.Click
        IO基本設定()
    End Sub

    ''' <summary>The image, menu and boot sectors that the last SFメモリ書換 built.</summary>
    Private Sub メニューセクター保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles メニューセクター保存ToolStripMenuItem.Click
        ファイル保存(SFM_FILE_CONB, "SFM_MENU", "binファイル|*.bin")
        ファイル保存(Hidden_Sector_C0, "SECTOR_C00000", "binファイル|*.bin")
        ファイル保存(Hidden_Sector_E0, "SECTOR_E00000", "binファイル|*.bin")
    End Sub

    Private Sub ROM情報読込ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ROM情報読込ToolStripMenuItem1.Click
        IO基本設定()
        ' This reads the first 64 KB and dumps the last 64 bytes of each of its two 32 KB banks.
        ROM_SRAM読込(0, &HC00000, &H10000, 9)
        ダンプ表示2(&H7FC0, &H40)
        ダンプ表示2(&HFFC0, &H40)
    End Sub

    Private Sub ROM読込ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ROM読込ToolStripMenuItem1.Click
        IO基本設定()
        ' The whole 4 MB is read into データ１, but only its first 256 bytes are dumped. データ保存 can
        ' then save all of it.
        ROM_SRAM読込(0, &HC00000, &H400000, 9)
        ダンプ表示2(0, &H100)
    End Sub

    ''' <summary>
    ''' Saves whatever the last read left in データ１, whether an ID read, a hidden sector or a ROM
    ''' range.
    ''' </summary>
    Private Sub データ保存ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles データ保存ToolStripMenuItem1.Click
        ファイル保存(データ１, "DATA", "binファイル|*.bin")
    End Sub

End Class
