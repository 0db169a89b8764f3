' Holds the program-wide state and helpers; Option Compare Text makes the = and InStr string
' comparisons in this file case-insensitive. Settings come from an INI file through GetIni and
' PutIni, and the extension list is parsed from one INI key into parallel arrays. Two Shift-JIS,
' tab-separated text files under 実行フォルダ名データ persist the お気に入り and 履歴表示 records, each read into and
' written from fixed-size parallel arrays whose counts live in the matching レコード数 fields.
' ListViewItemComparer reads the globals 比較方法 and テキストアライン while sorting, so callers set them
' first, as 履歴テーブル表示処理 does.
Option Compare Text
Imports Microsoft.Win32
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Module Module1
    ''' <summary>
    ''' Declare without Ansi or Unicode marshals strings as ANSI, which matches the A entry points
    ''' named in both aliases.
    ''' </summary>
    Public Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias "WritePrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Public Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' A return value above 32 means success, as the Win32 function defines it; 関連付けファイル名取得 relies
    ''' on this.
    ''' </summary>
    <DllImport("shell32.dll", EntryPoint:="FindExecutable")> _
    Public Function FindExecutable(ByVal lpFile As String, ByVal lpDirectory As String, ByVal lpResult As System.Text.StringBuilder) As Integer
    End Function
    Public Const WM_COMMAND = &H111      'send message command
    Public メイン_frm As メイン
    Public iniファイル名 As String
    Public 実行フォルダ名 As String
    Public 実行フォルダ名データ As String
    Public 現在のライブラリ名 As String
    ''' <summary>
    ''' Parallel arrays sharing one index per record, 80001 slots each.
    ''' </summary>
    Public データファイル名(80000) As String
    Public データタイトル名(80000) As String
    Public データ拡張子(80000) As String
    Public データ更新日時(80000) As String
    Public データファイルサイズ(80000) As String
    Public データＣＲＣ(80000) As String
    Public Desktop As String
    ''' <summary>
    ''' Parallel record arrays with 1001 slots, filled by お気に入り読取処理 up to お気に入りレコード数 and written
    ''' back by お気に入り書込処理.
    ''' </summary>
    Public お気に入りファイル名(1000) As String
    Public お気に入り拡張子(1000) As String
    Public お気に入りタイトル名(1000) As String
    Public お気に入り更新日時(1000) As String
    Public お気に入りファイルサイズ(1000) As String
    Public お気に入りＣＲＣ(1000) As String

    Public ライブラリリスト名(100) As String
    Public ライブラリリスト_OPT1(100) As Integer
    Public ライブラリリスト_OPT2(100) As Integer
    Public ライブラリリスト_OPT3(100) As Integer
    Public 拡張子リスト(100) As String
    Public 拡張子リスト_説明(100) As String
    Public 拡張子リスト_EXE_優先(100) As Integer
    Public 拡張子リスト_EXE(100, 3) As String
    Public 拡張子リスト_FLG1(100) As Integer
    Public 拡張子リスト_FLG2(100) As Integer
    Public 拡張子リスト_OPT1(100) As Integer
    Public 拡張子リスト_OPT2(100) As Integer
    Public 拡張子リストBIN(100, 6) As Byte
    Public 履歴表示_sw As Integer
    Public 履歴表示_frm As 履歴表示
    Public 項目の説明表示 As Integer
    Public マウス右 As Integer
    Public マウス中 As Integer
    Public お気に入り実行_FRM As メイン
    Public リストＮＯ As Integer
    Public お気に入り表示_sw As Integer
    Public データレコード数 As Integer
    Public お気に入り更新フラグ As Integer
    Public お気に入りレコード数 As Integer
    Public pasofami_main_hWnd As Integer
    Public pasofami_play_hWnd As Integer
    Public お気に入り表示_Width As Integer
    Public お気に入り表示_Height As Integer
    Public ライブラリリスト数 As Integer
    Public 拡張子リスト数 As Integer
    ''' <summary>
    ''' 200 slots, matching the 200-record cap in 履歴表示書込処理.
    ''' </summary>
    Public 履歴表示書込日時(199) As String
    Public 履歴表示ライブラリ名(199) As String
    Public 履歴表示ファイル名(199) As String
    Public 履歴表示拡張子(199) As String
    Public 履歴表示タイトル名(199) As String
    Public 履歴表示更新フラグ As Integer
    Public 履歴表示レコード数 As Integer
    Public テキストアライン As Integer
    Public 比較方法 As Integer
    ''' <summary>
    ''' On an exception the message is shown and the function returns Nothing, not Defaults.
    ''' </summary>
    Public Function GetIni(ByVal ApName As String, ByVal KeyName As String, ByVal Defaults As String, ByVal Filename As String) As String

        Try
            'Iniから該当するパラメータを得る、得られないときはDefaultが返る

            Dim wStr As String
            ' The API writes at most nSize characters including the terminating null, so values
            ' longer than 2047 characters are cut.
            wStr = Space$(2048) '文字列を設定する領域用文字列の確保

            '----APIの呼び出し----
            GetPrivateProfileString((ApName), (KeyName), (Defaults), wStr, Len(wStr), (Filename))

            '文字列から不要な[CR]LF]を削除
            GetIni = Left$(wStr, InStr(wStr, Chr(0)) - 1)

        Catch oExcept As Exception
            MessageBox.Show(oExcept.ToString())
        End Try

    End Function

    Public Sub PutIni(ByVal ApName As String, ByVal KeyName As String, ByVal Param As String, ByVal Filename As String)

        Try
            WritePrivateProfileString((ApName), (KeyName), (Param), (Filename))

        Catch oExcept As Exception
            MessageBox.Show(oExcept.ToString())
        End Try

    End Sub

    ''' <summary>
    ''' Even-indexed rows set only the item colour; odd rows also copy color2 onto every sub-item.
    ''' </summary>
    Public Sub リストビュー２色設定(ByVal lv As ListView, ByVal color1 As Color, ByVal color2 As Color)

        '２色のリストビュー行

        With lv

            For Each lvi As ListViewItem In .Items
                If lvi.Index Mod 2 = 0 Then
                    lvi.BackColor = color1
                Else
                    lvi.BackColor = color2
                    For Each lvsi As ListViewItem.ListViewSubItem In lvi.SubItems
                        lvsi.BackColor = lvi.BackColor
                    Next lvsi
                End If
            Next lvi

        End With

    End Sub
    Public Sub 拡張子リスト読込(ByVal ライブラリ名 As String)
        Dim I As Integer
        Dim A As Integer
        Dim wkstr As String
        Dim wknul As String
        Dim lstr() As String
        wknul = ""
        ' The INI value is a flat comma list of 10 fields per extension record.
        wkstr = GetIni("拡張子リスト", ライブラリ名, wknul, iniファイル名)
        If wkstr = "" Then
            wkstr = wknul
        End If
        lstr = Split(wkstr, ",")
        拡張子リスト数 = 0
        I = 0
        ' Only complete groups of ten are read: with 25 fields A takes 0 and 10, giving two
        ' records, and fields 20 to 24 are ignored. An empty value splits into one field, so the
        ' loop does not run and the count stays 0.
        For A = 0 To lstr.Length - 10 Step 10
            拡張子リスト(I) = Trim(lstr(A))
            ' A record with a blank extension is skipped without advancing I, so the next record
            ' reuses the same slot.
            If 拡張子リスト(I) = "" Then Continue For
            拡張子リスト_説明(I) = Trim(lstr(A + 1))
            拡張子リスト_EXE_優先(I) = lstr(A + 2)
            拡張子リスト_EXE(I, 0) = Trim(lstr(A + 3))
            拡張子リスト_EXE(I, 1) = Trim(lstr(A + 4))
            拡張子リスト_EXE(I, 2) = Trim(lstr(A + 5))
            拡張子リスト_FLG1(I) = lstr(A + 6)
            拡張子リスト_FLG2(I) = lstr(A + 7)
            拡張子リスト_OPT1(I) = lstr(A + 8)
            拡張子リスト_OPT2(I) = lstr(A + 9)
            Dim wkOPT1 As String
            wkOPT1 = ""
            If 拡張子リスト_OPT1(I) = 0 Then wkOPT1 = "ゲームＲＯＭ"
            If 拡張子リスト_OPT1(I) = 1 Then wkOPT1 = "動画・サウンド"
            If 拡張子リスト_OPT1(I) = 2 Then wkOPT1 = "その他"
            拡張子リスト数 = 拡張子リスト数 + 1
            I = I + 1
        Next
    End Sub
    Public Sub お気に入り書込処理()
        Dim wkstr As String
        wkstr = ""
        ' Nothing is written unless a caller has set the update flag; the flag is cleared after a
        ' successful write.
        If お気に入り更新フラグ = 0 Then Exit Sub
        Dim enc As System.Text.Encoding = _
            System.Text.Encoding.GetEncoding("Shift-JIS")
        ' The file name includes the current library name, so each library keeps its own file;
        ' お気に入り読取処理 reads the same path.
        wkstr = 実行フォルダ名データ + "\ライブラリ管理_お気に入り_" + 現在のライブラリ名 + ".txt"
        If File.Exists(wkstr) Then
            File.Delete(wkstr)
        End If

        'ファイルを書き込むためのStreamWriterを作成する
        Dim SW As New System.IO.StreamWriter(wkstr, False, enc)
        '内容を書き込む
        Dim wloop As Integer
        Dim wkline As String
        For wloop = 0 To お気に入りレコード数 - 1
            ' Six tab-separated fields per line, in the order お気に入り読取処理 expects.
            wkline = お気に入りファイル名(wloop) + vbTab + お気に入り拡張子(wloop) + vbTab + お気に入りタイトル名(wloop) + vbTab + _
                お気に入り更新日時(wloop) + vbTab + お気に入りファイルサイズ(wloop) + vbTab + お気に入りＣＲＣ(wloop)
            SW.WriteLine(wkline)
        Next
        '閉じる
        SW.Close()
        お気に入り更新フラグ = 0
    End Sub
    Public Sub お気に入り読取処理()
        Dim tmp() As String
        Dim wkline As String
        Dim wscount As Integer
        Dim wkstr As String
        wkstr = ""
        wkstr = 実行フォルダ名データ + "\ライブラリ管理_お気に入り_" + 現在のライブラリ名 + ".txt"
        ' A missing file leaves zero records rather than keeping the previous library's count.
        If File.Exists(wkstr) = False Then
            お気に入りレコード数 = 0
            Exit Sub
        End If
        Dim sr As New System.IO.StreamReader(wkstr, System.Text.Encoding.GetEncoding("shift_jis"))
        お気に入りレコード数 = 0
        While sr.Peek() >= 0
            wkline = sr.ReadLine()
            tmp = Split(wkline, vbTab)
            ' Lines whose file no longer exists are dropped, so the count advances only for
            ' existing files and the next write removes them from disk.
            If System.IO.File.Exists(Trim(tmp(0))) = False Then
                Continue While
            End If
            お気に入りファイル名(お気に入りレコード数) = Trim(tmp(0))
            お気に入り拡張子(お気に入りレコード数) = Trim(tmp(1))
            お気に入りタイトル名(お気に入りレコード数) = Trim(tmp(2))
            お気に入り更新日時(お気に入りレコード数) = Trim(tmp(3))
            お気に入りファイルサイズ(お気に入りレコード数) = Trim(tmp(4))
            お気に入りＣＲＣ(お気に入りレコード数) = Trim(tmp(5))

            '          ＤＡＴＡリセット処理 ▼
            'YYYY/MM/DD
            'ＨＨ：ＭＭ：ＳＳ
            '          ＤＡＴＡリセット処理 ▲
            お気に入り更新日時(お気に入りレコード数) = Format(File.GetLastWriteTime(お気に入りファイル名(お気に入りレコード数)), _
                "yyyy/MM/dd HH:mm:ss")
            'ファイルのサイズの処理 ▼
            Dim fi As New System.IO.FileInfo(お気に入りファイル名(お気に入りレコード数))
            Dim FSize As Long
            FSize = fi.Length
            お気に入りファイルサイズ(お気に入りレコード数) = Trim(Format(FSize \ 1024, "###,###,##0KB"))
            'ファイルのサイズの処理 ▲
            お気に入りレコード数 = お気に入りレコード数 + 1
        End While
        '閉じる
        sr.Close()
    End Sub
    Public Sub 履歴表示書込処理()
        Dim wkstr As String
        wkstr = ""
        Dim enc As System.Text.Encoding = _
            System.Text.Encoding.GetEncoding("Shift-JIS")
        ' Unlike the お気に入り file, this history file is shared by all libraries and is rewritten on
        ' every call, even when empty.
        wkstr = 実行フォルダ名データ + "\お気に入り実行_履歴表示.txt"
        If File.Exists(wkstr) Then
            File.Delete(wkstr)
        End If

        'ファイルを書き込むためのStreamWriterを作成する
        Dim SW As New System.IO.StreamWriter(wkstr, False, enc)
        '内容を書き込む
        Dim wloop As Integer
        Dim wlimitcount As Integer
        Dim wkline As String
        ' Caps the output at 200 lines so the reader never fills more than the 200 array slots.
        If 履歴表示レコード数 > 200 Then
            wlimitcount = 200
        Else
            wlimitcount = 履歴表示レコード数
        End If
        For wloop = 0 To wlimitcount - 1
            wkline = 履歴表示書込日時(wloop) + vbTab + 履歴表示ライブラリ名(wloop) + vbTab + 履歴表示ファイル名(wloop) + vbTab + _
                履歴表示拡張子(wloop) + vbTab + 履歴表示タイトル名(wloop)
            SW.WriteLine(wkline)
        Next
        '閉じる
        SW.Close()
    End Sub
    Public Sub 履歴表示読取処理()
        Dim tmp() As String
        Dim wkline As String
        Dim wscount As Integer
        Dim wkstr As String
        wkstr = ""
        履歴表示レコード数 = 0
        wkstr = 実行フォルダ名データ + "\お気に入り実行_履歴表示.txt"
        If File.Exists(wkstr) = False Then Exit Sub
        Dim sr As New System.IO.StreamReader(wkstr, System.Text.Encoding.GetEncoding("shift_jis"))
        wscount = 0
        ' No line limit is applied here; the file must hold at most 200 lines of at least five tab
        ' fields each, which files produced by 履歴表示書込処理 satisfy.
        While sr.Peek() >= 0
            wkline = sr.ReadLine()
            tmp = Split(wkline, vbTab)
            履歴表示書込日時(wscount) = Trim(tmp(0))
            履歴表示ライブラリ名(wscount) = Trim(tmp(1))
            履歴表示ファイル名(wscount) = Trim(tmp(2))
            履歴表示拡張子(wscount) = Trim(tmp(3))
            履歴表示タイトル名(wscount) = Trim(tmp(4))
            wscount = wscount + 1
        End While
        履歴表示レコード数 = wscount
        '閉じる
        sr.Close()
    End Sub
    Public Sub 履歴テーブル表示処理(ByVal list As ListView)
        Dim wloop As Integer
        Dim welement() As String
        ' Each row is the running number followed by the five history fields, so column 1 holds
        ' the write date.
        list.Items.Clear()
        list.BeginUpdate()
        For wloop = 0 To 履歴表示レコード数 - 1
            welement = New String() { _
                       Format(wloop + 1, "000"), _
                       履歴表示書込日時(wloop), _
                       履歴表示ライブラリ名(wloop), _
                       履歴表示ファイル名(wloop), _
                       履歴表示拡張子(wloop), _
                       履歴表示タイトル名(wloop) _
                   }
            list.Items.Add(New ListViewItem(welement))
        Next
        'リスト中のアイテムを日付の新しい順にソート
        比較方法 = 1
        テキストアライン = 0
        list.ListViewItemSorter = New ListViewItemComparer(1)
        list.Sort()
        ' Rows are renumbered after sorting so the first displayed row reads "1".
        For wloop = 0 To list.Items.Count - 1
            list.Items(wloop).SubItems(0).Text = Format(wloop + 1, "##0")
        Next
        リストビュー２色設定(list, System.Drawing.Color.Aquamarine, System.Drawing.Color.LightYellow)
        list.EndUpdate()
    End Sub
    Public Function FindAssociatedExecutableFile(ByVal fileName As String, _
        ByVal extra As String) As String
        'strExtにはファイルの拡張子が入る
        Dim strExt As String = Path.GetExtension(fileName)
        'HKEY_CLASSES_ROOTから該当拡張子のキーを開く
        Dim regCR As RegistryKey
        ' Resolves in two steps: HKCR\.ext gives the file type name in its default value, then
        ' HKCR\type\shell\verb\command gives the command line. For "a.txt" with verb "open" the
        ' second key is "<type>\shell\open\command".
        regCR = Registry.ClassesRoot.OpenSubKey(strExt)
        If regCR Is Nothing Then
            'キーが開かれなかったとき
            Return ""
        End If
        Dim className As String
        'デフォルト値からファイルタイプ名をくれ
        className = CType(regCR.GetValue(""), String)
        regCR.Close()
        'HKEY_CLASSES_ROOTから該当ファイルタイプのコマンドより、コマンドラインをもぎり取れ
        regCR = Registry.ClassesRoot.OpenSubKey( _
            String.Format("{0}\shell\{1}\command", className, extra))
        If regCR Is Nothing Then
            'キーが開かれなかったとき
            Return ""
        End If
        Dim commandLine As String
        commandLine = CType(regCR.GetValue(""), String)
        regCR.Close()
        ' The command line is returned as stored, not parsed into a path; it is Nothing if the
        ' command key has no default value.
        Return commandLine
    End Function
    Public Function FindAssociatedExecutableFile(ByVal fileName As String) _
    As String
        'openコマンドを指定したのと同じ
        Return FindAssociatedExecutableFile(fileName, "open")
    End Function
    Public Function 関連付けファイル名取得(ByVal fileName As String) _
    As String
        Dim lpResult As New StringBuilder(255)

        ' lpResult receives the executable path on success; otherwise an empty string is returned.
        If 32 < FindExecutable(fileName, Nothing, lpResult) Then
            Console.WriteLine(lpResult.ToString)
            Return lpResult.ToString

        Else
            Console.WriteLine("失敗しました。")
            Return ""
        End If
    End Function
    Public Function ValidFileName(ByVal s As String) As String
        Dim ret As String '返却値を格納する変数
        Dim c As Char
        Dim FailChar() As Char = System.IO.Path.GetInvalidFileNameChars

        'オリジナルの文字列をコピー
        ret = s
        '使用不能な文字を削除する
        '(今回は置換で「_」を使用)
        For Each c In FailChar
            ' Each invalid character is replaced rather than removed, so the length is kept.
            ret = ret.Replace(c, "_")
        Next c

        ValidFileName = ret
    End Function
    Sub xxx()
        Dim s, ret As String
        '以下「this/is:bad|file?」を置換した場合
        s = "this/is:bad|file?"
        ' Traced: "/", ":", "|" and "?" are invalid in file names, giving "this_is_bad_file_".
        ret = ValidFileName(s)
        Console.WriteLine(ret)

    End Sub
    Function 動画ファイルの総時間取得(ByVal ファイル名 As String) As Integer
        Dim sc As New Shell32.ShellClass
        Dim fi As New System.IO.FileInfo(ファイル名)
        ' Shell32 needs the folder and the item name separately to reach the file's detail
        ' columns.
        Dim sh As Shell32.Folder = sc.NameSpace(fi.DirectoryName)
        Dim fs As Shell32.FolderItem = sh.ParseName(fi.Name)
        'n番目の付属属性の値の取得
        Console.WriteLine(sh.GetDetailsOf(fs, 21))
        MsgBox(sh.GetDetailsOf(fs, 21))
        Application.DoEvents()
    End Function
    Sub CreateShortCut(ByVal TargetPath As String, _
           ByVal Path As String, ByVal LinkName As String)

        ' Late-bound WScript.Shell COM object, so the properties below are resolved at run time.
        Dim wsh As Object = CreateObject("WScript.shell")
        With wsh.CreateShortcut(Path + "\" + LinkName + ".lnk")
            'リンク先の指定
            .TargetPath = TargetPath
            '起動時のウィンドウスタイルの設定
            '1-通常のウィンドウ
            '3-最大化
            '7-最小化
            .WindowStyle = 1
            ' The link name doubles as the shortcut's description, and its icon is taken from
            ' index 0 of this program's executable.
            .Description = LinkName
            '作業フォルダの設定
            .WorkingDirectory = System.Windows.Forms.Application.StartupPath
            'アイコン位置の指定
            .iconLocation = System.Windows.Forms.Application.ExecutablePath & ",0"
            .Save()
        End With
    End Sub
End Module
''' <summary>
''' Sorts ListView rows by one column; behaviour for columns other than 0 depends on the globals
''' 比較方法 and テキストアライン at the moment each comparison runs.
''' </summary>
Public Class ListViewItemComparer
    Implements IComparer
    Private _column As Integer
    Public Sub New(ByVal col As Integer)
        _column = col
    End Sub
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim itemX As ListViewItem = DirectCast(x, ListViewItem)
        Dim itemY As ListViewItem = DirectCast(y, ListViewItem)

        ' Column 0 puts checked items first, then orders by text length before text, always
        ' ascending whatever 比較方法 says.
        If _column = 0 Then
            If itemX.Checked = True And itemY.Checked = False Then
                Return -1
            End If
            If itemX.Checked = False And itemY.Checked = True Then
                Return 1
            End If
            If (itemX.SubItems(_column).Text.Length = itemY.SubItems(_column).Text.Length) Then
                Return String.Compare(itemX.SubItems(_column).Text, itemY.SubItems(_column).Text)
            Else
                Return itemX.SubItems(_column).Text.Length.CompareTo(itemY.SubItems(_column).Text.Length)
            End If
        End If
        ' Plain text comparison; String.Compare is culture-aware and is not affected by Option
        ' Compare Text. 比較方法 0 is ascending, any other value descending.
        If テキストアライン = 0 Then
            If 比較方法 = 0 Then
                Return String.Compare(itemX.SubItems(_column).Text, itemY.SubItems(_column).Text)
            Else
                Return String.Compare(itemY.SubItems(_column).Text, itemX.SubItems(_column).Text)
            End If
        End If
        ' Comparing length first makes number-like text sort numerically: "9" comes before "10"
        ' because length 1 is less than 2, where plain text order would put "10" first.
        If (itemX.SubItems(_column).Text.Length = itemY.SubItems(_column).Text.Length) Then
            If 比較方法 = 0 Then
                Return String.Compare(itemX.SubItems(_column).Text, itemY.SubItems(_column).Text)
            Else
                Return String.Compare(itemY.SubItems(_column).Text, itemX.SubItems(_column).Text)
            End If
        Else
            If 比較方法 = 0 Then
                Return itemX.SubItems(_column).Text.Length.CompareTo(itemY.SubItems(_column).Text.Length)
            Else
                Return itemY.SubItems(_column).Text.Length.CompareTo(itemX.SubItems(_column).Text.Length)
            End If

        End If

    End Function
End Class
