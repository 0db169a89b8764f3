' Keeps the program's shared state in public module fields and supplies the helpers the forms call
' on it. That state covers the INI path, folder names, open form references, window handles, and
' parallel fixed-size arrays for file records, favourites, libraries, extensions and folder lists.
' Most routines read the leading bytes of a file and do one of two things: pull out a title,
' decoded as code page 932 and sometimes replaced from an external table by a 16-byte or text key,
' or recompute a checksum and compare it with a value stored in the file, returning 0 on a match
' and -1 otherwise. Favourites and folder lists persist as one tab-separated Shift-JIS text file
' per library under 実行フォルダ名データ, so that field and 現在のライブラリ名 must be set before those routines run.
' Option Compare Text makes string comparisons with = in this file case-insensitive, which the
' extension lookups, duplicate checks and the ".NES" test depend on.
Option Compare Text
Imports Microsoft.Win32
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices


Module Module1
    ''' <summary>
    ''' Message number that パソファミ通知 sends with wParam 8888 to pass a file name one byte per message.
    ''' </summary>
    Public Const WM_COMMAND = &H111
    Public iniファイル名 As String
    Public ビット６４ As Integer
    Public 実行フォルダ名 As String
    Public 実行フォルダ名データ As String
    Public 現在のライブラリ名 As String
    Public Desktop As String
    Public 項目の説明表示 As Integer

    ''' <summary>
    ''' References to open forms. お気に入り追加処理 calls お気に入り表示処理 on お気に入り表示_FRM whenever お気に入り表示_sw is 1,
    ''' so the reference must be set while that flag is 1.
    ''' </summary>
    Public メインメニュー_frm As メインメニュー
    Public ライブラリ検索_frm As ライブラリ検索
    Public ライブラリ作成_FRM As ライブラリ作成
    Public お気に入り表示_FRM As お気に入り表示
    Public コピー_移動_FRM As コピー_移動

    ''' <summary>
    ''' ANSI user32 imports with handles and parameters narrowed to Integer. SendMessage returns
    ''' only after the target window has handled each message, which keeps the byte sequence of
    ''' パソファミ通知 in order.
    ''' </summary>
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function SetForegroundWindow Lib "user32" (ByVal hWnd As Integer) As Integer
    Public Declare Function IsWindow Lib "user32" (ByVal hWnd As Integer) As Boolean


    ''' <summary>
    ''' Flag fields. Within this module only お気に入り表示_sw is read, and there 1 means the favourites
    ''' form is showing.
    ''' </summary>
    Public リストＮＯ As Integer
    Public ライブラリ検索_sw As Integer
    Public ライブラリ作成_sw As Integer
    Public お気に入り表示_sw As Integer
    Public コピー_移動_sw As Integer
    Public コピー_移動_区分 As Integer
    Public フォルダ名指定_sw As Integer

    Public ライブラリ作成_int As Integer
    Public ライブラリ検索_int As Integer
    Public ライブラリ作成検索フラグ As Integer
    Public ライブラリ作成検索中止フラグ As Integer
    Public ライブラリ作成完了_SW As Integer
    Public タイトル名取得フラグ As Integer
    Public CRCチェック取得フラグ As Integer
    Public ドライブ指定チェックフラグ As Integer
    Public データレコード数 As Integer
    ''' <summary>
    ''' Set to 1 by お気に入り追加処理; お気に入り書込処理 writes nothing while it is 0.
    ''' </summary>
    Public お気に入り更新フラグ As Integer
    ''' <summary>
    ''' Number of filled slots in the お気に入り arrays. New records are appended at this index, so it
    ''' must stay at or below 1000.
    ''' </summary>
    Public お気に入りレコード数 As Integer
    ''' <summary>
    ''' Target window handles for パソファミ通知. A main handle of 0 means there is no target, and the
    ''' whole notification is skipped.
    ''' </summary>
    Public pasofami_main_hWnd As Integer
    Public pasofami_play_hWnd As Integer
    Public お気に入り表示_Width As Integer
    Public お気に入り表示_Height As Integer
    Public ドライブ表示_Width As Integer
    Public ドライブ表示_Height As Integer
    Public コピー移動リストビュー As ListView


    ''' <summary>
    ''' Parallel arrays of scanned file records with indices 0 to 80000 (80001 slots). One record
    ''' spans the same index in all six arrays, so they must be written together.
    ''' </summary>
    Public データファイル名(80000) As String
    Public データタイトル名(80000) As String
    Public データ拡張子(80000) As String
    Public データ更新日時(80000) As String
    Public データファイルサイズ(80000) As String
    Public データＣＲＣ(80000) As String

    ''' <summary>
    ''' Parallel favourites arrays (1001 slots), filled by お気に入り読取処理 in file order and extended by
    ''' お気に入り追加処理. Index i in every array belongs to the same record.
    ''' </summary>
    Public お気に入りファイル名(1000) As String
    Public お気に入り拡張子(1000) As String
    Public お気に入りタイトル名(1000) As String
    Public お気に入り更新日時(1000) As String
    Public お気に入りファイルサイズ(1000) As String
    Public お気に入りＣＲＣ(1000) As String

    ''' <summary>
    ''' Per-library names with three option values each, indexed together up to ライブラリリスト数 - 1.
    ''' </summary>
    Public ライブラリリスト数 As Integer
    Public ライブラリリスト名(100) As String
    Public ライブラリリスト_OPT1(100) As Integer
    Public ライブラリリスト_OPT2(100) As Integer
    Public ライブラリリスト_OPT3(100) As Integer

    ''' <summary>
    ''' Extension table. 拡張子リスト検索 scans only the first 拡張子リスト数 entries, so filled entries past that
    ''' count are ignored.
    ''' </summary>
    Public 拡張子リスト数 As Integer
    Public 拡張子リスト(100) As String
    Public 拡張子リスト_説明(100) As String
    Public 拡張子リスト_EXE_優先(100) As Integer
    ''' <summary>
    ''' Two-dimensional: 101 extensions by 4 string slots (indices 0 to 3).
    ''' </summary>
    Public 拡張子リスト_EXE(100, 3) As String
    Public 拡張子リスト_FLG1(100) As Integer
    Public 拡張子リスト_FLG2(100) As Integer
    Public 拡張子リスト_OPT1(100) As Integer
    Public 拡張子リスト_OPT2(100) As Integer
    Public 拡張子リストBIN(100, 6) As Byte

    Public 用途名リスト数 As Integer
    Public 用途名リスト(100) As String
    Public 検索ファイル数 As Integer
    Public 検出ファイル数 As Integer

    ''' <summary>
    ''' Extensions used by 圧縮内部タイトル名取得, stored with a leading dot such as ".ABC". That routine skips
    ''' byte 0 of each entry and matches only entries of 3 to 5 characters.
    ''' </summary>
    Public 拡張子検索リスト数 As Integer
    Public 拡張子検索リスト(100) As String
    Public 拡張子検索インデックス(100) As Integer
    Public 拡張子検索タイプ(100) As Integer
    Public 拡張子検索件数(100) As Integer
    Public ドライブ検索件数 As Integer


    ''' <summary>
    ''' Folder names with one integer flag each, loaded and saved per library by the フォルダ名指定
    ''' routines.
    ''' </summary>
    Public フォルダ名指定リスト数 As Integer
    Public フォルダ名指定リスト(100) As String
    Public フォルダ名指定フラグ(100) As Integer

    Public 比較方法 As Integer
    Public テキストアライン As Integer
    Public マウス右 As Integer
    Public マウス中 As Integer
    Public tooltip_x As Integer
    Public tooltip_y As Integer

    Public GBA_CRC As UInt32

    ''' <summary>
    ''' Layout flags set by sfc_sum_keisan_rtn from is_bsx. When neither probe succeeds they keep
    ''' whatever the previous call left.
    ''' </summary>
    Dim sfc_LoROM As Boolean
    Dim sfc_HiROM As Boolean
    Dim sfc_ROMType As Boolean
    ''' <summary>
    ''' Used by sfc_sum_keisan_rtn; SFC_SUM_CHK declares a local of the same name that hides this
    ''' field.
    ''' </summary>
    Dim CalculatedSize As Integer


    Public text_file As System.IO.StreamWriter
    ''' <summary>
    ''' Writer behind the Console redirection, kept so コンソール出力先を変更 can close it when switching back
    ''' or re-opening.
    ''' </summary>
    Private コンソール出力ファイル As System.IO.StreamWriter

    ''' <summary>
    ''' ANSI INI-file APIs. GetPrivateProfileString copies into a caller-sized string buffer, which
    ''' GetIni prepares.
    ''' </summary>
    Public Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias "WritePrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Public Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Win32 FindExecutable: a return value above 32 means success, and the executable path is
    ''' placed in lpResult.
    ''' </summary>
    <DllImport("shell32.dll", EntryPoint:="FindExecutable")>
    Public Function FindExecutable(ByVal lpFile As String, ByVal lpDirectory As String, ByVal lpResult As StringBuilder) As Integer
    End Function


    ''' <summary>
    ''' Returns the stored value, or Defaults when the key is absent, as the text before the first
    ''' NUL the API writes. On an exception it shows the message and returns Nothing.
    ''' </summary>
    Function GetIni(ByVal ApName As String, ByVal KeyName As String, ByVal Defaults As String, ByVal Filename As String) As String
        Dim StrTemp As String
        Try
            ' The API writes into this string's memory, so the string must be pre-filled; its 2048
            ' characters cap the length of the value.
            StrTemp = Space$(2048)
            GetPrivateProfileString(ApName, KeyName, Defaults, StrTemp, Len(StrTemp), Filename)
            ' Example: the value "abc" leaves "abc", a NUL and spaces; InStr finds the NUL at 4,
            ' so Left keeps 3 characters.
            GetIni = Left$(StrTemp, InStr(StrTemp, vbNullChar) - 1)

        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try
    End Function

    ''' <summary>
    ''' Writes or creates the key in the named INI file. Any exception is only reported in a message
    ''' box.
    ''' </summary>
    Sub PutIni(ByVal ApName As String, ByVal KeyName As String, ByVal Param As String, ByVal Filename As String)
        Try
            WritePrivateProfileString(ApName, KeyName, Param, Filename)
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try
    End Sub


    ''' <summary>
    ''' Alternates row colours by index parity: even rows get color1 and odd rows color2. Odd rows
    ''' also push the colour to every sub-item. Even rows set only the item colour, which still
    ''' spans the row while UseItemStyleForSubItems keeps its default of True.
    ''' </summary>
    Public Sub リストビュー２色設定(ByVal lv As ListView, ByVal color1 As Color, ByVal color2 As Color)
        Dim item As System.Windows.Forms.ListViewItem
        Dim subItem As System.Windows.Forms.ListViewItem.ListViewSubItem

        'すべての項目をループする
        For Each item In lv.Items
            '背景色を変える
            If item.Index Mod 2 = 0 Then
                '偶数のときの色設定
                item.BackColor = color1
            Else
                '奇数のときの色設定
                item.BackColor = color2

                For Each subItem In item.SubItems
                    subItem.BackColor = item.BackColor
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Colours the single row at zero-based 位置 and each of its sub-items. An index outside the list
    ''' throws from the ListView.
    ''' </summary>
    Public Sub 指定色設定(ByVal lv As ListView, ByVal 位置 As Integer, ByVal color1 As Color)
        Dim item As System.Windows.Forms.ListViewItem
        Dim subItem As System.Windows.Forms.ListViewItem.ListViewSubItem

        item = lv.Items.Item(位置)
        item.BackColor = color1

        For Each subItem In item.SubItems
            subItem.BackColor = item.BackColor
        Next
    End Sub

    ''' <summary>
    ''' Colours only the cells from column 開始 through 開始 + 項目数 - 1 of row 位置. For example, 開始 = 2
    ''' and 項目数 = 3 colour columns 2, 3 and 4, and 項目数 = 0 changes nothing.
    ''' </summary>
    Public Sub 指定色設定２(ByVal lv As ListView, ByVal 位置 As Integer, ByVal color1 As Color, ByVal 開始 As Integer, ByVal 項目数 As Integer)
        Dim item As System.Windows.Forms.ListViewItem
        Dim ii As Integer
        item = lv.Items.Item(位置)

        '色が変わらなくなってしまうのを防ぐため設定
        item.UseItemStyleForSubItems = False

        For ii = 開始 To 開始 + 項目数 - 1

            item.SubItems(ii).BackColor = color1
        Next

    End Sub

    ''' <summary>
    ''' Returns the index of the first entry equal to 拡張子, compared case-insensitively under Option
    ''' Compare Text. Returns -1 when none of the first 拡張子リスト数 entries matches.
    ''' </summary>
    Public Function 拡張子リスト検索(ByVal 拡張子 As String) As Integer
        Dim kk As Integer
        For kk = 0 To 拡張子リスト数 - 1
            If 拡張子 = 拡張子リスト(kk) Then
                Return kk
            End If
        Next
        Return -1
    End Function


    ''' <summary>
    ''' Passes a file name to another window. The name becomes code page 932 bytes, each byte is
    ''' sent as the lParam of a WM_COMMAND with wParam 8888, a final lParam of 0 ends the name, and
    ''' the play window is raised. For "A.b" the main window gets four messages: three byte values,
    ''' then 0.
    ''' </summary>
    Public Sub パソファミ通知(ByVal ファイル名 As String)
        Dim bi() As Byte
        Dim pp As Integer

        bi = Encoding.GetEncoding(932).GetBytes(ファイル名)

        ' With no main handle, nothing is sent and the play window is not raised.
        If pasofami_main_hWnd = 0 Then
            Exit Sub
        End If
        For pp = 0 To bi.Length - 1
            Call SendMessage(pasofami_main_hWnd, WM_COMMAND, 8888, bi(pp))
        Next

        ' This trailing 0 is the end marker that follows the byte messages carrying the name.
        Call SendMessage(pasofami_main_hWnd, WM_COMMAND, 8888, 0)


        ' Raises the separate play handle, not the main handle that received the messages.
        SetForegroundWindow(pasofami_play_hWnd)


    End Sub

    ''' <summary>
    ''' Compares 比較バイト数 bytes of the two arrays, each from its own start offset. Returns 1 at the
    ''' first differing byte and 0 if all match, so a count of 0 always returns 0. Offsets past
    ''' either array's end throw.
    ''' </summary>
    Public Function MemComp(ByVal 比較データ１() As Byte, ByVal 開始位置１ As Integer, ByVal 比較データ２() As Byte, ByVal 開始位置２ As Integer, ByVal 比較バイト数 As Integer) As Integer
        Dim ss As Integer
        Dim aa1 As Integer
        Dim bb1 As Integer

        aa1 = 開始位置１
        bb1 = 開始位置２

        For ss = 0 To 比較バイト数 - 1
            If 比較データ１(aa1) <> 比較データ２(bb1) Then
                Return 1
            End If
            aa1 = aa1 + 1
            bb1 = bb1 + 1
        Next
        Return 0
    End Function
    ''' <summary>
    ''' Copies len bytes forward from 入力文字列 at 開始位置１ into 出力文字列 at 開始位置２ and returns 0. It copies
    ''' one byte at a time from low to high, so moving data toward the start of the same array
    ''' (source above target) reads every byte before overwriting it.
    ''' </summary>
    Public Function MemCopy2(ByVal 入力文字列() As Byte, ByVal 開始位置１ As Integer, ByRef 出力文字列() As Byte, ByVal 開始位置２ As Integer, ByVal len As Integer) As Integer
        Dim ss As Integer

        Dim aa1 As Integer
        Dim bb1 As Integer

        aa1 = 開始位置１
        bb1 = 開始位置２

        For ss = 0 To len - 1
            出力文字列(bb1) = 入力文字列(aa1)
            aa1 = aa1 + 1
            bb1 = bb1 + 1
        Next
    End Function

    ''' <summary>
    ''' Writes the first 16 input bytes as 32 uppercase ASCII hex digits, high nibble first, so the
    ''' output must hold at least 32 bytes. Example: 0x3C becomes '3' (48 + 3 = 51) then 'C' (55 +
    ''' 12 = 67).
    ''' </summary>
    Public Sub HEX変換(ByVal PRGサムエリア() As Byte, ByRef PRG_HEXエリア() As Byte)
        Dim bb As Byte
        Dim ss As Integer
        For ss = 0 To 15
            bb = PRGサムエリア(ss)
            ' High nibble first. Adding 55 maps 10 to 'A' (65); adding 48 maps 0 to '0'.
            bb = CByte(bb >> 4)
            If bb >= 10 Then
                PRG_HEXエリア(ss * 2) = CByte(bb + 55)
            Else
                PRG_HEXエリア(ss * 2) = CByte(bb + 48)
            End If
            bb = CByte(PRGサムエリア(ss))
            bb = CByte(bb And &HF)
            If bb >= 10 Then
                PRG_HEXエリア(ss * 2 + 1) = CByte(bb + 55)
            Else
                PRG_HEXエリア(ss * 2 + 1) = CByte(bb + 48)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Opens ファイル名 read-only and returns a title chosen by 区分 (0 to 11). Each branch reads a fixed
    ''' part of the file, decodes bytes as code page 932, and sometimes replaces the result with a
    ''' name from an external table. Branches 1 to 11 swallow every exception, so a missing or short
    ''' file there yields "" or whatever title was set before the failure. Branch 0 has no handler
    ''' and lets exceptions reach the caller.
    ''' </summary>
    Public Function タイトル名取得(ByVal ファイル名 As String, ByVal 区分 As Integer) As String

        Dim FF(15) As Byte
        Dim ROM_SUM_HEX(31) As Byte
        Dim FF2() As Byte
        Dim PRGバッファ(131071) As Byte
        Dim i1 As Integer

        Dim PRG_HEX(31) As Byte

        Dim cc As Integer
        Dim dd As Integer

        Dim タイトル名 As String
        Dim 拡張子 As String
        Dim 容量 As String
        Dim サイズ As String

        Dim PRG3 As String

        Dim PRGバイト数 As Integer

        Dim PRGサム As Long
        Dim ii As Integer
        Dim bb As Integer

        Dim aa As Integer
        Dim jj As Integer
        Dim ss As Integer
        Dim rsize As Integer

        Dim PRGサム２() As Integer

        Dim PRGサム３() As Integer

        Dim ROM_GID As Integer
        Dim GBA文字列 As Byte
        Dim NES内部容量 As String

        PRG3 = ""
        タイトル名 = ""
        サイズ = ""
        容量 = ""
        拡張子 = ""
        NES内部容量 = ""
        trc_put("タイトル名取得 ENTRY " & ファイル名)

        ' Branch 0 reads a 16-byte header. Byte 4 counts 16 KB units and byte 5 counts 8 KB units,
        ' so byte 4 = 2 gives PRGバイト数 = 32768 and サイズ "32KB".
        If 区分 = 0 Then
            trc_put("タイトル名取得 000  " & ファイル名)
            Dim FS1 As New System.IO.FileStream(ファイル名, System.IO.FileMode.Open, System.IO.FileAccess.Read)

            FS1.Read(FF, 0, &H10)
            dd = FF(4)
            サイズ = Format((dd << 14) / 1024, "##0") & "KB"
            PRGバイト数 = dd << 14
            dd = FF(5)
            容量 = Format((dd << 13) / 1024, "##0") & "KB"
            ' PRG3 is the high nibble of byte 7 Or the high nibble of byte 6 shifted down. Bytes 6
            ' = 0x40 and 7 = 0x10 give 16 Or 4 = 20, the value tested below.
            PRG3 = Format(FF(7) And &HF0 Or FF(6) >> 4, "##0")
            If PRG3 = "20" Then
                NES内部容量 = CStr(PRGバイト数 / 65536)
            End If
            ' A byte 4 of 0 leaves less than 1 KB of data to sample, so the title is "".
            If PRGバイト数 < 1024 Then
                FS1.Close()
                FS1.Dispose()
                Return ""
            End If
            ' Both seeks are relative to the position just after the header. The "20" case samples
            ' file offsets 272 to 1295. Otherwise it samples the last 1 KB of the data area, e.g.
            ' from 16 + 32768 - 1024 = 31760.
            If PRG3 = "20" Then
                FS1.Seek(256, IO.SeekOrigin.Current)
            Else
                FS1.Seek(PRGバイト数 - 1024, IO.SeekOrigin.Current)
            End If
            ' Reads up to 1 KB; a shorter file leaves the rest of the fresh buffer zero.
            rsize = FS1.Read(PRGバッファ, 0, 1024)

            cc = 0

            ReDim PRGサム２(256)
            ReDim PRGサム３(256)


            trc_put("タイトル名取得 01  " & ファイル名)
            Dim ip2 As IntPtr
            ' Routes the 1024 bytes through unmanaged memory so they can be reinterpreted as 256
            ' Integers in the machine's byte order.
            ip2 = Marshal.AllocHGlobal(1024)
            Marshal.Copy(PRGバッファ, 0, ip2, 1024)
            Marshal.Copy(ip2, PRGサム２, 0, 256)
            Marshal.FreeHGlobal(ip2)


            trc_put("タイトル名取得 02  " & ファイル名)
            ' Four passes (jj = 0, 64, 128, 192) each add 64 consecutive Integers, i.e. 256 bytes
            ' of the sample, giving four sums.
            For jj = 0 To 192 Step 64

                PRGサム = 0
                For ii = 0 To 64 - 1
                    ' The And with &HFFFFFFFF, an Integer literal equal to -1, keeps all bits, so
                    ' the sum is not masked here.
                    PRGサム = PRGサム + PRGサム２(jj + ii) And &HFFFFFFFF

                Next
                PRGサム３(cc) = PRGサム
                cc = cc + 1
            Next


            trc_put("タイトル名取得 03  " & ファイル名)
            Dim ip3 As IntPtr
            ip3 = Marshal.AllocHGlobal(16)
            ' The four sums, 16 bytes in memory order, become the lookup key ROM_SUM_HEX.
            Marshal.Copy(PRGサム３, 0, ip3, 4)
            Marshal.Copy(ip3, ROM_SUM_HEX, 0, 16)
            Marshal.FreeHGlobal(ip3)

            trc_put("タイトル名取得 04  " & ファイル名)
            HEX変換(ROM_SUM_HEX, PRG_HEX)
            trc_put("タイトル名取得 05  " & ファイル名)



            ' nestitleテーブル is read as 64-byte records. The first 16 bytes of each are compared
            ' with the key, and up to 40 title bytes start at record offset 24. Here the first
            ' matching record wins.
            For ss = 0 To nestitleテーブル.Length \ 64 - 1
                rsize = MemComp(nestitleテーブル, ss * 64, ROM_SUM_HEX, 0, 16)
                If rsize = 0 Then
                    ReDim FF2(39)
                    MemCopy2(nestitleテーブル, ss * 64 + 24, FF2, 0, 40)
                    ' aa becomes the index of the first zero byte, or 40 when there is none.
                    For aa = 0 To 39
                        If FF2(aa) = &H0 Then
                            Exit For
                        End If
                    Next
                    ' Keeps the bytes before the zero: a zero at 5 keeps bytes 0 to 4, and no zero
                    ' keeps all 40. A zero at 0 leaves one byte, which decodes to a NUL character.
                    If aa <> 0 Then
                        aa = aa - 1
                    End If
                    ReDim Preserve FF2(aa)
                    タイトル名 = System.Text.Encoding.GetEncoding(932).GetString(FF2)
                    Exit For
                End If
            Next

            trc_put("タイトル名取得 06  " & ファイル名)
            FS1.Close()
            FS1.Dispose()
            trc_put("タイトル名取得EXIT  " & ファイル名)
        End If
        ' Branch 1 reads the first 2 KB and packs scattered pieces into a contiguous 1 KB image at
        ' the buffer start. It then builds the same four-sum key as branch 0. Unlike branch 0, its
        ' lookup loop has no Exit For, so the last matching record's title is returned.
        If 区分 = 1 Then
            Try
                Dim FS1 As New System.IO.FileStream(ファイル名, System.IO.FileMode.Open, System.IO.FileAccess.Read)

                FS1.Read(FF, 0, &H10)
                dd = FF(4)
                NES内部容量 = dd

                FS1.Seek(0, IO.SeekOrigin.Begin)
                FS1.Read(PRGバッファ, 0, &H800)

                dd = PRGバッファ(&H49)

                ' The 48 bytes at 0x10B move to offset 0. The source lies above the target, so
                ' MemCopy2's forward copy keeps them intact.
                MemCopy2(PRGバッファ, &H10B, PRGバッファ, &H0, 48)

                ' aa walks the source from 0x13B and cc the packed output from 0x30. Each step
                ' copies a 16-byte block header, skips one byte, then copies i1 data bytes one at
                ' a time.
                aa = &H13B
                cc = &H30
lp1:
                ' i1 is the little-endian word in header bytes 13 and 14; bytes 0x00 and 0x01
                ' there give 256.
                i1 = PRGバッファ(aa + 13) + PRGバッファ(aa + 13 + 1) * &H100

                MemCopy2(PRGバッファ, aa, PRGバッファ, cc, 16)

                aa = aa + &H10
                cc = cc + &H10
                aa = aa + 1
                bb = 0
lp3:
                MemCopy2(PRGバッファ, aa, PRGバッファ, cc, &H1)
                aa = aa + 1
                cc = cc + 1
                ' Packing ends once the output passes 0x400 (1024), the amount the sums read. An
                ' i1 of 0 never equals bb, which is already 1 at the first test, so copying then
                ' runs to that limit.
                If cc > &H400 Then
                    GoTo lp2
                End If
                bb = bb + 1
                If bb = i1 Then
                    GoTo lp1
                End If
                GoTo lp3

lp2:
                bb = 0


                ' From here the steps repeat branch 0's key building on the packed image.
                ReDim PRGサム２(256)
                ReDim PRGサム３(256)


                Dim ip2 As IntPtr
                ip2 = Marshal.AllocHGlobal(1024)
                Marshal.Copy(PRGバッファ, 0, ip2, 1024)
                Marshal.Copy(ip2, PRGサム２, 0, 256)
                Marshal.FreeHGlobal(ip2)


                For jj = 0 To 192 Step 64

                    PRGサム = 0
                    For ii = 0 To 64 - 1
                        PRGサム = PRGサム + (PRGサム２(jj + ii) And &HFFFFFFFF)
                    Next
                    ' CInt stores the sum as a 32-bit Integer; the mask with -1 leaves its bits
                    ' unchanged.
                    PRGサム３(bb) = CInt(PRGサム And &HFFFFFFFF)
                    bb = bb + 1
                Next


                Dim ip3 As IntPtr
                ip3 = Marshal.AllocHGlobal(16)
                Marshal.Copy(PRGサム３, 0, ip3, 4)
                Marshal.Copy(ip3, ROM_SUM_HEX, 0, 16)
                Marshal.FreeHGlobal(ip3)


                For ss = 0 To nestitleテーブル.Length \ 64 - 1
                    rsize = MemComp(nestitleテーブル, ss * 64, ROM_SUM_HEX, 0, 16)
                    If rsize = 0 Then
                        ReDim FF2(39)
                        MemCopy2(nestitleテーブル, ss * 64 + 24, FF2, 0, 40)
                        For aa = 0 To 39
                            If FF2(aa) = &H0 Then
                                Exit For
                            End If
                        Next
                        If aa <> 0 Then
                            aa = aa - 1
                        End If
                        ReDim Preserve FF2(aa)
                        タイトル名 = System.Text.Encoding.GetEncoding(932).GetString(FF2)
                    End If
                Next
                FS1.Close()
                FS1.Dispose()
            Catch

            End Try
        End If
        ' Branch 2 reads 128 bytes. 拡張子 receives the decimal text of byte 6, e.g. "3", and the
        ' title comes from the 32 bytes at offset 14.
        If 区分 = 2 Then
            Dim PRG_DATA(127) As Byte


            Try
                Dim FS1 As New System.IO.FileStream(ファイル名, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                FS1.Read(PRG_DATA, 0, &H80)
                拡張子 = CStr(PRG_DATA(6))
                Dim PRG_TITLE(39) As Byte
                For ii = 0 To 39
                    PRG_TITLE(ii) = &H0
                Next

                ' The 40-byte buffer is zeroed and only 32 bytes are copied, so the returned
                ' string ends with eight NUL characters, plus any zeros inside the 32 bytes.
                MemCopy2(PRG_DATA, 14, PRG_TITLE, 0, 32)
                タイトル名 = System.Text.Encoding.GetEncoding(932).GetString(PRG_TITLE)
                FS1.Close()
                FS1.Dispose()
            Catch

            End Try
        End If

        ' Branch 3 needs at least 0x200 bytes; shorter files return "". It takes the 15 bytes at
        ' 0x134 as a key and returns them up to their first zero. A matching record of
        ' CRC_TBL.GB_NAM_TBL replaces that text with the record's title.
        If 区分 = 3 Then
            Dim PRG(511) As Byte
            Dim 作成者(39) As Byte
            Dim zzz(39) As Byte
            Try
                Dim FS1 As New System.IO.FileStream(ファイル名, System.IO.FileMode.Open, System.IO.FileAccess.Read)

                If FS1.Length >= &H200 Then

                    FS1.Read(PRG, 0, &H200)


                    ' Index 15 of 作成者 is always zero because only bytes 0 to 14 are filled, so the
                    ' loop below always finds a terminator. zzz then becomes a new array of ii + 1
                    ' bytes, keeping that zero as its last character.
                    MemCopy2(PRG, &H134, 作成者, 0, 15)
                    For ii = 0 To 15
                        If 作成者(ii) = &H0 Then
                            zzz = 作成者
                            ReDim Preserve zzz(ii)
                            Exit For
                        End If
                    Next
                    タイトル名 = System.Text.Encoding.GetEncoding(932).GetString(zzz)
                    ' Records are 64 bytes. The first 15 are compared with 作成者, and on a match the
                    ' 40 bytes at record offset 24 are decoded untrimmed. The step stops at the
                    ' last full record.
                    For ss = 0 To CRC_TBL.GB_NAM_TBL.Length - &H40 Step &H40
                        rsize = MemComp(作成者, 0, CRC_TBL.GB_NAM_TBL, ss, 15)
                        If rsize = 0 Then
                            MemCopy2(CRC_TBL.GB_NAM_TBL, ss + 24, 作成者, 0, 40)
                            タイトル名 = System.Text.Encoding.GetEncoding(932).GetString(作成者)
                            Exit For
                        End If
                    Next
                End If

                FS1.Close()
                FS1.Dispose()
            Catch
            End Try
        End If
        ' Branch 4 reads 256 bytes and returns the 16 bytes at 0xA0, cut after the first zero with
        ' that zero kept as the last character. With no zero, all 16 bytes are used.
        If 区分 = 4 Then
            Dim PRG(511) As Byte
            Dim 作成者(15) As Byte
            Try
                Dim FS1 As New System.IO.FileStream(ファイル名, System.IO.FileMode.Open, System.IO.FileAccess.Read)

                FS1.Read(PRG, 0, &H100)
                MemCopy2(PRG, &HA0, 作成者, 0, 16)
                For ii = 0 To 15
                    If 作成者(ii) = &H0 Then
                        ReDim Preserve 作成者(ii)
                        Exit For
                    End If
                Next
                タイトル名 = System.Text.Encoding.GetEncoding(932).GetString(作成者)

                FS1.Close()
                FS1.Dispose()
            Catch
            End Try
        End If
        ' Branch 5 reads 12 KB and interleaves two 24-byte runs 8 KB apart (0x290 and 0x2290).
        ' Output byte 2i comes from the second run and 2i + 1 from the first, so runs "ab" and
        ' "xy" give "xayb". A file shorter than 12 KB supplies zeros instead.
        If 区分 = 5 Then
            Dim GBAファイル(12287) As Byte
            Dim GBA_NAM1(23) As Byte
            Dim GBA_NAM2(23) As Byte
            Dim GBA_NAM3(47) As Byte
            Try
                Dim FS1 As New System.IO.FileStream(ファイル名, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                FS1.Read(GBAファイル, 0, &H3000)
                FS1.Close()
                FS1.Dispose()
                MemCopy2(GBAファイル, &H290, GBA_NAM1, 0, 24)
                MemCopy2(GBAファイル, &H2290, GBA_NAM2, 0, 24)
                For ii = 0 To 23
                    GBA_NAM3(ii * 2 + 1) = GBA_NAM1(ii)
                    GBA_NAM3(ii * 2 + 0) = GBA_NAM2(ii)
                Next
                タイトル名 = System.Text.Encoding.GetEncoding(932).GetString(GBA_NAM3)
            Catch ex As Exception
            End Try

        End If
        ' Branch 6 tries up to four 256-byte blocks and takes the title from the first that passes
        ' a header test. KUPUSIZ is the file length minus an optional 512-byte preamble, whose
        ' presence mm records.
        If 区分 = 6 Then
            Dim ヘッダー(511) As Byte
            Dim zz(39) As Byte
            Dim ss1 As Integer

            Dim mm As Integer = 0
            Dim KUPUSIZ As Integer


            Try
                Dim FS1 As New System.IO.FileStream(ファイル名, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                KUPUSIZ = CInt(FS1.Length)
                FS1.Seek(0, IO.SeekOrigin.Begin)
                FS1.Read(ヘッダー, 0, &H200)


                ' Either four-byte signature marks the preamble, and all later offsets then shift
                ' by 512.
                If (ヘッダー(0) = &H80) And (ヘッダー(1) = 0) And (ヘッダー(2) = 0) And (ヘッダー(3) = 0) Then
                    mm = 512
                    KUPUSIZ = KUPUSIZ - 512
                End If

                If (ヘッダー(0) = &H47) And (ヘッダー(1) = &H41) And (ヘッダー(2) = &H4D) And (ヘッダー(3) = &H45) Then
                    mm = 512
                    KUPUSIZ = KUPUSIZ - 512
                End If

                ' Blocks are tried at 0xFF00, 0x7F00, 0x407F00 and 0x40FF00 (plus mm), each only
                ' when KUPUSIZ reaches 0x10000, 0x8000, 0x408000 or 0x410000 respectively. A block
                ' passes when byte 0xD5 is 0x20 to 0x3A, byte 0xD7 is below 0x10 and the
                ' little-endian word at 0xDE is nonzero.
                If KUPUSIZ >= &H10000 Then
                    FS1.Seek(&HFF00 + mm, IO.SeekOrigin.Begin)
                    FS1.Read(ヘッダー, 0, &H100)
                    ROM_GID = CInt(ヘッダー(&HDE)) + CInt(ヘッダー(&HDF)) * 256
                    If ((ヘッダー(&HD5) >= &H20) And (ヘッダー(&HD5) <= &H3A)) And (ヘッダー(&HD7) < &H10) And (ROM_GID <> 0) Then
                        GBA文字列 = ヘッダー(&HD5)
                        GoTo lp5
                    End If

                End If

                If KUPUSIZ >= &H8000 Then
                    FS1.Seek(&H7F00 + mm, IO.SeekOrigin.Begin)
                    FS1.Read(ヘッダー, 0, &H100)
                    ROM_GID = CInt(ヘッダー(&HDE)) + CInt(ヘッダー(&HDF)) * 256
                    If ((ヘッダー(&HD5) >= &H20) And (ヘッダー(&HD5) <= &H3A)) And (ヘッダー(&HD7) < &H10) And (ROM_GID <> 0) Then
                        GBA文字列 = ヘッダー(&HD5)
                        GoTo lp5
                    End If

                End If

                If KUPUSIZ >= &H408000 Then
                    FS1.Seek(&H407F00 + mm, IO.SeekOrigin.Begin)
                    FS1.Read(ヘッダー, 0, &H100)
                    ROM_GID = CInt(ヘッダー(&HDE)) + CInt(ヘッダー(&HDF)) * 256
                    If ((ヘッダー(&HD5) >= &H20) And (ヘッダー(&HD5) <= &H3A)) And (ヘッダー(&HD7) < &H10) And (ROM_GID <> 0) Then
                        GBA文字列 = ヘッダー(&HD5)
                        GoTo lp5
                    End If

                End If

                If KUPUSIZ >= &H410000 Then
                    FS1.Seek(&H40FF00 + mm, IO.SeekOrigin.Begin)
                    FS1.Read(ヘッダー, 0, &H100)
                    ROM_GID = CInt(ヘッダー(&HDE)) + CInt(ヘッダー(&HDF)) * 256
                    If ((ヘッダー(&HD5) >= &H20) And (ヘッダー(&HD5) <= &H3A)) And (ヘッダー(&HD7) < &H10) And (ROM_GID <> 0) Then
                        GBA文字列 = ヘッダー(&HD5)
                        GoTo lp5
                    End If

                End If

                ' Reaching here means no block passed, because GBA文字列 is set only just before a
                ' jump to lp5, so the title is "".
                If GBA文字列 = 0 Then
                    FS1.Close()
                    FS1.Dispose()
                    Return ""
                End If
lp5:
                ' ヘッダー still holds the block that passed. Its 21 bytes at 0xC0 are kept up to the
                ' first zero, which the zeroed bytes 21 to 39 guarantee. A zero at index 0 gives
                ' an empty array and an empty title.
                MemCopy2(ヘッダー, &HC0, zz, 0, 21)
                For ss1 = 0 To 39
                    If zz(ss1) = &H0 Then
                        ReDim Preserve zz(ss1 - 1)
                        Exit For
                    End If
                Next
                タイトル名 = System.Text.Encoding.GetEncoding(932).GetString(zz)

                FS1.Close()
                FS1.Dispose()
            Catch
            End Try
        End If
        ' Branch 7 decodes the 20 bytes at offset 32 and trims spaces. When N64_nam2_tbl holds
        ' that text (compared case-insensitively), the entry at the same index of N64_nam_tbl
        ' replaces it, so the two tables are read as parallel arrays.
        If 区分 = 7 Then
            Dim GBA_ROM_PRG(255) As Byte
            Dim zzzz(19) As Byte

            Dim ss4 As Integer
            Try
                Dim FS1 As New System.IO.FileStream(ファイル名, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                FS1.Read(GBA_ROM_PRG, 0, 256)
                FS1.Close()
                FS1.Dispose()
                MemCopy2(GBA_ROM_PRG, 32, zzzz, 0, 20)

                タイトル名 = Trim(System.Text.Encoding.GetEncoding(932).GetString(zzzz))

                For ss = 0 To CRC_N64_TBL.N64_nam2_tbl.Length - 1
                    ss4 = StrComp(タイトル名, CRC_N64_TBL.N64_nam2_tbl(ss), CompareMethod.Text)
                    If ss4 = 0 Then
                        タイトル名 = CRC_N64_TBL.N64_nam_tbl(ss)
                        Exit For
                    End If
                Next

            Catch

            End Try
        End If
        ' Branch 8 works like branch 7 but first reverses each 4-byte group of the 20 bytes:
        ' "ABCD" becomes "DCBA".
        If 区分 = 8 Then
            'N64タイトル取得
            Dim GBA_ROM_PRG(255) As Byte
            Dim zzzz(19) As Byte
            Dim w1 As Byte
            Dim w21 As Byte
            Dim w3 As Byte
            Dim w4 As Byte
            Dim ss4 As Integer
            Try
                Dim FS1 As New System.IO.FileStream(ファイル名, System.IO.FileMode.Open, System.IO.FileAccess.Read)

                FS1.Read(GBA_ROM_PRG, 0, 256)
                FS1.Close()
                FS1.Dispose()
                MemCopy2(GBA_ROM_PRG, 32, zzzz, 0, 20)
                For ss = 0 To 16 Step 4
                    w1 = zzzz(ss + 0)
                    w21 = zzzz(ss + 1)
                    w3 = zzzz(ss + 2)
                    w4 = zzzz(ss + 3)
                    zzzz(ss + 0) = w4
                    zzzz(ss + 1) = w3
                    zzzz(ss + 2) = w21
                    zzzz(ss + 3) = w1
                Next
                タイトル名 = Trim(System.Text.Encoding.GetEncoding(932).GetString(zzzz))
                For ss = 0 To CRC_N64_TBL.N64_nam2_tbl.Length - 1
                    ss4 = StrComp(タイトル名, CRC_N64_TBL.N64_nam2_tbl(ss), CompareMethod.Text)
                    If ss4 = 0 Then
                        タイトル名 = CRC_N64_TBL.N64_nam_tbl(ss)
                        Exit For
                    End If
                Next

            Catch
            End Try

        End If
        ' Branch 9 works like branch 7 but first swaps each byte pair: "BADC" becomes "ABCD".
        If 区分 = 9 Then
            'N64タイトル取得
            Dim PRG(255) As Byte
            Dim zzzz(19) As Byte
            Dim ss4 As Integer
            Dim w1 As Byte

            Try
                Dim FS1 As New System.IO.FileStream(ファイル名, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                FS1.Read(PRG, 0, 256)
                FS1.Close()
                FS1.Dispose()
                MemCopy2(PRG, 32, zzzz, 0, 20)
                For ss = 0 To 18 Step 2
                    w1 = zzzz(ss)
                    zzzz(ss) = zzzz(ss + 1)
                    zzzz(ss + 1) = w1
                Next

                タイトル名 = Trim(System.Text.Encoding.GetEncoding(932).GetString(zzzz))
                For ss = 0 To CRC_N64_TBL.N64_nam2_tbl.Length - 1
                    ss4 = StrComp(タイトル名, CRC_N64_TBL.N64_nam2_tbl(ss), CompareMethod.Text)
                    If ss4 = 0 Then
                        タイトル名 = CRC_N64_TBL.N64_nam_tbl(ss)
                        Exit For
                    End If
                Next

            Catch

            End Try
        End If
        ' Branch 10 decodes the first 12 bytes of the file inside a 20-byte buffer, so eight NUL
        ' characters follow them in the title.
        If 区分 = 10 Then
            Dim PRG(255) As Byte
            Dim PRG2(19) As Byte

            Try
                Dim FS1 As New System.IO.FileStream(ファイル名, System.IO.FileMode.Open, System.IO.FileAccess.Read)

                FS1.Read(PRG, 0, 20)
                FS1.Close()
                FS1.Dispose()


                MemCopy2(PRG, 0, PRG2, 0, 12)

                タイトル名 = System.Text.Encoding.GetEncoding(932).GetString(PRG2)

            Catch

            End Try


        End If
        If 区分 = 11 Then
            Dim PRG(255) As Byte
            Dim PRG2(19) As Byte

            Try
                Dim FS1 As New System.IO.FileStream(ファイル名, System.IO.FileMode.Open, System.IO.FileAccess.Read)

                ' The second Read continues where the first stopped and overwrites the start of
                ' PRG. PRG(0 to 11) then holds file bytes 0x24 to 0x2F, which become the title
                ' with eight trailing NULs.
                FS1.Read(PRG, 0, &H24)
                FS1.Read(PRG, 0, &HC)

                FS1.Close()
                FS1.Dispose()


                MemCopy2(PRG, 0, PRG2, 0, 12)
                タイトル名 = System.Text.Encoding.GetEncoding(932).GetString(PRG2)
            Catch

            End Try


        End If
        ' Returns "" when 区分 is outside 0 to 11 or the chosen branch found nothing.
        Return タイトル名

    End Function

    ''' <summary>
    ''' Searches the first 256 bytes of the file for a dot followed by one of the search-list
    ''' extensions and returns the matching entry, also through ZIP内拡張子; otherwise returns "".
    ''' Letters match either as stored in the list or 32 higher, so ".ABC" in the list also matches
    ''' ".abc" in the file. Entries equal to ".ZIP" or ".LZH" are skipped.
    ''' </summary>
    Public Function 圧縮内部タイトル名取得(ByVal ファイル名 As String, ByRef ZIP内拡張子 As String) As String
        Dim FF(511) As Byte
        Dim FS6 As System.IO.FileStream
        Dim ii As Integer
        Dim hh As Integer
        FS6 = New System.IO.FileStream(ファイル名, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        ' FF has 512 slots though only 256 are read, so looking up to four bytes past offset 255
        ' stays inside the array.
        FS6.Read(FF, 0, &H100)
        ' The outer loop runs over file positions, so the earliest dot that matches any entry
        ' decides the result, and list order breaks ties at the same dot.
        For ii = 0 To 255
            If FF(ii) = &H2E Then
                For hh = 0 To 拡張子検索リスト数 - 1
                    If 拡張子検索リスト(hh) = ".ZIP" Then
                        Continue For
                    End If
                    If 拡張子検索リスト(hh) = ".LZH" Then
                        Continue For
                    End If
                    Dim xxx As Byte()
                    xxx = System.Text.Encoding.GetEncoding(932).GetBytes(拡張子検索リスト(hh))
                    ' Length counts the dot: a 5-character entry checks four following bytes, 4
                    ' checks three and 3 checks two, and other lengths never match. No delimiter
                    ' is required afterwards, so ".AB" also matches the start of ".ABC" in the
                    ' file.
                    If 拡張子検索リスト(hh).Length = 5 Then
                        If (FF(ii + 1) = xxx(1) Or FF(ii + 1) = xxx(1) + 32) And _
                            (FF(ii + 2) = xxx(2) Or FF(ii + 2) = xxx(2) + 32) And _
                            (FF(ii + 3) = xxx(3) Or FF(ii + 3) = xxx(3) + 32) And _
                            (FF(ii + 4) = xxx(4) Or FF(ii + 4) = xxx(4) + 32) Then
                            GoTo lp1
                        End If
                    End If
                    If 拡張子検索リスト(hh).Length = 4 Then
                        If (FF(ii + 1) = xxx(1) Or FF(ii + 1) = xxx(1) + 32) And _
                        (FF(ii + 2) = xxx(2) Or FF(ii + 2) = xxx(2) + 32) And _
                        (FF(ii + 3) = xxx(3) Or FF(ii + 3) = xxx(3) + 32) Then

                            GoTo lp1

                        End If
                    End If
                    If 拡張子検索リスト(hh).Length = 3 Then
                        If (FF(ii + 1) = xxx(1) Or FF(ii + 1) = xxx(1) + 32) And _
                            (FF(ii + 2) = xxx(2) Or FF(ii + 2) = xxx(2) + 32) Then
                            GoTo lp1
                        End If
                    End If
                Next
            End If
        Next
        FS6.Close()
        FS6.Dispose()
        Return ""
' The jump leaves hh at the matching entry's index.
lp1:

        FS6.Close()
        FS6.Dispose()
        ZIP内拡張子 = CStr(拡張子検索リスト(hh))
        Return 拡張子検索リスト(hh)

    End Function
    ''' <summary>
    ''' Replaces the folder with an empty one. An existing folder and its contents are deleted
    ''' permanently, bypassing the Recycle Bin, then the folder is created. Always returns 0.
    ''' </summary>
    Public Function フォルダー削除と作成(ByVal フォルダー名 As String) As Integer
        If System.IO.Directory.Exists(フォルダー名) Then
            My.Computer.FileSystem.DeleteDirectory(フォルダー名, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
        End If
        System.IO.Directory.CreateDirectory(フォルダー名)
        Return 0
    End Function
    ''' <summary>
    ''' Loads the current library's favourites file into the お気に入り arrays in file order, one record
    ''' per line, after resetting お気に入りレコード数. A missing file leaves a count of 0 and the arrays
    ''' untouched.
    ''' </summary>
    Public Sub お気に入り読取処理()
        Dim 文字列 As String
        Dim 作業用 As String
        Dim PRG2() As String
        Dim ファイル名１ As String
        ファイル名１ = ""

        ファイル名１ = 実行フォルダ名データ & "\" & "ライブラリ管理_お気に入り_" & 現在のライブラリ名 & ".txt"

        If System.IO.File.Exists(ファイル名１) = False Then
            お気に入りレコード数 = 0
            Exit Sub
        End If

        Dim objReader As New System.IO.StreamReader(ファイル名１, System.Text.Encoding.GetEncoding("shift_jis"))

        お気に入りレコード数 = 0

        ' Each line must have at least six tab-separated fields, in the order お気に入り書込処理 writes
        ' them: file name, extension, title, date, size, CRC. A shorter line throws when the
        ' missing field is indexed, and a 1002nd line throws on the array bound.
        Do While objReader.Peek() >= 0
            Dim strCurrentLine As String = objReader.ReadLine()

            'tabは　&H9
            PRG2 = Split(strCurrentLine, ControlChars.Tab)
            お気に入りファイル名(お気に入りレコード数) = Trim(PRG2(0))
            お気に入り拡張子(お気に入りレコード数) = Trim(PRG2(1))
            お気に入りタイトル名(お気に入りレコード数) = Trim(PRG2(2))
            お気に入り更新日時(お気に入りレコード数) = Trim(PRG2(3))
            お気に入りファイルサイズ(お気に入りレコード数) = Trim(PRG2(4))
            お気に入りＣＲＣ(お気に入りレコード数) = Trim(PRG2(5))
            お気に入りレコード数 = お気に入りレコード数 + 1
        Loop

        objReader.Close()
    End Sub
    ''' <summary>
    ''' Appends one favourite unless its file name is already present (compared case-insensitively).
    ''' A duplicate returns at once, with no flag change, refresh or write. Otherwise the record
    ''' goes at index お気に入りレコード数, the open favourites form is refreshed, and the whole file is
    ''' rewritten.
    ''' </summary>
    Public Sub お気に入り追加処理(ByVal ファイル名 As String, ByVal 拡張子 As String, _
        ByVal タイトル名 As String, ByVal 更新日時 As String, ByVal ファイルサイズ As String, ByVal ＣＲＣ As String)


        Dim ss1 As Integer
        ' After a full pass without a match, ss1 equals お気に入りレコード数, the first free slot, which is
        ' filled below.
        For ss1 = 0 To お気に入りレコード数 - 1
            If ファイル名 = お気に入りファイル名(ss1) Then
                Exit Sub
            End If
        Next

        お気に入りファイル名(ss1) = ファイル名
        お気に入り拡張子(ss1) = 拡張子
        お気に入りタイトル名(ss1) = タイトル名
        お気に入り更新日時(ss1) = 更新日時
        お気に入りファイルサイズ(ss1) = ファイルサイズ
        お気に入りＣＲＣ(ss1) = ＣＲＣ
        お気に入りレコード数 = お気に入りレコード数 + 1
        お気に入り更新フラグ = 1

        If お気に入り表示_sw = 1 Then
            お気に入り表示_FRM.お気に入り表示処理()
        End If

        お気に入り書込処理()


    End Sub
    ''' <summary>
    ''' Rewrites the current library's whole favourites file from the arrays, one tab-joined line
    ''' per record in index order, but only when お気に入り更新フラグ is nonzero. The existing file is deleted
    ''' before the new one is written.
    ''' </summary>
    Public Sub お気に入り書込処理()
        Dim 文字列 As String
        Dim ii As Integer
        Dim ファイル名１ As String
        ファイル名１ = ""

        If お気に入り更新フラグ = 0 Then
            Exit Sub
        End If


        'SHIFT_JISで書き込む
        Dim enc As System.Text.Encoding = _
            System.Text.Encoding.GetEncoding("Shift-JIS")


        ファイル名１ = 実行フォルダ名データ & "\" & "ライブラリ管理_お気に入り_" & 現在のライブラリ名 & ".txt"
        If System.IO.File.Exists(ファイル名１) = True Then
            System.IO.File.Delete(ファイル名１)
        End If

        Dim sw2 As New System.IO.StreamWriter(ファイル名１, False, enc)

        For ii = 0 To お気に入りレコード数 - 1
            文字列 = お気に入りファイル名(ii) & ControlChars.Tab & お気に入り拡張子(ii) & ControlChars.Tab & お気に入りタイトル名(ii) & ControlChars.Tab & お気に入り更新日時(ii) & ControlChars.Tab & お気に入りファイルサイズ(ii) & ControlChars.Tab & お気に入りＣＲＣ(ii)
            sw2.WriteLine(文字列)
        Next

        sw2.Close()


    End Sub
    ''' <summary>
    ''' Loads the folder list for ライブラリ名, which need not be the current library; each line holds a
    ''' folder name and an integer flag separated by a tab. A missing file gives a count of 0. A
    ''' line without a second field, or with a non-numeric one, throws.
    ''' </summary>
    Public Sub フォルダ名指定_読取処理(ByVal ライブラリ名 As String)
        Dim 文字列 As String
        Dim 作業用 As String
        Dim PRG2() As String
        Dim ファイル名１ As String
        ファイル名１ = ""

        ファイル名１ = 実行フォルダ名データ & "\" & "ライブラリ管理_フォルダ名指定_" & ライブラリ名 & ".txt"

        If System.IO.File.Exists(ファイル名１) = False Then
            フォルダ名指定リスト数 = 0
            Exit Sub
        End If

        Dim objReader As New System.IO.StreamReader(ファイル名１, System.Text.Encoding.GetEncoding("shift_jis"))

        フォルダ名指定リスト数 = 0

        Do While objReader.Peek() >= 0
            Dim strCurrentLine As String = objReader.ReadLine()

            'tabは　&H9
            PRG2 = Split(strCurrentLine, ControlChars.Tab)
            フォルダ名指定リスト(フォルダ名指定リスト数) = Trim(PRG2(0))

            フォルダ名指定フラグ(フォルダ名指定リスト数) = CInt(Trim(PRG2(1)))
            フォルダ名指定リスト数 = フォルダ名指定リスト数 + 1
        Loop

        objReader.Close()
    End Sub
    ''' <summary>
    ''' Always rewrites the list for ライブラリ名 from the first フォルダ名指定リスト数 entries, in the two-field
    ''' format the reader expects. A count of 0 leaves an empty file.
    ''' </summary>
    Public Sub フォルダ名指定_書込処理(ByVal ライブラリ名 As String)
        Dim 文字列 As String
        Dim ii As Integer
        Dim ファイル名１ As String
        ファイル名１ = ""


        'SHIFT_JISで書き込む
        Dim enc As System.Text.Encoding = _
            System.Text.Encoding.GetEncoding("Shift-JIS")

        ファイル名１ = 実行フォルダ名データ & "\" & "ライブラリ管理_フォルダ名指定_" & ライブラリ名 & ".txt"
        If System.IO.File.Exists(ファイル名１) = True Then
            System.IO.File.Delete(ファイル名１)
        End If

        Dim sw2 As New System.IO.StreamWriter(ファイル名１, False, enc)

        For ii = 0 To フォルダ名指定リスト数 - 1
            文字列 = フォルダ名指定リスト(ii) & ControlChars.Tab & CStr(フォルダ名指定フラグ(ii))
            sw2.WriteLine(文字列)
        Next

        sw2.Close()
    End Sub
    ''' <summary>
    ''' Refills the combo box with the first 用途名リスト数 names and shows entry 0 as its text, even when
    ''' the count is 0.
    ''' </summary>
    Public Sub 用途名表示処理(ByVal リスト As ComboBox)
        Dim ss As Integer
        リスト.Items.Clear()
        For ss = 0 To 用途名リスト数 - 1
            リスト.Items.Add(用途名リスト(ss))
        Next
        リスト.Text = 用途名リスト(0)
    End Sub
    ''' <summary>
    ''' Plays the embedded REMINDER sound and blocks until it finishes, then lets pending window
    ''' messages run. Returns 0.
    ''' </summary>
    Public Function サウンド出力(ByVal 区分 As Integer) As Integer
        Dim MyStream As System.IO.Stream
        MyStream = My.Resources.REMINDER
        My.Computer.Audio.Play(MyStream, AudioPlayMode.WaitToComplete)
        Application.DoEvents()
    End Function

    ''' <summary>
    ''' Looks up the command line registered for a verb. The extension's default value under
    ''' HKEY_CLASSES_ROOT gives a class name, and the default value of that class's
    ''' shell\&lt;verb&gt;\command key is returned. For "a.xyz" with class "xyzfile" and verb
    ''' "open", the key read is xyzfile\shell\open\command. Returns "" when either key is missing;
    ''' the text may include arguments and placeholders.
    ''' </summary>
    Public Function FindAssociatedExecutableFile(ByVal fileName As String, _
    ByVal extra As String) As String

        '拡張子を取得
        Dim ext As String = IO.Path.GetExtension(fileName)

        'レジストリから対応する文字列を取得
        Dim regkey As Microsoft.Win32.RegistryKey = _
            Registry.ClassesRoot.OpenSubKey(ext)
        If regkey Is Nothing Then
            Return ""
        End If
        Dim val As String = CStr(regkey.GetValue(""))
        regkey.Close()
        '実行ファイル名を取得
        Dim regkey2 As Microsoft.Win32.RegistryKey = _
            Registry.ClassesRoot.OpenSubKey( _
                String.Format("{0}\shell\{1}\command", val, extra))
        If regkey2 Is Nothing Then
            Return ""
        End If
        Dim val2 As String = _
            CStr(regkey2.GetValue(""))
        regkey2.Close()
        Return (val2)
    End Function

    ''' <summary>
    ''' Same lookup with the "open" verb.
    ''' </summary>
    Public Function FindAssociatedExecutableFile(ByVal fileName As String) As String
        Return FindAssociatedExecutableFile(fileName, "open")
    End Function

    '"関連付け"されているアプリケーションのファイル名をフルパスで返す
    Public Function 関連付けファイル名取得(ByVal fileName As String) As String

        ' return value
        Dim sb As New StringBuilder(255)

        ' search file
        If FindExecutable(fileName, Nothing, sb) > 32 Then

            ' return file name
            Console.WriteLine(sb.ToString())
            ' When found, the path is printed to the console (possibly redirected to console.txt)
            ' and returned; a result of 32 or below falls through to "".
            Return sb.ToString()

        Else
            ' process failed.
            Console.WriteLine("失敗しました。")
        End If
        Return ""

    End Function
    ''' <summary>
    ''' Returns s with each character Windows forbids in file names replaced by "_", so "a:b?"
    ''' becomes "a_b_".
    ''' </summary>
    Public Function ValidFileName(ByVal s As [String]) As [String]
        Dim result As [String] = s
        Dim c As Char
        For Each c In System.IO.Path.GetInvalidFileNameChars()
            result = result.Replace(c, "_")
        Next c
        Return result
    End Function 'ValidFileName
    ''' <summary>
    ''' Prints the cleaned demo name, "this_is_bad_file_", to the console.
    ''' </summary>
    Public Sub xxx()
        Dim filename As String = "this/is:bad|file?"
        Dim newFilename As String = ValidFileName(filename)
        System.Console.WriteLine(newFilename)
    End Sub
    ''' <summary>
    ''' Reads column 21 of the shell's details for the file through the Shell32 folder object and
    ''' shows it on the console and in a message box. The function itself returns 0, not the value
    ''' shown.
    ''' </summary>
    Public Function 動画ファイルの総時間取得(ByVal ファイル名 As String) As Integer
        '動画ファイルの総時間を取得する

        '必要なオブジェクトを取得
        Dim shl As New Shell32.ShellClass
        Dim info As New System.IO.FileInfo(ファイル名)
        Dim dir As Shell32.Folder = shl.NameSpace(info.DirectoryName)
        Dim item As Shell32.FolderItem = dir.ParseName(info.Name)


        '総時間を表示
        '"21"は「全長」、"22"は「ビットレート」
        Console.WriteLine(dir.GetDetailsOf(item, 21))
        MsgBox(dir.GetDetailsOf(item, 21))
        Application.DoEvents()
    End Function

    ''' <summary>
    ''' Redirects Console output. A value of 0 sends it to console.txt in 実行フォルダ名データ, closing any
    ''' earlier redirect file first. A value of 1 restores standard output and then closes the file.
    ''' Other values do nothing.
    ''' </summary>
    Public Sub コンソール出力先を変更(ByVal p_sw As Integer)

        If p_sw = 0 Then
            If コンソール出力ファイル IsNot Nothing Then
                コンソール出力ファイル.Close()
                コンソール出力ファイル = Nothing
            End If
            ' This StreamWriter overwrites an existing console.txt.
            Dim result_w As New System.IO.StreamWriter(実行フォルダ名データ & "\" & "console.txt")
            コンソール出力ファイル = result_w

            ' AutoFlush puts each write on disk at once, so the file stays current without a
            ' close. The Synchronized wrapper serialises writes from several threads.
            result_w.AutoFlush = True

            'より安全なTextWriterオブジェクトを作成する
            Dim result_tw As System.IO.TextWriter _
                = System.IO.TextWriter.Synchronized(result_w)
            'コンソールの出力先を変更する
            Console.SetOut(result_tw)

        End If
        ' Console is switched back to standard output before the file writer is closed, so no
        ' write goes to a closed writer.
        If p_sw = 1 Then
            Dim console_w As New System.IO.StreamWriter(Console.OpenStandardOutput())

            console_w.AutoFlush = True

            'コンソールの出力先を変更する
            Console.SetOut(console_w)
            If コンソール出力ファイル IsNot Nothing Then
                コンソール出力ファイル.Close()
                コンソール出力ファイル = Nothing
            End If

        End If
    End Sub
    Public Function trc_put_int() As Integer
        Return 0
    End Function

    Public Function trc_put(ByVal MSG As String)
        Return 0
    End Function
    ''' <summary>
    ''' For an existing file, a read-only file is reset to Normal attributes, which clears any
    ''' others too. The file is then deleted only if 削除SW is 1; other values just leave it writable.
    ''' A missing file is ignored.
    ''' </summary>
    Public Sub DeleteFile(ByVal stFilePath As String, ByVal 削除SW As Integer)

        Dim fl As New System.IO.FileInfo(stFilePath)

        If fl.Exists = True Then

            '読み取り専用属性がある時は、読み取り専用属性を解除する
            If (fl.Attributes And System.IO.FileAttributes.ReadOnly) = System.IO.FileAttributes.ReadOnly Then
                fl.Attributes = System.IO.FileAttributes.Normal
            End If

            If 削除SW = 1 Then
                fl.Delete()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the whole file into memory and returns CRC32.Compute over all its bytes, with
    ''' UInt32.MaxValue as the first argument. An empty file gives an empty array and a length of 0.
    ''' </summary>
    Public Function 汎用_ＣＲＣ取得(ByVal ファイル名 As String) As UInt32
        Dim ROM_CRC32 As UInt32
        Dim crc As New CRC32
        Dim FS1 As System.IO.FileStream
        Dim 配列() As Byte = New Byte(200) {}
        Dim II As Int32
        FS1 = New System.IO.FileStream(ファイル名, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        II = CInt(FS1.Length)
        ReDim 配列(II - 1)
        FS1.Read(配列, 0, II)
        FS1.Close()
        FS1.Dispose()
        ROM_CRC32 = CRC32.Compute(UInt32.MaxValue, 配列, II)
        Return ROM_CRC32

    End Function
    ''' <summary>
    ''' Skips the 16-byte header and computes the CRC of the data whose size the header gives: byte
    ''' 4 in 16 KB units plus byte 5 in 8 KB units. For example, bytes 2 and 1 give 32768 + 8192 =
    ''' 40960 bytes. If the file is shorter, the missing tail stays zero and is still included.
    ''' </summary>
    Public Function ＣＲＣ取得(ByVal ファイル名 As String) As UInt32
        Dim ROM_CRC32 As UInt32
        Dim crc As New CRC32
        Dim FS1 As System.IO.FileStream
        Dim FF(15) As Byte
        Dim prg_size As Int32
        Dim chr_size As Int32
        Dim cc As Int32
        Dim 配列() As Byte = New Byte(200) {}

        FS1 = New System.IO.FileStream(ファイル名, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        FS1.Read(FF, 0, &H10)

        cc = FF(4)
        prg_size = cc << 14

        cc = FF(5)
        chr_size = cc << 13

        ' ReDim adds one spare slot, but only prg_size + chr_size bytes are read and checked.
        ReDim 配列(prg_size + chr_size)
        FS1.Read(配列, 0, prg_size + chr_size)
        FS1.Close()
        FS1.Dispose()

        ROM_CRC32 = CRC32.Compute(UInt32.MaxValue, 配列, prg_size + chr_size)
        Return ROM_CRC32

    End Function

    ''' <summary>
    ''' Returns 0 when the 16-bit sum of every byte except the last two equals the little-endian
    ''' word in those two bytes, else -1. Files under 512 bytes give -1. Example: a sum of 0x12345
    ''' masks to 0x2345 and matches final bytes 0x45, 0x23.
    ''' </summary>
    Public Function WS_SUM_CHK(ByVal ファイル名 As String) As Integer
        'WSのファイルの最後の2バイトに正しいCHK値が予め予約して作ってある。
        Dim FS1 As New System.IO.FileStream(ファイル名, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Dim prg_get_len As Integer

        prg_get_len = CInt(FS1.Length)
        Dim WS_SUM_prg(prg_get_len - 1) As Byte

        Dim bb As Byte
        Dim rsize As Integer

        FS1.Read(WS_SUM_prg, 0, prg_get_len)
        FS1.Close()
        FS1.Dispose()


        If prg_get_len < &H200 Then
            Return -1
        End If
        Dim b1 As Integer
        Dim c1 As Integer


        c1 = CInt(WS_SUM_prg(prg_get_len - 2)) + CInt(WS_SUM_prg(prg_get_len - 1)) * &H100
        '応急対応

        For rsize = 0 To prg_get_len - 2 - 1
            bb = 0
            bb = WS_SUM_prg(rsize)
            b1 = b1 + bb
            b1 = b1 And &HFFFF
        Next


        If c1 = b1 Then
            Return 0
        Else
            Return -1
        End If


    End Function
    ''' <summary>
    ''' Returns 0 when the 16-bit sum of every byte except those at 0x14E and 0x14F equals the word
    ''' stored there, else -1. Files under 512 bytes give -1.
    ''' </summary>
    Public Function GBA_SUM_CHK(ByVal ファイル名 As String) As Integer
        Dim FS1 As New System.IO.FileStream(ファイル名, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Dim prg_get_len As Integer

        Dim ll As Integer
        Dim aa As Integer
        Dim bb As Integer

        prg_get_len = CInt(FS1.Length)
        Dim GBA_HEADER_prg(prg_get_len - 1) As Byte
        Dim rsize As Integer

        FS1.Read(GBA_HEADER_prg, 0, prg_get_len)
        FS1.Close()
        FS1.Dispose()


        If prg_get_len < &H200 Then
            Return -1
        End If

        ll = 25
        aa = 0
        bb = &H134
        Do
            aa = (GBA_HEADER_prg(bb))
            bb = bb + 1
            ll = ll - 1
        Loop While ll <> 0
        aa = aa + 25
        Dim xxxx As Integer
        xxxx = aa

        bb = GBA_HEADER_prg(&H14D)
        ll = prg_get_len
        bb = 0
        Dim ee As Integer
        ee = 0
        aa = 0
        Do
            If bb <> &H14E AndAlso bb <> &H14F Then
                ee = CInt(GBA_HEADER_prg(bb))
                aa = aa + ee
            End If
            bb = bb + 1
            ll = ll - 1
        Loop While ll <> 0

        Dim xxxx2 As Integer
        xxxx2 = aa
        ' The stored word is read high byte first: 0x12 then 0x34 gives 0x1234.
        bb = GBA_HEADER_prg(&H14E) * &H100 + GBA_HEADER_prg(&H14F)

        Dim c1 As Integer
        c1 = bb
        xxxx2 = xxxx2 And &HFFFF
        If xxxx2 = c1 Then
            Return 0
        Else
            Return -1
        End If

    End Function
    ''' <summary>
    ''' Returns 0 when a running 16-bit sum over the data after a 512-byte header matches a stored
    ''' value, else -1; files of 512 bytes or less give -1. Each word pairs two bytes 0x2000 apart,
    ''' low byte first. The stored value is built the same way from data offsets 199 and 0x20C7.
    ''' </summary>
    Public Function MD_SUM_CHK(ByVal ファイル名 As String) As Integer

        Dim ll As Integer
        Dim aa As Integer
        Dim bb As Integer
        Dim c1 As Integer
        Dim cc As Integer
        Dim zz As Integer
        Dim ff2 As Integer
        Dim ff3 As Integer

        Dim MD_HEADER_prg(511) As Byte
        Dim rsize As Integer
        Dim prg_get_len As Integer

        Dim FS1 As New System.IO.FileStream(ファイル名, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Dim MD_SUM_prg() As Byte
        prg_get_len = CInt(FS1.Length)
        If prg_get_len <= &H200 Then
            FS1.Close()
            FS1.Dispose()
            Return -1
        End If

        FS1.Read(MD_HEADER_prg, 0, &H200)
        prg_get_len = prg_get_len - &H200
        ReDim MD_SUM_prg(prg_get_len - 1)
        FS1.Read(MD_SUM_prg, 0, prg_get_len)
        FS1.Close()
        FS1.Dispose()
        cc = MD_SUM_prg(199) + MD_SUM_prg(&H20C7) * &H100
lp9:
        Dim xx As Integer
        Dim yy As Integer

        ' Each 16 KB block adds 0x2000 words pairing bytes zz and zz + 0x2000; the first block
        ' starts at 0x100 and adds only 0x1F00 words. c1 starts at 0 and carries the sum between
        ' blocks. For 32 KB of data the blocks start at 0 and 0x4000, and a trailing part under 16
        ' KB is not summed.
        For bb = 0 To prg_get_len - &H4000 Step &H4000
            If bb = 0 Then
                zz = bb + &H100

                ff2 = &H1F00
            Else
                zz = bb + &H0
                ff2 = &H2000
            End If
            ff3 = ff2
            xx = c1
            xx = xx And &HFFFF
xx1:
            yy = 0
            yy = (MD_SUM_prg(zz + 0)) + MD_SUM_prg(zz + &H2000) * &H100
            xx = xx + yy
            xx = xx And &HFFFF
            zz = zz + 1
            ff3 = ff3 - 1
            If ff3 <> 0 Then
                GoTo xx1
            End If
            xx = xx And &HFFFF
            c1 = xx
        Next

        If cc = c1 Then
            Return 0
        Else
            Return -1
        End If

    End Function
    ''' <summary>
    ''' Checks the file against CRC_FDS_TBL. The data after a 16-byte header is split into up to
    ''' four 64 KB sections, and a CRC is computed for each block of each section. Candidate table
    ''' entries are chosen by a game ID read from the data, or taken in turn from all entries when
    ''' the ID matches none. A candidate is accepted when all its nonzero stored CRCs match, giving
    ''' 0 with タイトル名 set; otherwise the result is -1.
    ''' </summary>
    Public Function FDS_CRC_CHK(ByVal ファイル名 As String, ByRef タイトル名 As String) As Integer

        Dim cc As Integer
        Dim c1 As Integer
        Dim FDS_CRC_PRG(327679) As Byte

        Dim ff As Integer
        Dim bb As Integer
        Dim aa As Integer
        Dim ii As Integer
        Dim jj As Integer
        Dim ss As Integer
        Dim crc As New CRC32
        Dim CRC_TBL(3, 255) As UInt32
        Dim ln_tbl(3) As Integer
        Dim ptr(3) As Integer
        Dim ZZ1 As Integer
        Dim adrs As Integer
        Dim adrs2(3) As Integer

        Dim sss As Integer
        Dim COUNT1 As Integer
        Dim COUNT2 As Integer
        Dim aa2 As UInt32
        Dim ln1 As Integer
        Dim FDS_CRC_PRG2(327679) As Byte
        Dim FDS_CRC_PRG3(65535) As Byte
        Dim FDS_34_PRG(15) As Byte
        Dim GID_1 As String
        Dim GID_2 As String
        Dim GID_3 As String
        Dim GID_4 As String
        Dim GID_LEN As Integer
        Dim FS2 As System.IO.FileStream
        Dim FDS_CRC_SIZ2 As Integer
        Dim FDS_CRC_SIZ1 As Integer
        Dim GID_5 As Integer
        Dim sss1 As Integer
        Dim NES2判定 As Integer

        Dim extension As String

        FS2 = New System.IO.FileStream(ファイル名, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        FDS_CRC_SIZ2 = CInt(FS2.Length)

        ' A ".NES" extension, in any case, selects the second layout: 64 KB sections, block data
        ' directly after each 16-byte block header, and a required header pattern.
        extension = System.IO.Path.GetExtension(ファイル名)
        If extension = ".NES" Then
            NES2判定 = 1
        End If

        ' Files of 512 bytes or less give -1.
        If FDS_CRC_SIZ2 <= &H200 Then
            FS2.Close()
            FS2.Dispose()
            Return -1
        End If
        FS2.Read(FDS_34_PRG, 0, &H10)

        ' ZZ1 is the section count, at most 4 given the array sizes. It is header byte 4 directly,
        ' or byte 4 shifted right twice in the ".NES" layout (8 gives 2). The ".NES" layout also
        ' needs bytes 6 and 7 to be 0x40 and 0x10.
        If NES2判定 = 0 Then
            ZZ1 = FDS_34_PRG(4)
        Else
            If (FDS_34_PRG(6) = &H40) And (FDS_34_PRG(7) = &H10) Then
                ZZ1 = FDS_34_PRG(4) >> 2
            Else
                NES2判定 = 0
                FS2.Close()
                FS2.Dispose()
                Return -1
            End If
        End If

        ' Reads at most 256 KB after the header; a shorter file leaves zeros.
        FS2.Read(FDS_CRC_PRG2, 0, &H40000)
        FS2.Close()
        FS2.Dispose()

        ' Sections start every 65500 bytes in the default layout and every 65536 in the ".NES"
        ' layout, and 65536 bytes are copied either way. The block count is the byte at 57 (or 63)
        ' plus 1, at most 256, which fits CRC_TBL's 256 slots. The first block header is at 58 (or
        ' 64).
        For ss = 0 To ZZ1 - 1

            If NES2判定 = 0 Then
                MemCopy2(FDS_CRC_PRG2, ss * 65500, FDS_CRC_PRG, 0, 65536)
            Else
                MemCopy2(FDS_CRC_PRG2, ss * 65536, FDS_CRC_PRG, 0, 65536)
            End If
            ln_tbl(ss) = 0

            For jj = 0 To 255
                CRC_TBL(ss, jj) = 0
            Next

            jj = 0
            If NES2判定 = 0 Then
                ff = FDS_CRC_PRG(57)
            Else
                ff = FDS_CRC_PRG(63)
            End If
            ff = ff + 1
            COUNT2 = ff
            If ff Then
                If NES2判定 = 0 Then
                    jj = 58
                Else
                    jj = 64
                End If

                Do
                    ' Block length is the little-endian word in header bytes 13 and 14. Data
                    ' begins at header + 17 (default) or + 16 (".NES"). The next header follows
                    ' the data after one more byte (default) or directly (".NES").
                    ln1 = FDS_CRC_PRG(jj + 13) + FDS_CRC_PRG(jj + 14) * 256

                    ' A block that would run past the 64 KB section is shortened to stay inside
                    ' it.
                    If ln1 + jj + 16 > 65536 Then
                        ln1 = 65536 - jj - 32
                        '応急対応
                    End If
                    If NES2判定 = 0 Then
                        MemCopy2(FDS_CRC_PRG, jj + 17, FDS_CRC_PRG3, 0, ln1)
                    Else
                        MemCopy2(FDS_CRC_PRG, jj + 16, FDS_CRC_PRG3, 0, ln1)

                    End If
                    ' Each block's CRC goes to CRC_TBL(section, block number) in walk order.
                    CRC_TBL(ss, ln_tbl(ss)) = CRC32.Compute(UInt32.MaxValue, FDS_CRC_PRG3, ln1)
                    ln_tbl(ss) = ln_tbl(ss) + 1
                    If NES2判定 = 0 Then
                        jj = jj + 16 + ln1 + 1
                    Else
                        jj = jj + 16 + ln1 + 0
                    End If
                    COUNT2 = COUNT2 - 1
                Loop While COUNT2

            End If
        Next

        ' The game ID is four characters taken from data offsets 0x10 to 0x13 (default) or 1 to 4.
        ' Table IDs of three characters compare only the first three.
        MemCopy2(FDS_CRC_PRG2, 0, FDS_CRC_PRG, 0, 100)
        If NES2判定 = 0 Then
            GID_1 = Chr(FDS_CRC_PRG(&H10))
            GID_2 = Chr(FDS_CRC_PRG(&H11))
            GID_3 = Chr(FDS_CRC_PRG(&H12))
            GID_4 = Chr(FDS_CRC_PRG(&H13))
        Else
            GID_1 = Chr(FDS_CRC_PRG(&H1))
            GID_2 = Chr(FDS_CRC_PRG(&H2))
            GID_3 = Chr(FDS_CRC_PRG(&H3))
            GID_4 = Chr(FDS_CRC_PRG(&H4))
        End If
        ' Finds the first of the 293 table entries whose ID matches. When none does, sss1 = 1
        ' switches to trying every entry from 0.
        For ss = sss To 292
            If CRC_FDS_TBL.FDS_gid_tbl(ss).Length = 3 Then
                If Mid$(CRC_FDS_TBL.FDS_gid_tbl(ss), 1, 1) = GID_1 And Mid$(CRC_FDS_TBL.FDS_gid_tbl(ss), 2, 1) = GID_2 And Mid$(CRC_FDS_TBL.FDS_gid_tbl(ss), 3, 1) = GID_3 Then
                    aa = 0
                    Exit For
                Else
                    aa = -1
                End If
            End If
            If CRC_FDS_TBL.FDS_gid_tbl(ss).Length = 4 Then
                If Mid$(CRC_FDS_TBL.FDS_gid_tbl(ss), 1, 1) = GID_1 And Mid$(CRC_FDS_TBL.FDS_gid_tbl(ss), 2, 1) = GID_2 And Mid$(CRC_FDS_TBL.FDS_gid_tbl(ss), 3, 1) = GID_3 And Mid$(CRC_FDS_TBL.FDS_gid_tbl(ss), 4, 1) = GID_4 Then
                    aa = 0
                    Exit For
                Else
                    aa = -1
                End If
            End If
        Next

        If aa <> 0 Then
            sss1 = 1
            sss = 0
        Else

            sss = ss
        End If

' lp3 picks the next candidate from sss. In the all-entries mode it is simply entry ss; otherwise
' it is the next entry with a matching ID, whose name goes into タイトル名 before its CRCs are checked.
' When no candidate is left, the result is -1.
lp3:


        For ss = sss To 292
            If sss1 = 1 Then
                sss = ss + 1
                GoTo lp1
            End If

            If CRC_FDS_TBL.FDS_gid_tbl(ss).Length = 3 Then
                If Mid$(CRC_FDS_TBL.FDS_gid_tbl(ss), 1, 1) = GID_1 And Mid$(CRC_FDS_TBL.FDS_gid_tbl(ss), 2, 1) = GID_2 And Mid$(CRC_FDS_TBL.FDS_gid_tbl(ss), 3, 1) = GID_3 Then
                    aa = 0
                Else
                    aa = -1
                End If
            End If
            If CRC_FDS_TBL.FDS_gid_tbl(ss).Length = 4 Then
                If Mid$(CRC_FDS_TBL.FDS_gid_tbl(ss), 1, 1) = GID_1 And Mid$(CRC_FDS_TBL.FDS_gid_tbl(ss), 2, 1) = GID_2 And Mid$(CRC_FDS_TBL.FDS_gid_tbl(ss), 3, 1) = GID_3 And Mid$(CRC_FDS_TBL.FDS_gid_tbl(ss), 4, 1) = GID_4 Then
                    aa = 0
                Else
                    aa = -1
                End If
            End If

            If aa = 0 Then
                タイトル名 = CRC_FDS_TBL.FDS_nam_tbl(ss)
                sss = ss + 1
                GoTo lp1
            End If
        Next

        Return -1

' FDS_ptr_tbl gives the entry's offset into FDS_crc_tbl. There, four block counts are followed by
' the CRC lists for sections 0 to 3, back to back. A first count of 0 means the entry has no CRCs,
' so it is skipped (all-entries mode) or rejected.
lp1:
        ff = CRC_FDS_TBL.FDS_ptr_tbl(ss)

        ptr(1) = 0
        ptr(2) = 0
        ptr(3) = 0

        ptr(0) = CRC_FDS_TBL.FDS_crc_tbl(ff + 0)
        If ptr(0) <> 0 Then
            ptr(1) = CRC_FDS_TBL.FDS_crc_tbl(ff + 1)
            ptr(2) = CRC_FDS_TBL.FDS_crc_tbl(ff + 2)
            ptr(3) = CRC_FDS_TBL.FDS_crc_tbl(ff + 3)
        End If
        ' c1 is the total of the four counts.
        c1 = ptr(0) + ptr(1) + ptr(2) + ptr(3)
        If ptr(0) = 0 Then
            If sss1 = 1 Then
                GoTo lp3
            End If
            Return -1
        End If
        adrs2(0) = ff + 4
        adrs2(1) = adrs2(0) + ptr(0)
        adrs2(2) = adrs2(1) + ptr(1)
        adrs2(3) = adrs2(2) + ptr(2)

        cc = 0
        COUNT2 = 0

        ' Compares each stored CRC with the computed one for sections 0 to ZZ1 - 1. A stored 0
        ' matches anything, and any mismatch moves on to the next candidate. cc ends as the number
        ' of entries checked.
        For ii = 0 To ZZ1 - 1
            For jj = 0 To ptr(ii) - 1
                aa2 = CRC_FDS_TBL.FDS_crc_tbl(adrs2(ii) + jj)
                If aa2 <> 0 Then
                    If aa2 <> CRC_TBL(ii, jj) Then
                        GoTo lp3
                    End If
                End If
                cc = cc + 1
            Next
        Next

        ' An entry is accepted only when the file's sections cover all its stored CRCs. Counts of
        ' 10 and 12 give c1 = 22, which two sections reach (cc = 22) but one section (cc = 10)
        ' does not.
        If sss1 = 1 Then
            If cc >= c1 Then
                タイトル名 = CRC_FDS_TBL.FDS_nam_tbl(ss)
                Return 0
            Else
                If sss < 293 Then
                    GoTo lp3
                End If
                Return -1
            End If
        End If
        If cc >= c1 Then
            Return 0
        End If

        Return -1

    End Function
    ''' <summary>
    ''' Computes a 16-bit checksum of rom_prg_get_len bytes. It sums the largest power-of-two part,
    ''' then adds the remainder's sum scaled as if the remainder were repeated to fill the next
    ''' power of two. It also sets sfc_LoROM or sfc_HiROM from is_bsx at 0x7FC0 or 0xFFC0, plus 4 MB
    ''' for images over 4 MB.
    ''' </summary>
    Public Function sfc_sum_keisan_rtn(ByVal prg_ara() As Byte, ByVal rom_prg_get_len As Integer) As Integer
        Dim sum1 As Integer
        Dim sum5 As Integer

        Dim kk As Integer
        Dim ff As Integer
        Dim ff2 As Integer
        Dim BsxFound As Integer
        Dim MB_256 As Integer
        Dim CKSUM1 As Integer
        Dim ss As Integer
        Dim CKSUM2 As Integer
        Dim xxx As Integer
        Dim zzz3 As Integer


        sum1 = 0
        sum5 = 0
        kk = 0
        ff2 = 0
        ff = 0
        zzz3 = 0

        If rom_prg_get_len > 32 * &H20000 Then
            'この条件でやらないとsotet00.sfc のsumがエラーになる。
            MB_256 = 32 * &H20000
        Else
            MB_256 = 0
        End If

        BsxFound = is_bsx(prg_ara, MB_256 + &H7FC0)
        If BsxFound = 1 Then
            sfc_LoROM = True
            sfc_HiROM = False
        Else
            BsxFound = is_bsx(prg_ara, MB_256 + &HFFC0)
            If BsxFound Then
                sfc_HiROM = True
                sfc_LoROM = False
            End If

        End If

        CalculatedSize = rom_prg_get_len
        ff = CalculatedSize

        ' Counts halvings until ff reaches 1, which yields the largest power of two within the
        ' length. For 0x180000 this gives ff2 = 20, ff = 0x100000 and remainder kk = 0x80000.
        kk = 0
        Do
            ff2 = ff2 + 1
            ff = ff \ 2
            If ff = 1 Then
                Exit Do
            End If
            kk = kk + 1
        Loop While kk <= 32
        ff = 1 << ff2
        kk = CalculatedSize - ff

        CKSUM1 = 0
        For ss = 0 To ff - 1
            CKSUM1 = CKSUM1 + (prg_ara(ss) And &HFF)
        Next

        CKSUM1 = CKSUM1 And &HFFFF

        CKSUM2 = 0
        For ss = 0 To kk - 1
            CKSUM2 = CKSUM2 + (prg_ara(ff + ss) And &HFF)
        Next

        CKSUM2 = CKSUM2 And &HFFFF

        xxx = 0
        ' When is_bsx recognised a block, the 48 bytes at 0xFFB0 (HiROM flag) or 0x7FB0 (LoROM
        ' flag) are taken out of the first sum.
        If BsxFound = 1 And Not (sfc_ROMType = &HE5) Then
            If sfc_HiROM Then
                For ss = 0 To 47
                    xxx = xxx + prg_ara(&HFFB0 + ss)
                Next
            ElseIf sfc_LoROM Then
                For ss = 0 To 47
                    xxx = xxx + prg_ara(&H7FB0 + ss)
                Next
            End If
            CKSUM1 = CKSUM1 - xxx

        End If

        ' With a remainder, its sum is added ff \ kk times, which is 0x100000 \ 0x80000 = 2 in the
        ' example. A power-of-two length has kk = 0 and adds nothing.
        If kk Then
            CKSUM1 = CKSUM1 + CKSUM2 * (ff \ kk)
        End If

        ' 255 + 256 * 255 is 0xFFFF, so the low 16 bits are returned.
        sum1 = CKSUM1 And (255 + 256 * 255)

        Return sum1
    End Function

    ''' <summary>
    ''' Returns 1 when the bytes from pos + 0x13 to pos + 0x1A pass a set of bit tests, else 0. The
    ''' array must reach pos + 0x1A.
    ''' </summary>
    Public Function is_bsx(ByVal prg_ara() As Byte, ByVal pos As Integer) As Integer
        ' Byte 0x19 must have none of the bits in 0x4F, and byte 0x1A must be 0x33 or 0xFF.
        If (prg_ara(pos + &H18 + 1) And &H4F) <> 0 Then
            GoTo lbl_Fail
        End If

        Dim ROM_Speed As Long = prg_ara(pos + &H18 + 2)

        If ROM_Speed <> &H33 And ROM_Speed <> &HFF Then
            GoTo lbl_Fail
        End If

        ' Info is the little-endian word at 0x16. It passes when it is 0 or 0xFFFF, or when bits
        ' 0x40F are clear and its low byte is at most 0xC0.
        Dim Info As Long = prg_ara(pos + &H17) * &H100 Or prg_ara(pos + &H16)

        If (Info = 0 Or Info = &HFFFF) OrElse ((Info And &H40F) = 0 AndAlso (Info And &HFF) <= &HC0) Then
            ROM_Speed = prg_ara(pos + &H18)

            ' The Or mixes a masked byte with a Boolean (-1 or 0). Byte 0x18 therefore fails if
            ' any bit of 0xCE is set or if neither bit of 0x30 is set: 0x20 passes, 0x02 fails.
            If ((ROM_Speed And &HCE) Or ((ROM_Speed And &H30) = 0)) <> 0 Then GoTo lbl_Fail

            ' The low two bits of byte 0x15 must be clear, byte 0x13 must be 0 or 0xFF, and byte
            ' 0x14 must be 0.
            If (prg_ara(pos + &H15) And &H3) = 0 Then
                ROM_Speed = prg_ara(pos + &H13)

                If ROM_Speed <> 0 And ROM_Speed <> &HFF Then GoTo lbl_Fail
                If prg_ara(pos + &H14) <> 0 Then GoTo lbl_Fail

                Return 1
            End If
        End If


lbl_Fail:

        Return 0
    End Function
    ''' <summary>
    ''' Returns True if the name contains any character invalid in a file name. A Nothing name
    ''' throws inside the Try and is reported as False.
    ''' </summary>
    Public Function 無効文字チェック(ByVal fileName As String) As Boolean

        '文字列内に無効な文字が含まれていればTrue
        Try
            For Each c As Char In IO.Path.GetInvalidFileNameChars
                If fileName.IndexOf(c) > -1 Then
                    Return True
                End If
            Next
        Catch ex As Exception

        End Try
        Return False
    End Function
    ''' <summary>
    ''' Writes "MyApp.lnk" on the desktop pointing at this executable, with fixed arguments, working
    ''' folder, hotkey, normal window size, description and the executable's first icon. Returns 0.
    ''' </summary>
    Public Function ショートカット作成() As Integer

        Dim desktopFolder As String = _
            System.IO.Path.Combine( _
                System.Environment.GetFolderPath( _
                    System.Environment.SpecialFolder.DesktopDirectory), _
                    "MyApp.lnk")
        'ショートカットを作成するファイルのパス
        Dim targetPath As String = Application.ExecutablePath

        'WshShellを作成する
        Dim shell As New IWshRuntimeLibrary.WshShellClass
        'ShortcutオブジェクトもしくはURLShortcutオブジェクトを作成する
        Dim shortcut As IWshRuntimeLibrary.IWshShortcut _
            = DirectCast(shell.CreateShortcut(desktopFolder), _
               IWshRuntimeLibrary.IWshShortcut)
        shortcut.TargetPath = targetPath
        'ショートカットを実行する時の引数を指定する
        shortcut.Arguments = "/a /b /c"
        'ショートカットの作業フォルダを指定する
        shortcut.WorkingDirectory = Application.StartupPath
        'Hotkeyを設定する
        shortcut.Hotkey = "Ctrl+Alt+Shift+F12"
        '実行時の大きさを指定する
        '1: 標準の大きさ、3: 最大化、7: 最小化
        shortcut.WindowStyle = 1
        '説明を設定する
        shortcut.Description = _
            "テストのアプリケーション"
        'アイコンの場所を設定する
        shortcut.IconLocation = _
            Application.ExecutablePath + ",0"
        'ショートカットを作成する
        shortcut.Save()
        'COMオブジェクトを解放する
        System.Runtime.InteropServices.Marshal.ReleaseComObject(shortcut)

    End Function
    Public Sub テスト書込オープン()
        Dim ファイル名 As String
        ファイル名 = ""

    End Sub
    Public Sub テスト書込(ByVal rec As String)

    End Sub

    Public Sub テスト書込クローズ()

    End Sub

    ''' <summary>
    ''' Reads the whole file, minus an optional 512-byte preamble, and finds a header block by
    ''' probing fixed offsets. Sets タイトル名 from the block's 21 title bytes. Returns 0 when the stored
    ''' 16-bit value at header offset 0xDE matches one of several computed sums, else -1.
    ''' </summary>
    Public Function SFC_SUM_CHK(ByVal ファイル名 As String, ByRef タイトル名 As String) As Integer

        Dim CKSUM1 As Integer
        Dim CKSUM2 As Integer
        Dim CKSUM3 As Integer
        Dim スーパーファミコンヘッダーROMTYPE As Byte
        Dim スーパーファミコンヘッダーROMSIZE As Byte
        Dim ROMサイズ値 As Byte
        Dim スーパーファミコンヘッダーCHK1 As Integer
        Dim スーパーファミコンヘッダーCHK2 As Integer
        Dim スーパーファミコンスノコン1 As Integer
        Dim ヘッダー位置 As Integer
        ' Local that hides the module field of the same name; it holds the data length without the
        ' preamble.
        Dim CalculatedSize As Integer
        Dim CalculatedSize2 As Integer
        Dim CalculatedPow As Integer
        Dim 不足サイズ As Integer
        Dim 後半開始 As Integer
        Dim 後半サイズ As Integer
        Dim 複写回数 As Integer
        Dim fr_set As Integer
        Dim ss As Integer
        Dim bb As Integer
        Dim ZZ() As Byte
        Dim PRG1(511) As Byte
        Dim ROM_TITLE(31) As Byte
        Dim FS1 As New System.IO.FileStream(ファイル名, System.IO.FileMode.Open, System.IO.FileAccess.Read)

        タイトル名 = ""

        CalculatedSize = CInt(FS1.Length)

        FS1.Read(PRG1, 0, 512)

        ' And binds tighter than Or, so a preamble is assumed when the first four bytes are 0x80,
        ' 0, 0, 0, or when the length has bit 0x200 set (e.g. 0x80200 bytes). Without a preamble
        ' the stream rewinds so those 512 bytes are reread as data.
        If (PRG1(0) = &H80) And (PRG1(1) = 0) And (PRG1(2) = 0) And (PRG1(3) = 0) Or (CalculatedSize And &H200) = &H200 Then
            'SMCヘッダー
            fr_set = 1
            CalculatedSize = CalculatedSize - 512
        Else
            FS1.Seek(0, IO.SeekOrigin.Begin)
        End If

        ' ZZ holds only the data, so the header offsets below are data offsets.
        ReDim ZZ(CalculatedSize - 1)
        FS1.Read(ZZ, 0, CalculatedSize)
        FS1.Close()
        FS1.Dispose()

        'HiROM
        If CalculatedSize >= &H10000 Then
            スーパーファミコンスノコン1 = ZZ(&HFFDE) + ZZ(&HFFDF) * &H100
            ROMサイズ値 = ZZ(&HFFD7)
            ' The probes run in the order 0xFF00, 0x7F00, then 0x40FF00 or 0x407F00, and each one
            ' that passes overwrites the earlier findings, so the last passing probe decides.
            ' Because And binds tighter than Or, a byte 0xFFD5 equal to 0x92 passes here on its
            ' own.
            If ZZ(&HFFD5) >= &H20 And ZZ(&HFFD5) <= &H3A And ZZ(&HFFD7) < &H10 And スーパーファミコンスノコン1 <> 0 Or ZZ(&HFFD5) = &H92 Then
                ヘッダー位置 = &HFF00
                スーパーファミコンヘッダーCHK1 = ZZ(&HFFDE) + ZZ(&HFFDF) * &H100
                スーパーファミコンヘッダーCHK2 = ZZ(&HFFDC) + ZZ(&HFFDD) * &H100
                スーパーファミコンヘッダーROMSIZE = ZZ(&HFFD7)
                スーパーファミコンヘッダーROMTYPE = ZZ(&HFFD5)
                ReDim ROM_TITLE(31)
                ' The title is the 21 bytes at header offset 0xC0, cut before the first zero.
                ' Bytes 21 to 31 guarantee a zero; a zero at index 0 gives an empty title.
                MemCopy2(ZZ, &HFFC0, ROM_TITLE, 0, 21)
                For bb = 0 To 39
                    If ROM_TITLE(bb) = 0 Then
                        ReDim Preserve ROM_TITLE(bb - 1)
                        Exit For
                    End If
                Next
                タイトル名 = System.Text.Encoding.GetEncoding(932).GetString(ROM_TITLE)
            End If
        End If

        'LoROM
        If CalculatedSize >= &H8000 Then
            スーパーファミコンスノコン1 = ZZ(&H7FDE) + ZZ(&H7FDF) * &H100
            ROMサイズ値 = ZZ(&H7FD7)
            ' This probe also accepts a type byte of 0, but does not check the size byte.
            If (ZZ(&H7FD5) >= &H20 And ZZ(&H7FD5) <= &H3A Or ZZ(&H7FD5) = 0) And スーパーファミコンスノコン1 <> 0 Then
                ヘッダー位置 = &H7F00
                スーパーファミコンヘッダーCHK1 = ZZ(&H7FDE) + ZZ(&H7FDF) * &H100
                スーパーファミコンヘッダーCHK2 = ZZ(&H7FDC) + ZZ(&H7FDD) * &H100
                スーパーファミコンヘッダーROMSIZE = ZZ(&H7FD7)
                スーパーファミコンヘッダーROMTYPE = ZZ(&H7FD5)
                ReDim ROM_TITLE(31)
                MemCopy2(ZZ, &H7FC0, ROM_TITLE, 0, 21)
                For bb = 0 To 39
                    If ROM_TITLE(bb) = 0 Then
                        ReDim Preserve ROM_TITLE(bb - 1)
                        Exit For
                    End If
                Next
                タイトル名 = System.Text.Encoding.GetEncoding(932).GetString(ROM_TITLE)
            End If
        End If

        'ExHiROM / ExLoROM
        If CalculatedSize > &H410000 Then
            ' The two extended probes check only the type and size bytes, not the word at 0xDE,
            ' and the second runs only when the first fails.
            ROMサイズ値 = ZZ(&H40FFD7)
            If ZZ(&H40FFD5) >= &H20 And ZZ(&H40FFD5) <= &H3A And ZZ(&H40FFD7) < &H10 Then
                ヘッダー位置 = &H40FF00
                スーパーファミコンヘッダーCHK1 = ZZ(&H40FFDE) + ZZ(&H40FFDF) * &H100
                スーパーファミコンヘッダーCHK2 = ZZ(&H40FFDC) + ZZ(&H40FFDD) * &H100
                スーパーファミコンヘッダーROMSIZE = ZZ(&H40FFD7)
                スーパーファミコンヘッダーROMTYPE = ZZ(&H40FFD5)
                ReDim ROM_TITLE(31)
                MemCopy2(ZZ, &H40FFC0, ROM_TITLE, 0, 21)
                For bb = 0 To 39
                    If ROM_TITLE(bb) = 0 Then
                        ReDim Preserve ROM_TITLE(bb - 1)
                        Exit For
                    End If
                Next
                タイトル名 = System.Text.Encoding.GetEncoding(932).GetString(ROM_TITLE)
            Else
                ROMサイズ値 = ZZ(&H407FD7)
                If ZZ(&H407FD5) >= &H20 And ZZ(&H407FD5) <= &H3A And ZZ(&H407FD7) < &H10 Then
                    ヘッダー位置 = &H407F00
                    スーパーファミコンヘッダーCHK1 = ZZ(&H407FDE) + ZZ(&H407FDF) * &H100
                    スーパーファミコンヘッダーCHK2 = ZZ(&H407FDC) + ZZ(&H407FDD) * &H100
                    スーパーファミコンヘッダーROMSIZE = ZZ(&H407FD7)
                    スーパーファミコンヘッダーROMTYPE = ZZ(&H407FD5)
                    ReDim ROM_TITLE(31)
                    MemCopy2(ZZ, &H407FC0, ROM_TITLE, 0, 21)
                    For bb = 0 To 39
                        If ROM_TITLE(bb) = 0 Then
                            ReDim Preserve ROM_TITLE(bb - 1)
                            Exit For
                        End If
                    Next
                    タイトル名 = System.Text.Encoding.GetEncoding(932).GetString(ROM_TITLE)
                End If
            End If
        End If

        ' A zero type or size byte, a size byte above 16, or less than 32 KB of data gives -1,
        ' though タイトル名 may already be set.
        If スーパーファミコンヘッダーROMTYPE = 0 Then
            Return -1
        End If
        If スーパーファミコンヘッダーROMSIZE = 0 Then
            Return -1
        End If
        If スーパーファミコンヘッダーROMSIZE > 16 Then
            Return -1
        End If
        If CalculatedSize < &H8000 Then
            Return -1
        End If

        'ヘッダーのROMサイズから本来の容量を求める
        CalculatedSize2 = 2048 << (スーパーファミコンヘッダーROMSIZE - 1)
        ' The expected size is 2048 << (size byte - 1): 9 gives 0x80000 and 0x0A gives 0x100000.
        ' Data larger than that, or smaller than half of it, gives -1.
        If CalculatedSize > CalculatedSize2 Then
            Return -1
        End If
        不足サイズ = CalculatedSize2 - CalculatedSize
        If 不足サイズ > CalculatedSize Then
            Return -1
        End If
        CalculatedPow = CalculatedSize2

        '不足分は後半部分を繰り返して埋める
        後半開始 = 0
        ' Short data is padded to the expected size by repeating its part above the half point.
        ' For 0xC0000 of 0x100000, the 0x40000 bytes from 0x80000 are copied once after the end.
        ' For 0xA0000, the 0x20000 bytes from 0x80000 are copied three times.
        If 不足サイズ <> 0 Then
            ReDim Preserve ZZ(CalculatedSize + 不足サイズ - 1)
            後半開始 = CalculatedSize2 \ 2
            後半サイズ = CalculatedSize - 後半開始
            ' Data exactly half the expected size has no upper part, so the whole data is copied
            ' once after itself.
            If 後半サイズ = 0 Then
                複写回数 = 1
            Else
                複写回数 = 不足サイズ \ 後半サイズ
            End If
            If 複写回数 = 1 Then
                MemCopy2(ZZ, CalculatedSize - 不足サイズ, ZZ, CalculatedSize, 不足サイズ)
            Else
                For ss = 0 To 複写回数 - 1
                    MemCopy2(ZZ, 後半開始, ZZ, CalculatedSize + 後半サイズ * ss, 後半サイズ)
                Next
            End If
        End If

        ' Tries four matches in turn: the sum of the padded data, then the sum of the unpadded
        ' data, then twice that sum masked to 16 bits (+ binds tighter than And), then one fixed
        ' pair of stored and padded sums.
        CKSUM1 = 0
        For ss = 0 To CalculatedSize2 - 1
            CKSUM1 = CKSUM1 + (ZZ(ss) And &HFF)
        Next
        CKSUM1 = CKSUM1 And &HFFFF
        If スーパーファミコンヘッダーCHK1 = CKSUM1 Then
            Return 0
        End If

        CKSUM2 = 0
        For ss = 0 To CalculatedSize - 1
            CKSUM2 = CKSUM2 + (ZZ(ss) And &HFF)
        Next
        CKSUM2 = CKSUM2 And &HFFFF
        If スーパーファミコンヘッダーCHK1 = CKSUM2 Then
            Return 0
        End If

        CKSUM3 = CKSUM2 + CKSUM2 And &HFFFF
        If スーパーファミコンヘッダーCHK1 = CKSUM3 Then
            Return 0
        End If

        If スーパーファミコンヘッダーCHK1 = 56969 And CKSUM1 = 45802 Then
            Return 0
        End If
        If スーパーファミコンヘッダーCHK1 = 56969 And CKSUM1 = 45802 Then
            Return 0
        End If
        If スーパーファミコンヘッダーCHK1 = 56969 And CKSUM1 = 45802 Then
            Return 0
        End If

        Return -1
    End Function

    ''' <summary>
    ''' Writes Path\LinkName.lnk pointing at TargetPath through the late-bound WScript.Shell COM
    ''' object, with LinkName as description and this executable's first icon. The members are
    ''' resolved at run time on Object.
    ''' </summary>
    Public Sub CreateShortCut(ByVal TargetPath As String, ByVal Path As String, ByVal LinkName As String)
        Dim oShell As Object
        Dim oShellLink As Object

        oShell = CreateObject("WScript.shell")
        oShellLink = oShell.CreateShortcut(Path & "\" & LinkName & ".lnk")
        oShellLink.TargetPath = TargetPath
        oShellLink.WindowStyle = 1
        oShellLink.Description = LinkName
        oShellLink.WorkingDirectory = Application.StartupPath
        oShellLink.iconLocation = Application.ExecutablePath & ",0"

        oShellLink.Save()
        oShellLink = Nothing
    End Sub
    Public Function MD5ハッシュ値取得() As Integer

    End Function
End Module
