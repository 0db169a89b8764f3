' Loads and validates the files dropped onto the form's eight rows: one-color bitmaps for the
' bitmap boxes and cartridge images for the ROM rows. 読込 strips an optional 512-byte header,
' rejects images over 4194304 bytes and classifies each image by header bytes or a few fixed
' titles. The SNES_* and BS_ROM_SIZE helpers fill the labels and record, per row, a mode in
' Hidden_Sector column 0, flash blocks in column 1 and save-RAM blocks in column 2. ブロック数処理 then
' calls F_Bブロック数, which sums those columns over rows 0..INDEX against limits of 8 and 16 before
' unlocking the next row, so rows are filled in order.
Imports System.IO
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '変数宣言


    Private Sub TextBox_DragDrop16(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_bitmap6.DragDrop
        ' Any exception from the read or the checks, such as a missing file or one too short for
        ' the header bytes, is caught and reported with the same generic message.
        Try
            ' Only the first path of a multi-file drop is used, and it is stored in
            ' FILENAME_BITMAP even when the extension test below then skips it.
            FILENAME_BITMAP(6) = e.Data.GetData(DataFormats.FileDrop)(0)

            ' Only the exact spellings ".bmp" and ".BMP" pass, so a mixed-case extension such as
            ' ".Bmp" is ignored without any message.
            If Path.GetExtension(FILENAME_BITMAP(6)) = ".bmp" OrElse Path.GetExtension(FILENAME_BITMAP(6)) = ".BMP" Then
                ' The array is stored in both the named field and bitmap(6) before validation; on
                ' a failed check ビットマップエラー確認 calls ビットマップクリア for slot 6.
                bitmap6 = file_read(FILENAME_BITMAP(6), bitmap6)
                bitmap(6) = bitmap6
                ビットマップエラー確認(FILENAME_BITMAP(6), bitmap6, 6)
            End If
        Catch exp As Exception
            ' The exception detail is discarded; the user sees only this message.
            MsgBox("エラーが発生しました。現在の作業を中止します。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as TextBox_DragDrop16, but for the seventh bitmap slot and the fields bitmap7 and
    ''' bitmap(7).
    ''' </summary>
    Private Sub TextBox_DragDrop17(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_bitmap7.DragDrop
        Try
            FILENAME_BITMAP(7) = e.Data.GetData(DataFormats.FileDrop)(0)

            If Path.GetExtension(FILENAME_BITMAP(7)) = ".bmp" OrElse Path.GetExtension(FILENAME_BITMAP(7)) = ".BMP" Then
                bitmap7 = file_read(FILENAME_BITMAP(7), bitmap7)
                bitmap(7) = bitmap7
                ビットマップエラー確認(FILENAME_BITMAP(7), bitmap7, 7)
            End If
        Catch exp As Exception
            MsgBox("エラーが発生しました。現在の作業を中止します。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' One handler covers every bitmap and index box, so they all accept only file drops.
    ''' </summary>
    Public Sub TextBox_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) _
        Handles TextBox_bitmap7.DragEnter _
     , TextBox_bitmap6.DragEnter _
     , TextBox_bitmap5.DragEnter _
     , TextBox_bitmap4.DragEnter, TextBox_bitmap3.DragEnter, TextBox_bitmap2.DragEnter, TextBox_bitmap1.DragEnter _
     , TextBox_index7.DragEnter _
     , TextBox_index6.DragEnter _
     , TextBox_index5.DragEnter _
     , TextBox_index4.DragEnter _
     , TextBox_index3.DragEnter _
     , TextBox_index2.DragEnter _
     , TextBox_index1.DragEnter _
     , TextBox_index0.DragEnter
        ' For any other data format the effect stays at its default of None, so WinForms does not
        ' raise DragDrop for that drag.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' Runs the header checks in a fixed order and stops at the first failure, which shows a
    ''' message, calls ビットマップクリア(INDEX) and exits; a file that passes every check is left loaded.
    ''' The array must have at least 29 bytes or an index error is raised.
    ''' </summary>
    Public Sub ビットマップエラー確認(ByVal FILE_NAME As String, ByVal ROM_FILE() As Byte, ByVal INDEX As Integer)

        ' The file name is shown before any check, so it is set even for a file that is then
        ' rejected.
        TextBox_bitmap(INDEX).Text = Path.GetFileName(FILE_NAME)

        'BMPシグネチャ 2バイト（文字）
        If ROM_FILE(0) <> Asc("B") OrElse ROM_FILE(1) <> Asc("M") Then
            ' The first two bytes must be the ASCII letters B and M, the standard BMP file
            ' signature.
            MsgBox("ファイル名：" & Path.GetFileName(FILE_NAME) & vbCrLf & vbCrLf & _
                      "ビットマップファイルではありません。", MsgBoxStyle.Exclamation, "BMPファイルエラー")
            ビットマップクリア(INDEX)
            Exit Sub
        End If

        'オフセットアドレス 4バイト（int型4バイト）
        'ローバイトが先にはいってますので注意
        If ROM_FILE(10) <> 62 Then
            MsgBox("ファイル名：" & Path.GetFileName(FILE_NAME) & vbCrLf & vbCrLf & _
                      "ビットマップのオフセットが違います。", MsgBoxStyle.Exclamation, "BMPオフセットエラー")
            ビットマップクリア(INDEX)
            Exit Sub
        End If

        'Windows用のBMPかどうか
        If ROM_FILE(14) <> 40 Then
            MsgBox("ファイル名：" & Path.GetFileName(FILE_NAME) & vbCrLf & vbCrLf & _
                      "Windows用のBMPではありません。", MsgBoxStyle.Exclamation, "BMPファイルエラー")
            ビットマップクリア(INDEX)
            Exit Sub
        End If

        ' Only w1 and h1 are Byte; w2 to w4 and h2 to h4 are Integer, so the shifted parts are
        ' kept whole when summed.
        Dim w1 As Byte, w2, w3, w4, w As Integer
        Dim h1 As Byte, h2, h3, h4, h As Integer

        '画像の幅・高さ 各4バイト（int型4バイト）
        'ローバイトが先にはいってますので注意
        If ROM_FILE(18) <> 192 OrElse ROM_FILE(19) <> 0 OrElse ROM_FILE(20) <> 0 OrElse ROM_FILE(21) <> 0 _
            OrElse ROM_FILE(22) <> 12 OrElse ROM_FILE(23) <> 0 OrElse ROM_FILE(24) <> 0 OrElse ROM_FILE(25) <> 0 Then

            '計算
            w1 = ROM_FILE(18) : w2 = (ROM_FILE(19) And &HFFFF) << 8 : w3 = (ROM_FILE(20) And &HFFFFFF) << 16 : w4 = (ROM_FILE(21) And &HFFFFFFFF) << 24
            ' The width is rebuilt only for the error message, little-endian: for example, bytes
            ' 00 01 00 00 give 0 + 256 = 256. The accepted size is 192 by 12, stored as C0 00 00
            ' 00 and 0C 00 00 00.
            w = w1 + w2 + w3 + w4
            h1 = ROM_FILE(22) : h2 = (ROM_FILE(23) And &HFFFF) << 8 : h3 = (ROM_FILE(24) And &HFFFFFF) << 16 : h4 = (ROM_FILE(25) And &HFFFFFFFF) << 24
            h = h1 + h2 + h3 + h4

            MsgBox("ファイル名：" & Path.GetFileName(FILE_NAME) & vbCrLf & _
                      "幅：" & w & "ピクセル 高さ：" & h & "ピクセル" & vbCrLf & vbCrLf & _
                      "画像の幅・高さが違います。" & vbCrLf & "幅：192ピクセル　高さ：12ピクセル" & " となります。", MsgBoxStyle.Exclamation, "BMPサイズエラー")
            ビットマップクリア(INDEX)
            Exit Sub
        End If

        '色ビット数(モノクロビットマップ)
        If ROM_FILE(26) <> 1 OrElse ROM_FILE(28) <> 1 Then
            ' Byte 26 is the low byte of the plane count and byte 28 the low byte of the bits per
            ' pixel; both must be 1.
            MsgBox("ファイル名：" & Path.GetFileName(FILE_NAME) & vbCrLf & vbCrLf & _
                      "色ビット数が違います。" & vbCrLf & "2色ビットのモノクロビットマップとなります。", MsgBoxStyle.Exclamation, "フォーマットエラー")
            ビットマップクリア(INDEX)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Returns the whole file as a new byte array. The contents of the array passed in are
    ''' discarded, because ReDim gives it the file's length. With no As clause, the result is typed
    ''' Object and callers assign it back to a byte array.
    ''' </summary>
    Public Function file_read(ByVal FILE_NAME As String, ByVal ROM_FILE() As Byte)

        ' Opening fails with an exception for a missing or locked file; this method does not catch
        ' it.
        Dim fs As New FileStream(FILE_NAME, FileMode.Open, FileAccess.Read)
        ' For an empty file the upper bound is -1, which yields a zero-length array.
        ReDim ROM_FILE(fs.Length() - 1)
        Dim br As New BinaryReader(fs)
        br.Read(ROM_FILE, 0, ROM_FILE.Length)
        br.Close()
        fs.Close()

        ' The caller must use the returned array, because the parameter is passed ByVal and the
        ' caller's variable is not rebound.
        file_read = ROM_FILE
    End Function

    ''' <summary>
    ''' Reads the cartridge image for row INDEX and fills its labels. Each accepted branch runs
    ''' メニュー確認 first, then the label helpers (which write Hidden_Sector for this row), then ブロック数処理.
    ''' That order matters, because the block totals include this row's Hidden_Sector values.
    ''' </summary>
    Public Sub 読込(ByVal ROM_FILE() As Byte, ByVal INDEX As Integer)

        ' The name is shown before any check, so a rejected file still passes through here before
        ' クリア resets the row.
        TB_ROMFILE_NAME(INDEX).Text = Path.GetFileName(FILENAME(INDEX))
        'ビットマップファイル処理
        If INDEX <> 0 Then
            ' A file name is used as the bitmap text only when rows 1 to 7 have no bitmap text
            ' yet; row 0 never gets one.
            If Trim(TextBox_bitmap(INDEX).Text) = "" Then
                TextBox_bitmap(INDEX).Text = Path.GetFileNameWithoutExtension(FILENAME(INDEX))
                ' The converted result goes through the shared bitmap1 field into bitmap(INDEX).
                bitmap1 = BMP文字変換(Trim(TextBox_bitmap(INDEX).Text))
                bitmap(INDEX) = bitmap1
            End If
        End If

        '512バイトのヘッダーがある場合
        If ROM_FILE.Length Mod 4096 = 512 Then
            ' A length of 4096×n + 512 is treated as a 512-byte header plus the image. For
            ' example, 1049088 bytes (256×4096 + 512) becomes 1048576 bytes.
            Dim i As Integer
            ' The bound ROM_FILE.Length - 513 gives exactly Length - 512 elements.
            Dim ROM_FILE2(ROM_FILE.Length - 513) As Byte
            For i = 512 To ROM_FILE.Length - 1
                ROM_FILE2(i - 512) = ROM_FILE(i)
            Next
            ' ReDim rebinds only the local parameter, so the stripped image is used for the rest
            ' of this method without changing the caller's array.
            ReDim ROM_FILE(ROM_FILE2.Length - 1)
            For i = 0 To ROM_FILE2.Length - 1
                ROM_FILE(i) = ROM_FILE2(i)
            Next
            ReDim ROM_FILE2(0)
        End If

        ' The limit applies after stripping, so a 4194304-byte image with a 512-byte header is
        ' still accepted.
        If ROM_FILE.Length > 4194304 Then
            ' Length divided by 131072 gives megabits; for example, 8388608 bytes show as 64.
            MsgBox("ファイル名：" & Path.GetFileName(FILENAME(INDEX)) & vbCrLf & (ROM_FILE.Length / (1024 * 128)) & "Mの書込みできません。（32Mまで)", MsgBoxStyle.Exclamation, "サイズエラー")
            クリア(INDEX)
        Else
            ' The title at &H7FC0 is matched first, so these named images skip the header tests
            ' below. The image must reach at least &H7FD5 bytes here.
            Select Case SNES_ROM_TITLE(ROM_FILE, &H7FC0, 20, INDEX)
                ' The 20 passed as SIZE makes SNES_ROM_TITLE read 21 bytes, so each Case string
                ' must be exactly 21 characters, trailing spaces included.
                Case "ADD-ON BASE CASSETE  "

                    ' When メニュー確認 refuses, the row is cleared without a call to F_Bブロック数, unlike
                    ' the later failures.
                    If メニュー確認(INDEX) = False Then
                        クリア(INDEX)
                        Exit Sub
                    End If

                    Label_TITLE(INDEX).Text = SNES_ROM_TITLE(ROM_FILE, &H7FC0, 20, INDEX)
                    Label_MODE(INDEX).Text = SNES_ROM_MODE(ROM_FILE, &H7FD5, INDEX)
                    ' The block count comes from the file length, not a header byte.
                    Label_ROMSIZE(INDEX).Text = SNES_ROM_SIZE2(ROM_FILE.Length, INDEX)
                    ' Save RAM is fixed at zero for this title, so column 2 is set by hand to
                    ' match.
                    Label_SRAMSIZE(INDEX).Text = "0"
                    Hidden_Sector(INDEX, 2) = 0

                    'ボタン有効化処理
                    If ブロック数処理(INDEX) = False Then
                        クリア(INDEX)
                        ' After the row is cleared, the totals are recomputed over the earlier
                        ' rows only. When INDEX is 0 this passes -1, which F_Bブロック数 treats like 0.
                        F_Bブロック数(INDEX - 1)
                        Exit Sub
                    End If

                ' These titles are forced to LoROM regardless of the mode byte; their save-RAM
                ' size is still read from &H7FD8.
                Case "WWF SUPER WRESTLEMANI", _
                    "SUPER FORMATION SOCCE", _
                    "SP MOMOTAROU DENTETSU", _
                    "YUYU NO QUIZ DE GO!GO", _
                    "KENTOUOU WORLDCHAMPIO"

                    If メニュー確認(INDEX) = False Then
                        クリア(INDEX)
                        Exit Sub
                    End If

                    Label_TITLE(INDEX).Text = SNES_ROM_TITLE(ROM_FILE, &H7FC0, 20, INDEX)
                    ' The mode label is set directly rather than through SNES_ROM_MODE, so column
                    ' 0 must be set by hand to 1 to match.
                    Label_MODE(INDEX).Text = "LoROM"
                    Hidden_Sector(INDEX, 0) = 1
                    Label_ROMSIZE(INDEX).Text = SNES_ROM_SIZE2(ROM_FILE.Length, INDEX)
                    Label_SRAMSIZE(INDEX).Text = SNES_SRAM_SIZE(ROM_FILE, &H7FD8, INDEX)

                    'ボタン有効化処理
                    If ブロック数処理(INDEX) = False Then
                        クリア(INDEX)
                        F_Bブロック数(INDEX - 1)
                        Exit Sub
                    End If

                Case Else

                    ' Mode bytes 32, 35, 48 and 50 at &H7FD5, together with a size byte from 7 to
                    ' 13 at &H7FD7 (the range SNES_ROM_SIZE lists), select this branch. The size
                    ' shown, however, comes from the file length.
                    If (ROM_FILE(&H7FD5) = 32 OrElse ROM_FILE(&H7FD5) = 35 OrElse _
                        ROM_FILE(&H7FD5) = 48 OrElse ROM_FILE(&H7FD5) = 50) AndAlso _
                       ((ROM_FILE(&H7FD7) > 6) AndAlso (ROM_FILE(&H7FD7) < 14)) Then 'LoROM

                        If メニュー確認(INDEX) = False Then
                            クリア(INDEX)
                            Exit Sub
                        End If

                        Label_TITLE(INDEX).Text = SNES_ROM_TITLE(ROM_FILE, &H7FC0, 20, INDEX)
                        Label_MODE(INDEX).Text = SNES_ROM_MODE(ROM_FILE, &H7FD5, INDEX)
                        Label_ROMSIZE(INDEX).Text = SNES_ROM_SIZE2(ROM_FILE.Length, INDEX)
                        Label_SRAMSIZE(INDEX).Text = SNES_SRAM_SIZE(ROM_FILE, &H7FD8, INDEX)

                        ' Of the mode bytes this branch accepts, 35 and 50 are refused here, after
                        ' the labels and Hidden_Sector entries have already been written; クリア then
                        ' resets the row.
                        If ROM_FILE(&H7FD5) = 35 OrElse ROM_FILE(&H7FD5) = 50 _
                                OrElse ROM_FILE(&H7FD5) = 53 OrElse ROM_FILE(&H7FD5) = 58 Then
                            MsgBox("特殊チップは動作しません。", MsgBoxStyle.Exclamation, "特殊チップ エラー")
                            クリア(INDEX)
                            F_Bブロック数(INDEX - 1)
                            Exit Sub
                        End If

                        'ボタン有効化処理
                        If ブロック数処理(INDEX) = False Then
                            クリア(INDEX)
                            F_Bブロック数(INDEX - 1)
                            Exit Sub
                        End If

                    ElseIf (ROM_FILE(&HFFD5) = 33 OrElse ROM_FILE(&HFFD5) = 49 OrElse _
                        ROM_FILE(&HFFD5) = 58) AndAlso _
                       ((ROM_FILE(&HFFD7) > 6) AndAlso (ROM_FILE(&HFFD7) < 14)) Then 'HiROM

                        ' The same tests at &HFFD5 and &HFFD7 run only after the &H7FC0 header
                        ' fails, and they need an image of at least &HFFD8 bytes to read.
                        If メニュー確認(INDEX) = False Then
                            クリア(INDEX)
                            Exit Sub
                        End If

                        ' The HiROM header is read at &HFFC0..&HFFD8, so the image must be at
                        ' least &HFFD9 bytes long.
                        Label_TITLE(INDEX).Text = SNES_ROM_TITLE(ROM_FILE, &HFFC0, 20, INDEX)
                        ' For the accepted bytes 33, 49 and 58, SNES_ROM_MODE records HiROM (2) in
                        ' column 0.
                        Label_MODE(INDEX).Text = SNES_ROM_MODE(ROM_FILE, &HFFD5, INDEX)
                        Label_ROMSIZE(INDEX).Text = SNES_ROM_SIZE2(ROM_FILE.Length, INDEX)
                        Label_SRAMSIZE(INDEX).Text = SNES_SRAM_SIZE(ROM_FILE, &HFFD8, INDEX)
                        ' Among the mode bytes accepted by this branch, only 58 is in this list
                        ' and is refused.
                        If ROM_FILE(&HFFD5) = 35 OrElse ROM_FILE(&HFFD5) = 50 _
                                OrElse ROM_FILE(&HFFD5) = 53 OrElse ROM_FILE(&HFFD5) = 58 Then
                            MsgBox("特殊チップは動作しません。", MsgBoxStyle.Exclamation, "特殊チップ エラー")
                            クリア(INDEX)
                            F_Bブロック数(INDEX - 1)
                            Exit Sub
                        End If

                        'ボタン有効化処理
                        If ブロック数処理(INDEX) = False Then
                            クリア(INDEX)
                            F_Bブロック数(INDEX - 1)
                            Exit Sub
                        End If

                    ElseIf (ROM_FILE(&H7FD8) = 32 OrElse ROM_FILE(&H7FD8) = 48) AndAlso _
                       (ROM_FILE(&H7FDA) = 0 OrElse ROM_FILE(&H7FDA) = 51 OrElse ROM_FILE(&H7FDA) = 255) Then  'Hirombase

                        ' Byte 128 at &H7FD5, with 0 or 128 at &H7FD9, gets a fixed 8 Mbit (2
                        ' blocks) and no save RAM. Any other combination takes its size from
                        ' BS_ROM_SIZE.
                        If ROM_FILE(&H7FD5) = 128 AndAlso (ROM_FILE(&H7FD9) = 0 OrElse ROM_FILE(&H7FD9) = 128) Then

                            If メニュー確認(INDEX) = False Then
                                クリア(INDEX)
                                Exit Sub
                            End If

                            Label_TITLE(INDEX).Text = SNES_ROM_TITLE(ROM_FILE, &H7FC0, 20, INDEX)
                            ' In this branch the mode comes from &H7FD8, where 32 or 48 give
                            ' LoROM.
                            Label_MODE(INDEX).Text = SNES_ROM_MODE(ROM_FILE, &H7FD8, INDEX)
                            ' The label is fixed, so column 1 is set to 2 by hand below.
                            Label_ROMSIZE(INDEX).Text = "2 (8Mbit)"
                            Hidden_Sector(INDEX, 1) = 2
                            Label_SRAMSIZE(INDEX).Text = "0 (0Kbit)"
                            Hidden_Sector(INDEX, 2) = 0

                            'ボタン有効化処理
                            If ブロック数処理(INDEX) = False Then
                                クリア(INDEX)
                                F_Bブロック数(INDEX - 1)
                                Exit Sub
                            End If
                        Else

                            If メニュー確認(INDEX) = False Then
                                クリア(INDEX)
                                Exit Sub
                            End If

                            ' With SIZE 15, 16 title bytes are read, &H7FC0 to &H7FCF.
                            Label_TITLE(INDEX).Text = SNES_ROM_TITLE(ROM_FILE, &H7FC0, 15, INDEX)
                            Label_MODE(INDEX).Text = SNES_ROM_MODE(ROM_FILE, &H7FD8, INDEX)
                            ' The byte at &H7FD0 sets the block count through BS_ROM_SIZE.
                            Label_ROMSIZE(INDEX).Text = BS_ROM_SIZE(ROM_FILE, &H7FD0, INDEX)
                            Label_SRAMSIZE(INDEX).Text = "0 (0Kbit)"
                            Hidden_Sector(INDEX, 2) = 0

                            'ボタン有効化処理
                            If ブロック数処理(INDEX) = False Then
                                クリア(INDEX)
                                F_Bブロック数(INDEX - 1)
                                Exit Sub
                            End If
                        End If
                    ElseIf (ROM_FILE(&HFFD8) = 33 OrElse ROM_FILE(&HFFD8) = 49) AndAlso _
                       (ROM_FILE(&HFFDA) = 0 OrElse ROM_FILE(&HFFDA) = 51 OrElse ROM_FILE(&HFFDA) = 255) Then

                        ' Mirrors the &H7FD8 branch one bank higher: the same tests at &HFFD5 and
                        ' &HFFD9, with 33 or 49 at &HFFD8 giving HiROM.
                        If ROM_FILE(&HFFD5) = 128 AndAlso (ROM_FILE(&HFFD9) = 0 OrElse ROM_FILE(&HFFD9) = 128) Then
                            If メニュー確認(INDEX) = False Then
                                クリア(INDEX)
                                Exit Sub
                            End If

                            Label_TITLE(INDEX).Text = SNES_ROM_TITLE(ROM_FILE, &HFFC0, 20, INDEX)
                            Label_MODE(INDEX).Text = SNES_ROM_MODE(ROM_FILE, &HFFD8, INDEX)
                            Label_ROMSIZE(INDEX).Text = "2 (8Mbit)"
                            Hidden_Sector(INDEX, 1) = 2
                            Label_SRAMSIZE(INDEX).Text = "0 (0Kbit)"
                            Hidden_Sector(INDEX, 2) = 0

                            'ボタン有効化処理
                            If ブロック数処理(INDEX) = False Then
                                クリア(INDEX)
                                F_Bブロック数(INDEX - 1)
                                Exit Sub
                            End If
                        Else
                            If メニュー確認(INDEX) = False Then
                                クリア(INDEX)
                                Exit Sub
                            End If

                            ' Also reads 16 title bytes, here &HFFC0 to &HFFCF, with the size from
                            ' &HFFD0.
                            Label_TITLE(INDEX).Text = SNES_ROM_TITLE(ROM_FILE, &HFFC0, 15, INDEX)
                            Label_MODE(INDEX).Text = SNES_ROM_MODE(ROM_FILE, &HFFD8, INDEX)
                            Label_ROMSIZE(INDEX).Text = BS_ROM_SIZE(ROM_FILE, &HFFD0, INDEX)
                            Label_SRAMSIZE(INDEX).Text = "0 (0Kbit)"
                            Hidden_Sector(INDEX, 2) = 0

                            'ボタン有効化処理
                            If ブロック数処理(INDEX) = False Then
                                クリア(INDEX)
                                F_Bブロック数(INDEX - 1)
                                Exit Sub
                            End If
                        End If
                    Else
                        ' Reached when no test matched. No Hidden_Sector value is written and the
                        ' totals are not recomputed.
                        MsgBox("SMCファイルではありません。", MsgBoxStyle.Exclamation, "ファイルエラー")
                        クリア(INDEX)
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Returns False when the totals, with this row counted, go over a limit. Otherwise it marks
    ''' the row as loaded and unlocks only the next row (INDEX + 1), which keeps rows filled in
    ''' sequence. Row 7 is the last, so it unlocks nothing.
    ''' </summary>
    Public Function ブロック数処理(ByVal INDEX As Integer) As Boolean


        ブロック数処理 = True

        ' F_Bブロック数 returns True when a limit is exceeded; it has already shown its message and
        ' updated the totals labels.
        If F_Bブロック数(INDEX) = True Then ブロック数処理 = False : Exit Function

        ' The row is marked loaded only after the block check passes.
        ROM_SET(INDEX) = True

        ' Rows 0 and 7 keep their own clear buttons enabled; rows 1 to 6 lose theirs once the next
        ' row is opened.
        If INDEX > 0 AndAlso INDEX < 7 Then
            'クリアボタンを無効
            Button_クリア(INDEX).Enabled = False '※１なぞ
        End If

        '次の入力欄を有効にする
        If INDEX < 7 Then
            '次のクリアボタンを有効
            Button_クリア(INDEX + 1).Enabled = True

            ' Drop moves from this row to the next one, so a filled row cannot be overwritten by
            ' another drop.
            TB_ROMFILE_NAME(INDEX).AllowDrop = False
            TB_ROMFILE_NAME(INDEX + 1).AllowDrop = True
            TB_ROMFILE_NAME(INDEX + 1).Enabled = True
        End If

        ' The next bitmap box opens only while the bitmap checkbox is ticked.
        If CheckBox_BMP使用.Checked = True AndAlso INDEX < 7 Then 'INDEXで指定してる（次にデータを入れる欄を指定）
            TextBox_bitmap(INDEX + 1).Enabled = True
        End If

    End Function

    '使用総ブロック数確認
    Public Function F_Bブロック数(ByVal INDEX As Integer) As Boolean
        ' Both totals start at 0 and are summed in the loop below.
        Dim F_PLOCK_TOTAL As Integer
        Dim B_PLOCK_TOTAL As Integer

        ' False means the totals fit. Either way, both labels are refreshed.
        F_Bブロック数 = False

        ' Sums rows 0 through INDEX. A zero or negative INDEX, such as the -1 passed after
        ' clearing row 0, reads only row 0.
        If INDEX > 0 Then
            For i As Integer = 0 To INDEX
                Dim フラッシュブロック数 As Integer = Me.Hidden_Sector(i, 1)
                Dim SRAMブロック数 As Integer = Me.Hidden_Sector(i, 2)

                F_PLOCK_TOTAL = F_PLOCK_TOTAL + フラッシュブロック数
                B_PLOCK_TOTAL = B_PLOCK_TOTAL + SRAMブロック数
            Next
        Else
            ' For INDEX 0 this is the same as the loop with a single row.
            F_PLOCK_TOTAL = Me.Hidden_Sector(0, 1)
            B_PLOCK_TOTAL = Me.Hidden_Sector(0, 2)
        End If

        ' The labels show the total against each limit: 8 flash blocks and 16 save-RAM blocks.
        Label_ROMTOTAL.Text = F_PLOCK_TOTAL & "/8"
        Label_SRAMTOTAL.Text = B_PLOCK_TOTAL & "/16"

        ' A total of exactly 8 or 16 is allowed. Only the first limit exceeded is reported,
        ' because of the ElseIf.
        If F_PLOCK_TOTAL > 8 Then
            MsgBox("Fブロック合計数：" & F_PLOCK_TOTAL & vbCrLf & "Fブロックの合計が8ブロック以上は書込みできません。", MsgBoxStyle.Exclamation, "Fブロックエラー")
            F_Bブロック数 = True
        ElseIf B_PLOCK_TOTAL > 16 Then
            MsgBox("Bブロック合計数：" & B_PLOCK_TOTAL & vbCrLf & "Bブロックの合計が16ブロック以上は書込みできません。", MsgBoxStyle.Exclamation, "Bブロックエラー")
            F_Bブロック数 = True
        End If

    End Function

    ''' <summary>
    ''' Copies SIZE + 1 bytes from ADDR into the row's SMC_ROM_TITLE entry and decodes the same
    ''' bytes as text.
    ''' </summary>
    Public Function SNES_ROM_TITLE(ByVal ROM_FILE() As Byte, ByVal ADDR As Integer, ByVal SIZE As Integer, ByVal INDEX As Integer) As String
        ' VB array bounds are inclusive, so ROM_NAME holds SIZE + 1 bytes, matching the inclusive
        ' loop.
        Dim ROM_NAME(SIZE) As Byte

        ' With ADDR &H7FC0 and SIZE 20, bytes &H7FC0 to &H7FD4 are read, 21 in all.
        For i As Integer = ADDR To ADDR + SIZE
            ROM_NAME(i - ADDR) = ROM_FILE(i)
            SMC_ROM_TITLE(INDEX, i - ADDR) = ROM_FILE(i)
        Next

        ' Code page 932 is Shift-JIS. Bytes that do not decode are replaced rather than raising an
        ' error.
        SNES_ROM_TITLE = Encoding.GetEncoding(932).GetString(ROM_NAME)
    End Function

    'ROM_MODE
    Public Function SNES_ROM_MODE(ByVal ROM_FILE() As Byte, ByVal ADDR As Integer, ByVal INDEX As Integer) As String

        ' Returns the mode text and records it in column 0: 1 for LoROM, 2 for HiROM. For example,
        ' 49 gives "HiROM" and 2.
        Select Case ROM_FILE(ADDR)
            Case 32
                SNES_ROM_MODE = "LoROM" : Hidden_Sector(INDEX, 0) = 1
            Case 33
                SNES_ROM_MODE = "HiROM" : Hidden_Sector(INDEX, 0) = 2
            Case 35
                SNES_ROM_MODE = "LoROM" : Hidden_Sector(INDEX, 0) = 1

            Case 48
                SNES_ROM_MODE = "LoROM" : Hidden_Sector(INDEX, 0) = 1
            Case 49
                SNES_ROM_MODE = "HiROM" : Hidden_Sector(INDEX, 0) = 2
            Case 50
                SNES_ROM_MODE = "HiROM" : Hidden_Sector(INDEX, 0) = 2
            Case 53
                SNES_ROM_MODE = "HiROM" : Hidden_Sector(INDEX, 0) = 2
            Case 58
                SNES_ROM_MODE = "HiROM" : Hidden_Sector(INDEX, 0) = 2

            ' Any byte not listed, including 128, is treated as LoROM.
            Case Else
                SNES_ROM_MODE = "LoROM" : Hidden_Sector(INDEX, 0) = 1
        End Select
    End Function

    'タイプ　不明データも含む
    Public Function SNES_CARTタイプ(ByVal ROM_FILE() As Byte, ByVal ADDR As Integer) As String

        ' Only maps the type byte to text; unlike the other helpers, it writes no Hidden_Sector
        ' value.
        Select Case ROM_FILE(ADDR)
            Case 0 : Return "ROM"
            Case 1 : Return "ROM+RAM"
            Case 2 : Return "ROM+BAT+RAM"
            Case 3 : Return "ROM+DSP"
            Case 4 : Return "ROM+RAM+DSP"
            Case 5 : Return "ROM+BAT+RAM+DSP"
            Case 19 : Return "ROM+S-FX"
            Case 20 : Return "ROM+RAM+S-FX"
            Case 21 : Return "ROM+BAT+RAM+S-FX"
            Case 26 : Return "ROM+RAM+S-FX"
            Case 50 : Return "ROM+BAT+RAM+SA1(sample)"
            Case 52 : Return "ROM+RAM+SA1"
            Case 53 : Return "ROM+BAT+RAM+SA1"
            Case 54 : Return "ROM+SA1"
            Case 67 : Return "ROM+S-DD1"
            Case 69 : Return "ROM+BAT+RAM+S-DD1"
            Case 85 : Return "ROM+BAT+RAM+S-RTC"
            Case 229 : Return "ROM+BAT+RAM+MCC"
            Case 243 : Return "ROM+CX4"
            Case 245 : Return "ROM+BAT+RAM+SPC7110"
            Case 246 : Return "ROM+BAT+ST-01*(4KRAM内臓)"
            Case 249 : Return "ROM+BAT+RAM+SPC7110+S-RTC1"

            Case Else : Return "不明"
        End Select
    End Function

    'ROMSIZE
    Public Function SNES_ROM_SIZE(ByVal ROM_FILE() As Byte, ByVal ADDR As Integer, ByVal INDEX As Integer) As String

        ' Header size bytes 7 to 13 give the size label and record it in column 1, rounded up to
        ' the 4 Mbit blocks used elsewhere; for example, 11 gives "4 (16Mbit)" and 4 blocks.
        Select Case ROM_FILE(ADDR)
            Case 7
                SNES_ROM_SIZE = "1 (1Mbit)" : Hidden_Sector(INDEX, 1) = 1
            Case 8
                SNES_ROM_SIZE = "1 (2Mbit)" : Hidden_Sector(INDEX, 1) = 1
            Case 9
                SNES_ROM_SIZE = "1 (4Mbit)" : Hidden_Sector(INDEX, 1) = 1
            Case 10
                SNES_ROM_SIZE = "2 (8Mbit)" : Hidden_Sector(INDEX, 1) = 2
            Case 11
                SNES_ROM_SIZE = "4 (16Mbit)" : Hidden_Sector(INDEX, 1) = 4
            Case 12
                SNES_ROM_SIZE = "8 (32Mbit)" : Hidden_Sector(INDEX, 1) = 8
            Case 13
                SNES_ROM_SIZE = "16 (64Mbit)" : Hidden_Sector(INDEX, 1) = 16

            ' An unlisted byte counts as 0 blocks.
            Case Else
                SNES_ROM_SIZE = "不明" : Hidden_Sector(INDEX, 1) = 0
        End Select
    End Function

    'ROMSIZE(通常計算値)
    Public Function SNES_ROM_SIZE2(ByVal LEN As Integer, ByVal INDEX As Integer) As String

        ' Works from the exact file length. Each block is 4 Mbit (512 KiB), and a size that is not
        ' a whole number of blocks rounds up.
        Select Case LEN
            Case &H20000 : SNES_ROM_SIZE2 = "1 (1Mbit)" : Hidden_Sector(INDEX, 1) = 1
            Case &H40000 : SNES_ROM_SIZE2 = "1 (2Mbit)" : Hidden_Sector(INDEX, 1) = 1
            Case &H60000 : SNES_ROM_SIZE2 = "1 (3Mbit)" : Hidden_Sector(INDEX, 1) = 1
            Case &H80000 : SNES_ROM_SIZE2 = "1 (4Mbit)" : Hidden_Sector(INDEX, 1) = 1
            Case &HA0000 : SNES_ROM_SIZE2 = "2 (5Mbit)" : Hidden_Sector(INDEX, 1) = 2
            Case &HC0000 : SNES_ROM_SIZE2 = "2 (6Mbit)" : Hidden_Sector(INDEX, 1) = 2
            Case &HE0000 : SNES_ROM_SIZE2 = "2 (7Mbit)" : Hidden_Sector(INDEX, 1) = 2
            Case &H100000 : SNES_ROM_SIZE2 = "2 (8Mbit)" : Hidden_Sector(INDEX, 1) = 2
            ' &H140000 is 1310720 bytes, or 10 Mbit, which is 2.5 blocks, so 3 blocks are
            ' recorded.
            Case &H140000 : SNES_ROM_SIZE2 = "3 (10Mbit)" : Hidden_Sector(INDEX, 1) = 3
            Case &H180000 : SNES_ROM_SIZE2 = "3 (12Mbit)" : Hidden_Sector(INDEX, 1) = 3
            Case &H1C0000 : SNES_ROM_SIZE2 = "4 (14Mbit)" : Hidden_Sector(INDEX, 1) = 4
            Case &H200000 : SNES_ROM_SIZE2 = "4 (16Mbit)" : Hidden_Sector(INDEX, 1) = 4
            Case &H280000 : SNES_ROM_SIZE2 = "5 (20Mbit)" : Hidden_Sector(INDEX, 1) = 5
            Case &H300000 : SNES_ROM_SIZE2 = "6 (24Mbit)" : Hidden_Sector(INDEX, 1) = 6
            Case &H380000 : SNES_ROM_SIZE2 = "7 (28Mbit)" : Hidden_Sector(INDEX, 1) = 7
            Case &H400000 : SNES_ROM_SIZE2 = "8 (32Mbit)" : Hidden_Sector(INDEX, 1) = 8
            Case &H800000 : SNES_ROM_SIZE2 = "16 (64Mbit)" : Hidden_Sector(INDEX, 1) = 16
            Case Else
                ' An unlisted length is counted as 8 blocks, the whole flash limit. It still
                ' passes alone in row 0, but makes any further row go over.
                SNES_ROM_SIZE2 = "不明" : Hidden_Sector(INDEX, 1) = 8 'Size
        End Select
    End Function

    'ROMSIZE(BSX計算値)
    '10MBが２っぽい？
    Public Function BS_ROM_SIZE(ByVal ROM_FILE() As Byte, ByVal ADDR As Integer, ByVal INDEX As Integer)
        ' The result follows the number of set bits in the byte, 1 Mbit per set bit. For example,
        ' 15 (binary 1111) is 4 Mbit and 255 is 8 Mbit.
        Select Case ROM_FILE(ADDR)
            ' The values with exactly one bit set.
            Case 1, 2, 4, 8, 16, 32, 64, 128 'Size
                BS_ROM_SIZE = "1 (1Mbit)" : Hidden_Sector(INDEX, 1) = 1
            Case 3, 5, 6, 9, 10, 12, 17, 18, 20, 24, 33, 34, 36, 40, 48, 65, 66, 68, 72, 80, 96, 129, 130, 132, 136, 144, 160, 192  'Size
                BS_ROM_SIZE = "1 (2Mbit)" : Hidden_Sector(INDEX, 1) = 1
            Case 15, 23, 27, 29, 30, 39, 43, 45, 46, 51, 53, 54, 57, 58, 60, 71, 75, 77, 78, 83, 85, 86, 89, 90, 92, 99, 101, 102, 105, 106, 108, 113, 114, 116, 120, 135, 139, 141, 142, 147, 149, 150, 153, 154, 156, 163, 165, 166, 169, 170, 172, 177, 178, 180, 184, 195, 197, 198, 201, 202, 204, 209, 210, 212, 216, 225, 226, 228, 232, 240 'Size
                BS_ROM_SIZE = "1 (4Mbit)" : Hidden_Sector(INDEX, 1) = 1
            Case 255
                BS_ROM_SIZE = "2 (8Mbit)" : Hidden_Sector(INDEX, 1) = 2
            ' A byte with zero, three, five, six or seven bits set lands here and is counted as 2
            ' blocks.
            Case Else
                Hidden_Sector(INDEX, 1) = 2
                Return "不明"
        End Select
    End Function

    'ramsize 8Mbpromを使用時にSRAM容量が０に設定してされています
    Public Function SNES_SRAM_SIZE(ByVal ROM_FILE() As Byte, ByVal ADDR As Integer, ByVal INDEX As Integer) As String

        ' Byte n from 1 to 7 gives 2^(n-1) blocks of 16 Kbit each; for example, 3 gives 4 blocks,
        ' or 64 Kbit.
        Select Case ROM_FILE(ADDR)
            Case 0 : SNES_SRAM_SIZE = "0 (0Kbit)" : Hidden_Sector(INDEX, 2) = 0
            Case 1 : SNES_SRAM_SIZE = "1 (16Kbit)" : Hidden_Sector(INDEX, 2) = 1
            Case 2 : SNES_SRAM_SIZE = "2 (32Kbit)" : Hidden_Sector(INDEX, 2) = 2
            Case 3 : SNES_SRAM_SIZE = "4 (64Kbit)" : Hidden_Sector(INDEX, 2) = 4
            Case 4 : SNES_SRAM_SIZE = "8 (128Kbit)" : Hidden_Sector(INDEX, 2) = 8
            Case 5 : SNES_SRAM_SIZE = "16 (256Kbit)" : Hidden_Sector(INDEX, 2) = 16
            Case 6 : SNES_SRAM_SIZE = "32 (512Kbit)" : Hidden_Sector(INDEX, 2) = 32
            Case 7 : SNES_SRAM_SIZE = "64 (1024Kbit)" : Hidden_Sector(INDEX, 2) = 64

            ' Any other value, 8 or above, counts as no save RAM.
            Case Else : SNES_SRAM_SIZE = "0B (0Kbit)" : Hidden_Sector(INDEX, 2) = 0 'ramsize 8Mbpromを使用時にSRAM容量が０に設定してされています
        End Select
    End Function

End Class
