' Extracts files from LZH and ZIP archives and reports the inner file's extension, a title and a
' check verdict. It uses the unlha32 and unZip32 DLLs, or the BIT64_LHA and BIT64_ZIP helpers when
' ビット６４ is non-zero. LZH解凍 and ZIP解凍 first list the archive, filtered by the extensions in
' 拡張子検索リスト, and act on the first listed extension that appears. When タイトル名取得フラグ is set, they
' extract that extension into a scratch folder, read a title with タイトル名取得, optionally verify the
' file against checksum helpers and CRC tables, and delete the folder. ZIP_CRC取得 and LHA_CRC取得
' extract one pattern and return the first file's CRC and size. Option Compare Text makes the
' string = tests here, such as the extension checks, ignore case.
Option Compare Text
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices

Module Module2

    ''' <summary>
    ''' Bit flags, each a distinct power of two, so several can be combined with Or into one mode
    ''' value; all are declared As Long.
    ''' </summary>
    Public Const M_INIT_FILE_USE As Long = &H1&
    Public Const M_REGARDLESS_INIT_FILE As Long = &H2&
    Public Const M_NOT_USE_TIME_STAMP As Long = &H8&
    Public Const M_EXTRACT_REPLACE_FILE As Long = &H10&
    Public Const M_EXTRACT_NEW_FILE As Long = &H20&
    Public Const M_EXTRACT_UPDATE_FILE As Long = &H40&
    Public Const M_CHECK_ALL_PATH As Long = &H100&
    Public Const M_CHECK_FILENAME_ONLY As Long = &H200&
    Public Const M_USE_DRIVE_LETTER As Long = &H1000&
    Public Const M_NOT_USE_DRIVE_LETTER As Long = &H2000&
    Public Const M_INQUIRE_DIRECTORY As Long = &H4000&
    Public Const M_NOT_INQUIRE_DIRECTORY As Long = &H8000&
    Public Const M_INQUIRE_WRITE As Long = &H10000&
    Public Const M_NOT_INQUIRE_WRITE As Long = &H20000&
    Public Const M_REGARD_E_COMMAND As Long = &H100000&
    Public Const M_REGARD_X_COMMAND As Long = &H200000&
    Public Const M_ERROR_MESSAGE_ON As Long = &H400000&
    Public Const M_ERROR_MESSAGE_OFF As Long = &H800000&
    Public Const M_BAR_WINDOW_ON As Long = &H1000000&
    Public Const M_BAR_WINDOW_OFF As Long = &H2000000&
    Public Const M_RECOVERY_ON As Long = &H8000000
    Public Const M_REGARDLESS_READONLY As Long = &H80000
    Public Const EXTRACT_FOUND_FILE As Long = &H40000000
    ''' <summary>
    ''' The L suffix keeps this literal a positive Long, 2147483648; a bare &amp;H80000000 would be
    ''' the Integer -2147483648 before widening.
    ''' </summary>
    Public Const EXTRACT_NAMED_FILE As Long = &H80000000L

    ''' <summary>
    ''' Length of the lpBin buffer allocated at the top of each extraction function, giving indexes
    ''' 0 to 556.
    ''' </summary>
    Public Const bin_len As Integer = 557

    ''' <summary>
    ''' Byte arrays are blittable, so the marshaller pins them and passes their addresses; count is
    ''' the number of bytes compared.
    ''' </summary>
    Declare Function memcmp Lib "msvcrt.dll" (ByVal cmp1() As Byte, ByVal cmp2() As Byte, ByVal count As UIntPtr) As Integer
    ''' <summary>
    ''' Probes whether the named DLL can be loaded under the Windows search rules. Returns 1 when
    ''' LoadLibraryW succeeds and, because there is no other Return, the Integer default 0 when it
    ''' fails.
    ''' </summary>
    Public Function ライブラリチェック(ByVal ＤＬＬ名 As String) As Integer
        Dim lH As IntPtr
        lH = LoadLibraryW(ＤＬＬ名)   'ＤＬＬ読み込み
        If lH <> IntPtr.Zero Then
            ' The handle is released at once, so a successful probe leaves the module's reference
            ' count where it was.
            FreeLibrary(lH)
            Return 1
        End If
    End Function
    ''' <summary>
    ''' Returns memcmp's result for the first len bytes: 0 when they match, negative or positive by
    ''' the first differing byte. Both arrays must hold at least len bytes; a negative len makes
    ''' CULng raise OverflowException.
    ''' </summary>
    Public Function 比較(ByVal a() As Byte, ByVal b() As Byte, ByVal len As Integer) As Integer
        Return memcmp(a, b, CType(CULng(len), UIntPtr))
    End Function
    ''' <summary>
    ''' MarshalAs LPWStr sends the name as UTF-16, keeping characters outside the ANSI code page
    ''' intact, unlike the default ANSI marshalling the other Declare statements get.
    ''' </summary>
    Private Declare Function LoadLibraryW Lib "kernel32" (<MarshalAs(UnmanagedType.LPWStr)> ByVal lpLibFileName As String) As IntPtr
    Private Declare Function FreeLibrary Lib "kernel32" (ByVal hLibModule As IntPtr) As Boolean

    ''' <summary>
    ''' Lists an LZH archive and, for the first extension in 拡張子検索リスト that appears in the listing,
    ''' either just reports it or extracts and inspects it. Returns the title found, or an empty
    ''' string on a failed listing, on no match, or when タイトル名取得フラグ is 0. ZIP内部拡張子 comes back as ""
    ''' or as "*" plus the upper-case extension. CRC応答 is written only when a check yields a
    ''' verdict.
    ''' </summary>
    Public Function LZH解凍(ByVal ZIPファイル名 As String, ByVal 解凍フォルダ名 As String, ByRef ZIP内部拡張子 As String, ByRef CRC応答 As String) As String
        Dim lpBin(bin_len - 1) As Byte
        Dim CmdLine As String, ファイル名 As String
        Dim ByteBuf(512) As Byte, ByteBuf2(512) As Byte
        Dim st As Integer
        Dim Str() As Byte
        Dim lPos As Int32
        Dim タイトル名Ｒ As String = ""
        Dim arcHandle As Integer
        ' ReDim gives 4097 bytes, indexes 0 to 4096, one more than the 4096 passed as the output
        ' size to the archiver calls.
        ReDim Str(4096)
        Dim 検索拡張子 As String
        Dim 検索拡張子２ As String = ""
        ZIP内部拡張子 = ""

        ' CreateDirectory also creates missing parents and does nothing if the folder exists, so
        ' the later extraction always has a target.
        Directory.CreateDirectory(解凍フォルダ名)

        '拡張子の対象項目
        For lPos = 0 To 拡張子検索リスト数 - 1
            ' Builds a space-separated wildcard list of every wanted extension except ZIP and LZH;
            ' with Option Compare Text, "zip" is skipped too. Example: {"NES", "zip", "GBA"} gives
            ' "*.NES *.GBA " before the Trim below.
            If 拡張子検索リスト(lPos) = "ZIP" Then Continue For
            If 拡張子検索リスト(lPos) = "LZH" Then Continue For
            検索拡張子２ = 検索拡張子２ & "*." & 拡張子検索リスト(lPos) & " "
        Next lPos

        '●★解凍する
        検索拡張子２ = Trim(検索拡張子２)
        ' ビット６４ = 0 selects the 32-bit unlha32 DLL. Any other value routes the same commands
        ' through BIT64_LHA, whose listing reports a miss with different text.
        If ビット６４ = 0 Then
            UnlhaSetCursorMode()
            CmdLine = "   l  -n -gm """ & ZIPファイル名 & """ """ & 解凍フォルダ名 & "\"" " & 検索拡張子２
            ' With an Integer 0 and a Byte array, this call binds to the Unlha overload declared
            ' with HWND As Integer and szOutput() As Byte, so the listing lands in Str.
            st = Unlha(0, CmdLine, Str, 4096)
            If st <> 0 Then
                Return タイトル名Ｒ
            End If
            ファイル名 = System.Text.Encoding.GetEncoding(932).GetString(Str)
            ' A listing containing "no file" means no entry matched the wildcard list, so nothing
            ' is extracted and the title is empty.
            st = InStr(ファイル名, "no file", CompareMethod.Text)
            If st <> 0 Then
                Return ""
            End If
        Else
            CmdLine = "   l """ & ZIPファイル名 & """ """ & 解凍フォルダ名 & "\"" " & 検索拡張子２
            st = BIT64_LHA(CmdLine, Str)
            If st <> 0 Then
                Return タイトル名Ｒ
            End If
            ファイル名 = System.Text.Encoding.GetEncoding(932).GetString(Str)
            ' The 64-bit helper reports a miss as "not matched"; found anywhere in the output, it
            ' ends the call with an empty title.
            st = InStr(ファイル名, "not matched", CompareMethod.Text)
            If st <> 0 Then
                Return ""
            End If
        End If

        '拡張子の対象項目だけを抜き出す
        For lPos = 0 To 拡張子検索リスト数 - 1
            If 拡張子検索リスト(lPos) = "ZIP" Then Continue For
            If 拡張子検索リスト(lPos) = "LZH" Then Continue For
            検索拡張子 = "." & 拡張子検索リスト(lPos)

            ' The trailing space makes the extension end there: with ".GB ", a listed "GAME.GBA "
            ' does not match, while ".GBA " does. The list order decides which extension wins when
            ' several are present.
            st = InStr(ファイル名, 検索拡張子 & " ", CompareMethod.Text)
            If st <> 0 Then
                ' With the flag at 0, only the extension is reported; nothing is extracted and the
                ' scratch folder made above is left in place.
                If タイトル名取得フラグ = 0 Then
                    ' Mid drops the leading dot, so ".nes" becomes "NES".
                    ZIP内部拡張子 = UCase(Mid(検索拡張子, 2, 検索拡張子.Length - 1))
                Else
                    If ビット６４ = 0 Then
                        ' Extracts every entry ending in the matched extension into the scratch
                        ' folder. A non-zero status returns an empty title and leaves ZIP内部拡張子
                        ' still empty.
                        CmdLine = " e -c1 -m1 -n -gm """ & ZIPファイル名 & """ """ & 解凍フォルダ名 & "\"" *" & 検索拡張子
                        st = Unlha(0, CmdLine, Str, 4096)
                        If st <> 0 Then
                            Return ""
                        End If
                    Else
                        CmdLine = " e  """ & ZIPファイル名 & """ """ & 解凍フォルダ名 & "\"" *" & 検索拡張子
                        st = BIT64_LHA(CmdLine, Str)
                        If st <> 0 Then
                            Return ""
                        End If
                    End If
                    ファイル名 = System.Text.Encoding.GetEncoding(932).GetString(Str)
                    ' Searches subfolders too, so files extracted into subfolders are found, and
                    ' uses only the first file found. This relies on the extraction having
                    ' produced at least one match.
                    Dim files() As String = Directory.GetFiles(解凍フォルダ名, "*" & 検索拡張子, System.IO.SearchOption.AllDirectories)
                    Dim 内部拡張子 As String = System.IO.Path.GetExtension(files(0))
                    ' GetExtension returns just "." for a name ending in a dot; that case ends the
                    ' call with an empty title before anything is inspected.
                    If 内部拡張子.Length = 1 Then
                        Return ""
                    End If
                    内部拡張子 = UCase(Mid(内部拡張子, 2, 内部拡張子.Length - 1))
                    ZIP内部拡張子 = 内部拡張子
                    Dim ファイル名TEMP As String = Trim(files(0))

                    'ここでHERO内部のファイルタイトル名を設定
                    If ZIP内部拡張子 = "NES" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 0)
                    ' With the NES line above, picks the タイトル名取得 mode from the extension. GB and
                    ' GBC share mode 3, and any extension not listed leaves タイトル名Ｒ empty.
                    If ZIP内部拡張子 = "FDS" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 1)
                    If ZIP内部拡張子 = "NSF" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 2)
                    If ZIP内部拡張子 = "GBC" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 3)
                    If ZIP内部拡張子 = "GB" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 3)
                    If ZIP内部拡張子 = "GBA" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 4)
                    If ZIP内部拡張子 = "SMD" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 5)
                    'SFCについて
                    If ZIP内部拡張子 = "SMC" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 6)
                    If ZIP内部拡張子 = "Z64" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 7)
                    If ZIP内部拡張子 = "N64" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 8)
                    If ZIP内部拡張子 = "V64" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 9)
                    If ZIP内部拡張子 = "NDS" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 10)

                    'CRCチェック
                    If Module1.ライブラリ作成_FRM.CRCチェック.Checked = True Then
                        ' Verification runs only while the CRCチェック box on ライブラリ作成_FRM is ticked.
                        ' 対象CRC応答 gathers the verdict and 対象ファイル名発見 a table title, so CRC応答 and
                        ' タイトル名Ｒ change only when a check produced something.
                        Dim 対象CRC応答 As String = ""
                        Dim 対象ファイル名発見 As String = ""
                        Dim Result As Integer
                        ' The sum and CRC helpers signal success with 0; any other result leaves
                        ' the verdict empty.
                        If 内部拡張子 = "FDS" Or 内部拡張子 = "NES" Then
                            Result = FDS_CRC_CHK(files(0), タイトル名Ｒ)
                            If Result = 0 Then
                                対象CRC応答 = "OK"
                            End If
                        End If
                        ' SFC_SUM_CHK gets the title read above as its second argument; for SFC,
                        ' which has no title mode in this function, that argument is empty.
                        If 内部拡張子 = "SMC" Or 内部拡張子 = "SFC" Then
                            Result = SFC_SUM_CHK(files(0), タイトル名Ｒ)
                            If Result = 0 Then
                                対象CRC応答 = "OK"
                            End If
                        End If
                        ' NES files pass through two checks, FDS_CRC_CHK above and this table
                        ' lookup; either one alone can set "OK".
                        If 内部拡張子 = "NES" Then
                            Dim lCrc As Integer
                            Dim i As Integer
                            lCrc = ＣＲＣ取得(files(0))
                            ' The table holds 4-byte big-endian CRCs, as ライブラリ作成 reads it.
                            For i = 0 To NES_CRC_TBLX.nes_crc_tbl.Length - 4 Step 4
                                ' Each 4-byte group is joined high byte first, so 12 34 56 78
                                ' becomes &H12345678. A first byte of &H80 or more gives a
                                ' negative Integer, matching lCrc's signed bit pattern. The loop
                                ' stops at Length - 4 so that i + 3 stays inside the table.
                                If lCrc = (CInt(NES_CRC_TBLX.nes_crc_tbl(i)) << 24 Or CInt(NES_CRC_TBLX.nes_crc_tbl(i + 1)) << 16 Or CInt(NES_CRC_TBLX.nes_crc_tbl(i + 2)) << 8 Or NES_CRC_TBLX.nes_crc_tbl(i + 3)) Then
                                    対象CRC応答 = "OK"
                                    Exit For
                                End If
                            Next i
                        End If
                        ' V64, N64 and Z64 use separate CRC tables but one name table, so
                        ' N64_nam_tbl must stay index-aligned with all three; the first hit wins.
                        If 内部拡張子 = "V64" Then
                            Dim lCrc As Integer
                            Dim i As Integer
                            lCrc = 汎用_ＣＲＣ取得(files(0))
                            For i = 0 To CRC_N64_TBL.V64_crc_tbl.Length - 1
                                If lCrc = CRC_N64_TBL.V64_crc_tbl(i) Then
                                    対象ファイル名発見 = CRC_N64_TBL.N64_nam_tbl(i)
                                    対象CRC応答 = "OK"
                                    Exit For
                                End If
                            Next i
                        End If
                        If 内部拡張子 = "N64" Then
                            Dim lCrc As Integer
                            Dim i As Integer
                            lCrc = 汎用_ＣＲＣ取得(files(0))
                            For i = 0 To CRC_N64_TBL.N64_crc_tbl.Length - 1
                                If lCrc = CRC_N64_TBL.N64_crc_tbl(i) Then
                                    対象ファイル名発見 = CRC_N64_TBL.N64_nam_tbl(i)
                                    対象CRC応答 = "OK"
                                    Exit For
                                End If
                            Next i
                        End If
                        If 内部拡張子 = "Z64" Then
                            Dim lCrc As Integer
                            Dim i As Integer
                            lCrc = 汎用_ＣＲＣ取得(files(0))
                            For i = 0 To CRC_N64_TBL.Z64_crc_tbl.Length - 1
                                If lCrc = CRC_N64_TBL.Z64_crc_tbl(i) Then
                                    対象ファイル名発見 = CRC_N64_TBL.N64_nam_tbl(i)
                                    対象CRC応答 = "OK"
                                    Exit For
                                End If
                            Next i
                        End If
                        ' GB and GBC are checked by GBA_SUM_CHK, which takes no title.
                        If 内部拡張子 = "GB" Or 内部拡張子 = "GBC" Then
                            Result = GBA_SUM_CHK(files(0))
                            If Result = 0 Then
                                対象CRC応答 = "OK"
                            End If
                        End If
                        ' A GBA hit writes the table title straight into タイトル名Ｒ instead of
                        ' 対象ファイル名発見, replacing what タイトル名取得 returned.
                        If 内部拡張子 = "GBA" Then
                            Dim lCrc As Integer
                            Dim i As Integer
                            lCrc = 汎用_ＣＲＣ取得(files(0))
                            For i = 0 To CRC_VBA_TBL.GBA_crc_tbl.Length - 1
                                If lCrc = CRC_VBA_TBL.GBA_crc_tbl(i) Then
                                    タイトル名Ｒ = CRC_VBA_TBL.GBA_nam_tbl(i)
                                    対象CRC応答 = "OK"
                                    Exit For
                                End If
                            Next i
                        End If
                        If 内部拡張子 = "SMD" Then
                            Result = MD_SUM_CHK(files(0))
                            If Result = 0 Then
                                対象CRC応答 = "OK"
                            End If
                        End If
                        ' ROM, PCE, GG, SMS and NGP all follow one pattern: a generic CRC is
                        ' looked up in a CRC table whose index-aligned name table supplies the
                        ' title. They have no title mode above, so a miss leaves the title empty.
                        If 内部拡張子 = "ROM" Then
                            Dim lCrc As Integer
                            Dim i As Integer
                            lCrc = 汎用_ＣＲＣ取得(files(0))
                            For i = 0 To CRC_TBL.MSX_crc_tbl.Length - 1
                                If lCrc = CRC_TBL.MSX_crc_tbl(i) Then
                                    対象ファイル名発見 = CRC_TBL.MSX_nam_tbl(i)
                                    対象CRC応答 = "OK"
                                    Exit For
                                End If
                            Next i
                        End If
                        If 内部拡張子 = "PCE" Then
                            Dim lCrc As Integer
                            Dim i As Integer
                            lCrc = 汎用_ＣＲＣ取得(files(0))
                            For i = 0 To CRC_TBL.PCE_crc_tbl.Length - 1
                                If lCrc = CRC_TBL.PCE_crc_tbl(i) Then
                                    対象ファイル名発見 = CRC_TBL.PCE_nam_tbl(i)
                                    対象CRC応答 = "OK"
                                    Exit For
                                End If
                            Next i
                        End If
                        If 内部拡張子 = "GG" Then
                            Dim lCrc As Integer
                            Dim i As Integer
                            lCrc = 汎用_ＣＲＣ取得(files(0))
                            For i = 0 To CRC_TBL.GG_crc_tbl.Length - 1
                                If lCrc = CRC_TBL.GG_crc_tbl(i) Then
                                    対象ファイル名発見 = CRC_TBL.GG_nam_tbl(i)
                                    対象CRC応答 = "OK"
                                    Exit For
                                End If
                            Next i
                        End If
                        If 内部拡張子 = "SMS" Then
                            Dim lCrc As Integer
                            Dim i As Integer
                            lCrc = 汎用_ＣＲＣ取得(files(0))
                            For i = 0 To CRC_TBL.SMS_crc_tbl.Length - 1
                                If lCrc = CRC_TBL.SMS_crc_tbl(i) Then
                                    対象ファイル名発見 = CRC_TBL.SMS_nam_tbl(i)
                                    対象CRC応答 = "OK"
                                    Exit For
                                End If
                            Next i
                        End If
                        If 内部拡張子 = "NGP" Then
                            Dim lCrc As Integer
                            Dim i As Integer
                            lCrc = 汎用_ＣＲＣ取得(files(0))
                            For i = 0 To CRC_TBL.NGP_crc_tbl.Length - 1
                                If lCrc = CRC_TBL.NGP_crc_tbl(i) Then
                                    対象ファイル名発見 = CRC_TBL.NGP_nam_tbl(i)
                                    対象CRC応答 = "OK"
                                    Exit For
                                End If
                            Next i
                        End If
                        ' An empty verdict keeps the caller's CRC応答, so callers must reset it
                        ' themselves between archives. After the title override below, the scratch
                        ' folder is deleted permanently. OnlyErrorDialogs shows only failures, and
                        ' DoNothing makes cancelling such a dialog return without an exception.
                        If 対象CRC応答 <> "" Then
                            CRC応答 = 対象CRC応答
                        End If
                        ' A title from a CRC table overrides the one read from the file itself.
                        If 対象ファイル名発見 <> "" Then
                            タイトル名Ｒ = 対象ファイル名発見
                        End If

                    End If

                    'ここでテンポラリフォルダは削除する
                    My.Computer.FileSystem.DeleteDirectory(解凍フォルダ名,
                                FileIO.UIOption.OnlyErrorDialogs,
                                FileIO.RecycleOption.DeletePermanently,
                                FileIO.UICancelOption.DoNothing)
                End If
                ' Marks a hit with a leading asterisk on both branches, so "NES" becomes "*NES"; a
                ' call that finds nothing leaves ZIP内部拡張子 as "".
                ZIP内部拡張子 = "*" & ZIP内部拡張子
                ' Only the first matching extension is handled; the remaining list entries are not
                ' checked.
                Exit For
            End If
        Next lPos

        ' Empty unless a title mode or a CRC table produced a name.
        Return タイトル名Ｒ

    End Function

    '●ここがROM登録のサブルーチン
    Public Function ZIP解凍(ByVal ZIPファイル名 As String, ByVal 解凍フォルダ名 As String, ByRef ZIP内部拡張子 As String, ByRef CRC応答 As String) As String
        ' ZIP counterpart of LZH解凍, with the same list, extract, inspect and delete flow through
        ' UnZip or BIT64_ZIP. It differs in several ways: one status check covers both paths, no
        ' miss text is searched, and SFC, 1, 048, 058, 068 and 078 are accepted for title mode 6.
        ' It also adds NGP/NGC and WS handling and reads GBA titles from GBA_nam2_tbl.
        Dim lpBin(bin_len - 1) As Byte
        Dim CmdLine As String, ファイル名 As String
        Dim ByteBuf(512) As Byte, ByteBuf2(512) As Byte
        Dim st As Integer
        Dim Str() As Byte
        Dim lPos As Int32
        Dim タイトル名Ｒ As String = ""
        Dim arcHandle As Integer, lpMode As Integer
        ReDim Str(4096)
        Dim 検索拡張子 As String
        Dim 検索拡張子２ As String = ""
        ZIP内部拡張子 = ""

        Directory.CreateDirectory(解凍フォルダ名)

        '拡張子の対象項目
        For lPos = 0 To 拡張子検索リスト数 - 1
            If 拡張子検索リスト(lPos) = "ZIP" Then Continue For
            If 拡張子検索リスト(lPos) = "LZH" Then Continue For
            検索拡張子２ = 検索拡張子２ & "*." & 拡張子検索リスト(lPos) & " "
        Next lPos

        ' ビット６４ = 0 uses unZip32's UnZip; otherwise Module64.BIT64_ZIP runs the same command. The
        ' wildcard list is passed untrimmed, with its trailing space.
        If ビット６４ = 0 Then
            'unZIP
            CmdLine = "-c --i -o """ & ZIPファイル名 & """ """ & 解凍フォルダ名 & "\"" " & 検索拡張子２
            st = UnZip(0, CmdLine, Str, 4096)
        Else
            CmdLine = "-c """ & ZIPファイル名 & """ """ & 解凍フォルダ名 & "\"" " & 検索拡張子２
            st = Module64.BIT64_ZIP(CmdLine, Str)
        End If


        ' Both paths share this status check. No miss text is searched, so an archive without
        ' wanted entries finds no extension below and returns an empty title.
        If st <> 0 Then
            Return タイトル名Ｒ
        End If
        ファイル名 = System.Text.Encoding.GetEncoding(932).GetString(Str)

        '拡張子の対象項目だけを抜き出す
        For lPos = 0 To 拡張子検索リスト数 - 1
            If 拡張子検索リスト(lPos) = "ZIP" Then Continue For
            If 拡張子検索リスト(lPos) = "LZH" Then Continue For
            検索拡張子 = "." & 拡張子検索リスト(lPos)

            ' As in LZH解凍, the trailing space keeps ".GB " from matching a listed ".GBA " entry.
            st = InStr(ファイル名, 検索拡張子 & " ", CompareMethod.Text)
            If st <> 0 Then
                ' Flag 0 reports the extension only, without extracting or deleting the folder.
                If タイトル名取得フラグ = 0 Then
                    ZIP内部拡張子 = UCase(Mid(検索拡張子, 2, 検索拡張子.Length - 1))
                Else
                    'unZIP
                    If ビット６４ = 0 Then
                        ' Extracts every entry ending in the matched extension; a failure returns
                        ' the still-empty title.
                        CmdLine = "-x --i -o """ & ZIPファイル名 & """ """ & 解凍フォルダ名 & "\"" *" & 検索拡張子
                        st = UnZip(0, CmdLine, Str, 4096)
                    Else
                        CmdLine = "-x """ & ZIPファイル名 & """ """ & 解凍フォルダ名 & "\"" *" & 検索拡張子
                        st = Module64.BIT64_ZIP(CmdLine, Str)
                    End If

                    If st <> 0 Then
                        Return タイトル名Ｒ
                    End If
                    '２００８０８３０従来は前２１文字を有効としていたが、MAMEローカライズのため全文字を有効とした
                    '２００８０８３０従来はLIGHTゲームボーイ用の"IR"拡張子は正確ではないが"IR"は要素としているのでこれは無効としていた
                    'Shift-JISのバイナリコードとして全入力しないと大文字と小文字は意民するがこれは一切無効＝つまりこの検索は
                    '２００８０８３０そのファイル名に拡張子があればOKとしているので英字大文字と小文字は一緒にしている
                    Dim files() As String = Directory.GetFiles(解凍フォルダ名, "*" & 検索拡張子, System.IO.SearchOption.AllDirectories)
                    ' Takes the first file found, including files in subfolders; at least one
                    ' extracted match is required here.
                    Dim 内部拡張子 As String = System.IO.Path.GetExtension(files(0))
                    If 内部拡張子.Length = 1 Then
                        Return ""
                    End If
                    内部拡張子 = UCase(Mid(内部拡張子, 2, 内部拡張子.Length - 1))
                    ZIP内部拡張子 = 内部拡張子
                    Dim ファイル名TEMP As String = Trim(files(0))

                    'ここでHERO内部のファイルタイトル名を設定
                    If ZIP内部拡張子 = "NES" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 0)
                    If ZIP内部拡張子 = "FDS" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 1)
                    If ZIP内部拡張子 = "NSF" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 2)
                    If ZIP内部拡張子 = "GBC" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 3)
                    If ZIP内部拡張子 = "GB" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 3)
                    If ZIP内部拡張子 = "GBA" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 4)
                    If ZIP内部拡張子 = "SMD" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 5)
                    'SFCについて
                    If ZIP内部拡張子 = "SMC" Or 内部拡張子 = "SFC" Or 内部拡張子 = "1" Or 内部拡張子 = "048" Or 内部拡張子 = "058" Or 内部拡張子 = "068" Or 内部拡張子 = "078" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 6)
                    ' The line above accepts SMC, SFC, 1, 048, 058, 068 and 078 for mode 6. It
                    ' tests 内部拡張子, which equals ZIP内部拡張子 at this point.
                    If ZIP内部拡張子 = "Z64" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 7)
                    '２００８０８２９改ここを半角ダブルクォーテーションマーク半角ダブルクォーテーションマークがついていると文字列中に”が入る
                    If ZIP内部拡張子 = "N64" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 8)
                    If ZIP内部拡張子 = "V64" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 9)
                    If ZIP内部拡張子 = "NDS" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 10)
                    ' NGP and NGC share title mode 11.
                    If ZIP内部拡張子 = "NGP" Or ZIP内部拡張子 = "NGC" Then タイトル名Ｒ = タイトル名取得(ファイル名TEMP, 11)

                    'CRCチェック
                    If Module1.ライブラリ作成_FRM.CRCチェック.Checked = True Then
                        Dim 対象CRC応答 As String = ""
                        Dim 対象ファイル名発見 As String = ""
                        Dim Result As Integer
                        If 内部拡張子 = "FDS" Or 内部拡張子 = "NES" Then
                            Result = FDS_CRC_CHK(files(0), タイトル名Ｒ)
                            If Result = 0 Then
                                対象CRC応答 = "OK"
                            End If
                        End If
                        ' The same seven extensions that chose title mode 6 go to SFC_SUM_CHK.
                        If 内部拡張子 = "SMC" Or 内部拡張子 = "SFC" Or 内部拡張子 = "1" Or 内部拡張子 = "048" Or 内部拡張子 = "058" Or 内部拡張子 = "068" Or 内部拡張子 = "078" Then
                            Result = SFC_SUM_CHK(files(0), タイトル名Ｒ)
                            If Result = 0 Then
                                対象CRC応答 = "OK"
                            End If
                        End If
                        If 内部拡張子 = "NES" Then
                            Dim lCrc As Integer
                            Dim i As Integer
                            lCrc = ＣＲＣ取得(files(0))
                            ' The table holds 4-byte big-endian CRCs, as ライブラリ作成 reads it.
                            For i = 0 To NES_CRC_TBLX.nes_crc_tbl.Length - 4 Step 4
                                If lCrc = (CInt(NES_CRC_TBLX.nes_crc_tbl(i)) << 24 Or CInt(NES_CRC_TBLX.nes_crc_tbl(i + 1)) << 16 Or CInt(NES_CRC_TBLX.nes_crc_tbl(i + 2)) << 8 Or NES_CRC_TBLX.nes_crc_tbl(i + 3)) Then
                                    対象CRC応答 = "OK"
                                    Exit For
                                End If
                            Next i
                        End If
                        If 内部拡張子 = "V64" Then
                            Dim lCrc As Integer
                            Dim i As Integer
                            lCrc = 汎用_ＣＲＣ取得(files(0))
                            For i = 0 To CRC_N64_TBL.V64_crc_tbl.Length - 1
                                If lCrc = CRC_N64_TBL.V64_crc_tbl(i) Then
                                    対象ファイル名発見 = CRC_N64_TBL.N64_nam_tbl(i)
                                    対象CRC応答 = "OK"
                                    Exit For
                                End If
                            Next i
                        End If
                        If 内部拡張子 = "N64" Then
                            Dim lCrc As Integer
                            Dim i As Integer
                            lCrc = 汎用_ＣＲＣ取得(files(0))
                            For i = 0 To CRC_N64_TBL.N64_crc_tbl.Length - 1
                                If lCrc = CRC_N64_TBL.N64_crc_tbl(i) Then
                                    対象ファイル名発見 = CRC_N64_TBL.N64_nam_tbl(i)
                                    対象CRC応答 = "OK"
                                    Exit For
                                End If
                            Next i
                        End If
                        If 内部拡張子 = "Z64" Then
                            Dim lCrc As Integer
                            Dim i As Integer
                            lCrc = 汎用_ＣＲＣ取得(files(0))
                            For i = 0 To CRC_N64_TBL.Z64_crc_tbl.Length - 1
                                If lCrc = CRC_N64_TBL.Z64_crc_tbl(i) Then
                                    対象ファイル名発見 = CRC_N64_TBL.N64_nam_tbl(i)
                                    対象CRC応答 = "OK"
                                    Exit For
                                End If
                            Next i
                        End If
                        If 内部拡張子 = "GB" Or 内部拡張子 = "GBC" Then
                            Result = GBA_SUM_CHK(files(0))
                            If Result = 0 Then
                                対象CRC応答 = "OK"
                            End If
                        End If
                        ' Unlike LZH解凍, titles come from GBA_nam2_tbl, and every miss rewrites the
                        ' verdict as the CRC in hex, a tab and "***". A CRC of &H1A2B3C4D with no
                        ' hit leaves "1A2B3C4D" & vbTab & "***". A hit replaces this with "OK",
                        ' and an empty table leaves it blank.
                        If 内部拡張子 = "GBA" Then
                            Dim lCrc As Integer
                            Dim i As Integer
                            lCrc = 汎用_ＣＲＣ取得(files(0))
                            For i = 0 To CRC_VBA_TBL.GBA_crc_tbl.Length - 1
                                If lCrc = CRC_VBA_TBL.GBA_crc_tbl(i) Then
                                    タイトル名Ｒ = CRC_VBA_TBL.GBA_nam2_tbl(i)
                                    対象CRC応答 = "OK"
                                    Exit For
                                End If
                                対象CRC応答 = Hex(lCrc) & vbTab & "***"
                            Next i
                        End If
                        If 内部拡張子 = "SMD" Then
                            Result = MD_SUM_CHK(files(0))
                            If Result = 0 Then
                                対象CRC応答 = "OK"
                            End If
                        End If
                        ' WS files are checked only by WS_SUM_CHK, where 0 means a match.
                        If 内部拡張子 = "WS" Then
                            Result = WS_SUM_CHK(files(0))
                            If Result = 0 Then
                                対象CRC応答 = "OK"
                            End If
                        End If
                        If 内部拡張子 = "PCE" Then
                            Dim lCrc As Integer
                            Dim i As Integer
                            lCrc = 汎用_ＣＲＣ取得(files(0))
                            For i = 0 To CRC_TBL.PCE_crc_tbl.Length - 1
                                If lCrc = CRC_TBL.PCE_crc_tbl(i) Then
                                    対象ファイル名発見 = CRC_TBL.PCE_nam_tbl(i)
                                    対象CRC応答 = "OK"
                                    Exit For
                                End If
                            Next i
                        End If
                        If 内部拡張子 = "GG" Then
                            Dim lCrc As Integer
                            Dim i As Integer
                            lCrc = 汎用_ＣＲＣ取得(files(0))
                            For i = 0 To CRC_TBL.GG_crc_tbl.Length - 1
                                If lCrc = CRC_TBL.GG_crc_tbl(i) Then
                                    対象ファイル名発見 = CRC_TBL.GG_nam_tbl(i)
                                    対象CRC応答 = "OK"
                                    Exit For
                                End If
                            Next i
                        End If
                        If 内部拡張子 = "ROM" Then
                            Dim lCrc As Integer
                            Dim i As Integer
                            lCrc = 汎用_ＣＲＣ取得(files(0))
                            For i = 0 To CRC_TBL.MSX_crc_tbl.Length - 1
                                If lCrc = CRC_TBL.MSX_crc_tbl(i) Then
                                    対象ファイル名発見 = CRC_TBL.MSX_nam_tbl(i)
                                    対象CRC応答 = "OK"
                                    Exit For
                                End If
                            Next i
                        End If
                        If 内部拡張子 = "SMS" Then
                            Dim lCrc As Integer
                            Dim i As Integer
                            lCrc = 汎用_ＣＲＣ取得(files(0))
                            For i = 0 To CRC_TBL.SMS_crc_tbl.Length - 1
                                If lCrc = CRC_TBL.SMS_crc_tbl(i) Then
                                    対象ファイル名発見 = CRC_TBL.SMS_nam_tbl(i)
                                    対象CRC応答 = "OK"
                                    Exit For
                                End If
                            Next i
                        End If
                        ' NGC files share the NGP CRC and name tables.
                        If 内部拡張子 = "NGP" Or 内部拡張子 = "NGC" Then
                            Dim lCrc As Integer
                            Dim i As Integer
                            lCrc = 汎用_ＣＲＣ取得(files(0))
                            For i = 0 To CRC_TBL.NGP_crc_tbl.Length - 1
                                If lCrc = CRC_TBL.NGP_crc_tbl(i) Then
                                    対象ファイル名発見 = CRC_TBL.NGP_nam_tbl(i)
                                    対象CRC応答 = "OK"
                                    Exit For
                                End If
                            Next i
                        End If

                        ' Keeps the caller's CRC応答 when no check produced a verdict. A table title
                        ' then overrides タイトル名Ｒ before the scratch folder is deleted.
                        If 対象CRC応答 <> "" Then
                            CRC応答 = 対象CRC応答
                        End If
                        If 対象ファイル名発見 <> "" Then
                            タイトル名Ｒ = 対象ファイル名発見
                        End If

                    End If

                    'ここでテンポラリフォルダは削除する
                    My.Computer.FileSystem.DeleteDirectory(解凍フォルダ名,
                                FileIO.UIOption.OnlyErrorDialogs,
                                FileIO.RecycleOption.DeletePermanently,
                                FileIO.UICancelOption.DoNothing)
                End If
                ' Prefixes the found extension, so "GBA" becomes "*GBA", then stops at the first
                ' matching list entry.
                ZIP内部拡張子 = "*" & ZIP内部拡張子
                Exit For
            End If
        Next lPos

        Return タイトル名Ｒ

    End Function

    ''' <summary>
    ''' Extracts the ZIP entries ending in 検索キー into 解凍フォルダ名, then returns the first one's generic
    ''' CRC in CRC and its size in whole KB in サイズ. Returns -1 when extraction fails or the found
    ''' name ends in a dot. On success the function ends without Return, so the Integer default 0
    ''' comes back. The folder is deleted only on the success path.
    ''' </summary>
    Public Function ZIP_CRC取得(ByVal ZIPファイル名 As String, ByVal 解凍フォルダ名 As String, ByVal 検索キー As String, ByRef CRC As UInteger, ByRef サイズ As String) As Integer
        Dim lpBin(bin_len - 1) As Byte
        Dim CmdLine As String
        Dim ByteBuf(512) As Byte, ByteBuf2(512) As Byte
        Dim st As Integer
        Dim Str() As Byte
        Dim 検索拡張子 As String
        Dim タイトル名Ｒ As String = ""
        ReDim Str(4096)
        Dim 検索拡張子２ As String = ""
        Dim timestamp As DateTime

        '解凍する
        If ビット６４ = 0 Then
            'unZIP
            CmdLine = "-x --i -o """ & ZIPファイル名 & """ """ & 解凍フォルダ名 & "\"" *" & 検索キー
            ' 検索キー is appended after "*", so a key such as ".NES" extracts every entry whose name
            ' ends that way; any non-zero status gives -1.
            st = UnZip(0, CmdLine, Str, 4096)
        Else
            CmdLine = "-x """ & ZIPファイル名 & """ """ & 解凍フォルダ名 & "\"" *" & 検索キー
            st = Module64.BIT64_ZIP(CmdLine, Str)
        End If
        If st <> 0 Then
            Return -1
        End If

        ' Looks in subfolders too and uses the first match; extraction must have produced at least
        ' one file.
        Dim files() As String = Directory.GetFiles(解凍フォルダ名, "*" & 検索キー, System.IO.SearchOption.AllDirectories)
        Dim 内部拡張子 As String = System.IO.Path.GetExtension(files(0))
        If 内部拡張子.Length = 1 Then
            Return -1
        End If
        Dim ファイル名TEMP As String = Trim(files(0))

        CRC = 汎用_ＣＲＣ取得(files(0))
        Dim oFileInfo As New System.IO.FileInfo(files(0))
        ' Integer division truncates to KB: 1,572,864 bytes gives 1536, formatted as "1,536KB".
        ' Anything under 1024 bytes gives "0KB" because of the final 0 placeholder. The group
        ' separator follows the current culture.
        Dim Size As Long = oFileInfo.Length()
        サイズ = Trim(Format((Size \ 1024), "###,###,##0KB"))

        'ここでテンポラリフォルダは削除する
        My.Computer.FileSystem.DeleteDirectory(解凍フォルダ名,
                    FileIO.UIOption.OnlyErrorDialogs,
                    FileIO.RecycleOption.DeletePermanently,
                    FileIO.UICancelOption.DoNothing)

    End Function
    ''' <summary>
    ''' LZH counterpart of ZIP_CRC取得: extracts entries ending in 拡張子 and returns the first file's
    ''' generic CRC and KB size. It gives -1 on failure, or the Integer default 0 on success. 拡張子 is
    ''' ByVal, so the extension assigned to it below is not seen by the caller.
    ''' </summary>
    Public Function LHA_CRC取得(ByVal ZIPファイル名 As String, ByVal 解凍フォルダ名 As String, ByVal 拡張子 As String, ByRef CRC As UInteger, ByRef サイズ As String) As Integer
        Dim lpBin(bin_len - 1) As Byte
        Dim CmdLine As String
        Dim ファイル名 As String
        Dim ByteBuf(512) As Byte, ByteBuf2(512) As Byte
        Dim st As Integer
        Dim Str() As Byte
        Dim 検索拡張子 As String
        Dim タイトル名Ｒ As String = ""
        ReDim Str(4096)
        Dim 検索拡張子２ As String = ""
        Dim timestamp As DateTime

        '解凍する
        検索拡張子 = 拡張子
        ' Uses the same extract commands as LZH解凍, one for the unlha32 DLL and one for the 64-bit
        ' helper. Either non-zero status returns -1 before the folder is searched.
        If ビット６４ = 0 Then
            CmdLine = " e -c1 -m1 -n -gm """ & ZIPファイル名 & """ """ & 解凍フォルダ名 & "\"" *" & 検索拡張子
            st = Unlha(0, CmdLine, Str, 4096)
            If st <> 0 Then
                Return -1
            End If
        Else
            CmdLine = " e  """ & ZIPファイル名 & """ """ & 解凍フォルダ名 & "\"" *" & 検索拡張子
            st = BIT64_LHA(CmdLine, Str)
            If st <> 0 Then
                Return -1
            End If
        End If
        ファイル名 = System.Text.Encoding.GetEncoding(932).GetString(Str)
        If st <> 0 Then
            Return -1
        End If

        ' Uses the first file found in any subfolder; its extension then replaces the local 拡張子
        ' only for the dot-only test.
        Dim files() As String = Directory.GetFiles(解凍フォルダ名, "*" & 検索拡張子, System.IO.SearchOption.AllDirectories)
        拡張子 = System.IO.Path.GetExtension(files(0))
        If 拡張子.Length = 1 Then
            Return -1
        End If
        Dim ファイル名TEMP As String = Trim(files(0))

        '●CRCの取得
        CRC = 汎用_ＣＲＣ取得(files(0))

        ' Size is truncated to whole KB exactly as in ZIP_CRC取得; for example, 2,048 bytes gives
        ' "2KB".
        Dim oFileInfo As New System.IO.FileInfo(files(0))
        Dim Size As Long = oFileInfo.Length()
        サイズ = Trim(Format((Size \ 1024), "###,###,##0KB"))

        'ここでテンポラリフォルダは削除する
        My.Computer.FileSystem.DeleteDirectory(解凍フォルダ名,
                FileIO.UIOption.OnlyErrorDialogs,
                FileIO.RecycleOption.DeletePermanently,
                FileIO.UICancelOption.DoNothing)

    End Function


    '●ここから紐付のDLL関係

    'UNZIP.DLL
    Public Declare Function UnZipGetVersion Lib "unZip32" () As UInt16
    ''' <summary>
    ''' These unZip32 entry points use Declare without a CharSet, which marshals String arguments as
    ''' ANSI in the system code page. Byte arrays are pinned, letting the DLL write results into
    ''' them.
    ''' </summary>
    Public Declare Function UnZipGetRunning Lib "unZip32" () As Boolean
    Public Declare Function UnZipCheckArchive Lib "unzip32" Alias "UnZipCheckArchive" (ByVal szFileName As String, ByVal iMode As Integer) As Boolean
    Public Declare Function UnZipGetFileCount Lib "unzip32" Alias "UnZipGetFileCount" (ByVal szFileName As String) As Integer
    ''' <summary>
    ''' UnZip takes a whole command line and an output buffer with its size. The functions above
    ''' treat any non-zero return as failure and read text back from szOutput.
    ''' </summary>
    Public Declare Function UnZip Lib "unzip32" (ByVal hwnd As IntPtr, ByVal szCmdLine As String, ByVal szOutput As Byte(), ByVal dwSize As Integer) As Integer
    Public Declare Function UnZipOpenArchive Lib "unzip32" (ByVal hWnd As IntPtr, ByVal szFileName As String, ByVal dwMode As Integer) As IntPtr
    Public Declare Function UnZipFindFirst Lib "unzip32" Alias "UnZipFindFirst" (ByVal harc As IntPtr, ByVal szFileName As String, ByVal dwMode() As Byte) As Integer
    Public Declare Function UnZipGetArcFileName Lib "unzip32" Alias "UnZipGetArcFileName" (ByVal harc As IntPtr, ByVal szFileName() As Byte, ByVal dwMode As Integer) As IntPtr
    Public Declare Function UnZipGetFileName Lib "unzip32" Alias "UnZipGetFileName" (ByVal harc As IntPtr, ByVal szFileName() As Byte, ByVal dwMode As Integer) As IntPtr
    Public Declare Function UnZipExtract Lib "unzip32" Alias "UnZipExtract" (ByVal harc As IntPtr, ByVal szFileName_in As String, ByVal szFileName_out As String, ByVal dwMode As UInt32) As Integer
    Public Declare Function UnZipCloseArchive Lib "unzip32" (ByVal hArc As IntPtr) As Integer

    'unlha32.dll
    Public Declare Function UnlhaGetVersion Lib "Unlha32" () As UInt16
    ''' <summary>
    ''' These unlha32 entry points are marshalled the same way as the unZip32 ones. Windows matches
    ''' DLL names without regard to case, so "unLha32" names the same library.
    ''' </summary>
    Public Declare Function UnlhaGetRunning Lib "Unlha32" () As Boolean
    Public Declare Function UnlhaCheckArchive Lib "Unlha32" Alias "UnlhaCheckArchive" (ByVal szFileName As String, ByVal iMode As Integer) As Boolean
    Public Declare Function UnlhaGetFileCount Lib "Unlha32" Alias "UnlhaGetFileCount" (ByVal szFileName As String) As Integer
    ''' <summary>
    ''' Two Unlha overloads exist: this one takes an IntPtr window and a String buffer, and the one
    ''' below takes an Integer window and a Byte array. Calls in this module pass Integer 0 and a
    ''' Byte array, so they bind to the second.
    ''' </summary>
    Public Declare Function Unlha Lib "Unlha32" (ByVal hwnd As IntPtr, ByVal szCmdLine As String, ByVal szOutput As String, ByVal dwSize As Integer) As Integer
    Public Declare Function UnlhaOpenArchive Lib "Unlha32" (ByVal hWnd As IntPtr, ByVal szFileName As String, ByVal dwMode As Integer) As IntPtr
    Public Declare Function UnlhaFindFirst Lib "unLha32" Alias "UnlhaFindFirst" (ByVal harc As IntPtr, ByVal szFileName As String, ByVal dwMode() As Byte) As Integer
    Public Declare Function UnlhaGetArcFileName Lib "Unlha32" Alias "UnlhaGetArcFileName" (ByVal harc As IntPtr, ByVal szFileName() As Byte, ByVal dwMode As Integer) As IntPtr
    Public Declare Function UnlhaGetFileName Lib "Unlha32" Alias "UnlhaGetFileName" (ByVal harc As IntPtr, ByVal szFileName() As Byte, ByVal dwMode As Integer) As IntPtr  'アーカイブファイル内の｀どのファイル（フルパス＋ファイル名）かの情報をバイト列で返す
    Public Declare Function Unlha Lib "Unlha32" (ByVal HWND As Integer, ByVal szCmdLine_in As String, ByVal szOutput() As Byte, ByVal dwSize As Integer) As Integer
    Public Declare Function UnlhaExtract Lib "Unlha32" Alias "UnlhaExtract" (ByVal harc As IntPtr, ByVal szFileName_in As String, ByVal szFileName_out As String, ByVal dwMode As UInt32) As Integer           '個別のファイルを解凍する

    ''' <summary>
    ''' Called before each 32-bit listing in LZH解凍, with its result ignored.
    ''' </summary>
    Public Declare Function UnlhaSetCursorMode Lib "Unlha32" () As Integer
    Public Declare Function UnlhaCloseArchive Lib "Unlha32" (ByVal hArc As IntPtr) As Integer

    Public 展開ファイル数 As Integer                            'いらない

    ''' <summary>
    ''' Module-wide slot typed like the archive handles returned by UnZipOpenArchive and
    ''' UnlhaOpenArchive.
    ''' </summary>
    Public hArc As IntPtr                                       'いらない


End Module
