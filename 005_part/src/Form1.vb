' Batch-converts NSF files by scanning folders into ListView1 and then launching a child
' executable, found next to this one, once for each song, counting finished songs through window
' messages. 表示処理 reads each file's 128-byte header into a row. The checked rows feed
' 変換開始ボタン_Click, which writes settings to the INI file, starts up to 最大起動数 children per file and
' waits in a DoEvents loop until 全ソング終了フラグ is set. WndProc raises 完了数 on each completion message
' and starts the next song, while Timer1_Tick refreshes elapsed times and ends a file whose latest
' launch has run too long. Form fields such as 起動数, 完了数, ロックＳＷ and キャンセル are the state shared by
' these handlers, and the conversion loop resets them for each file before its first launch.
Imports System.IO
Imports System.Runtime.InteropServices

Public Class Form1

    ' Win32 API Call
    <DllImport("user32.dll", SetLastError:=True)> _
 Public Shared Function ExitWindowsEx(ByVal uFlags As ExitWindows, _
    ByVal dwReason As Integer) As Boolean
    End Function
    ''' <summary>
    ''' Flag values for ExitWindowsEx, combined with Or as the end of a conversion does with
    ''' EWX_POWEROFF Or EWX_FORCE.
    ''' </summary>
    Public Enum ExitWindows As Integer
        EWX_LOGOFF = &H0
        EWX_SHUTDOWN = &H1      '注３
        EWX_REBOOT = &H2        '注１
        EWX_POWEROFF = &H8      '注２
        ''' <summary>
        ''' 2 ^ 6 is a Double expression converted to the Integer value 64, so the 2 ^ n members are
        ''' single bits just like the hex members.
        ''' </summary>
        EWX_RESTARTAPPS = 2 ^ 6
        EWX_FORCE = 2 ^ 2       '注４
        EWX_FORCEIFHUNG = 2 ^ 4 '注５
    End Enum

    '権限
    <DllImport("kernel32.dll")> _
    Private Shared Function GetCurrentProcess() As IntPtr
    End Function
    ''' <summary>
    ''' Opens the token that AdjustToken edits; the handle comes back through the ByRef TokenHandle.
    ''' </summary>
    <DllImport("advapi32.dll", SetLastError:=True)> _
    Public Shared Function OpenProcessToken(ByVal ProcessHandle As IntPtr, _
       ByVal DesiredAccess As Integer, ByRef TokenHandle As IntPtr) As Boolean
    End Function
    ''' <summary>
    ''' The privilege LUID is written into a Long, which matches the 8-byte Luid field of
    ''' TOKEN_PRIVILEGES.
    ''' </summary>
    <DllImport("advapi32.dll", SetLastError:=True, CharSet:=CharSet.Auto)> _
    Public Shared Function LookupPrivilegeValue(ByVal lpSystemName As String, _
        ByVal lpName As String, ByRef lpLuid As Long) As Boolean
    End Function
    ''' <summary>
    ''' AdjustToken calls this with BufferLength 0 and null pointers, so the previous privilege
    ''' state is not returned.
    ''' </summary>
    <DllImport("advapi32.dll", SetLastError:=True)> _
    Private Shared Function AdjustTokenPrivileges(ByVal TokenHandle As IntPtr, _
        ByVal DisableAllPrivileges As Boolean, ByRef NewState As TOKEN_PRIVILEGES, _
        ByVal BufferLength As Integer, ByVal PreviousState As IntPtr, _
        ByVal ReturnLength As IntPtr) As Boolean
    End Function
    ''' <summary>
    ''' Pack:=1 lays out count, LUID and attributes back to back with no padding, which gives a
    ''' single-entry privilege block of 4 + 8 + 4 = 16 bytes.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
Private Structure TOKEN_PRIVILEGES
        Public PrivilegeCount As Integer
        Public Luid As Long
        Public Attributes As Integer
    End Structure

    ''' <summary>
    ''' 1 when the process runs as 64-bit (set in Form1_Load). With 0, MP3 output is produced by
    ''' wav_to_mp3 after the child has written WAV files.
    ''' </summary>
    Private サイズ６４ As Integer

    Dim ファイル名 As String
    Dim リスト件数 As Integer
    ''' <summary>
    ''' Checked in Form1_Load as an encoded launch time. An empty command line ends the program.
    ''' </summary>
    Private cmds As String   ' cmds にコマンドライン
    Dim パソファミフルファイル名 As String
    ''' <summary>
    ''' Set to 1 while 全チェック_CheckedChanged flips every row, so ListView1_ItemChecked does not
    ''' recount once per row. The count is taken once at the end instead.
    ''' </summary>
    Dim カウントスキップ As Integer
    Dim 選択番号 As Integer, 選択フォルダ名 As String, 選択ファイル名 As String
    ''' <summary>
    ''' Totals over the checked rows, recomputed by 選択ファイル数取得. A 全選択ファイル数 of 0 refuses a conversion
    ''' start.
    ''' </summary>
    Dim 全選択ファイル数 As Integer, 全選択総曲数 As Integer
    ''' <summary>
    ''' 選択ファイル数 and 選択総曲数 describe the file being converted. The 実績 pair counts files finished and
    ''' songs completed over the whole run.
    ''' </summary>
    Dim 選択ファイル数 As Integer, 選択総曲数 As Integer, 実績選択ファイル数 As Integer, 実績選択総曲数 As Integer
    Dim 入力ＮＳＦファイル名 As String, 作成フォルダー名 As String
    ''' <summary>
    ''' Upper bound on children started at the same time for one file, read from 最大起動数表示 at
    ''' conversion start.
    ''' </summary>
    Dim 最大起動数 As Integer
    ''' <summary>
    ''' Songs launched for the current file. It is also the zero-based song index given to the
    ''' child, so each launch passes the value from before its increment.
    ''' </summary>
    Public 起動数 As Integer
    ''' <summary>
    ''' 全ソング終了フラグ = 1 releases the wait loop for the current file. WndProc sets it when every song
    ''' has completed, and Timer1_Tick sets it on timeout.
    ''' </summary>
    Dim 完了数 As Integer, 初期起動数 As Integer, 全ソング終了フラグ As Integer
    Dim パソファミ起動パラメータ As String
    ''' <summary>
    ''' 1 when the output folder box, rather than each NSF's own folder, is the parent of the
    ''' per-file output folders.
    ''' </summary>
    Dim 出力フォルダー名指定SW As Integer
    Dim ウインドウハンドラ As IntPtr   '// Handle型の変数
    ''' <summary>
    ''' Output format: 0 WAV, 1 MP3, 2 MIDI. The three radio buttons keep it in step, and it is
    ''' stored in the INI file.
    ''' </summary>
    Dim vol_wav_kbn_sw As Integer
    Dim vol_wav_kbn_sw_str As String
    Dim nsf_prm_max_str As String
    Dim nsf_prm_max As Integer
    Dim nsf_prm_fed_str As String
    Dim nsf_prm_fed As Integer
    Dim 全開始時刻 As DateTime, 全終了時刻 As DateTime
    Dim ファイル毎開始時刻 As DateTime, ファイル毎終了時刻 As DateTime
    Dim 曲毎開始時刻 As DateTime
    ''' <summary>
    ''' Per-song limit in seconds, parsed from plain seconds or m:ss. Timer1_Tick ends a file once
    ''' twice this long has passed without a new launch.
    ''' </summary>
    Dim 曲毎最長演奏秒 As Integer
    Dim 時刻差 As Long
    Dim 時差 As Integer, 分差 As Integer, 秒差 As Integer
    Dim 時刻表示 As String
    ''' <summary>
    ''' 1 while 変換開始ボタン_Click is running. It blocks a second start and form closing, and it gates
    ''' WndProc's completion handling.
    ''' </summary>
    Dim 変換実行中 As Integer
    ''' <summary>
    ''' Set to 1 by 変換中止ボタン and read by the launch and wait loops and by WndProc. Only the end of a
    ''' conversion resets it to 0.
    ''' </summary>
    Dim キャンセル As Integer
    ''' <summary>
    ''' Records which button last went down on ListView1, so a right click does not toggle check
    ''' marks.
    ''' </summary>
    Dim mouse_sw As Integer
    ''' <summary>
    ''' Volume read at load; it is restored after a conversion and when the form closes.
    ''' </summary>
    Dim 初期音量 As Integer
    ''' <summary>
    ''' 1 while launches or a completion are being processed. Timer1_Tick skips its DoEvents then,
    ''' so it cannot pump messages in the middle of that work.
    ''' </summary>
    Dim ロックＳＷ As Integer

    Dim プロセス名 As Process
    Const WM_QUERYENDSESSION As Integer = &H11
    ''' <summary>
    ''' The message ID WndProc watches. A completion arrives as WM_COMMAND with WParam 9999.
    ''' </summary>
    Const WM_COMMAND As Integer = &H111
    Dim player As System.Media.SoundPlayer = Nothing

    Private Sub Form1_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


    End Sub

    ''' <summary>
    ''' Closing is refused while a conversion runs. Otherwise the chosen format is saved, the
    ''' starting volume is restored, and every process with the child's name is killed, so no child
    ''' outlives the form.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If 変換実行中 = 1 Then
            MsgBox("現在変換中の為に「変換中止」ボタンを押してから終了してください")
            e.Cancel = True
        Else
            'WAV  0
            'MP3  1
            'MID  2
            PutIni("pasofami_win", "vol_wav_kbn_sw", vol_wav_kbn_sw, 実行パス名 & "\pasofami.ini")
            AudioMixerHelper.SetVolume(初期音量)

            Dim xx = プロセス実行中チェック(Trim(パソファミフルファイル名))
            e.Cancel = False
        End If

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' IntPtr is 8 bytes only in a 64-bit process; later steps use this to decide who encodes
        ' MP3.
        If IntPtr.Size = 8 Then
            サイズ６４ = 1
        Else
            サイズ６４ = 0
        End If

        Dim hDlg As Integer
        Dim str_null As String

        ' With no command line the program ends here, before any other setup.
        cmds = Command()
        If cmds = "" Then
            End
        End If

        ' The first two characters are an offset k. The next three 3-digit fields are second,
        ' minute and hour, each with k added. For example "05" + "015" + "007" + "017" decodes to
        ' 10 s, 2 min and 12 h, which is 43330 seconds.
        If cmds <> "" Then
            Dim 変換 As String
            Dim h1 As Integer
            Dim m1 As Integer
            Dim s1 As Integer
            Dim 起動時刻秒 As Integer
            Dim 現在時刻 As String
            Dim 現在時刻秒 As Integer
            変換 = Mid(cmds, 1, 2)
            起動時刻秒 = CInt(変換)
            変換 = Mid(cmds, 3, 3)
            s1 = CInt(変換)
            変換 = Mid(cmds, 6, 3)
            m1 = CInt(変換)
            変換 = Mid(cmds, 9, 3)
            h1 = CInt(変換)

            s1 = s1 - 起動時刻秒
            m1 = m1 - 起動時刻秒
            h1 = h1 - 起動時刻秒
            起動時刻秒 = s1 + m1 * 60 + h1 * 60 * 60

            現在時刻 = Format(Now, "HH:mm:ss")
            変換 = Mid(現在時刻, 7, 2)
            s1 = CInt(変換)
            変換 = Mid(現在時刻, 4, 2)
            m1 = CInt(変換)
            変換 = Mid(現在時刻, 1, 2)
            h1 = CInt(変換)
            現在時刻秒 = s1 + m1 * 60 + h1 * 60 * 60
            ' At 12:02:15, which is 43335 seconds, the difference is 5 and the program continues.
            ' More than 9 seconds after the encoded time, it ends.
            If 現在時刻秒 - 起動時刻秒 > 9 Then
                End
            End If

        End If


        実行パス名 = Application.StartupPath

        パソファミフルファイル名 = 実行パス名 & "\pasofami.exe"

        ウインドウハンドラ = Me.Handle
        ' The form's handle is written as hex under nsf_prm_hDlg. WndProc of this same window is
        ' where the completion messages are counted.
        hDlg = CInt(CType(ウインドウハンドラ, Integer))
        str_null = Hex(hDlg)
        PutIni("pasofami_win", "nsf_prm_hDlg", str_null, 実行パス名 & "\pasofami.ini")

        ' Pressing Enter runs the folder scan.
        Me.AcceptButton = 表示ボタン

        初期化完了スイッチ = 1


        If 最大起動数表示.Text = "" Then
            最大起動数表示.Text = "3"
        End If

        Environment.ExitCode = 0

        ' A stored value other than 0, 1 or 2 leaves all three format buttons unchecked, while
        ' vol_wav_kbn_sw keeps that value.
        vol_wav_kbn_sw_str = GetIni("pasofami_win", "vol_wav_kbn_sw", "0", 実行パス名 & "\pasofami.ini")
        vol_wav_kbn_sw = CInt(vol_wav_kbn_sw_str)
        If (vol_wav_kbn_sw = 0) Then
            WAV出力.Checked = True
        End If

        If (vol_wav_kbn_sw = 1) Then
            MP3出力.Checked = True
        End If

        If (vol_wav_kbn_sw = 2) Then
            MID出力.Checked = True
        End If


        ' nsf_prm_max defaults to 60 and is shown as stored, so m:ss text saved by an earlier run
        ' comes back unchanged.
        nsf_prm_max_str = GetIni("pasofami_win", "nsf_prm_max", "60", 実行パス名 & "\pasofami.ini")
        曲毎最長演奏秒表示.Text = nsf_prm_max_str

        nsf_prm_fed_str = GetIni("pasofami_win", "nsf_prm_fed", "010", 実行パス名 & "\pasofami.ini")
        フエードアウト秒.Text = nsf_prm_fed_str
        ' Fade-out seconds outside 1 to 10 are reset to 10. The default "010" reads as 10 and is
        ' kept.
        If CDbl(フエードアウト秒.Text) > 10 Or CDbl(フエードアウト秒.Text) < 1 Then
            フエードアウト秒.Text = "10"
        End If

        ' MP3 encoder settings are read from the INI file with their defaults.
        mp3_out_vbr_sw = CInt(GetIni("pasofami_win", "mp3_out_vbr_sw", "0", 実行パス名 & "\pasofami.ini"))
        mp3_out_rate = CInt(GetIni("pasofami_win", "mp3_out_rate", "9", 実行パス名 & "\pasofami.ini"))
        mp3_out_min_rate = CInt(GetIni("pasofami_win", "mp3_out_min_rate", "8", 実行パス名 & "\pasofami.ini"))
        mp3_out_max_rate = CInt(GetIni("pasofami_win", "mp3_out_max_rate", "13", 実行パス名 & "\pasofami.ini"))
        mp3_out_quality = CInt(GetIni("pasofami_win", "mp3_out_quality", "4", 実行パス名 & "\pasofami.ini"))

        初期音量 = AudioMixerHelper.GetVolume()
        ' The starting volume is restored when a conversion ends and when the form closes.
        AudioMixerHelper.SetVolume(7000)

    End Sub

    ''' <summary>
    ''' Appends matches depth-first into the caller's list: a folder's own files come before those
    ''' of its subfolders, at every level. An exception from GetFiles or GetDirectories stops the
    ''' whole walk.
    ''' </summary>
    Public Sub GetAllFiles(ByVal folder As String, ByVal searchPattern As String, ByRef files As ArrayList)
        'フォルダ内のすべてのファイルを検索する

        'フォルダ内のすべてのファイルを列挙する
        Dim fs As String() = System.IO.Directory.GetFiles(folder, searchPattern)
        files.AddRange(fs)

        'サブフォルダをすべて列挙する
        Dim ds As String() = System.IO.Directory.GetDirectories(folder)
        Dim f As String
        For Each f In ds
            GetAllFiles(f, searchPattern, files)
        Next
    End Sub


    ''' <summary>
    ''' Without 追加モードチェック the list is cleared. With it, the new rows are numbered after the existing
    ''' ones. Conversion is enabled once any row exists.
    ''' </summary>
    Private Sub 表示ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 表示ボタン.Click

        If Not 追加モードチェック.Checked Then
            ListView1.Items.Clear()
            リスト件数 = 0
        Else
            リスト件数 = ListView1.Items.Count
        End If

        Call 表示処理(NSFフォルダー名.Text)

        If ListView1.Items.Count <> 0 Then
            変換開始ボタン.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' The argument is only checked for existence; the scan itself uses NSFフォルダー名.Text, which is
    ''' what both callers here pass.
    ''' </summary>
    Public Sub 表示処理(ByVal 表示フォルダー名 As String)
        ' 129 slots, of which only 0 to 127 are filled with the header.
        Dim SD(128) As Byte
        Dim 読込位置 As Integer
        Dim i As Integer
        Dim f_list As ArrayList

        Dim 同名ファイル数 As Integer

        Dim フォルダー名 As String, 拡張子なしファイル名 As String
        Dim 総曲数 As Integer
        Dim hex_wk As String
        Dim ファイルサイズ As Integer
        Dim cnter As Integer
        Dim temp_bb As Byte
        Dim 開始曲 As Integer
        Dim ロードアドレス As Integer
        Dim 初期化アドレス As Integer
        Dim 演奏アドレス As Integer
        Dim TITLE As String
        Dim chk_sp As String
        Dim bank_wk(7) As Byte
        Dim bank_ary_1 As String
        Dim sp_exp As String
        Dim sp_list As String()

        f_list = New ArrayList()

        メッセージ表示.BackColor = SystemColors.Window
        メッセージ表示.Text = ""


        'フォルダーが見つからない
        If System.IO.Directory.Exists(表示フォルダー名) = False Then
            メッセージ表示.BackColor = Color.Yellow
            メッセージ表示.Text = "指定したフォルダー名が見つかりません" & NSFフォルダー名.Text
            サウンド出力(4)
            Exit Sub
        End If

        ' The button turns red during the scan, and DoEvents repaints it before the blocking file
        ' walk.
        Dim back_color As Color
        back_color = 表示ボタン.BackColor
        表示ボタン.BackColor = Color.Red
        Application.DoEvents()

        GetAllFiles(NSFフォルダー名.Text, "*.NSF", f_list)
        同名ファイル数 = 0

        メッセージ表示.BackColor = Color.Yellow
        メッセージ表示.Text = "読込中です"
        サウンド出力(2)
        Application.DoEvents()


        ' Redraws are suspended while rows are added, and EndUpdate after the loop resumes them.
        ListView1.BeginUpdate()

        For i = 0 To f_list.Count - 1
            ファイル名 = CStr(f_list(i))
            フォルダー名 = Path.GetDirectoryName(ファイル名)
            拡張子なしファイル名 = Path.GetFileNameWithoutExtension(ファイル名)

            ' File number 1 is reused for every file, so it is closed at the end of each pass
            ' before the next open.
            FileOpen(1, ファイル名, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

            ' ファイルの読み込み
            読込位置 = 0
            ' Header words are little-endian. For example, SD(8) = &H00 and SD(9) = &H80 give a
            ' load address of &H8000. Bytes 6 and 7 give the song count and the starting song.
            For 読込位置 = 0 To 127
                FileGet(1, SD(読込位置))
            Next
            ファイルサイズ = CInt(LOF(1)) - 128
            総曲数 = SD(6)
            開始曲 = SD(7)

            ロードアドレス = SD(8) + SD(9) * 256
            初期化アドレス = SD(10) + SD(11) * 256
            演奏アドレス = SD(12) + SD(13) * 256

            ' Bytes 14 to 45 hold the title, decoded with code page 932. wkw has 33 slots, so its
            ' last byte stays 0, and zero bytes become NUL characters in TITLE.
            TITLE = ""
            Dim wkw(32) As Byte
            For cnter = 0 To 31
                wkw(cnter) = SD(cnter + 14)
            Next
            TITLE = System.Text.Encoding.GetEncoding(932).GetString(wkw)


            bank_ary_1 = ""
            chk_sp = ""

            ' Bytes 112 to 119 are written as two-digit hex joined by commas, for example
            ' "00,01,00,...". chk_sp becomes "*" if any of them is nonzero.
            For cnter = 0 To 7
                hex_wk = Hex(SD(cnter + 112))
                If hex_wk.Length = 1 Then
                    hex_wk = "0" & hex_wk
                End If
                bank_ary_1 = bank_ary_1 & hex_wk & ","
                If SD(cnter + 112) <> 0 Then
                    chk_sp = "*"
                End If
            Next
            ' Drops the trailing comma left by the loop.
            bank_ary_1 = Mid(bank_ary_1, 1, bank_ary_1.Length - 1)

            ' Names listed in bit order, from bit 0 upward, for the scan of byte 123 below.
            Dim sp_exp_ary() As String = {"VRCⅥ", "VRCⅦ", "FDS", "MMC5", "Namco", "SunSoft"}

            sp_list = sp_exp_ary


            sp_exp = ""
            sp_exp = ""

            ' The lowest set bit among bits 0 to 5 of byte 123 picks one name. For example, &H06
            ' hits bit 1 first and gives "VRCⅦ". Higher bits are never examined, and 0 leaves the
            ' column empty.
            temp_bb = SD(123)
            For cnter = 0 To sp_list.Length - 1
                If (temp_bb And 1) Then
                    sp_exp = sp_list(cnter)
                    Exit For
                End If
                temp_bb >>= 1
            Next

            ' Row layout: 0 number, 1 folder, 2 base name, 3 title, 4 song count, 5 expansion
            ' name, 6 to 9 start, end, duration and completed/total (filled in by the conversion),
            ' 10 blank.
            Dim subItems As String() = _
                   {Format(リスト件数 + 1, "##0"), _
                   フォルダー名, 拡張子なしファイル名, TITLE, 総曲数, sp_exp, _
                   "", "", "", "", ""}
            ListView1.Items.Add(New ListViewItem(subItems))
            リスト件数 = リスト件数 + 1

            FileClose(1)

        Next
        ' リストビューの行を２色で塗り分ける
        Call リストビュー２色設定(ListView1, Color.Aquamarine, Color.LightYellow)

        ListView1.EndUpdate()
        FileClose(1)
        表示ボタン.BackColor = back_color
        件数表示.Text = Format(ListView1.Items.Count, "###,##0")

        メッセージ表示.Text = "読込が完了しました   "


        サウンド出力(3)

    End Sub

    Private Sub コピー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click

    End Sub

    ''' <summary>
    ''' Toggles a ▲/▼ marker on the clicked header. No marker or ▼ becomes ▲ with 比較方法 0, and ▲
    ''' becomes ▼ with 比較方法 1. For example, "Title" becomes "Title▲", then "Title▼".
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, _
       ByVal e As System.Windows.Forms.ColumnClickEventArgs) _
       Handles ListView1.ColumnClick
        Dim しばらく As Integer
        Dim 転記 As String

        比較方法 = 0
        テキストアライン = 0

        ' クリックされたカラムのヘッダテキストを取得する
        Dim tx As String = Me.ListView1.Columns(e.Column).Text
        If Microsoft.VisualBasic.Right(tx, 1) = "▲" Then
            tx = Microsoft.VisualBasic.Left(tx, tx.Length - 1) & "▼"
            比較方法 = 1
        ElseIf Microsoft.VisualBasic.Right(tx, 1) = "▼" Then
            tx = Microsoft.VisualBasic.Left(tx, tx.Length - 1) & "▲"
            比較方法 = 0
        Else
            tx = tx & "▲"
            比較方法 = 0
        End If

        Me.ListView1.Columns(e.Column).Text = tx

        ' Strips the marker from every other header, so only one column shows a direction.
        For しばらく = 0 To ListView1.Columns.Count - 1
            If しばらく <> e.Column Then
                tx = ListView1.Columns(しばらく).Text
                If Microsoft.VisualBasic.Right(tx, 1) = "▲" Or Microsoft.VisualBasic.Right(tx, 1) = "▼" Then
                    tx = Microsoft.VisualBasic.Left(tx, tx.Length - 1)
                    ListView1.Columns(しばらく).Text = tx
                End If
            End If
        Next

        ' クリックされたカラムのアライン設定を調べる
        If ListView1.Columns(e.Column).TextAlign = HorizontalAlignment.Right Then
            テキストアライン = 1
        End If

        ' ListViewItemSorter プロパティはソートする際に、
        ' リストを比較するオブジェクトを管理する。
        ' ソート順を指定するために、Sort メソッドを呼び出す。
        Me.ListView1.ListViewItemSorter = New ListViewItemComparer(e.Column)
        ' ソート順を指定する
        Me.ListView1.Sort()

        ' After the sort, column 0 is renumbered from 1 so the numbers follow the new order.
        For しばらく = 0 To ListView1.Items.Count - 1
            転記 = Format(しばらく + 1, "##0")
            ListView1.Items.Item(しばらく).SubItems(0).Text = 転記
        Next

    End Sub

    ''' <summary>
    ''' Only the first dropped path is used, and it must be a folder. A valid drop starts a scan at
    ''' once.
    ''' </summary>
    Private Sub NSFフォルダー名_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles NSFフォルダー名.DragDrop

        Dim 表示フォルダー名 As String

        表示フォルダー名 = CStr(e.Data.GetData(DataFormats.FileDrop)(0))

        If System.IO.Directory.Exists(表示フォルダー名) = False Then
            MsgBox("フォルダーを選んでください")
            Exit Sub
        End If
        NSFフォルダー名.Text = 表示フォルダー名

        ' 表示可能ボタンがタップされた時の処理
        Call 表示処理(NSFフォルダー名.Text)

    End Sub

    ''' <summary>
    ''' Shows the copy cursor only for a file drop whose first path is an existing folder.
    ''' </summary>
    Private Sub NSFフォルダー名_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles NSFフォルダー名.DragEnter

        Dim 表示フォルダー名 As String
        If Not e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If
        表示フォルダー名 = CStr(e.Data.GetData(DataFormats.FileDrop)(0))
        If System.IO.Directory.Exists(表示フォルダー名) = False Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If
        e.Effect = DragDropEffects.Copy

    End Sub

    ''' <summary>
    ''' Per-row recounts are suppressed while every row is set, then one recount runs.
    ''' </summary>
    Private Sub 全チェック_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全チェック.CheckedChanged

        Dim cnter As Integer

        カウントスキップ = 1
        For cnter = 0 To ListView1.Items.Count - 1
            ListView1.Items.Item(cnter).Checked = 全チェック.Checked
        Next

        If 全チェック.Checked = False Then
            全チェック.Text = "全てチェック付ける"
        Else
            全チェック.Text = "全てチェック消す"
        End If

        カウントスキップ = 0
        Call 選択ファイル数取得()

    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If 初期化完了スイッチ = 0 Then
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Builds tab-separated text: a header line, then one line per row. Each line ends with a tab
    ''' before CRLF.
    ''' </summary>
    Private Sub コピーボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピーボタン.Click

        ' ヘッダーの列数だけ繰り返し
        Dim cnter_x As Integer
        Dim cnter_y As Integer
        Dim 書込作業 As String
        Dim write_io As String

        write_io = ""
        書込作業 = ""
        ' ヘッダーの列数だけ繰り返し
        For cnter_x = 0 To ListView1.Columns.Count - 1
            書込作業 = 書込作業 & ListView1.Columns(cnter_x).Text & vbTab
        Next

        write_io = 書込作業 & vbCrLf


        ' リストの行数だけ繰り返し
        For cnter_x = 0 To ListView1.Items.Count - 1
            書込作業 = ""
            ' ヘッダーの列数だけ繰り返し
            For cnter_y = 0 To ListView1.Columns.Count - 1
                書込作業 = 書込作業 & ListView1.Items(cnter_x).SubItems(cnter_y).Text & vbTab
            Next

            write_io = write_io & 書込作業 & vbCrLf

        Next

        System.Windows.Forms.Clipboard.SetText(write_io)
        MsgBox("クリップボードへの書込みが完了しました。　" & CStr(ListView1.Items.Count) & "件")

    End Sub

    ''' <summary>
    ''' Removing at cnter shifts later rows up, so cnter steps back to look at the same index again.
    ''' The For limit was fixed at the start, so the Count check exits once the list has shrunk past
    ''' it. The local 完了数 hides the form field within this handler.
    ''' </summary>
    Private Sub チェック分は外すボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles チェック分は外すボタン.Click

        Dim cnter As Integer
        Dim flag As Integer = 0
        Dim 変換数 As Integer
        Dim 完了数 As Integer = 0
        変換数 = 0

        For cnter = 0 To ListView1.Items.Count - 1
            If cnter >= ListView1.Items.Count Then
                Exit For
            End If
            If ListView1.Items.Item(cnter).Checked = True Then
                ListView1.Items.RemoveAt(cnter)
                flag = flag + 1
                cnter = cnter - 1
            End If
            ' After a removal at index 0, cnter is -1, so the row tallies skip that pass.
            If cnter >= 0 Then
                If ListView1.Items.Item(cnter).SubItems(7).Text = "*" Then
                    変換数 = 変換数 + 1
                End If
                If ListView1.Items.Item(cnter).SubItems.Count > 11 AndAlso ListView1.Items.Item(cnter).SubItems(11).Text = "*" Then
                    完了数 = 完了数 + 1
                End If
            End If
        Next
        件数表示.Text = Format(ListView1.Items.Count, "###,##0")
        選択ファイル数取得()
        MsgBox("リスト表示を外した件数 : " & CStr(flag))


    End Sub

    ''' <summary>
    ''' Same step-back removal as the handler above, but for unchecked rows.
    ''' </summary>
    Private Sub チェック分以外は外すボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles チェック分以外は外すボタン.Click

        Dim cnter As Integer
        Dim flag As Integer

        flag = 0
        For cnter = 0 To ListView1.Items.Count - 1
            If cnter >= ListView1.Items.Count Then
                Exit For
            End If
            If ListView1.Items.Item(cnter).Checked = False Then
                ListView1.Items.RemoveAt(cnter)
                flag = flag + 1
                cnter = cnter - 1
            End If
        Next
        件数表示.Text = Format(ListView1.Items.Count, "###,##0")
        選択ファイル数取得()
        MsgBox("リスト表示を外した件数 : " & CStr(flag))

    End Sub

    ''' <summary>
    ''' Recounts on every check change, except during the bulk toggle of 全チェック.
    ''' </summary>
    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked

        If カウントスキップ = 1 Then
            Exit Sub
        End If

        選択ファイル数取得()

    End Sub

    ''' <summary>
    ''' Kills every process whose name equals the child's name, ignoring case, and returns how many
    ''' matches it found. The path argument plays no part in the matching. w counts a match before
    ''' Kill, so a failed kill is still counted.
    ''' </summary>
    Private Function プロセス実行中チェック(ByVal フルファイル名 As String) As Integer
        'Process.GetProcesses は現在の全プロセスを取得する
        Dim cmd_str As String = ""
        Dim Pid As String
        Dim prcsName As String
        Dim その他 As String
        Dim 比較結果 As Integer
        Dim w As Integer = 0
        Dim expText As String
        Dim WStr As String
        For Each p As Process In Process.GetProcesses

            Try

                expText = ""
                その他 = ""
                prcsName = ""
                Pid = 0

                prcsName = p.ProcessName
                Pid = p.Id

                ' System and Idle are skipped before the name comparison.
                If prcsName = "System" Then
                    Continue For
                End If
                If prcsName = "Idle" Then
                    Continue For
                End If

                比較結果 = StrComp(prcsName, "pasofami", CompareMethod.Text)

                If 比較結果 = 0 Then
                    w = w + 1
                    p.Kill()
                    Continue For
                End If


            Catch ex As Exception
                'アクセス拒否などされた時は例外が発生する
            End Try

        Next p
        Return w
    End Function

    Private Sub 変換開始ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 変換開始ボタン.Click

        メッセージ表示.BackColor = SystemColors.Window
        メッセージ表示.Text = ""

        Dim cnter As Integer
        Dim p As Integer
        Dim b As Integer
        Dim b_cnt As Integer
        Dim TEMP_W As String
        Dim kaisu As Integer
        Dim start_time As Long
        Dim back_color As Color
        Dim ブランク位置 As Integer
        Dim cnter_y As Integer
        Dim i As Integer
        Dim 復元音量 As Integer

        ' DoEvents inside this method can dispatch another click, so a second start is refused
        ' here.
        If 変換実行中 = 1 Then
            Exit Sub
        End If

        出力フォルダー名指定SW = 0

        最大起動数 = CInt(Trim(最大起動数表示.Text))
        If 曲毎最長演奏秒表示.Text = "" Then
            メッセージ表示.BackColor = Color.Yellow
            メッセージ表示.Text = "曲毎最長演奏秒表示を指定下さい"
            サウンド出力(4)
            Exit Sub
        End If
        曲毎最長演奏秒表示.Text = Trim(曲毎最長演奏秒表示.Text)
        ブランク位置 = InStr(曲毎最長演奏秒表示.Text, ":", CompareMethod.Text)
        ' m:ss is split at the colon: "1:30" gives 1 * 60 + 30 = 90, and plain "90" also gives 90.
        If ブランク位置 = 0 Then
            曲毎最長演奏秒 = CInt(曲毎最長演奏秒表示.Text)
        Else
            曲毎最長演奏秒 = Mid(曲毎最長演奏秒表示.Text, 1, ブランク位置 - 1) * 60 + Mid(曲毎最長演奏秒表示.Text, ブランク位置 + 1, 曲毎最長演奏秒表示.Text.Length - ブランク位置)
        End If


        ' The totals come from 選択ファイル数取得, so they are already current for the checked rows.
        If 全選択ファイル数 = 0 Then
            メッセージ表示.BackColor = Color.Yellow
            メッセージ表示.Text = "ＮＳＦファイルが１件も選択されていません"
            サウンド出力(4)
            Exit Sub
        End If

        選択ファイル数表示.Text = Format(全選択ファイル数, "##0")
        出力ファイル数表示.Text = Format(全選択総曲数, "##,##0")

        ' With an output folder chosen, it must be non-empty and already exist.
        If NSFと同じフォルダーに書く.Checked = False Then
            If 出力フォルダー名.Text = "" Then
                メッセージ表示.Text = "出力フォルダー名を入力下さい"
                メッセージ表示.BackColor = Color.Yellow

                サウンド出力(4)

                Exit Sub

            End If

            If System.IO.Directory.Exists(出力フォルダー名.Text) = False Then

                メッセージ表示.BackColor = Color.Yellow
                メッセージ表示.Text = "「" & 出力フォルダー名.Text & "」がみつかりません"
                サウンド出力(4)
                Exit Sub

            End If

            出力フォルダー名指定SW = 1

        End If

        ' For MP3 in a 32-bit process the child is told 0 (WAV), and wav_to_mp3 encodes each file
        ' afterwards. A 64-bit process passes 1 through.
        If vol_wav_kbn_sw = 1 Then ' mp3の場合
            If サイズ６４ = 0 Then
                PutIni("pasofami_win", "vol_wav_kbn_sw", "0", 実行パス名 & "\pasofami.ini")
            Else
                PutIni("pasofami_win", "vol_wav_kbn_sw", "1", 実行パス名 & "\pasofami.ini")
            End If
        Else
            PutIni("pasofami_win", "vol_wav_kbn_sw", vol_wav_kbn_sw, 実行パス名 & "\pasofami.ini")
        End If

        PutIni("pasofami_win", "nsf_prm_max", 曲毎最長演奏秒表示.Text, 実行パス名 & "\pasofami.ini")
        PutIni("pasofami_win", "nsf_prm_fed", フエードアウト秒.Text, 実行パス名 & "\pasofami.ini")

        Dim bank_wk As String
        ' For WAV and MP3 the sixth character of sw becomes "5", snd_ppp_sw_01 to 16 are set to 1
        ' and snd_pp2_sw_01 to 08 are set to 0. MIDI does the reverse with "0". Format "0#" gives
        ' two-digit keys.
        bank_wk = GetIni("pasofami_win", "sw", "", 実行パス名 & "\pasofami.ini")
        If (vol_wav_kbn_sw = 0 Or vol_wav_kbn_sw = 1) Then
            Mid(bank_wk, 6, 1) = "5"
            PutIni("pasofami_win", "sw", bank_wk, 実行パス名 & "\pasofami.ini")

            For cnter = 0 To &HF
                PutIni("pasofami_win", "snd_ppp_sw_" & Format(cnter + 1, "0#"), "1", 実行パス名 & "\pasofami.ini")
            Next
            For cnter = 0 To 7
                PutIni("pasofami_win", "snd_pp2_sw_" & Format(cnter + 1, "0#"), "0", 実行パス名 & "\pasofami.ini")
            Next
        End If
        If (vol_wav_kbn_sw = 2) Then
            Mid(bank_wk, 6, 1) = "0"
            PutIni("pasofami_win", "sw", bank_wk, 実行パス名 & "\pasofami.ini")

            For cnter = 0 To &HF
                PutIni("pasofami_win", "snd_ppp_sw_" & Format(cnter + 1, "0#"), "0", 実行パス名 & "\pasofami.ini")
            Next
            For cnter = 0 To 7
                PutIni("pasofami_win", "snd_pp2_sw_" & Format(cnter + 1, "0#"), "1", 実行パス名 & "\pasofami.ini")
            Next
        End If

        変換開始ボタン.Enabled = False
        変換中止ボタン.Enabled = True

        サウンド出力(2)

        変換実行中 = 1

        ' Checked rows are cleared and painted yellow, then the list is sorted by column 0 and
        ' renumbered before any launch.
        back_color = 変換開始ボタン.BackColor
        変換開始ボタン.BackColor = Color.Red

        ListView1.BeginUpdate()
        For cnter = 0 To ListView1.Items.Count - 1
            If ListView1.Items(cnter).Checked = True Then
                ListView1.Items(cnter).SubItems(6).Text = ""
                ListView1.Items(cnter).SubItems(7).Text = ""
                ListView1.Items(cnter).SubItems(8).Text = ""
                ListView1.Items(cnter).SubItems(9).Text = ""
                ListView1.Items(cnter).BackColor = Color.Yellow
                For b_cnt = 0 To ListView1.Columns.Count - 1
                    ListView1.Items(cnter).SubItems(b_cnt).BackColor = Color.Yellow
                Next
                My.Application.DoEvents()
            End If

        Next
        ' ソート順を指定する
        Me.ListView1.ListViewItemSorter = New ListViewItemComparer(0)
        ' リストビューをソートする
        Me.ListView1.Sort()
        My.Application.DoEvents()


        For cnter = 0 To ListView1.Items.Count - 1
            TEMP_W = Format(cnter + 1, "##0")
            ListView1.Items.Item(cnter).SubItems(0).Text = TEMP_W
        Next

        ListView1.EndUpdate()
        My.Application.DoEvents()

        メッセージ表示.Text = "変換中です "
        Application.DoEvents()

        実績選択ファイル数 = 0
        実績選択総曲数 = 0

        ' Volume is 0 for the whole run and restored at the end.
        AudioMixerHelper.SetVolume(0)

        全開始時刻 = DateTime.Now
        全開始時刻表示.Text = Format(Now, "HH:mm:ss")
        全終了時刻表示.Text = ""

        ' Timer1 drives the elapsed-time displays and the per-file timeout while the loop below
        ' waits.
        Timer1.Enabled = True


        ' Exit For in the Do loop below leaves this For, so a cancel during the wait skips the
        ' remaining files and the current file's result columns.
        For 選択番号 = 0 To ListView1.Items.Count - 1
            If キャンセル Then
                Exit For
            End If

            If ListView1.Items.Item(選択番号).Checked = False Then
                Continue For
            End If

            選択フォルダ名 = ListView1.Items(選択番号).SubItems(1).Text
            選択ファイル名 = ListView1.Items(選択番号).SubItems(2).Text
            選択総曲数 = CInt(ListView1.Items(選択番号).SubItems(4).Text)

            変換中No.Text = Format(選択番号 + 1, "000")
            変換中ファイル名.Text = 選択ファイル名

            入力ＮＳＦファイル名 = 選択フォルダ名 & "\" & 選択ファイル名 & ".NSF"
            作成フォルダー名 = 選択フォルダ名 & "\" & 選択ファイル名 & "\"
            ' Folder F and base name N give F\N\ as the output folder. An explicit output folder
            ' replaces F.
            If 出力フォルダー名指定SW = 1 Then
                作成フォルダー名 = 出力フォルダー名.Text & "\" & 選択ファイル名 & "\"
            End If

            If System.IO.Directory.Exists(作成フォルダー名) = False Then
                System.IO.Directory.CreateDirectory(作成フォルダー名)
            End If

            ファイル毎開始時刻 = DateTime.Now
            開始時刻表示.Text = Format(Now, "HH:mm:ss")
            終了時刻表示.Text = ""
            所要時間表示.Text = ""

            起動数 = 0
            完了数 = 0
            全ソング終了フラグ = 0

            ' At most 最大起動数 songs start at once. For example, 12 songs with 最大起動数 3 launch 3 here,
            ' and WndProc starts the other 9 as earlier ones finish.
            If 選択総曲数 > 最大起動数 Then
                kaisu = 最大起動数
            Else
                kaisu = 選択総曲数
            End If


            選択ファイル数表示.Text = Format(実績選択ファイル数, "#,##0") & " / " & Format(全選択ファイル数, "#,##0")

            ListView1.Items(選択番号).BackColor = Color.OrangeRed

            For b_cnt = 0 To ListView1.Columns.Count - 1
                ListView1.Items(選択番号).SubItems(b_cnt).BackColor = Color.OrangeRed
            Next

            My.Application.DoEvents()
            ListView1.EnsureVisible(選択番号)
            My.Application.DoEvents()

            ロックＳＷ = 1
            起動数 = 0
            ' Each launch passes "file,index" or "file,index,outfolder\" in one quoted argument,
            ' with index 000, 001 and so on from 起動数. ロックＳＷ stays 1 for the whole loop, and 300 ms
            ' separate the launches.
            For 初期起動数 = 0 To kaisu - 1

                If キャンセル Then
                    GoTo 変換中断
                End If
                'お気に入りからお気に入りファイルを読込んで変換依頼

                If NSFと同じフォルダーに書く.Checked = True Then
                    パソファミ起動パラメータ = 入力ＮＳＦファイル名 & "," & Format(起動数, "000")
                Else
                    パソファミ起動パラメータ = 入力ＮＳＦファイル名 & "," & Format(起動数, "000") & "," & 作成フォルダー名 & "\" ' \\ before the closing quote is one \
                End If

                プロセス名 = Process.Start(パソファミフルファイル名, """" & パソファミ起動パラメータ & """")
                プロセス名.PriorityClass = System.Diagnostics.ProcessPriorityClass.Normal

                曲毎開始時刻 = DateTime.Now

                System.Threading.Thread.Sleep(300)

                起動数 = 起動数 + 1
                起動数表示.Text = Format(起動数, "##0") & " / " & Format(選択総曲数, "##0")
                完了数表示.Text = Format(完了数, "##0") & " / " & Format(選択総曲数, "##0")

                ログ出力("起動:" & 起動数)
            Next
            ロックＳＷ = 0

            起動数表示.Text = Format(起動数, "##0") & " / " & Format(選択総曲数, "##0")
            完了数表示.Text = Format(完了数, "##0") & " / " & Format(選択総曲数, "##0")

            My.Application.DoEvents()

            ' Polls once a second, pumping messages so WndProc and Timer1 can run. Only 全ソング終了フラグ
            ' or キャンセル end the wait.
            Do While True
                If キャンセル Then
                    Exit For
                End If
                My.Application.DoEvents()
                System.Threading.Thread.Sleep(1000)
                起動数表示.Text = Format(起動数, "##0") & " / " & Format(選択総曲数, "##0")
                完了数表示.Text = Format(完了数, "##0") & " / " & Format(選択総曲数, "##0")
                My.Application.DoEvents()
                If 全ソング終了フラグ = 1 Then
                    Exit Do
                End If

            Loop
            実績選択ファイル数 = 実績選択ファイル数 + 1
            選択ファイル数表示.Text = Format(実績選択ファイル数, "#,##0") & " / " & Format(全選択ファイル数, "#,##0")

            ファイル毎終了時刻 = DateTime.Now
            終了時刻表示.Text = Format(Now, "HH:mm:ss")
            時刻差 = DateDiff(DateInterval.Second, ファイル毎開始時刻, ファイル毎終了時刻)

            時差 = CInt(時刻差 \ 3600)
            分差 = CInt(時刻差 \ 60) Mod 60
            秒差 = CInt(時刻差 Mod 60) Mod 60

            所要時間表示.Text = Format(時差, "00") & ":" & Format(分差, "00") & ":" & Format(秒差, "00")

            ' Records start, end, duration and completed/total in columns 6 to 9, then paints the
            ' row lime.
            ListView1.Items(選択番号).SubItems(6).Text = 開始時刻表示.Text
            ListView1.Items(選択番号).SubItems(7).Text = 終了時刻表示.Text
            ListView1.Items(選択番号).SubItems(8).Text = 所要時間表示.Text
            ListView1.Items(選択番号).SubItems(9).Text = 完了数表示.Text

            ListView1.Items(選択番号).BackColor = Color.Lime
            For b_cnt = 0 To ListView1.Columns.Count - 1
                ListView1.Items(選択番号).SubItems(b_cnt).BackColor = Color.Lime
            Next

            ' MP3 encoding runs after each file only in a 32-bit process with MP3 chosen.
            If サイズ６４ = 0 And MP3出力.Checked = True Then
                Call wav_to_mp3(作成フォルダー名)
            End If



        Next
変換中断:
        ' Reached after the last file, after a cancel from the wait loop, or through GoTo from the
        ' launch loop.
        Timer1.Enabled = False
        変換実行中 = 0

        ' A cancel leaves children running, so they are killed here.
        If キャンセル = 1 Then
            p = プロセス実行中チェック(Trim(パソファミフルファイル名))
        End If

        開始時刻表示.Text = ""
        終了時刻表示.Text = ""
        所要時間表示.Text = ""
        起動数表示.Text = ""
        完了数表示.Text = ""

        全終了時刻 = DateTime.Now
        全終了時刻表示.Text = Format(Now, "HH:mm:ss")
        ' Seconds are split into h:mm:ss. For example, 3725 seconds shows as 01:02:05.
        start_time = DateDiff(DateInterval.Second, 全開始時刻, 全終了時刻)

        時刻差 = DateDiff(DateInterval.Second, 全開始時刻, 全終了時刻)

        時差 = CInt(時刻差 \ 3600)
        分差 = CInt(時刻差 \ 60) Mod 60
        秒差 = CInt(時刻差 Mod 60) Mod 60

        全所要時間表示.Text = Format(時差, "00") & ":" & Format(分差, "00") & ":" & Format(秒差, "00")

        変換中No.Text = ""
        変換中ファイル名.Text = ""
        変換開始ボタン.BackColor = back_color

        復元音量 = 初期音量
        ' A starting volume under 500 is raised by 10000 before restoring; for example, 300
        ' becomes 10300. FormClosing restores the raw value instead.
        If 復元音量 < 500 Then
            復元音量 = 復元音量 + 10000
        End If
        AudioMixerHelper.SetVolume(復元音量)
        メッセージ表示.Text = "変換が終了ました"

        サウンド出力(キャンセル)

        変換開始ボタン.Enabled = True
        変換中止ボタン.Enabled = False

        ' The end sound above uses キャンセル as its kind, so 0 plays the normal end sound and 1 plays
        ' another.
        If キャンセル Then
            メッセージ表示.Text = "キャンセル要求の為に終了しました"
            メッセージ表示.BackColor = Color.Yellow
        Else
            メッセージ表示.Text = "全件終了しました"
        End If

        ' リストビューの行を２色で塗り分ける
        Call リストビュー２色設定(ListView1, Color.Aquamarine, Color.LightYellow)

        ' Power-off happens only after an uncancelled run with the option checked. AdjustToken
        ' must run first to enable the shutdown privilege, and EWX_FORCE does not wait for other
        ' programs.
        If キャンセル = 0 And 変換終了時にシャットダウン.Checked Then

            AdjustToken()
            ExitWindowsEx(ExitWindows.EWX_POWEROFF Or ExitWindows.EWX_FORCE, 0)
        End If

        キャンセル = 0

    End Sub

    ''' <summary>
    ''' A message counts as one finished song only while a conversion runs with no cancel pending,
    ''' as WM_COMMAND with WParam 9999, and while the current file is not already finished. Every
    ''' message, counted or not, still reaches MyBase.WndProc at next_step.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' メッセージ処理

        If 変換実行中 = 0 Then
            GoTo next_step
        End If

        If キャンセル Then
            GoTo next_step
        End If
        If m.Msg <> WM_COMMAND Then
            GoTo next_step
        End If
        If m.WParam <> CType(9999, IntPtr) Then
            GoTo next_step
        End If
        If 全ソング終了フラグ = 1 Then
            GoTo next_step
        End If
        ロックＳＷ = 1
        完了数 = 完了数 + 1

        実績選択総曲数 = 実績選択総曲数 + 1
        起動数表示.Text = Format(起動数, "##0") & " / " & Format(選択総曲数, "##0")
        完了数表示.Text = Format(完了数, "##0") & " / " & Format(選択総曲数, "##0")

        出力ファイル数表示.Text = Format(実績選択総曲数, "##,##0") & " / " & Format(全選択総曲数, "##,##0")

        ログ出力("完了:" & 完了数)


        ' When every song of the file is done, leftover children are killed and the flag releases
        ' the wait loop. ロックＳＷ is left at 1 on this path.
        If 完了数 >= 選択総曲数 Then
            終了時刻表示.Text = Format(Now, "HH:mm:ss")
            Call プロセス実行中チェック(Trim(パソファミフルファイル名))
            全ソング終了フラグ = 1
            My.Application.DoEvents()

            GoTo next_step
        End If

        ロックＳＷ = 0

        ' Once every song has been launched nothing more starts. Otherwise one new launch replaces
        ' the finished one, so up to 最大起動数 keep running.
        If 起動数 >= 選択総曲数 Then
            GoTo next_step
        End If

        'お気に入りからお気に入りファイルを読込んで変換依頼
        If NSFと同じフォルダーに書く.Checked = True Then
            パソファミ起動パラメータ = 入力ＮＳＦファイル名 & "," & Format(起動数, "000")
        Else
            パソファミ起動パラメータ = 入力ＮＳＦファイル名 & "," & Format(起動数, "000") & "," & 作成フォルダー名 & "\" ' \\ before the closing quote is one \
        End If

        プロセス名 = Process.Start(パソファミフルファイル名, """" & パソファミ起動パラメータ & """")
        プロセス名.PriorityClass = System.Diagnostics.ProcessPriorityClass.Normal

        曲毎開始時刻 = DateTime.Now

        起動数 = 起動数 + 1
        ' Launch time is taken before this pause, and Timer1_Tick measures its timeout from that
        ' time.
        System.Threading.Thread.Sleep(200)
        起動数表示.Text = Format(起動数, "##0") & " / " & Format(選択総曲数, "##0")

        ログ出力("起動:" & 起動数)

        My.Application.DoEvents()
next_step:
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Plays one embedded wave chosen by 区分 from 0 to 4 and blocks until it ends, because of
    ''' WaitToComplete. Any other 区分 leaves the resource name empty. The Function returns its
    ''' default 0.
    ''' </summary>
    Public Function サウンド出力(ByVal 区分 As Integer) As Integer
        ' 音楽再生

        player = New System.Media.SoundPlayer("G:\ＮＳＦ一括高速曲毎変換\001.mp3")

        Dim Exe As System.Reflection.Assembly = _
        System.Reflection.Assembly.GetExecutingAssembly()
        Dim strResName As String = ""
        If 区分 = 0 Then strResName = Exe.GetName().Name & ".REMINDER.WAV"
        If 区分 = 1 Then strResName = Exe.GetName().Name & ".Loopo_d.wav"
        If 区分 = 2 Then strResName = Exe.GetName().Name & ".tin.wav"
        If 区分 = 3 Then strResName = Exe.GetName().Name & ".OK.wav"
        If 区分 = 4 Then strResName = Exe.GetName().Name & ".dame.wav"

        Dim strm As System.IO.Stream = _
        Exe.GetManifestResourceStream(strResName)

        My.Computer.Audio.Play(strm, AudioPlayMode.WaitToComplete)

    End Function

    ''' <summary>
    ''' Sums column 4 of the checked rows. For example, rows with 5 and 12 songs give 2 files and 17
    ''' songs.
    ''' </summary>
    Private Sub 選択ファイル数取得()
        Dim cnter As Integer

        全選択ファイル数 = 0
        全選択総曲数 = 0

        For cnter = 0 To ListView1.Items.Count - 1
            If ListView1.Items.Item(cnter).Checked = False Then
                Continue For
            End If
            全選択総曲数 = CInt(全選択総曲数 + CDbl(ListView1.Items(cnter).SubItems(4).Text))
            全選択ファイル数 = 全選択ファイル数 + 1
        Next

        選択ファイル数表示.Text = Format(全選択ファイル数, "#,##0")
        出力ファイル数表示.Text = Format(全選択総曲数, "##,##0")

    End Sub

    ' マウス還打ちでのリスト非選択防止処理
    Private Sub ListView1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseClick

        Dim li As ListViewItem

        ' 左側16ドット分はチェックマークの為の制御で操作不可にする。
        ' 最左１６ドットをクリックした場合は、マウスクリックイベントは処理しない
        If e.X < 16 Then
            Exit Sub
        End If

        ' マウス還打ちの場合は 一度無視する。
        If mouse_sw = 1 Then
            Exit Sub
        End If

        ' A left click outside the check strip flips every selected row. Each flip raises
        ' ItemChecked, which recounts the totals.
        For Each li In ListView1.SelectedItems
            If li.Checked = True Then
                li.Checked = False
            Else
                li.Checked = True
            End If
        Next ' l

    End Sub

    ' マウスダブル還打ち処理
    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick

        ' fname comes from the last selected row. 指定カラム開始位置 is never assigned and stays 0, so any
        ' double-click right of the 16-pixel strip goes on to the launch.
        Dim 指定カラム開始位置 As Integer
        Dim li As ListViewItem
        Dim fname As String = ""

        ' 左側16ドット分はチェックマークの為の制御で操作不可にする。
        ' 最左１６ドットをクリックした場合はダブルクリック処理しない
        If e.X < 16 Then
            Exit Sub
        End If


        For Each li In ListView1.SelectedItems
            fname = Trim(li.SubItems.Item(1).Text) & "\" & Trim(li.SubItems.Item(2).Text) & ".NSF"
        Next ' l

        If File.Exists(fname) = False Then
            MsgBox("選択したファイルが見つかりません　" & fname)
            Exit Sub
        End If

        If e.X > 指定カラム開始位置 Then

            ' Running children are killed before the single-file launch with the file's path as
            ' the only argument.
            Call プロセス実行中チェック(Trim(パソファミフルファイル名))

            System.Diagnostics.Process.Start(パソファミフルファイル名, """" & fname & """")      ' パソファミ起動

        End If

    End Sub

    ''' <summary>
    ''' Same launch as the double-click, but without the click-position checks.
    ''' </summary>
    Private Sub ＮＳＦプレイヤToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ＮＳＦプレイヤToolStripMenuItem.Click

        Dim li As ListViewItem
        Dim fname As String = ""


        For Each li In ListView1.SelectedItems
            fname = Trim(li.SubItems.Item(1).Text) & "\" & Trim(li.SubItems.Item(2).Text) & ".NSF"
        Next ' l

        If File.Exists(fname) = False Then
            MsgBox("選択したファイルが見つかりません　" & fname)
            Exit Sub
        End If


        Call プロセス実行中チェック(Trim(パソファミフルファイル名))


        System.Diagnostics.Process.Start(パソファミフルファイル名, """" & fname & """")      ' パソファミ起動


    End Sub

    ''' <summary>
    ''' Resolves the output folder the same way the conversion does, from the last selected row.
    ''' "/e," opens Explorer with its folder pane.
    ''' </summary>
    Private Sub 出力フォルダを開くToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 出力フォルダを開くToolStripMenuItem.Click


        Dim li As ListViewItem
        Dim fname As String = ""

        For Each li In ListView1.SelectedItems
            If NSFと同じフォルダーに書く.Checked = True Then
                fname = Trim(li.SubItems.Item(1).Text) & "\" & Trim(li.SubItems.Item(2).Text)
            Else
                fname = 出力フォルダー名.Text & "\" & Trim(li.SubItems.Item(2).Text)
            End If
        Next ' l


        If Directory.Exists(fname) = False Then
            MsgBox("「" & fname & "」がみつかりません")
            Exit Sub
        End If

        Process1.StartInfo.UserName = ""
        Process1.StartInfo.Arguments = "/e,""" & fname & """"
        Process1.StartInfo.FileName = "Explorer.exe"
        Process1.Start()

    End Sub

    ''' <summary>
    ''' Only the newly checked button of the group writes its code; the unchecking event does
    ''' nothing.
    ''' </summary>
    Private Sub MID出力_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MID出力.CheckedChanged

        If MID出力.Checked = True Then
            vol_wav_kbn_sw = 2
        End If

    End Sub

    Private Sub MP3出力_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MP3出力.CheckedChanged

        If MP3出力.Checked = True Then
            vol_wav_kbn_sw = 1
        End If

    End Sub

    Private Sub WAV出力_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WAV出力.CheckedChanged


        If WAV出力.Checked = True Then
            vol_wav_kbn_sw = 0
        End If

    End Sub
    '
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Refreshes per-file and total elapsed time. It ends the current file when the latest
        ' launch is more than twice 曲毎最長演奏秒 old; with 60, that happens 121 seconds after the last
        ' launch.
        Dim start_time As Long

        ' //  計測時刻（終了時刻）を取得
        Dim 処理時刻 As DateTime
        処理時刻 = DateTime.Now

        start_time = DateDiff(DateInterval.Second, ファイル毎開始時刻, 処理時刻)

        時差 = CInt(start_time \ 3600)
        分差 = CInt(start_time \ 60) Mod 60
        秒差 = CInt(start_time Mod 60) Mod 60

        所要時間表示.Text = Format(時差, "00") & ":" & Format(分差, "00") & ":" & Format(秒差, "00")

        start_time = DateDiff(DateInterval.Second, 全開始時刻, 処理時刻)

        時差 = CInt(start_time \ 3600)
        分差 = CInt(start_time \ 60) Mod 60
        秒差 = CInt(start_time Mod 60) Mod 60

        全所要時間表示.Text = Format(時差, "00") & ":" & Format(分差, "00") & ":" & Format(秒差, "00")

        start_time = DateDiff(DateInterval.Second, 曲毎開始時刻, 処理時刻)
        ' Pumping is skipped while launches or a completion are being handled.
        If ロックＳＷ = 0 Then
            My.Application.DoEvents()
        End If

        If start_time > 曲毎最長演奏秒 * 2 Then
            終了時刻表示.Text = Format(Now, "HH:mm:ss")
            Call プロセス実行中チェック(Trim(パソファミフルファイル名))
            全ソング終了フラグ = 1
        End If

    End Sub

    ''' <summary>
    ''' Only records the request; the loops in 変換開始ボタン_Click act on it at their next check.
    ''' </summary>
    Private Sub 変換中止ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 変換中止ボタン.Click

        If キャンセル Then
            Exit Sub
        End If


        If 変換実行中 = 0 Then
            Exit Sub
        End If

        キャンセル = 1
        MsgBox("キャンセル要求を受け付けました")

    End Sub

    Private Sub メッセージ表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles メッセージ表示.Click


        メッセージ表示.Text = ""
        メッセージ表示.BackColor = SystemColors.Window
    End Sub

    'マウスのクリックをテストする Click処理の方で検出できなかった対策
    Private Sub ListView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDown

        ' Left resets mouse_sw and right sets it. Other buttons keep the previous value.
        If e.Button = MouseButtons.Left Then
            mouse_sw = 0
        End If

        If e.Button = MouseButtons.Right Then
            mouse_sw = 1
        End If

    End Sub

    ''' <summary>
    ''' Starts the dialog at the current text, and changes the box only on OK.
    ''' </summary>
    Private Sub ＮＳＦフォルダー参照_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ＮＳＦフォルダー参照.Click

        Dim FolderBrowserDialog1 As New FolderBrowserDialog

        With FolderBrowserDialog1
            .Description = "ＮＳＦフォルダを指定してください。"                       'ダイアログの上部に表示する説明(任意)
            .RootFolder = System.Environment.SpecialFolder.Desktop      'ルートをデスクトップに( 任意 )
            .SelectedPath = NSFフォルダー名.Text                      'デフォルトのフォルダを指定( 任意 )
            .ShowNewFolderButton = True                                'フォルダの新規作成ボタンを表示(ni_default=true)
        End With

        If FolderBrowserDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            NSFフォルダー名.Text = FolderBrowserDialog1.SelectedPath
        End If

    End Sub

    Private Sub 出力フォルダー参照_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 出力フォルダー参照.Click

        Dim FolderBrowserDialog1 As New FolderBrowserDialog

        With FolderBrowserDialog1
            .Description = "出力フォルダを指定してください。"                       'ダイアログの上部に表示する説明(任意)
            .RootFolder = System.Environment.SpecialFolder.Desktop      'ルートをデスクトップに( 任意 )
            .SelectedPath = 出力フォルダー名.Text                      'デフォルトのフォルダを指定( 任意 )
            .ShowNewFolderButton = True                                'フォルダの新規作成ボタンを表示(ni_default=true)
        End With

        If FolderBrowserDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            出力フォルダー名.Text = FolderBrowserDialog1.SelectedPath
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer
        メッセージ表示.Text = CStr(i)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub
    ''' <summary>
    ''' Each WindowStyle assignment replaces the one before it, so Maximized is what Process.Start
    ''' receives.
    ''' </summary>
    Private Sub プロセス起動()
        Dim si As New System.Diagnostics.ProcessStartInfo()

        si.FileName = "Notepad"  '必須です。起動したいプログラム
        si.Arguments = "C:\Hoge.txt" '引数
        si.CreateNoWindow = True '動かない
        si.UseShellExecute = False '動かない
        si.ErrorDialog = True  '動かない
        si.ErrorDialogParentHandle = Me.Handle '動かない

        si.Verb = "Open" '動かない
        si.WorkingDirectory = "C:\Hoge\" '動かない

        si.WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal '動かない':Normal
        si.WindowStyle = System.Diagnostics.ProcessWindowStyle.Hidden '動かない:Hidden
        si.WindowStyle = System.Diagnostics.ProcessWindowStyle.Minimized '動かない:Minimized
        si.WindowStyle = System.Diagnostics.ProcessWindowStyle.Maximized '動かない:Maximized

        System.Diagnostics.Process.Start(si)


    End Sub

    ''' <summary>
    ''' Opens the settings window without waiting, so this form stays usable.
    ''' </summary>
    Private Sub ＭＰ３設定ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ＭＰ３設定ボタン.Click

        Dim oｳｨﾝﾄﾞｳ As ＭＰ３設定


        oｳｨﾝﾄﾞｳ = New ＭＰ３設定

        oｳｨﾝﾄﾞｳ.Show()
    End Sub

    ''' <summary>
    ''' For each WAV it deletes any MP3 of the same name, converts, then deletes the WAV only when
    ''' GOGO_RTN returns 0.
    ''' </summary>
    Private Sub wav_to_mp3(ByVal WAVフォルダー名 As String)

        ' フォルダー内のファイル検索を行う

        Dim cnter As Integer
        Dim f_list As New ArrayList
        Dim IO_WAV As String
        Dim IO_MP3 As String
        Dim つぎの位置 As Integer
        Dim MSG_保存 As String
        Dim wav_to_mp3_rtn_code As Integer

        ' The status text is saved and restored after every file is done.
        MSG_保存 = メッセージ表示.Text

        GetAllFiles(WAVフォルダー名, "*.WAV", f_list)
        For cnter = 0 To f_list.Count - 1


            IO_WAV = CStr(f_list(cnter))
            IO_MP3 = Path.ChangeExtension(IO_WAV, ".mp3")
            If System.IO.File.Exists(IO_MP3) Then
                File.Delete(IO_MP3)
            End If

            つぎの位置 = InStr(IO_MP3, ".mp3", CompareMethod.Text)
            メッセージ表示.Text = MSG_保存 & " " & Mid(IO_MP3, つぎの位置 - 3, 3)
            ' The status just before this pump is the saved text plus the three characters in
            ' front of ".mp3". For example, a name ending 007.mp3 adds 007.
            My.Application.DoEvents()

            wav_to_mp3_rtn_code = GOGO_RTN(CStr(f_list(cnter)), IO_MP3)

            ' A nonzero code shows one message box per file and keeps the WAV.
            If wav_to_mp3_rtn_code <> 0 Then
                MsgBox("ＭＰ３変換エラー：" & wav_to_mp3_rtn_code)
            End If

            If wav_to_mp3_rtn_code = 0 AndAlso System.IO.File.Exists(CStr(f_list(cnter))) Then
                File.Delete(CStr(f_list(cnter)))
            End If

        Next


        メッセージ表示.Text = MSG_保存
        My.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Enables the shutdown privilege on this process's own token, which ExitWindowsEx needs to
    ''' power off. This is done only on NT platforms.
    ''' </summary>
    Public Sub AdjustToken()
        Const TOKEN_ADJUST_PRIVILEGES As Integer = &H20
        Const TOKEN_QUERY As Integer = &H8
        Const SE_PRIVILEGE_ENABLED As Integer = &H2
        Dim procHandle As IntPtr
        Dim tokenHandle As IntPtr = IntPtr.Zero

        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            procHandle = GetCurrentProcess()
            OpenProcessToken(procHandle, TOKEN_ADJUST_PRIVILEGES Or TOKEN_QUERY, tokenHandle)
            Dim tp As New TOKEN_PRIVILEGES
            tp.Attributes = SE_PRIVILEGE_ENABLED
            tp.PrivilegeCount = 1
            ' Nothing as the system name looks up the LUID on the local machine.
            LookupPrivilegeValue(Nothing, "SeShutdownPrivilege", tp.Luid)
            AdjustTokenPrivileges(tokenHandle, False, tp, 0, IntPtr.Zero, IntPtr.Zero)
        End If
    End Sub
End Class
