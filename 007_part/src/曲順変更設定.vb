' Builds a reordered copy of an NSF file. ファイル読込 loads the header, data and addresses from the
' file named on the command line or in the input box. The user maps each new track number to an
' original track number in a 33-row list. The writer then emits a new header plus the data, with
' an 8-byte routine and a byte table either appended or placed inside a bank. The load step fills
' the class-level buffers and address fields that the writer reads, so ファイル読込 must run before
' 出力NSFファイル名作成.
Option Compare Text

Imports System.IO
Imports System.IO.File
Imports System.Text
Imports os = System.Environment

Imports System.Math
Imports Microsoft.VisualBasic.Strings

Public Class 曲順変更設定

    '　この中の処理については
    '　起動されるコマンド行にNSF曲順変更を行うファイルが引数として
    '　来ている場合にのみ実行される。
    '　ファイル名が入っていたらそのファイルを対象に自動処理を行う

    Dim tst_sw As Integer = 0

    Dim NSF_HED(127) As Byte    '128bytes   NSFヘッダー
    ''' <summary>
    ''' Output header: a copy of NSF_HED with the track count, start track, text fields and init
    ''' address replaced.
    ''' </summary>
    Dim NSF_HED_NEW(127) As Byte    '128bytes   NSFヘッダー
    ''' <summary>
    ''' Work area for the added block: eight routine bytes followed by the TBL_CTR table bytes,
    ''' written into NSF_DAT as one piece.
    ''' </summary>
    Dim NSF_USR(4095) As Byte   '4k
    ''' <summary>
    ''' Everything after the 128-byte header. The writer patches it in place and writes its first
    ''' NSF_SIZ bytes.
    ''' </summary>
    Dim NSF_DAT(1024 * 1024) As Byte  '1Mbytes   NSFデーター

    ''' <summary>
    ''' Bytes read after the header. The writer overwrites it with the output data length, so it
    ''' stays changed until the file is read again.
    ''' </summary>
    Dim NSF_SIZ As Integer
    Dim NSF_LOD_ADR As Integer  ' 曲データーのロードアドレス
    Dim NSF_LST_ADR As Integer  ' 曲データーの最終アドレス
    Dim NSF_INT_ADR As Integer  ' ユーザー処理のイニシヤライザーの実行開始アドレス
    Dim NSF_PLY_ADR As Integer  ' 　   〃　　　毎 フレームサブルーチンの場所

    Dim NSF_BNK_ARA(7) As Byte

    Dim ALL_SNG As Integer
    Dim FST_SNG As Integer

    ''' <summary>
    ''' Address where the added routine is placed; it is written into header bytes 10–11 as the new
    ''' init address.
    ''' </summary>
    Dim NSF_INT_NEW_ADR As Integer
    Dim TBL_CTR As Integer = 0
    ''' <summary>
    ''' Zero-based original track numbers, one byte per new track in order; TBL_CTR counts them.
    ''' </summary>
    Dim TBL_ARA(4095) As Byte

    ''' <summary>
    ''' Holds the last command-line argument, or the input box text when tst_sw is not 0.
    ''' </summary>
    Dim 曲番変更ファイル名 As String = ""

    ''' <summary>
    ''' Builds the 33-row list, then takes the last command-line argument as the NSF path. With
    ''' tst_sw at 0 and no argument the form is closed; otherwise the input box supplies the path.
    ''' An existing file is copied into the input box and parsed by ファイル読込.
    ''' </summary>
    Private Sub 曲順変更設定_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '　ListView1に納まっている行を消す
        ListView1.Items.Clear()

        '　ListView1に行を追加する
        For ctr_1 As Integer = 0 To 32
            Dim lvi(1) As String
            lvi(0) = CStr(ctr_1 + 1)
            lvi(1) = ""

            Dim listItems As String()
            listItems = lvi
            ListView1.Items.Add(New ListViewItem(listItems))
        Next

        リストビュー２色設定(ListView1, Color.Aquamarine, Color.LightYellow)

        曲番変更ファイル名 = ""

        '　起動する際のコマンド行変数を収得
        For Each Args As String In My.Application.CommandLineArgs
            Console.WriteLine(Args)
            曲番変更ファイル名 = Args
        Next
        If tst_sw = 0 Then

            '　曲順変更ファイル名が指定されていないと終了する。
            If 曲番変更ファイル名 = "" Then Me.Close()

        Else
            '　曲順変更ファイル名が指定されていない時は入力NSFファイル名を利用する。
            If 曲番変更ファイル名 = "" Then 曲番変更ファイル名 = 入力NSFファイル名.Text

        End If

        '　コマンド行で指定されたファイルが存在しないとdialogを出す
        If File.Exists(曲番変更ファイル名) = False Then

            MsgBox("指定したＮＳＦファイルが見つかりません「" _
                   & 曲番変更ファイル名 & "」")

        Else
            '<<　コマンド行に指定されてきたファイルが存在すれば
            '　そのファイル名を入力NSFファイルに転写
            入力NSFファイル名.Text = 曲番変更ファイル名

            'この中でファイル展開処理を行う
            ファイル読込(曲番変更ファイル名)

        End If

    End Sub


    ''' <summary>
    ''' Reads the 128-byte header and then up to 1 MB of data from the same stream, so NSF_DAT(0) is
    ''' the first byte after the header. Header bytes 8–9, 10–11 and 12–13 are 16-bit addresses, low
    ''' byte first, and the text fields are decoded with code page 932 (Shift_JIS).
    ''' </summary>
    Private Sub ファイル読込(ByVal ファイル名 As String)
        Dim fsRead As System.IO.FileStream
        'ByteからString 1バイトもしくは未完成のShift_JIS文字列データに変換

        Dim BYT_ZER(32) As Byte
        fsRead = New System.IO.FileStream(ファイル名, _
                                          System.IO.FileMode.Open, _
                                          System.IO.FileAccess.Read)
        'NSFファイルヘッダー128バイトを読込

        fsRead.Read(NSF_HED, 0, 128)
        ' Read returns the count actually read, which becomes NSF_SIZ; data beyond 1 MB after the
        ' header is not loaded.
        NSF_SIZ = fsRead.Read(NSF_DAT, 0, 1024 * 1024)
        ALL_SNG = NSF_HED(6) '        全トラック数
        FST_SNG = NSF_DAT(7) '        スタートトラック
        ' Example: bytes 0x00 and 0x80 give 0x8000.
        NSF_LOD_ADR = NSF_HED(8) + (NSF_HED(9) * 256)   ' ロードアドレス計算
        NSF_INT_ADR = NSF_HED(10) + (NSF_HED(11) * 256) ' イニシヤライザー実行アドレス
        NSF_PLY_ADR = NSF_HED(12) + (NSF_HED(13) * 256) ' メインルーチン実行アドレス
        ' Example: load 0x8000 with 0x1000 data bytes gives 0x9000, the first address past the
        ' data.
        NSF_LST_ADR = NSF_LOD_ADR + NSF_SIZ             ' 最終アドレス

        ' BYT_ZER holds 33 bytes, one more than a field, so after a 32-byte copy its last byte
        ' stays zero.
        For W_CTR As Integer = 0 To 32
            BYT_ZER(W_CTR) = 0
        Next
        ' Copies the title field, header offsets 14–45, into the cleared buffer.
        MemCopy2(NSF_HED, 14, BYT_ZER, 0, 32)

        ' Finds the first zero byte. If the byte before it is in 129–159 (0x81–0x9F, a Shift_JIS
        ' lead-byte range), that byte is cleared so a cut-off double-byte character is not
        ' decoded. An empty field stops at index 0.
        For W_CTR As Integer = 0 To 32
            If BYT_ZER(W_CTR) = 0 Then
                If W_CTR = 0 Then Exit For
                If (BYT_ZER(W_CTR - 1) >= 129) And (BYT_ZER(W_CTR - 1) <= 159) Then
                    BYT_ZER(W_CTR - 1) = 0
                    Exit For
                End If
            End If
        Next
        曲名表示入力.Text = System.Text.Encoding.GetEncoding(932).GetString(BYT_ZER)

        For W_CTR As Integer = 0 To 32
            BYT_ZER(W_CTR) = 0
        Next
        ' Artist field, header offsets 46–77, trimmed the same way below.
        MemCopy2(NSF_HED, 46, BYT_ZER, 0, 32)

        For W_CTR As Integer = 0 To 32
            If BYT_ZER(W_CTR) = 0 Then
                If W_CTR = 0 Then Exit For
                If (BYT_ZER(W_CTR - 1) >= 129) And (BYT_ZER(W_CTR - 1) <= 159) Then
                    BYT_ZER(W_CTR - 1) = 0
                    Exit For
                End If
            End If
        Next
        アーティスト表示入力.Text = System.Text.Encoding.GetEncoding(932).GetString(BYT_ZER)

        For W_CTR As Integer = 0 To 32
            BYT_ZER(W_CTR) = 0
        Next
        For W_CTR As Integer = 0 To 32
            If BYT_ZER(W_CTR) = 0 Then
                If W_CTR = 0 Then Exit For
                If (BYT_ZER(W_CTR - 1) >= 129) And (BYT_ZER(W_CTR - 1) <= 159) Then
                    BYT_ZER(W_CTR - 1) = 0
                    Exit For
                End If
            End If
        Next

        MemCopy2(NSF_HED, 78, BYT_ZER, 0, 32)
        コピーライト表示入力.Text = System.Text.Encoding.GetEncoding(932).GetString(BYT_ZER)

        'データーファイル終了
        fsRead.Close()

    End Sub


    ''' <summary>
    ''' Edits the original track number for the selected row. With several rows selected the last
    ''' one is used; with none, intmem stays 0 and row 1 is edited. Cancelling the InputBox returns
    ''' an empty string, which clears the entry and, in 出力NSFファイル名作成, ends the table at this row.
    ''' </summary>
    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click

        '　NSFに記録されているオリジナル曲番を表示する
        Dim 元曲番 As String = ""
        Dim intmem As Integer

        'ListView1内ですでに修正されている曲番があれば取り出す
        For Each lvwitem As ListViewItem In ListView1.SelectedItems
            元曲番 = lvwitem.SubItems(1).Text
            intmem = lvwitem.Index
        Next

        Dim 入力元曲番 As String = InputBox("新曲番「" & CStr(intmem + 1) & _
                                             "」に対するNSFの元(オリジナル)曲番を入力して下さい", _
                                             "オリジナル曲番設定", _
                                             元曲番)


        'リストビューのサブアイテムに修正文字列を入力
        ListView1.Items(intmem).SubItems(1).Text = 入力元曲番

    End Sub

    Private Sub 出力NSFファイル名作成ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 出力NSFファイル名作成ボタン.Click
        出力NSFファイル名作成()

    End Sub

    ''' <summary>
    ''' Validates the names and the list, builds the table, then writes a new header and data. The
    ''' routine and table are either appended after the data or placed inside the bank holding the
    ''' original init address, using the buffers and addresses left by ファイル読込.
    ''' </summary>
    Private Sub 出力NSFファイル名作成()

        Dim int_all_siz As Integer = 0
        Dim int_bgn_ofs As Integer = 0
        Dim int_adr_saki As Integer = 0

        Dim バンク形式 As Integer
        Dim 比較結果 As Integer
        Dim 拡張子 As String
        Dim 出力ファイル名 As String
        Dim 出力ファイルフルネーム As String

        Dim ゼロ８バイト() As Byte = {CByte(0), CByte(0), CByte(0), CByte(0), CByte(0), CByte(0), CByte(0), CByte(0)}
        Dim int_ctr_1 As Integer = 0
        Dim int_ctr_2 As Integer = 0

        出力ファイルフルネーム = ""
        出力ファイル名 = ""

        If 入力NSFファイル名.Text = "" Then
            MsgBox("入力ファイル名を指定して下さい")
            Exit Sub
        End If

        If 出力NSFファイル名.Text = "" Then
            MsgBox("出力ファイル名を指定して下さい")
            Exit Sub
        End If

        ' Names shorter than four characters get .nsf at once. Otherwise the last four characters
        ' are compared case-insensitively, so "song" becomes "song.nsf" and "a.NSF" is kept.
        If 出力NSFファイル名.Text.Length < 4 Then 出力NSFファイル名.Text = 出力NSFファイル名.Text & ".nsf"
        拡張子 = Mid(出力NSFファイル名.Text, 出力NSFファイル名.Text.Length - 3)
        比較結果 = StrComp(拡張子, ".nsf", vbTextCompare)
        If Not 比較結果 = 0 Then
            出力NSFファイル名.Text = 出力NSFファイル名.Text & ".nsf"
        End If
        出力ファイルフルネーム = Path.GetFullPath(出力NSFファイル名.Text)

        '出力ファイルが既にあれば警告のメッセージボックス
        If File.Exists(出力ファイルフルネーム) Then
            Dim Result_mem = MessageBox.Show("書き込むファイル「" & 出力ファイルフルネーム & "」が既にありますが上書きしますか？", _
                                             "NSFファイルの書込", _
                                             MessageBoxButtons.YesNo)
            If Result_mem = DialogResult.No Then
                Exit Sub
            End If
        End If

        'ファイル状況がOKなら以下にスルーする。

        出力ファイル名 = 出力NSFファイル名.Text

        If ListView1.Items.Count = 0 Then
            MsgBox("順番リストの件数がゼロです")
            Exit Sub
        End If

        If ListView1.Items(0).SubItems(1).Text = "" Then
            MsgBox("順番リストに順番指定がされていません")
            Exit Sub
        End If

        TBL_CTR = 0
        ' Rows are read in order until the first empty one, so a gap ends the table. Entries are
        ' 1-based and stored 0-based: 5,4,3,2,1 gives bytes 4,3,2,1,0 and TBL_CTR 5. Each value
        ' must fit a byte.
        For int_ctr_1 = 0 To 32

            If ListView1.Items(int_ctr_1).SubItems(1).Text = "" Then Exit For
            Dim 元曲番 As Integer
            If Not Integer.TryParse(Trim(ListView1.Items(int_ctr_1).SubItems(1).Text), 元曲番) OrElse 元曲番 < 1 Then
                MsgBox("新曲番「" & CStr(int_ctr_1 + 1) & "」の元曲番が正しくありません")
                Exit Sub
            End If
            TBL_ARA(TBL_CTR) = 元曲番 - 1
            TBL_CTR = TBL_CTR + 1
        Next
        総曲数表示.Text = CStr(TBL_CTR)

        ' Any nonzero byte in header 112..119 (the bank setup bytes) selects the bank-switched
        ' layout. バンク形式 starts at 0 otherwise.
        比較結果 = MemComp(NSF_HED, 112, ゼロ８バイト, 0, 8) 'ロードアドレスバンク重複検査
        If Not 比較結果 = 0 Then
            バンク形式 = 1
        End If

        ' Offsets within the 4 KB page of the init address, used only by the bank layout. Option 1
        ' makes routine plus table end exactly at the page end; 5 entries give 4096 - 13 = 4083.
        ' With no option checked the offset is 0.
        If 設定位置ボタン１.Checked Then int_bgn_ofs = 4096 - (8 + TBL_CTR)
        If 設定位置ボタン２.Checked Then int_bgn_ofs = 2048
        If 設定位置ボタン３.Checked Then int_bgn_ofs = 3072
        If 設定位置ボタン４.Checked Then int_bgn_ofs = 1024

        ' Bytes 2–3 and 5–6 are placeholders, overwritten below with the table address and the
        ' original init address, low byte first.
        NSF_USR(0) = 170
        NSF_USR(1) = 189
        NSF_USR(2) = 255
        NSF_USR(3) = 255
        NSF_USR(4) = 76
        NSF_USR(5) = 255
        NSF_USR(6) = 255
        NSF_USR(7) = 255

        MemCopy2(NSF_HED, 0, NSF_HED_NEW, 0, 128)

        ' The track count becomes the table length and the start track becomes 1.
        NSF_HED_NEW(6) = TBL_CTR
        NSF_HED_NEW(7) = 1

        For int_ctr_1 = 0 To 31
            NSF_HED_NEW(14 + int_ctr_1) = 0
        Next

        For int_ctr_1 = 0 To 31
            NSF_HED_NEW(46 + int_ctr_1) = 0
        Next

        For int_ctr_1 = 0 To 31
            NSF_HED_NEW(78 + int_ctr_1) = 0
        Next

        ' At most 31 bytes of each Shift_JIS-encoded text are copied, so byte 31 of each 32-byte
        ' field stays zero as a terminator; longer text is cut.
        Dim song_mem As Byte() = System.Text.Encoding.GetEncoding("sjis").GetBytes(曲名表示入力.Text)
        For int_ctr_1 = 0 To song_mem.Length - 1
            If int_ctr_1 = 31 Then Exit For
            NSF_HED_NEW(14 + int_ctr_1) = song_mem(int_ctr_1)
        Next

        Dim artist_mem As Byte() = System.Text.Encoding.GetEncoding("sjis").GetBytes(アーティスト表示入力.Text)
        For int_ctr_1 = 0 To artist_mem.Length - 1
            If int_ctr_1 = 31 Then Exit For
            NSF_HED_NEW(46 + int_ctr_1) = artist_mem(int_ctr_1)
        Next

        Dim copy_mem As Byte() = System.Text.Encoding.GetEncoding("sjis").GetBytes(コピーライト表示入力.Text)
        For int_ctr_1 = 0 To copy_mem.Length - 1
            If int_ctr_1 = 31 Then Exit For
            NSF_HED_NEW(78 + int_ctr_1) = copy_mem(int_ctr_1)
        Next

        ' The routine goes right after the data unless it plus the table would pass 0xFFFF. In
        ' that case it starts at 65528 - TBL_CTR, so the last table byte lands at 0xFFFF over the
        ' tail of the data. Example: load 0x8000, 0x1000 bytes and 5 entries put it at 0x9000,
        ' data offset 0x1000, size 0x100D.
        If バンク形式 = 0 Then ' バンク形式=0の時はバンク構造には関係しない。
            If NSF_LST_ADR + 8 + TBL_CTR > 65535 Then
                NSF_INT_NEW_ADR = 65528 - TBL_CTR
            Else
                NSF_INT_NEW_ADR = NSF_LOD_ADR + NSF_SIZ
            End If

            int_all_siz = NSF_INT_NEW_ADR - NSF_LOD_ADR
            NSF_SIZ = int_all_siz + 8 + TBL_CTR

            NSF_HED_NEW(10) = NSF_INT_NEW_ADR And 255
            NSF_HED_NEW(11) = NSF_INT_NEW_ADR \ 256

            ' Routine bytes 2–3 receive the table address, 8 past the routine start, and bytes 5–6
            ' the original init address.
            NSF_USR(2) = (NSF_INT_NEW_ADR + 8) And 255
            NSF_USR(3) = (NSF_INT_NEW_ADR + 8) \ 256
            NSF_USR(5) = NSF_INT_ADR And 255
            NSF_USR(6) = NSF_INT_ADR \ 256

            MemCopy2(TBL_ARA, 0, NSF_USR, 8, TBL_CTR) 'ユーザールーチンの後へ曲番リスト複写

            ' The block lands at NSF_INT_NEW_ADR's distance from the load address, which is its
            ' offset in NSF_DAT.
            MemCopy2(NSF_USR, 0, NSF_DAT, int_all_siz, TBL_CTR + 8)

            Dim fsWrite1 As New System.IO.FileStream(出力ファイル名, _
                                                     System.IO.FileMode.Create, _
                                                     System.IO.FileAccess.Write)

            fsWrite1.Write(NSF_HED_NEW, 0, 128) 'ヘッダーの書込
            fsWrite1.Write(NSF_DAT, 0, NSF_SIZ) 'その他のデーター書込
            fsWrite1.Close()

        Else
            '--------------------- ファイル内容がバンク単位形式時----------------------------

            Dim fsWrite As New System.IO.FileStream(出力ファイル名, _
                                                               System.IO.FileMode.Create, _
                                                               System.IO.FileAccess.Write)

            Dim int_ara_pos As Integer = 0
            Dim int_byt_siz As Integer = 0
            Dim int_bank_siz As Integer = 0
            Dim int_bank_ofs As Integer = 0
            Dim int_bank_num As Integer = 0

            '　ユーザールーチンを変更して追加する

            int_ara_pos = NSF_INT_ADR >> 12
            int_bank_siz = NSF_HED(112 + (int_ara_pos - 8))

            ' With an unaligned load address, the file's first bank holds only 4096 minus the low
            ' 12 bits. Bank k then starts at that size plus (k - 1) * 4096, while aligned loads
            ' start bank k at k * 4096. Example: load 0x8010 and bank 3 give 4080 + 8192 = 12272.
            int_byt_siz = (NSF_LOD_ADR And 4095) '  16 and 4095
            If Not int_byt_siz = 0 Then int_byt_siz = 4096 - int_byt_siz '  4096 - 16=4080

            If int_byt_siz = 0 Then
                int_bank_siz = int_bank_siz * 4096
            Else
                int_bank_siz = (int_bank_siz - 1) * 4096
            End If

            ' The routine moves to the chosen offset within the init address's page; init 0xD123
            ' with offset 2048 gives 0xD800.
            NSF_INT_NEW_ADR = (NSF_INT_ADR And &HF000) + int_bgn_ofs
            int_bank_ofs = NSF_INT_NEW_ADR And 4095  '  &HD200 and 0xFFF = 0x200

            int_adr_saki = int_byt_siz + int_bank_siz + int_bank_ofs
            ' File data offset of the routine: bank start plus page offset. Load 0x8000, bank byte
            ' 5 and option 1 with 5 entries give 20480 + 4083 = 24563, ending at 24576, the end of
            ' that bank.
            int_all_siz = int_byt_siz + int_bank_siz + int_bgn_ofs

            NSF_HED_NEW(10) = NSF_INT_NEW_ADR And 255
            NSF_HED_NEW(11) = NSF_INT_NEW_ADR \ 256

            NSF_USR(2) = (NSF_INT_NEW_ADR + 8) And 255
            NSF_USR(3) = (NSF_INT_NEW_ADR + 8) \ 256
            NSF_USR(5) = NSF_INT_ADR And 255
            NSF_USR(6) = NSF_INT_ADR \ 256

            MemCopy2(TBL_ARA, 0, NSF_USR, 8, TBL_CTR) 'ユーザールーチンの後へ曲番リスト複写

            MemCopy2(NSF_USR, 0, NSF_DAT, int_all_siz, 8 + TBL_CTR)

            ' The output grows only when the block ends past the existing data; otherwise the data
            ' keeps its length and the block overwrites bytes inside it.
            If int_all_siz + 8 + TBL_CTR > NSF_SIZ Then _
            NSF_SIZ = int_all_siz + 8 + TBL_CTR

            fsWrite.Write(NSF_HED_NEW, 0, 128) 'ヘッダーの書込
            fsWrite.Write(NSF_DAT, 0, NSF_SIZ) 'その他のデーター書込
            fsWrite.Close()

        End If

        ' The completion message appears only when 全リスト作成_SW is 0.
        If 全リスト作成_SW = 0 Then _
        MsgBox("ファイル名「" & 出力ファイルフルネーム & "」の書込が終了しました")

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Fills the first five rows with the reverse order 5 to 1.
        ListView1.Items(0).SubItems(1).Text = "5"
        ListView1.Items(1).SubItems(1).Text = "4"
        ListView1.Items(2).SubItems(1).Text = "3"
        ListView1.Items(3).SubItems(1).Text = "2"
        ListView1.Items(4).SubItems(1).Text = "1"

    End Sub

    Private Sub 入力NSFファイル名_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        ' Takes the first path from the dropped file list. sender is late bound, so its Text
        ' property is set by name.
        sender.text = e.Data.GetData(DataFormats.FileDrop)(0)

    End Sub

    Private Sub 入力NSFファイル名_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        ' Only file drops get the Copy effect; any other data leaves the effect at None and the
        ' drop is refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    Private Sub 出力NSFファイル名_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles 出力NSFファイル名.DragDrop
        ' Same as the input box: the first dropped path becomes the output name.
        sender.text = e.Data.GetData(DataFormats.FileDrop)(0)

    End Sub

    Private Sub 出力NSFファイル名_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles 出力NSFファイル名.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    Private Sub Label13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label13.Click

    End Sub

    ''' <summary>
    ''' Resets the list to 33 empty rows before checking the input, so earlier entries are gone even
    ''' if the input is rejected. The comma-separated text then fills rows in order: "3, 1,2" puts
    ''' 3, 1 and 2 in rows 1–3.
    ''' </summary>
    Private Sub 一括設定ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 一括設定ボタン.Click

        '　ListView1に納まっている行を消す
        ListView1.Items.Clear()

        '　ListView1に行を追加する
        For ctr_1 As Integer = 0 To 32
            Dim lvi(1) As String
            lvi(0) = CStr(ctr_1 + 1)
            lvi(1) = ""

            Dim listItems As String()
            listItems = lvi
            ListView1.Items.Add(New ListViewItem(listItems))
        Next

        If 曲順設定入力.Text = "" Then
            MsgBox("曲順設定入力でオリジナル曲番をカンマ(,)で区切って順に指定して下さい")
            Exit Sub
        End If
        曲順設定入力.Text = Trim(曲順設定入力.Text)

        Dim buf_str01() As String
        buf_str01 = 曲順設定入力.Text.Split(",")

        If buf_str01.Length = 0 Then
            MsgBox("曲順設定入力でオリジナル曲番をカンマ(,)で区切って順に指定して下さい")
            Exit Sub
        End If
        ' More items than the 33 rows is refused.
        If buf_str01.Length > ListView1.Items.Count Then
            MsgBox("曲番の数が多すぎます(最大" & CStr(ListView1.Items.Count) & ")")
            Exit Sub
        End If

        Dim item_wk As String
        Dim num_ck As Integer
        ' Each trimmed item must parse as an integer, so an empty item as in "1,,2" fails. Filling
        ' stops at the first bad item, leaving earlier rows set. Zero or negative numbers pass
        ' here but are rejected by 出力NSFファイル名作成.
        For num_ins As Integer = 0 To buf_str01.Length - 1
            item_wk = Trim(buf_str01(num_ins))
            num_ck = CInt(0)
            If Integer.TryParse(item_wk, num_ck) Then

                ListView1.Items(num_ins).SubItems(1).Text = item_wk
            Else
                MsgBox("数値でない文字があります「" & item_wk & "」")
                Exit Sub
            End If
        Next
        リストビュー２色設定(ListView1, Color.Aquamarine, Color.LightYellow)

    End Sub
End Class
