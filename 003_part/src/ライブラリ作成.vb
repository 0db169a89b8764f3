' Scans the checked drives or the registered folders for files whose extensions are checked, and
' lists each hit in ListView3 with its path, extension, extracted title text, timestamp, size and
' a check mark. The list can be saved to, or reloaded from, a tab-separated Shift-JIS text file
' named after the current library and the selected purpose name. Load restores checkbox states
' from the ini file and then uses Timer1 to reload any saved list; FormClosed writes those states
' back. ドライブ検索_Click checks the selection, fills the shared extension search arrays and calls the
' recursive ファイル名取得 for each root, with 検索終了処理 in a Finally block to restore the controls. The
' search runs on the UI thread, so Application.DoEvents keeps the stop button responsive, and each
' loop level polls ライブラリ作成検索中止フラグ.
Option Compare Text

''' <summary>
''' Option Compare Text makes every string = comparison in this class ignore case. That covers the
''' extension tests such as exte = "NES", the ▲/▼ suffix checks on column headers, and the
''' drive-name matching in 読込処理.
''' </summary>
Public Class ライブラリ作成
    
    ''' <summary>
    ''' Holds the 終了音 checkbox as 1 or 0 so it can be stored in the ini file.
    ''' </summary>
    Dim サウンド音フラグ As Integer
    ''' <summary>
    ''' Number of entries actually used in the two drive arrays below; 読込処理 rebuilds it from
    ''' ListView1 on every load.
    ''' </summary>
    Dim ドライブ名検索リスト数 As Integer
    ''' <summary>
    ''' Indexes 0 to 26 give 27 slots, so 読込処理 relies on ListView1 holding no more drive rows than
    ''' that.
    ''' </summary>
    Dim ドライブ名検索リスト(26) As String
    ''' <summary>
    ''' Per-drive hit counts, kept parallel to ドライブ名検索リスト by index.
    ''' </summary>
    Dim ドライブ名検索件数(26) As Integer
    ''' <summary>
    ''' Set to 1 for the duration of a search; the ListView3 click handlers ignore input while it is
    ''' 1.
    ''' </summary>
    Dim コンピュータ検索中 As Integer
    ''' <summary>
    ''' Search start time; both Timer2_Tick and 検索終了処理 measure elapsed time from it.
    ''' </summary>
    Dim 開始時刻 As DateTime
    Dim 現在時刻 As DateTime
    ''' <summary>
    ''' Elapsed time in hundredths of a second, derived from whole seconds multiplied by 100.
    ''' </summary>
    Dim 差時間 As Long
    
    ''' <summary>
    ''' Saves each checkbox to the ini file as 1 or 0. Load reads the same section and key names
    ''' back, so any rename must be made in both places.
    ''' </summary>
    Private Sub ライブラリー作成_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ライブラリ作成_sw = 0
        If 終了音.Checked Then
            サウンド音フラグ = 1
        Else
            サウンド音フラグ = 0
        End If
        ' Load reads this key back with a default of 1, so the sound is on until the user turns it
        ' off.
        Call PutIni("ライブラリ作成", "終了音", サウンド音フラグ, iniファイル名)
        If タイトル名を取得.Checked Then
            タイトル名取得フラグ = 1
        Else
            タイトル名取得フラグ = 0
        End If
        Call PutIni("ライブラリ作成", "タイトル名取得", タイトル名取得フラグ, iniファイル名)
        If CRCチェック.Checked Then
            CRCチェック取得フラグ = 1
        Else
            CRCチェック取得フラグ = 0
        End If
        Call PutIni("ライブラリ作成", "CRCチェック取得", CRCチェック取得フラグ, iniファイル名)
        ' Keyed by the current library name, so each library remembers its own purpose-name
        ' selection.
        Call PutIni("ライブラリ作成_用途名リスト選択テキスト", 現在のライブラリ名, 用途名表示.Text, iniファイル名)
        If ドライブ指定チェックボタン.Checked Then
            ドライブ指定チェックフラグ = 1
        Else
            ドライブ指定チェックフラグ = 0
        End If
        ' Only drive mode is saved, per library; Load treats any value other than 1 as folder
        ' mode.
        Call PutIni("ライブラリ作成_ドライブ指定", 現在のライブラリ名, ドライブ指定チェックフラグ, iniファイル名)

    End Sub

    ''' <summary>
    ''' Joins every 用途名リスト entry with commas and stores the result under the library name. For
    ''' example, entries A and B build "A,B," and are trimmed to "A,B".
    ''' </summary>
    Private Sub 用途名リスト書込(ByVal ライブラリ名 As String)
        Dim i As Integer
        Dim j As Integer
        Dim swk As String
        swk = ""
        j = 0
        For i = 0 To 用途名リスト数 - 1
            swk = swk & 用途名リスト(i) & ","
        Next
        ' An empty list leaves swk empty; this guard avoids calling Mid with a length of -1, so an
        ' empty string is stored.
        If swk.Length <> 0 Then
            swk = Mid(swk, 1, swk.Length - 1)
        End If
        Call PutIni("用途名リスト", ライブラリ名, swk, iniファイル名)
    End Sub

    ''' <summary>
    ''' ライブラリ作成_int stays 0 until the very end of Load, so ListView2_ItemChecked and
    ''' ListView3_MouseMove ignore the events raised while the controls are being filled.
    ''' </summary>
    Private Sub ライブラリー作成_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ライブラリ作成_FRM = Me
        ライブラリ作成_sw = 1
        ライブラリ作成_int = 0
        ライブラリ作成_FRM.Text = "ライブラリ作成（ライブラリ : " & 現在のライブラリ名 & ")"
        サウンド音フラグ = GetIni("ライブラリ作成", "終了音", 1, iniファイル名)
        ' Any stored value other than 0 counts as checked.
        If サウンド音フラグ = 0 Then
            終了音.Checked = False
        Else
            終了音.Checked = True
        End If
        タイトル名取得フラグ = GetIni("ライブラリ作成", "タイトル名取得", 1, iniファイル名)
        If タイトル名取得フラグ = 0 Then
            タイトル名を取得.Checked = False
        Else
            タイトル名を取得.Checked = True
        End If
        CRCチェック取得フラグ = GetIni("ライブラリ作成", "CRCチェック取得", 1, iniファイル名)
        If CRCチェック取得フラグ = 0 Then
            CRCチェック.Checked = False
        Else
            CRCチェック.Checked = True
        End If

        ドライブ指定チェックフラグ = GetIni("ライブラリ作成_ドライブ指定", 現在のライブラリ名, 1, iniファイル名)
        ' The default of 1 means a library that has never been saved opens in drive mode.
        If ドライブ指定チェックフラグ = 1 Then
            ドライブ指定チェックボタン.Checked = True
        Else
            フォルダ指定チェックボタン.Checked = True
        End If

        ドライブ表示()
        拡張子リスト作成()
        ライブラリ作成ボタン.Enabled = False
        検索中止ボタン.Enabled = False
        ライブラリ作成完了_SW = 0
        用途名表示処理(用途名表示)
        用途名表示.Text = GetIni("ライブラリ作成_用途名リスト選択テキスト", 現在のライブラリ名, "ディフォルト", iniファイル名)
        ライブラリ作成_FRM.ライブラリ作成ボタン.Text = _
        "「" & 現在のライブラリ名 & "」" & vbCrLf & "「" & 用途名表示.Text & "」" & vbCrLf & _
                "ライブラリ作成"
        ライブラリ作成_FRM.ライブラリ読込ボタン.Text = _
        "「" & 現在のライブラリ名 & "」" & vbCrLf & "「" & 用途名表示.Text & "」" & vbCrLf & _
                "ライブラリ読込"
        ' ToolTip1 carries the help text for individual controls. ToolTip2 shows ListView3 cell
        ' text at once and keeps it visible for 10 seconds.
        ToolTip1.InitialDelay = 100
        ToolTip1.AutoPopDelay = 3000
        ToolTip1.ShowAlways = False
        ToolTip1.ReshowDelay = 100
        ToolTip2.InitialDelay = 0
        ToolTip2.AutoPopDelay = 10000
        ToolTip2.ShowAlways = True
        ToolTip2.ReshowDelay = 0


        ' Timer1 runs 読込処理 after Load returns, once ListView1 and ListView2 have been filled,
        ' because 読込処理 indexes both of them.
        Timer1.Enabled = True
        ライブラリ作成_int = 1
    End Sub

    ''' <summary>
    ''' Rebuilds ListView2 from the first 拡張子リスト数 rows of メインメニュー_frm.ListView2, copying the
    ''' extension text into a row with two blank columns. It then checks each row whose 拡張子リスト_FLG2
    ''' flag is 1.
    ''' </summary>
    Public Sub 拡張子リスト作成()
        Dim i As Integer
        Dim ii As Integer
        Dim str As String()
        ListView2.Items.Clear()
        For i = 0 To 拡張子リスト数 - 1
            ' ReDim creates a new array for every row, so no two ListViewItems share a string
            ' array.
            ReDim str(2)
            str(0) = メインメニュー_frm.ListView2.Items(i).SubItems(0).Text
            str(1) = ""
            str(2) = ""
            ListView2.Items.Add(New ListViewItem(str))
        Next

        ' Checks are applied in a second pass. When this runs after Load, with ライブラリ作成_int at 1,
        ' each change raises ListView2_ItemChecked, which writes the same flag value back.
        For i = 0 To ListView2.Items.Count - 1
            ' 拡張子リスト検索 maps the extension text to its index in the global extension arrays.
            ii = 拡張子リスト検索(ListView2.Items(i).SubItems(0).Text)
            If 拡張子リスト_FLG2(ii) = 1 Then
                ListView2.Items(i).Checked = True
            End If
        Next

        リストビュー２色設定(ListView2, Color.Aquamarine, Color.LightYellow)
    End Sub

    ''' <summary>
    ''' Runs the whole search: validate, confirm, reset state, build the search arrays, walk each
    ''' root, then finish in 検索終了処理.
    ''' </summary>
    Private Sub ドライブ検索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ドライブ検索.Click
        Dim ExeFName As String
        Dim i As Integer
        Dim j As Integer
        Dim iret As Integer
        Dim msg As String
        Dim k As Integer


        ' In drive mode at least one ListView1 row must be checked. In folder mode every flagged
        ' folder must exist and at least one must be flagged.
        If ドライブ指定チェックボタン.Checked Then
            j = 0
            For i = 0 To ListView1.Items.Count - 1
                If ListView1.Items(i).Checked Then
                    j = j + 1
                End If
            Next
            If j = 0 Then
                MsgBox("検索するドライブにはチェックマークをつけて下さい")
                Exit Sub
            End If
        Else
            j = 0
            For i = 0 To フォルダ名指定リスト数 - 1
                If フォルダ名指定フラグ(i) = 1 Then
                    ' The first missing folder stops the search before any counter or list has
                    ' been cleared.
                    If IO.Directory.Exists(フォルダ名指定リスト(i)) = False Then
                        MsgBox("指定したフォルダー「" & フォルダ名指定リスト(i) & " 」が見つかりません")
                        Exit Sub
                    Else
                        j = j + 1
                    End If
                End If
            Next
            If j = 0 Then
                MsgBox("「フォルダ名指定」ボタンで検索するフォルダにはチェックマークをつけて下さい")
                Exit Sub
            End If
        End If
        ' At least one extension row must be checked, whichever mode is in use.
        j = 0
        For i = 0 To ListView2.Items.Count - 1
            If ListView2.Items(i).Checked Then
                j = j + 1
            End If
        Next
        If j = 0 Then
            MsgBox("検索する拡張子にはチェックマークをつけて下さい")
            Exit Sub
        End If

        ' The archive DLL name depends on ビット６４. When ライブラリチェック does not return 1, the archive
        ' checkbox is cleared and the search continues without that archive type.
        ExeFName = ""
        If ZIPチェック.Checked Then
            If ビット６４ = 0 Then
                ExeFName = "UNZIP32.DLL"
            Else
                ExeFName = "LMZIP64.DLL"
            End If
            k = ライブラリチェック(ExeFName)
            If k <> 1 Then
                MsgBox("ZIPファイル解凍用の「" & ExeFName & "」が見つかりません。" & vbCrLf & _
                        "実行EXEフォルダーに入れてください。" & vbCrLf & _
                        "「ZIPファイルも検索」のチェック を外します")
                ZIPチェック.Checked = False
            End If
        End If
        ' ExeFName is reused for the LZH check, so it holds whichever DLL name was tested last.
        If LZHチェック.Checked Then
            If ビット６４ = 0 Then
                ExeFName = "UNLHA32.DLL"
            Else
                ExeFName = "LMLHA64.DLL"
            End If
            k = ライブラリチェック(ExeFName)
            If k <> 1 Then
                MsgBox("LZHファイル解凍用の「" & ExeFName & "」が見つかりません。" & vbCrLf & _
                        "実行EXEフォルダーに入れてください。" & vbCrLf & _
                        "「LZHファイルも検索」のチェック を外します")
                LZHチェック.Checked = False
            End If
        End If

        ' Builds the confirmation text from the same selection that will be searched; answering No
        ' leaves all state untouched.
        If ドライブ指定チェックボタン.Checked Then
            msg = "今から指定したドライブ " & vbCrLf & vbCrLf
            For i = 0 To ListView1.Items.Count - 1
                If ListView1.Items(i).Checked Then
                    msg = msg & " ドライブ：" & "　「" & ListView1.Items(i).SubItems(0).Text & "」" & vbCrLf
                End If
            Next
        Else
            msg = "今から「フォルダ名指定」で指定したフォルダ " & vbCrLf & vbCrLf
            For i = 0 To フォルダ名指定リスト数 - 1
                If フォルダ名指定フラグ(i) = 1 Then
                    msg = msg & " フォルダ名 :「" & フォルダ名指定リスト(i) & "」" & vbCrLf
                End If
            Next
        End If

        msg = msg & vbCrLf & "の検索を行いますが宜しいですか？"
        iret = MsgBox(msg, MsgBoxStyle.YesNo)
        If iret = vbNo Then Exit Sub
        ' Clears the result list and the counters only after confirmation, so a cancelled search
        ' keeps the previous results.
        ListView3.Items.Clear()
        検出ファイル数 = 0
        検索ファイル数 = 0
        リストＮＯ = 0
        検索ドライブ表示.Text = ""
        検出フォルダー名表示.Text = ""
        検出ファイル名表示.Text = ""
        検出ファイル数表示.Text = Format(検出ファイル数, "0")
        検索ファイル数表示.Text = Format(検索ファイル数, "0")

        ' Inputs are disabled because the DoEvents calls during the search let the user interact
        ' with the form; changing checks mid-search would change the sets the loops iterate.
        ListView1.Enabled = False
        ListView2.Enabled = False
        ドライブ検索.Enabled = False
        ' Clears the count column of both lists; the search fills it again per drive and per
        ' extension.
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).SubItems(1).Text = ""
        Next
        For i = 0 To ListView2.Items.Count - 1
            ListView2.Items(i).SubItems(1).Text = ""
        Next
        ライブラリ作成検索フラグ = 1   '        検索中フラグ
        ライブラリ作成検索中止フラグ = 0

        ' 検索終了処理 must re-enable every control disabled here, so the two lists have to change
        ' together.
        ZIPチェック.Enabled = False
        LZHチェック.Enabled = False
        タイトル名を取得.Enabled = False
        CRCチェック.Enabled = False
        チェック分を指定フォルダにコピー.Enabled = False
        チェック分を指定フォルダに移動.Enabled = False
        チェック分をリストから削除.Enabled = False
        ライブラリ読込ボタン.Enabled = False
        タイトル名を取得.Enabled = False
        ドライブ指定チェックボタン.Enabled = False
        フォルダ指定チェックボタン.Enabled = False
        フォルダー名指定ボタン.Enabled = False
        重複ファイルチェックボタン.Enabled = False
        ライブラリ作成ボタン.Enabled = False
        用途名編集ボタン.Enabled = False
        検索中表示.Visible = True
        検索中止ボタン.Enabled = True
        ' 作成 flag mirrors the checkbox into the shared value for other code; ファイル名取得 itself reads
        ' the checkbox directly.
        If タイトル名を取得.Checked Then
            タイトル名取得フラグ = 1
        Else
            タイトル名取得フラグ = 0
        End If
        拡張子検索リスト数 = 0
        ' Fills the parallel search arrays for each checked extension: the text, its ListView2 row
        ' index, a zero count and the type from 拡張子リスト_OPT1. Type 1 later sends the file to
        ' Directshow2.長さ取得２ instead of the title readers.
        For i = 0 To ListView2.Items.Count - 1
            If ListView2.Items(i).Checked Then
                拡張子検索リスト(拡張子検索リスト数) = ListView2.Items(i).SubItems(0).Text
                拡張子検索インデックス(拡張子検索リスト数) = i
                拡張子検索件数(拡張子検索リスト数) = 0
                j = 拡張子リスト検索(ListView2.Items(i).SubItems(0).Text)
                拡張子検索タイプ(拡張子検索リスト数) = 拡張子リスト_OPT1(j)
                拡張子検索リスト数 = 拡張子検索リスト数 + 1
            End If
        Next
        ' Archive entries get index -1 because they have no ListView2 row. For example, with NES
        ' and GBA checked plus ZIP, the list becomes NES, GBA, ZIP with a count of 3, and 検索終了処理
        ' skips the third entry.
        If ZIPチェック.Checked Then
            拡張子検索リスト(拡張子検索リスト数) = "ZIP"
            拡張子検索インデックス(拡張子検索リスト数) = -1
            拡張子検索件数(拡張子検索リスト数) = 0
            拡張子検索リスト数 = 拡張子検索リスト数 + 1
        End If
        If LZHチェック.Checked Then
            拡張子検索リスト(拡張子検索リスト数) = "LZH"
            拡張子検索インデックス(拡張子検索リスト数) = -1
            拡張子検索件数(拡張子検索リスト数) = 0
            拡張子検索リスト数 = 拡張子検索リスト数 + 1
        End If
        コンピュータ検索中 = 1

        ' Paired with テスト書込クローズ in the Finally block; ファイル名取得 writes one line per hit through
        ' テスト書込 in between.
        Call テスト書込オープン()
        開始時刻 = Now
        ' Timer2 refreshes the elapsed-time label each tick, and 検索終了処理 turns it off.
        Timer2.Enabled = True
        ' Hiding ListView3 and calling BeginUpdate stops a repaint for every row added. The
        ' matching EndUpdate is in 検索終了処理, which the Finally block always runs.
        ListView3.Visible = False
        ' Lets the hidden list and the disabled controls repaint before the long loop starts.
        System.Windows.Forms.Application.DoEvents()
        ListView3.BeginUpdate()

        Try
            ' In drive mode the root passed down is the first three characters of the drive name,
            ' such as "C:\", while the label shows only "C:".
            If ドライブ指定チェックボタン.Checked Then
                For i = 0 To ListView1.Items.Count - 1
                    If ListView1.Items(i).Checked Then
                        ドライブ検索件数 = 0
                        検索ドライブ表示.Text = Mid(ListView1.Items(i).SubItems(0).Text, 1, 2)
                        System.Windows.Forms.Application.DoEvents()
                        ファイル名取得(Mid(ListView1.Items(i).SubItems(0).Text, 1, 3))
                        ' The per-drive count is written right after that root finishes, because
                        ' ファイル名取得 resets nothing and only adds to ドライブ検索件数.
                        ListView1.Items(i).SubItems(1).Text = Format(ドライブ検索件数, "###,##0")
                        ' A stop request ends the walk over roots; ファイル名取得 has already returned
                        ' early at its own checks.
                        If ライブラリ作成検索中止フラグ <> 0 Then
                            Exit For
                        End If
                    End If
                Next
            Else
                ' Folder mode shows only the first character of the path, for example "D" for
                ' "D:\Data", and writes no per-folder count since folders have no ListView1 row.
                For i = 0 To フォルダ名指定リスト数 - 1
                    If フォルダ名指定フラグ(i) = 1 Then
                        ドライブ検索件数 = 0
                        検索ドライブ表示.Text = Mid(フォルダ名指定リスト(i), 1, 1)
                        System.Windows.Forms.Application.DoEvents()
                        ファイル名取得(フォルダ名指定リスト(i))
                        If ライブラリ作成検索中止フラグ <> 0 Then
                            Exit For
                        End If
                    End If
                Next

            End If
        Finally
            ' Finally restores the controls and ends the ListView3 update even if an exception
            ' escapes the walk; the exception still propagates after that.
            Call 検索終了処理()
            Call テスト書込クローズ()
        End Try
    End Sub

    ''' <summary>
    ''' Closes a search: restores ListView3, writes the extension counts, re-enables the controls,
    ''' stops the timer, shows the elapsed time, plays the sound and reports the total.
    ''' </summary>
    Sub 検索終了処理()
        Dim i As Integer
        ' Column 1 holds the full path, which can be very wide, so it is capped at 250 pixels.
        If ListView3.Columns(1).Width > 250 Then
            ListView3.Columns(1).Width = 250
        End If
        リストビュー２色設定(ListView3, Color.Aquamarine, Color.LightYellow)
        ' Must run exactly once after the BeginUpdate in ドライブ検索_Click, or the list stays frozen.
        ListView3.EndUpdate()
        ListView3.Visible = True

        ' Entries with index -1, the ZIP and LZH entries, have no ListView2 row to write to.
        For i = 0 To 拡張子検索リスト数 - 1
            If 拡張子検索インデックス(i) <> -1 Then
                ListView2.Items(拡張子検索インデックス(i)).SubItems(1).Text = Format(拡張子検索件数(i), "###,##0")
            End If
        Next i
        ' Re-enables what ドライブ検索_Click disabled; the copy, move and delete buttons wait for the
        ' row check below.
        ListView1.Enabled = True
        ListView2.Enabled = True
        ドライブ検索.Enabled = True
        If ListView3.Items.Count <> 0 Then
            ライブラリ作成ボタン.Enabled = True
            ライブラリ作成完了_SW = 0
        End If

        ライブラリ作成検索フラグ = 0  '        検索中フラグ
        検索中止ボタン.Enabled = False
        ZIPチェック.Enabled = True
        LZHチェック.Enabled = True
        タイトル名を取得.Enabled = True
        CRCチェック.Enabled = True
        ライブラリ読込ボタン.Enabled = True
        タイトル名を取得.Enabled = True
        検索中表示.Visible = False
        ドライブ指定チェックボタン.Enabled = True
        フォルダ指定チェックボタン.Enabled = True
        フォルダー名指定ボタン.Enabled = True
        重複ファイルチェックボタン.Enabled = True
        ライブラリ作成ボタン.Enabled = True
        用途名編集ボタン.Enabled = True
        ' Elapsed time is in hundredths of a second. For example, 3725 s becomes 372500, so 372500
        ' \ 360000 = 1, (372500 \ 6000) Mod 60 = 2 and (372500 \ 100) Mod 60 = 5, which shows
        ' "01:02:05". The hour field wraps after 59.
        Timer2.Enabled = False
        現在時刻 = Now
        差時間 = DateDiff(DateInterval.Second, 開始時刻, 現在時刻)
        差時間 *= 100
        経過時間表示.Text = _
        Format((差時間 \ 360000) Mod 60, "00") & ":" & _
        Format((差時間 \ 6000) Mod 60, "00") & ":" & _
        Format((差時間 \ 100) Mod 60, "00")
        コンピュータ検索中 = 0
        ' Copy, move and delete act only on listed rows, so they stay disabled when nothing was
        ' found.
        If ListView3.Items.Count <> 0 Then
            チェック分を指定フォルダにコピー.Enabled = True
            チェック分を指定フォルダに移動.Enabled = True
            チェック分をリストから削除.Enabled = True
        End If
        ' Lets the restored controls paint before the modal message box blocks.
        System.Windows.Forms.Application.DoEvents()
        If 終了音.Checked Then
            サウンド出力(0)
        End If
        ' The total is ListView3's row count, which equals the hits added during this search.
        MsgBox("「コンピュータの検索」が終了しました。" & vbCrLf & vbCrLf & _
        "  " & Format(ListView3.Items.Count, "###,###0") & " 件")

    End Sub

    ''' <summary>
    ''' Walks one folder recursively. Each file whose uppercased extension matches a search entry
    ''' produces one ListView3 row and one output line. After the files, each subfolder is searched
    ''' depth-first.
    ''' </summary>
    Sub ファイル名取得(ByVal フォルダー名 As String)
        Dim files() As String
        Dim dirs() As String
        Dim i As Integer
        Dim ii As Integer
        Dim iii As Integer
        Dim swk2 As String = ""
        Dim icrc As Integer
        Dim dt As String
        Dim fn As String
        Dim i_filename As String = ""
        Dim exte As String = ""
        Dim naiyou As String = ""
        Dim omi As String = ""
        Dim sz As Long
        Dim mymsg As System.IO.FileInfo
        Dim line As String()
        Dim sc1 As Byte
        Dim sc2 As Byte
        Dim sc3 As Byte
        Dim sc4 As Byte
        Dim ncc As Integer
        omi = ""
        fn = ""
        naiyou = ""
        ' trc_put records each folder visited and the file count, which helps trace where a long
        ' scan is.
        Call trc_put("フォルダー名:" & フォルダー名)
        Try
            ' "*.*" returns every file, and 検索ファイル数 counts them all before any extension
            ' filtering.
            files = System.IO.Directory.GetFiles(フォルダー名, "*.*")
            検索ファイル数 += files.Length
            検索ファイル数表示.Text = Format(検索ファイル数, "#,###,##0")
            System.Windows.Forms.Application.DoEvents()
        Catch
            ' When the files cannot be listed, for example on access denial, the files are skipped
            ' but the subfolders are still tried.
            GoTo skj_12
        End Try
        Call trc_put("ファイル数:" & files.Length)
        For i = 0 To files.Length - 1
            ' Checked once per file, so a stop request takes effect within a single file's
            ' processing.
            If ライブラリ作成検索中止フラグ <> 0 Then Exit Sub
            exte = IO.Path.GetExtension(files(i))

            ' Files without an extension are ignored. Otherwise the dot is removed and the rest
            ' uppercased, for example ".nes" becomes "NES", to match the list entries.
            If exte.Length = 0 Then Continue For
            If Mid(exte, 1, 1) <> "." Then Continue For
            exte = UCase(Mid(exte, 2, exte.Length - 1))
            ' Only the first matching entry is used, because the Exit For after the row is added
            ' leaves this loop, so each file is listed and counted at most once.
            For ii = 0 To 拡張子検索リスト数 - 1
                If 拡張子検索リスト(ii) = exte Then
                    naiyou = ""
                    fn = ""
                    omi = ""
                    swk2 = ""
                    ' A path longer than 248 characters skips the whole block, so that file adds
                    ' no row and no count.
                    If files(i).Length <= 248 Then
                        '取得出来ないと云うエラー回避の為
                        dt = Format(IO.File.GetLastWriteTime(files(i)), "yyyy/MM/dd HH:mm:ss")
                        ' FileInfo supplies the size in bytes. The next line overwrites the ByVal
                        ' フォルダー名 with this file's directory, and the subdirectory listing at
                        ' skj_12 uses that value.
                        mymsg = New System.IO.FileInfo(files(i))
                        sz = mymsg.Length
                        フォルダー名 = IO.Path.GetDirectoryName(files(i))
                        i_filename = IO.Path.GetFileName(files(i))
                        Call trc_put("ファイル名1:" & files(i))
                        ' Type 1 entries take their text from Directshow2.長さ取得２, and the GoTo
                        ' skips the title, CRC and archive steps entirely.
                        If タイトル名を取得.Checked Then
                            If 拡張子検索タイプ(ii) = 1 Then
                                naiyou = Directshow2.長さ取得２(files(i))
                                GoTo skji_56
                            End If
                            ' Each extension picks a mode number for タイトル名取得. GB and GBC share
                            ' mode 3; SMC, SFC, 1, 048, 058, 068 and 078 share mode 6; NGP and NGC
                            ' share 11.
                            If exte = "NES" Then
                                naiyou = タイトル名取得(files(i), 0)
                            End If
                            If exte = "FDS" Then
                                naiyou = タイトル名取得(files(i), 1)
                            End If
                            If exte = "NSF" Then
                                naiyou = タイトル名取得(files(i), 2)
                            End If
                            If exte = "GBC" Then
                                naiyou = タイトル名取得(files(i), 3)
                            End If
                            If exte = "GB" Then
                                naiyou = タイトル名取得(files(i), 3)
                            End If
                            If exte = "GBA" Then
                                naiyou = タイトル名取得(files(i), 4)
                            End If
                            If exte = "SMD" Then
                                naiyou = タイトル名取得(files(i), 5)
                            End If
                            If exte = "SMC" Or exte = "SFC" Or exte = "1" Or exte = "048" _
                            Or exte = "058" Or exte = "068" Or exte = "078" Then
                                naiyou = タイトル名取得(files(i), 6)
                            End If
                            If exte = "Z64" Then
                                naiyou = タイトル名取得(files(i), 7)
                            End If
                            If exte = "N64" Then
                                naiyou = タイトル名取得(files(i), 8)
                            End If
                            If exte = "V64" Then
                                naiyou = タイトル名取得(files(i), 9)
                            End If
                            If exte = "NDS" Then
                                naiyou = タイトル名取得(files(i), 10)
                            End If
                            If exte = "SFC" Then
                                naiyou = タイトル名取得(files(i), 6)
                            End If
                            If exte = "NGP" Or exte = "NGC" Then
                                naiyou = タイトル名取得(files(i), 11)
                            End If

                        End If
                        ' swk2 becomes "OK" when a check passes and otherwise stays empty. A
                        ' checksum routine returning 0 counts as a pass, while the table lookups
                        ' pass on an exact match.
                        If CRCチェック.Checked Then
                            icrc = 0
                            ' NES files go through both FDS_CRC_CHK and the table lookup further
                            ' down, and either one can set "OK".
                            If exte = "FDS" Or exte = "NES" Then
                                icrc = FDS_CRC_CHK(files(i), naiyou)
                                If icrc = 0 Then
                                    swk2 = "OK"
                                End If
                            End If
                            If exte = "SMC" Or exte = "SFC" Or exte = "1" Or exte = "048" _
                            Or exte = "058" Or exte = "068" Or exte = "078" Then
                                icrc = SFC_SUM_CHK(files(i), naiyou)
                                If icrc = 0 Then
                                    swk2 = "OK"
                                End If
                            End If
                            ' The 32-bit CRC is split into four bytes, most significant first, and
                            ' compared with consecutive four-byte groups of the table. For
                            ' example, &H12345678 gives &H12, &H34, &H56 and &H78.
                            If exte = "NES" Then
                                ncc = ＣＲＣ取得(files(i))
                                sc1 = CByte(ncc >> &H18)
                                sc2 = CByte((ncc >> &H10) And &HFF)
                                sc3 = CByte((ncc >> &H8) And &HFF)
                                sc4 = CByte(ncc And &HFF)
                                ' Stepping by 4 up to Length - 4 visits the start of every
                                ' complete four-byte group.
                                For iii = 0 To NES_CRC_TBLX.nes_crc_tbl.Length - 4 Step 4
                                    If sc1 = NES_CRC_TBLX.nes_crc_tbl(iii) AndAlso _
                                         sc2 = NES_CRC_TBLX.nes_crc_tbl(iii + 1) AndAlso _
                                         sc3 = NES_CRC_TBLX.nes_crc_tbl(iii + 2) AndAlso _
                                         sc4 = NES_CRC_TBLX.nes_crc_tbl(iii + 3) Then
                                        swk2 = "OK"
                                        Exit For
                                    End If
                                Next
                            End If
                            ' The V64, N64 and Z64 CRC tables are each read in parallel with the
                            ' single N64_nam_tbl, so a hit at index iii takes the name at that
                            ' same index and replaces any title read earlier.
                            If exte = "V64" Then
                                ncc = 汎用_ＣＲＣ取得(files(i))
                                For iii = 0 To CRC_N64_TBL.V64_crc_tbl.Length - 1
                                    If ncc = CRC_N64_TBL.V64_crc_tbl(iii) Then
                                        naiyou = CRC_N64_TBL.N64_nam_tbl(iii)
                                        swk2 = "OK"
                                        Exit For
                                    End If
                                Next
                            End If
                            If exte = "N64" Then
                                ncc = 汎用_ＣＲＣ取得(files(i))
                                For iii = 0 To CRC_N64_TBL.N64_crc_tbl.Length - 1
                                    If ncc = CRC_N64_TBL.N64_crc_tbl(iii) Then
                                        naiyou = CRC_N64_TBL.N64_nam_tbl(iii)
                                        swk2 = "OK"
                                        Exit For
                                    End If
                                Next
                            End If
                            If exte = "Z64" Then
                                ncc = 汎用_ＣＲＣ取得(files(i))
                                For iii = 0 To CRC_N64_TBL.Z64_crc_tbl.Length - 1
                                    If ncc = CRC_N64_TBL.Z64_crc_tbl(iii) Then
                                        naiyou = CRC_N64_TBL.N64_nam_tbl(iii)
                                        swk2 = "OK"
                                        Exit For
                                    End If
                                Next
                            End If
                            ' GB and GBC use GBA_SUM_CHK, and only its return value matters; the
                            ' title text is left as it was.
                            If exte = "GB" Or exte = "GBC" Then
                                icrc = GBA_SUM_CHK(files(i))
                                If icrc = 0 Then
                                    swk2 = "OK"
                                End If
                            End If
                            ' GBA names come from GBA_nam2_tbl at the index of the matching CRC.
                            If exte = "GBA" Then
                                ncc = 汎用_ＣＲＣ取得(files(i))
                                For iii = 0 To CRC_VBA_TBL.GBA_crc_tbl.Length - 1
                                    If ncc = CRC_VBA_TBL.GBA_crc_tbl(iii) Then
                                        naiyou = CRC_VBA_TBL.GBA_nam2_tbl(iii)
                                        swk2 = "OK"
                                        Exit For
                                    End If
                                Next
                            End If
                            If exte = "SMD" Then
                                icrc = MD_SUM_CHK(files(i))
                                If icrc = 0 Then
                                    swk2 = "OK"
                                End If
                            End If
                            If exte = "WS" Then
                                icrc = WS_SUM_CHK(files(i))
                                If icrc = 0 Then
                                    swk2 = "OK"
                                End If
                            End If
                            ' PCE, GG, ROM, SMS and NGP/NGC follow the same pattern: a CRC table
                            ' and a name table in CRC_TBL, matched by index.
                            If exte = "PCE" Then
                                ncc = 汎用_ＣＲＣ取得(files(i))
                                For iii = 0 To CRC_TBL.PCE_crc_tbl.Length - 1
                                    If ncc = CRC_TBL.PCE_crc_tbl(iii) Then
                                        naiyou = CRC_TBL.PCE_nam_tbl(iii)
                                        swk2 = "OK"
                                        Exit For
                                    End If
                                Next
                            End If
                            If exte = "GG" Then
                                ncc = 汎用_ＣＲＣ取得(files(i))
                                For iii = 0 To CRC_TBL.GG_crc_tbl.Length - 1
                                    If ncc = CRC_TBL.GG_crc_tbl(iii) Then
                                        naiyou = CRC_TBL.GG_nam_tbl(iii)
                                        swk2 = "OK"
                                        Exit For
                                    End If
                                Next
                            End If
                            If exte = "ROM" Then
                                ncc = 汎用_ＣＲＣ取得(files(i))
                                For iii = 0 To CRC_TBL.MSX_crc_tbl.Length - 1
                                    If ncc = CRC_TBL.MSX_crc_tbl(iii) Then
                                        naiyou = CRC_TBL.MSX_nam_tbl(iii)
                                        swk2 = "OK"
                                        Exit For
                                    End If
                                Next
                            End If
                            If exte = "SMS" Then
                                ncc = 汎用_ＣＲＣ取得(files(i))
                                For iii = 0 To CRC_TBL.SMS_crc_tbl.Length - 1
                                    If ncc = CRC_TBL.SMS_crc_tbl(iii) Then
                                        naiyou = CRC_TBL.SMS_nam_tbl(iii)
                                        swk2 = "OK"
                                        Exit For
                                    End If
                                Next
                            End If
                            If exte = "NGP" Or exte = "NGC" Then
                                ncc = 汎用_ＣＲＣ取得(files(i))
                                For iii = 0 To CRC_TBL.NGP_crc_tbl.Length - 1
                                    If ncc = CRC_TBL.NGP_crc_tbl(iii) Then
                                        naiyou = CRC_TBL.NGP_nam_tbl(iii)
                                        swk2 = "OK"
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                        ' The archive is unpacked under the 解凍 folder of 実行フォルダ名. fn and swk2 come
                        ' back filled, and an empty fn ends the entry loop, so that archive gets
                        ' no row or count. This step runs whether or not the CRC box is checked.
                        If exte = "ZIP" Then
                            naiyou = ZIP解凍(files(i), 実行フォルダ名 & "\解凍", fn, swk2)
                            If fn = "" Then
                                Exit For
                            End If
                        End If
                        If exte = "LZH" Then
                            naiyou = LZH解凍(files(i), 実行フォルダ名 & "\解凍", fn, swk2)
                            If fn = "" Then
                                Exit For
                            End If
                        End If
' Shared row-building point, reached either by falling through or by the type-1 GoTo.
skji_56:

                        検出フォルダー名表示.Text = フォルダー名
                        検出ファイル名表示.Text = i_filename
                        検出ファイル数表示.Text = Format(検出ファイル数 + 1, "#,###,##0")
                        ' Lets the labels just set repaint and lets a stop click register.
                        System.Windows.Forms.Application.DoEvents()
                        拡張子検索件数(ii) = 拡張子検索件数(ii) + 1
                        ドライブ検索件数 = ドライブ検索件数 + 1
                        ' The extension column normally shows the search entry, but for archives
                        ' it shows the fn value returned by the unpacker.
                        omi = 拡張子検索リスト(ii)
                        If fn <> "" Then
                            omi = fn
                        End If
                        ' Line breaks and tabs in the title are replaced by spaces because the
                        ' saved file is one line per row with tab-separated fields. A stray tab
                        ' would shift the columns on reload.
                        naiyou = Replace(naiyou, vbCr, " ")
                        naiyou = Replace(naiyou, vbLf, " ")
                        naiyou = Replace(naiyou, vbTab, " ")
                        ' Columns are the sequence number, full path, extension, title, timestamp,
                        ' size in whole KB and check mark. Integer division truncates, so 1023
                        ' bytes shows "0KB" and 1536000 bytes shows "1,500KB".
                        line = New String() {Format(リストＮＯ + 1, "00000"), files(i), omi, naiyou, dt, _
                        Trim(Format(CLng(sz \ 1024), "###,###,##0KB")), swk2}
                        ListView3.Items.Add(New System.Windows.Forms.ListViewItem(line))
                        ' The output line joins path, title and size with tabs, plus the check
                        ' mark, into a single string for テスト書込.
                        line = New String() {files(i), vbTab, naiyou, vbTab, _
                        Trim(Format(CLng(sz \ 1024), "###,###,##0KB") & vbTab & swk2)}
                        Call テスト書込(line(0) & line(1) & line(2) & line(3) & line(4))
                        リストＮＯ = リストＮＯ + 1
                        検出ファイル数 = 検出ファイル数 + 1
                        Exit For
                    End If
                End If
            Next
        Next
' Subfolders are listed whether or not the file listing succeeded, and each is searched fully
' before the next.
skj_12:
        Try
            dirs = System.IO.Directory.GetDirectories(フォルダー名, "*.*")
        Catch
            ' A subfolder listing failure is written to the console and ends only this branch of
            ' the walk.
            System.Console.WriteLine("エラー GetDirectories  " & フォルダー名)
            Exit Sub
        End Try
        For i = 0 To dirs.Length - 1
            ' Checked before each subfolder, so a stop request unwinds every recursion level
            ' without starting new folders.
            If ライブラリ作成検索中止フラグ <> 0 Then Exit Sub
            ファイル名取得(dirs(i))
        Next

    End Sub

    ''' <summary>
    ''' Adds one ListView1 row per logical drive, with the drive name in the first column and blank
    ''' cells for the count that searches and loads fill in.
    ''' </summary>
    Private Sub ドライブ表示()
        Dim tx1 As String
        Dim itm As ColumnHeader
        tx1 = ""
        ライブラリ作成_FRM = Me
        Dim drives As String() 'ドライブ名リスト
        Dim drv1 As System.IO.DriveInfo 'ドライブ情報
        Dim s As System.String
        Dim str As String() 'サブアイテムの内容をセットする
        Dim wk As Long
        Dim i_FreeSpace As String
        Dim i_TotalSize As String
        Dim rstr As String()
        ' ドライブの一覧を取得します.
        drives = System.IO.Directory.GetLogicalDrives()
        ' 取得した一覧からドライブの種類を判別します.
        For Each d As String In drives
            ' DriveInfo is built from the drive letter alone, which is the first character of
            ' strings such as "C:\".
            drv1 = New System.IO.DriveInfo(Mid(d, 1, 1))
            s = ""
            Select Case drv1.DriveType
                Case System.IO.DriveType.CDRom
                    s = "光ディスクドライブ(CD-ROM,DVD-ROMなど)"
                Case System.IO.DriveType.Fixed
                    s = "固定ディスク"
                Case System.IO.DriveType.Network
                    s = "ネットワークドライブ"
                Case System.IO.DriveType.NoRootDirectory
                    s = "ルートディレクトリがない"
                Case System.IO.DriveType.Ram
                    s = "RAMディスク"
                Case System.IO.DriveType.Removable
                    s = "リムーバブルストレージデバイスフロッピーディスクドライブ、USBフラッシュドライブなど"
                Case System.IO.DriveType.Unknown
                    s = "不明"
            End Select

            ' Only ready drives are queried for sizes, since DriveInfo's size properties cannot be
            ' read from a drive that is not ready. Sizes are scaled by binary units; for example,
            ' 500107862016 bytes \ 1073741824 gives "465GB".
            If drv1.IsReady Then
                wk = drv1.TotalSize
                If (wk >= 1073741824) Then
                    i_TotalSize = CStr(wk \ 1073741824) + "GB"
                ElseIf (wk >= 1048576) Then
                    i_TotalSize = CStr(wk \ 1048576) + "MB"
                ElseIf (wk >= 1024) Then
                    i_TotalSize = CStr(wk \ 1024) + "KB"
                Else
                    i_TotalSize = CStr(wk) + "KB"
                End If
                wk = drv1.AvailableFreeSpace
                If (wk >= 1073741824) Then
                    i_FreeSpace = CStr(wk \ 1073741824) + "GB"
                ElseIf (wk >= 1048576) Then
                    i_FreeSpace = CStr(wk \ 1048576) + "MB"
                ElseIf (wk >= 1024) Then
                    i_FreeSpace = CStr(wk \ 1024) + "KB"
                Else
                    i_FreeSpace = CStr(wk) + "KB"
                End If


                ' Ready and not-ready drives both produce a row whose first column is drv1.Name,
                ' such as "C:\". 読込処理 matches saved paths against that text.
                ReDim str(2)
                str(0) = drv1.Name
                str(1) = ""
                str(2) = ""
                ListView1.Items.Add(New ListViewItem(str))
            Else
                ReDim rstr(5)
                rstr(0) = drv1.Name
                rstr(1) = ""
                rstr(2) = ""
                rstr(3) = ""
                rstr(4) = ""
                rstr(5) = ""
                ListView1.Items.Add(New ListViewItem(rstr))
            End If

        Next
        '全てのヘッダを見直す。
        For Each itm In ListView1.Columns
            ' A width of -2 sizes each column to fit its header text.
            itm.Width = -2
        Next
        リストビュー２色設定(ListView1, Color.Aquamarine, Color.LightYellow)

        ドライブ表示_Width = GetIni("ドライブ表示", "Width", 410, iniファイル名)
        ドライブ表示_Height = GetIni("ドライブ表示", "Height", 184, iniファイル名)

    End Sub

    Private Sub ListView3_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView3.DoubleClick
        ' Ignores clicks during a search, because the forwarded handler would act on a list that
        ' is still being filled.
        If コンピュータ検索中 = 1 Then
            Exit Sub
        End If
        メインメニュー_frm.行クリック(sender, e)

    End Sub

    Private Sub ListView3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView3.Click
        ' Same guard as the double-click; both forward to メインメニュー_frm.行クリック with this list as
        ' sender.
        If コンピュータ検索中 = 1 Then
            Exit Sub
        End If
        メインメニュー_frm.行クリック(sender, e)

    End Sub

    ''' <summary>
    ''' Sorts ListView3 by the clicked column and cycles its header suffix. For example, "X" becomes
    ''' "X▲" with 比較方法 0, then "X▼" with 1, then "X▲" with 0. The suffix is stripped from every
    ''' other header.
    ''' </summary>
    Private Sub ListView3_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles ListView3.ColumnClick
        比較方法 = 0
        テキストアライン = 0
        Dim i As Integer
        Dim swk3 As String
        Dim swk4 As String

        ' Column 0 holds sequence numbers, which are rewritten after every sort, so sorting on it
        ' is refused.
        If e.Column = 0 Then
            Exit Sub
        End If

        sender.BeginUpdate()
        swk3 = sender.Columns(e.Column).Text
        If Microsoft.VisualBasic.Right(swk3, 1) = "▲" Then
            swk3 = Microsoft.VisualBasic.Left(swk3, swk3.Length - 1) + "▼"
            比較方法 = 1
        ElseIf Microsoft.VisualBasic.Right(swk3, 1) = "▼" Then
            swk3 = Microsoft.VisualBasic.Left(swk3, swk3.Length - 1) + "▲"
            比較方法 = 0
        Else
            swk3 = swk3 + "▲"
            比較方法 = 0
        End If
        sender.Columns(e.Column).Text = swk3

        For i = 0 To sender.Columns.Count - 1 Step 1
            If i <> e.Column Then
                swk4 = sender.Columns(i).Text
                If Microsoft.VisualBasic.Right(swk4, 1) = "▲" Or Microsoft.VisualBasic.Right(swk4, 1) = "▼" Then
                    swk4 = Microsoft.VisualBasic.Left(swk4, swk4.Length - 1)
                    sender.Columns(i).Text = swk4
                End If
            End If
        Next

        ' テキストアライン is set to 1 for right-aligned columns before the comparer is built, so the sort
        ' that follows sees it.
        If sender.Columns(e.Column).TextAlign = HorizontalAlignment.Right Then
            テキストアライン = 1
        End If
        ' sender is typed Object, so Columns, Items and Sort are resolved at run time.
        sender.ListViewItemSorter = New ListViewItemComparer(e.Column)
        sender.Sort()

        Dim sques1 As String
        ' Renumbers column 0 in the new order, so the saved file and the display agree after a
        ' sort.
        For i = 0 To sender.Items.Count - 1 Step 1
            sques1 = Format(i + 1, "00000")
            sender.Items(i).SubItems(0).Text = sques1
        Next
        Call リストビュー２色設定(sender, Color.Aquamarine, Color.LightYellow)
        sender.EndUpdate()

    End Sub

    Private Sub ListView3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView3.MouseDown
        マウス右 = 0
        ' マウス右 is 1 for a right-button press or any press within 16 pixels of the left edge, the
        ' area where the row checkboxes sit.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            マウス右 = 1
        End If
        If e.X < 16 Then
            マウス右 = 1
        End If
    End Sub

    Private Sub ライブラリー作成ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ライブラリ作成ボタン.Click
        ライブラリー作成処理()
    End Sub

    ''' <summary>
    ''' Writes ListView3 columns 1 to 6 as tab-separated Shift-JIS lines. Column 0 is not saved
    ''' because 読込処理 regenerates the sequence numbers.
    ''' </summary>
    Private Sub ライブラリー作成処理()
        Dim txtFile As String = ""
        Dim i As Integer
        Dim swk As String
        Dim enc As System.Text.Encoding
        Dim iret As Integer
        enc = System.Text.Encoding.GetEncoding("Shift-JIS")
        If ListView3.Items.Count = 0 Then
            MsgBox("ライブラリ作成のデータがありません")
            Exit Sub
        End If

        ' For example, library A with purpose B writes "ライブラリ管理_A_B.txt" in 実行フォルダ名データ; 読込処理
        ' builds the same name to read it back.
        txtFile = 実行フォルダ名データ & "\ライブラリ管理_" & 現在のライブラリ名 & "_" & 用途名表示.Text & ".txt"
        ' An existing file is deleted only after the user confirms, and answering No writes
        ' nothing.
        If System.IO.File.Exists(txtFile) Then
            iret = MsgBox("既にライブラリ「" & 現在のライブラリ名 & "」用途名「" & 用途名表示.Text & _
            "」は作成されていますが、上書きしますか？", MsgBoxStyle.YesNo)
            If iret = vbNo Then
                Exit Sub
            End If
            System.IO.File.Delete(txtFile)
        End If
        ' append is False, so the writer starts a new file.
        Dim file1 As New System.IO.StreamWriter(txtFile, False, enc)
        For i = 0 To ListView3.Items.Count - 1

            swk = ListView3.Items(i).SubItems(1).Text & vbTab & _
                      ListView3.Items(i).SubItems(2).Text & vbTab & _
                      ListView3.Items(i).SubItems(3).Text & vbTab & _
                      ListView3.Items(i).SubItems(4).Text & vbTab & _
                      ListView3.Items(i).SubItems(5).Text & vbTab & _
                      ListView3.Items(i).SubItems(6).Text

            file1.WriteLine(swk)
        Next
        file1.Close()
        ライブラリ作成完了_SW = 1
        ' The count reported is ListView3's row count, which equals the lines written.
        MsgBox("「" & txtFile & "」" & vbCrLf & vbCrLf & "    へ " & Format(ListView3.Items.Count, "###,##0") & " 件の書き込みが完了しました")


    End Sub

    Private Sub 検索中止ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 検索中止ボタン.Click
        ' Only sets the stop flag; the search loops poll it, which works because they call
        ' DoEvents.
        If ライブラリ作成検索フラグ = 0 Then Exit Sub
        ライブラリ作成検索中止フラグ = 1
    End Sub

    ''' <summary>
    ''' Counts the checked rows, confirms, then removes them.
    ''' </summary>
    Private Sub チェック分をリストから削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles チェック分をリストから削除.Click
        Dim i As Integer
        Dim j As Integer
        Dim iret As Integer
        j = 0
        For i = 0 To ListView3.Items.Count - 1
            If ListView3.Items(i).Checked Then
                j = j + 1
            End If
        Next
        If j = 0 Then
            MsgBox("削除する行にチェックマークして下さい")
            Exit Sub
        End If
        iret = MsgBox("リストから削除する行が「" & j & "」件あります。削除しますか？", MsgBoxStyle.YesNo)
        If iret = vbNo Then Exit Sub
' After each removal the scan restarts from the top because the indices shift. For example, with
' rows 2 and 3 checked, row 2 is removed, the old row 3 becomes row 2 and is removed on the next
' pass, and a pass with no checks ends the loop.
Skj_1:
        For i = 0 To ListView3.Items.Count - 1
            If ListView3.Items(i).Checked Then
                ListView3.Items(i).Remove()
                GoTo Skj_1
            End If
        Next
        MsgBox(j & " 件をリストから削除しました")
    End Sub


    ''' <summary>
    ''' At least one checked row is required. ListView3 is passed through コピー移動リストビュー with 区分 0 for
    ''' copy.
    ''' </summary>
    Private Sub チェック分を指定フォルダにコピー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles チェック分を指定フォルダにコピー.Click
        Dim i As Integer
        For i = 0 To ListView3.Items.Count - 1
            If ListView3.Items(i).Checked Then
                GoTo Skjd
            End If
        Next
        MsgBox("コピーするファイル行はチェックマークをつけて下さい")
        Exit Sub
Skjd:
        コピー移動リストビュー = ListView3
        ' When the copy/move form is already open, its Load handler is run again to refresh it
        ' instead of opening a second form.
        If コピー_移動_sw = 0 Then
            コピー_移動_区分 = 0
            コピー_移動.Show()
        Else
            コピー_移動_区分 = 0
            コピー_移動_FRM.コピー_移動_Load(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Same as the copy handler, but 区分 1 selects move.
    ''' </summary>
    Private Sub チェック分を指定フォルダに移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles チェック分を指定フォルダに移動.Click
        Dim i As Integer
        For i = 0 To ListView3.Items.Count - 1
            If ListView3.Items(i).Checked Then
                GoTo Skjd
            End If
        Next
        MsgBox("移動するファイル行はチェックマークをつけて下さい")
        Exit Sub
Skjd:
        コピー移動リストビュー = ListView3
        If コピー_移動_sw = 0 Then
            コピー_移動_区分 = 1
            コピー_移動.Show()
        Else
            コピー_移動_区分 = 1
            コピー_移動_FRM.コピー_移動_Load(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Checks that the saved file exists and confirms before the current list is replaced, then
    ''' calls 読込処理.
    ''' </summary>
    Private Sub 読込ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ライブラリ読込ボタン.Click
        Dim TXT_file As String
        Dim iret As Integer
        TXT_file = ""
        TXT_file = 実行フォルダ名データ & "\ライブラリ管理_" & 現在のライブラリ名 & "_" & 用途名表示.Text & ".txt"
        If System.IO.File.Exists(TXT_file) = False Then
            MsgBox("「" & TXT_file & "」ファイルがありません")
            Exit Sub
        End If
        If ListView3.Items.Count <> 0 Then
            iret = MsgBox("既存の「" & 現在のライブラリ名 & "」用途名「" & _
            用途名表示.Text & "」を読み込むと現在表示中の検索リストが置き換わりますが、宜しいですか", _
            MsgBoxStyle.YesNo, "ライブラリ読込")
            If iret = vbNo Then Exit Sub
        End If
        Call 読込処理()
    End Sub

    ''' <summary>
    ''' Reloads the saved list for the current library and purpose name, and recomputes
    ''' per-extension and per-drive counts from it. A missing file is silently ignored, which suits
    ''' the Timer1 call at startup.
    ''' </summary>
    Sub 読込処理()
        Dim TXT_file As String
        Dim i As Integer
        Dim j As Integer
        TXT_file = ""
        Dim file As System.IO.StreamReader
        Dim data As String
        Dim buf As String()
        Dim line As String()
        Dim k As Integer
        TXT_file = 実行フォルダ名データ & "\ライブラリ管理_" & 現在のライブラリ名 & "_" & 用途名表示.Text & ".txt"
        If System.IO.File.Exists(TXT_file) = False Then
            Exit Sub
        End If
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).SubItems(1).Text = ""
        Next
        For i = 0 To ListView2.Items.Count - 1
            ListView2.Items(i).SubItems(1).Text = ""
        Next
        拡張子検索リスト数 = 0
        ' Every ListView2 row is added in order, checked or not, so index i is also the ListView2
        ' row index used when the counts are written back.
        For i = 0 To ListView2.Items.Count - 1
            拡張子検索リスト(拡張子検索リスト数) = ListView2.Items(i).SubItems(0).Text
            拡張子検索件数(拡張子検索リスト数) = 0
            拡張子検索リスト数 = 拡張子検索リスト数 + 1
        Next
        ドライブ名検索リスト数 = 0

        ' Drive names come from ListView1 in order, so the count at index i belongs to ListView1
        ' row i.
        For i = 0 To ListView1.Items.Count - 1
            ドライブ名検索リスト(ドライブ名検索リスト数) = ListView1.Items(i).SubItems(0).Text
            ドライブ名検索件数(ドライブ名検索リスト数) = 0
            ドライブ名検索リスト数 = ドライブ名検索リスト数 + 1
        Next


        file = New System.IO.StreamReader(TXT_file, System.Text.Encoding.GetEncoding("shift_jis"))
        ListView3.Items.Clear()
        ListView3.BeginUpdate()

        j = 0
        ' Peek returns -1 at end of file, which ends the loop.
        Do While (file.Peek() >= 0)
            data = file.ReadLine()
            ' Each line must have at least six tab-separated fields, the layout written by
            ' ライブラリー作成処理, because buf(5) is read unconditionally.
            buf = Split(data, vbTab)
            For i = 0 To 拡張子検索リスト数 - 1
                ' A saved extension that matches the list text, or that text prefixed with "*",
                ' counts for that extension.
                If Trim(buf(1)) = 拡張子検索リスト(i) Or Trim(buf(1)) = "*" & 拡張子検索リスト(i) Then
                    k = i
                    拡張子検索件数(k) = 拡張子検索件数(k) + 1
                End If
            Next


            For i = 0 To ドライブ名検索リスト数 - 1
                ' The drive is taken from the first three characters of the path, for example
                ' "C:\Data\a.nes" gives "C:\", matching the ListView1 drive name.
                If ドライブ名検索リスト(i) = Mid(Trim(buf(0)), 1, 3) Then
                    k = i
                    ドライブ名検索件数(k) = ドライブ名検索件数(k) + 1
                End If
            Next

            ' Rows are renumbered from 00001 in file order, and the remaining fields are trimmed.
            line = New String() {Format(j + 1, "00000"), Trim(buf(0)), Trim(buf(1)), _
            Trim(buf(2)), Trim(buf(3)), Trim(buf(4)), Trim(buf(5))}
            ListView3.Items.Add(New System.Windows.Forms.ListViewItem(line))
            j = j + 1
        Loop
        file.Close()
        If ListView3.Columns(1).Width > 250 Then
            ListView3.Columns(1).Width = 250
        End If
        リストビュー２色設定(ListView3, Color.Aquamarine, Color.LightYellow)
        ListView3.EndUpdate()
        ' Only non-zero counts are written, so unused extensions and drives keep the blank cell
        ' cleared above.
        For i = 0 To 拡張子検索リスト数 - 1
            If 拡張子検索件数(i) <> 0 Then
                ListView2.Items(i).SubItems(1).Text = Format(拡張子検索件数(i), "###,##0")
            End If
        Next i

        For i = 0 To ドライブ名検索リスト数 - 1
            If ドライブ名検索件数(i) <> 0 Then
                ListView1.Items(i).SubItems(1).Text = Format(ドライブ名検索件数(i), "###,##0")
            End If
        Next i

        ' Copy, move and delete are enabled only when rows were loaded; the sequence count is
        ' shown as the detected total.
        If ListView3.Items.Count <> 0 Then
            チェック分を指定フォルダにコピー.Enabled = True
            チェック分を指定フォルダに移動.Enabled = True
            チェック分をリストから削除.Enabled = True
        End If
        検出ファイル数表示.Text = Format(j, "##,##0")

    End Sub

    ''' <summary>
    ''' Persists a check change on ListView2 into the global 拡張子リスト_FLG2, so 拡張子リスト作成 restores it
    ''' later. Changes made while Load is running are ignored.
    ''' </summary>
    Private Sub ListView2_ItemChecked(ByVal sender As Object, ByVal e As ItemCheckedEventArgs) Handles ListView2.ItemChecked
        Dim i_num As Integer
        If ライブラリ作成_int = 0 Then
            Exit Sub
        End If
        i_num = 拡張子リスト検索(ListView2.Items(e.Item.Index).SubItems(0).Text)
        If e.Item.Checked = True Then
            拡張子リスト_FLG2(i_num) = 1
        Else
            拡張子リスト_FLG2(i_num) = 0
        End If
    End Sub

    Private Sub 検索中表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 検索中表示.Click

    End Sub

    ''' <summary>
    ''' The tooltip handlers work in pairs. MouseMove sets the text once while マウス中 is 0 and help
    ''' display is on; MouseLeave clears it and resets マウス中, so moving inside a control does not
    ''' reset the tooltip on every event.
    ''' </summary>
    Private Sub ドライブ検索_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ドライブ検索.MouseLeave
        ToolTip1.SetToolTip(ドライブ検索, "")
        マウス中 = 0
    End Sub

    Private Sub ドライブ検索_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ドライブ検索.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(ドライブ検索, "ドライブリストのチェック中から拡張子リストのチェック分のファイルを検索します。" & vbCrLf & _
            "検索が終わると検出したファイルのリストとドライブ毎の件数、拡張子毎の件数が表示されます。")
            マウス中 = 1
        End If
    End Sub

    Private Sub 検索中止ボタン_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles 検索中止ボタン.MouseLeave
        ToolTip1.SetToolTip(検索中止ボタン, "")
        マウス中 = 0
    End Sub

    Private Sub 検索中止ボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 検索中止ボタン.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(検索中止ボタン, "検索中に検索を中止します。")
            マウス中 = 1
        End If
    End Sub

    Private Sub ZIPチェック_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZIPチェック.MouseLeave
        ToolTip1.SetToolTip(ZIPチェック, "")
        マウス中 = 0
    End Sub

    Private Sub ZIPチェック_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ZIPチェック.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(ZIPチェック, _
            "検索対象に「.ZIP」拡張子も含めます。" & vbCrLf & _
            "この目的はZIPファイルの中に本来検索したい拡張子ファイルが含まれていれば、それも探し出す為です" & vbCrLf & _
            "このチェック行うと検索処理が多少遅れます。" & vbCrLf & _
            "「タイトル名の取得」と同時に指定するとファイルの解凍の為にかなり遅くなります")
            マウス中 = 1
        End If
    End Sub

    Private Sub LZHチェック_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LZHチェック.MouseLeave
        ToolTip1.SetToolTip(LZHチェック, "")
        マウス中 = 0
    End Sub

    Private Sub LZHチェック_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LZHチェック.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(LZHチェック, _
            "検索対象に「.LZH」拡張子も含めます。" & vbCrLf & _
            "この目的はLZHファイルの中に本来検索したい拡張子ファイルが含まれていれば、それも探し出す為です" & vbCrLf & _
            "このチェック行うと検索処理が多少遅れます。" & vbCrLf & _
            "「タイトル名の取得」と同時に指定するとファイルの解凍の為にかなり遅くなります")
            マウス中 = 1
        End If
    End Sub

    Private Sub タイトル名を取得_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles タイトル名を取得.MouseLeave
        ToolTip1.SetToolTip(タイトル名を取得, "")
        マウス中 = 0
    End Sub

    Private Sub タイトル名を取得_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles タイトル名を取得.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(タイトル名を取得, _
            "検出したファイルの特定の箇所を読んでファイル中のタイトル名を取得します。" & vbCrLf & _
            "この指定を行うと検索スピードが多少遅くなります。" & vbCrLf & _
            "現在、タイトルが取得できるのは拡張子が「NES」,「FDS」,「NSF」,「GB」,「GBC」,「GBA」,「SMD」,「SMC」,「Z64」,「V64」,「N64」,「NDS」,「SFC」" & vbCrLf & _
            "だけです。")
            マウス中 = 1
        End If
    End Sub

    Private Sub 終了音_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles 終了音.MouseLeave
        ToolTip1.SetToolTip(終了音, "")
        マウス中 = 0
    End Sub

    Private Sub 終了音_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 終了音.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(終了音, "チェックマーク状態であれば検索が終了した時に終了音が鳴ります。")
            マウス中 = 1
        End If
    End Sub

    Private Sub ライブラリー作成ボタン_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ライブラリ作成ボタン.MouseLeave
        ToolTip1.SetToolTip(ライブラリ作成ボタン, "")
        マウス中 = 0
    End Sub

    Private Sub ライブラリー作成ボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ライブラリ作成ボタン.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ' The library name is read when the pointer enters, so the text reflects the current
            ' library.
            ToolTip1.SetToolTip(ライブラリ作成ボタン, "検索したリスト内容を 「" & 現在のライブラリ名 & "」ライブラリに保存します。保存したライブラリは「ライブラリ検索」で使用します。")
            マウス中 = 1
        End If
    End Sub

    Private Sub 読込ボタン_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ライブラリ読込ボタン.MouseLeave
        ToolTip1.SetToolTip(ライブラリ読込ボタン, "")
        マウス中 = 0
    End Sub

    Private Sub 読込ボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ライブラリ読込ボタン.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(ライブラリ読込ボタン, "保存した「" & 現在のライブラリ名 & "」ライブラリから読み取ってリストに表示します。")
            マウス中 = 1
        End If
    End Sub

    Private Sub チェック分を指定フォルダにコピー_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles チェック分を指定フォルダにコピー.MouseLeave
        ToolTip1.SetToolTip(チェック分を指定フォルダにコピー, "")
        マウス中 = 0
    End Sub

    Private Sub チェック分を指定フォルダにコピー_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles チェック分を指定フォルダにコピー.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(チェック分を指定フォルダにコピー, "検出一覧にチェックマークの有ファイルを指定したフォルダーにコピーします。")
            マウス中 = 1
        End If
    End Sub

    Private Sub チェック分を指定フォルダに移動_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles チェック分を指定フォルダに移動.MouseLeave
        ToolTip1.SetToolTip(チェック分を指定フォルダに移動, "")
        マウス中 = 0
    End Sub

    Private Sub チェック分を指定フォルダに移動_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles チェック分を指定フォルダに移動.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(チェック分を指定フォルダに移動, "検出一覧にチェックマークの有ファイルを指定したフォルダーに移動します。")
            マウス中 = 1
        End If
    End Sub

    Private Sub チェック分をリストから削除_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles チェック分をリストから削除.MouseLeave
        ToolTip1.SetToolTip(チェック分をリストから削除, "")
        マウス中 = 0
    End Sub

    Private Sub チェック分をリストから削除_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles チェック分をリストから削除.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(チェック分をリストから削除, "検出一覧にチェックマークの有ファイルを削除します。")
            マウス中 = 1
        End If
    End Sub

    Private Sub ListView3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView3.MouseLeave
        ToolTip1.SetToolTip(ListView3, "")
        マウス中 = 0
    End Sub

    ''' <summary>
    ''' Shows the text of the ListView3 cell under the pointer. The column is found by summing
    ''' widths; for example, with widths 60 and 250 and X = 100, the sum passes X at column 1.
    ''' </summary>
    Private Sub ListView3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView3.MouseMove
        Dim line As System.Windows.Forms.ListViewItem
        Dim i As Integer
        Dim j As Integer
        If ライブラリ作成_int = 0 Then
            Exit Sub
        End If
        If sender.Items.Count = 0 Then
            Exit Sub
        End If
        ' Read as (ToolTip2 Is Nothing) = False, that is, the tooltip exists.
        If ToolTip2 Is Nothing = False Then
            Dim lvi As ListView = CType(sender, ListView)
            line = lvi.GetItemAt(e.X, e.Y)
            If Not line Is Nothing Then

                i = 0
                ' The loop stops before the last column, so pointing at it shows no tooltip.
                For j = 0 To sender.Columns.Count - 2
                    i = i + sender.Columns(j).Width
                    If i > e.X Then
                        ' The tooltip is reset only when the column or the Y position changes;
                        ' tooltip_x and tooltip_y hold the last pair shown.
                        If tooltip_x = j And tooltip_y = e.Y Then
                            Exit Sub
                        End If
                        ToolTip2.SetToolTip( _
                            CType(sender, Control), _
                            sender.Items(line.Index).SubItems(j).Text)
                        tooltip_x = j
                        tooltip_y = e.Y
                        Exit Sub
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub ListView3_ItemMouseHover(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemMouseHoverEventArgs) Handles ListView3.ItemMouseHover


    End Sub

    ''' <summary>
    ''' Starts a FileDrop drag carrying the row's full path from column 1, with only Copy allowed,
    ''' so the drop target receives a copy of that file.
    ''' </summary>
    Private Sub ListView3_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles ListView3.ItemDrag  ', 項目からリストにドラッグしていると発生
        Dim swindex As Integer
        Dim swk As String = ""
        Dim dataToDrag As System.Windows.Forms.DataObject  'ドラッグするデータ
        Dim itemToDrag As Object

        'ドラッグしている項目を取得
        itemToDrag = e.Item

        'ドラッグするデータを取得
        Dim data As String()
        swindex = itemToDrag.Index

        swk = ListView3.Items(swindex).SubItems(1).Text
        ReDim data(0)
        data(0) = swk

        dataToDrag = New System.Windows.Forms.DataObject( _
            System.Windows.Forms.DataFormats.FileDrop, data)

        'ListView3でドラッグを開始する
        '(コピー操作を許可する)
        ListView3.DoDragDrop(dataToDrag, _
            System.Windows.Forms.DragDropEffects.Copy)
    End Sub

    Private Sub CRCチェック_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CRCチェック.MouseLeave
        ToolTip1.SetToolTip(sender, "")
        マウス中 = 0
    End Sub

    Private Sub CRCチェック_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CRCチェック.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(sender, "ファイル全体のＣＲＣチェックを行うので多少検索時間がかかります。")
            マウス中 = 1
        End If
    End Sub

    ''' <summary>
    ''' Disables itself first, so 読込処理 runs once per Load.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Call 読込処理()
    End Sub

    Private Sub 用途名編集ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 用途名編集ボタン.Click
        用途名編集.Show()
    End Sub

    ''' <summary>
    ''' Keeps both button captions in step with the selected purpose name, which also decides the
    ''' file name that saving and loading use.
    ''' </summary>
    Private Sub 用途名表示_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 用途名表示.SelectedIndexChanged

        ライブラリ作成_FRM.ライブラリ作成ボタン.Text = _
        "「" & 現在のライブラリ名 & "」" & vbCrLf & "「" & 用途名表示.Text & "」" & vbCrLf & _
                "ライブラリー作成"
        ライブラリ作成_FRM.ライブラリ読込ボタン.Text = _
        "「" & 現在のライブラリ名 & "」" & vbCrLf & "「" & 用途名表示.Text & "」" & vbCrLf & _
                "ライブラリー読込"
    End Sub

    Private Sub フォルダー名指定ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles フォルダー名指定ボタン.Click
        フォルダ名指定.Show()
    End Sub

    ''' <summary>
    ''' The duplicate check works on the listed rows, so an empty list is refused.
    ''' </summary>
    Private Sub 重複ファイルチェックボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 重複ファイルチェックボタン.Click
        If ListView3.Items.Count = 0 Then
            MsgBox("リスト件数がゼロなので重複チェックは出来ません")
            Exit Sub
        End If
        重複チェック.Show()
    End Sub

    ''' <summary>
    ''' Uses the same hundredths-based formula as 検索終了処理, and DoEvents lets the label repaint during
    ''' the blocking search.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim wk As String

        現在時刻 = Now
        差時間 = DateDiff(DateInterval.Second, 開始時刻, 現在時刻)
        差時間 *= 100
        wk = _
        Format((差時間 \ 360000) Mod 60, "00") & ":" & _
        Format((差時間 \ 6000) Mod 60, "00") & ":" & _
        Format((差時間 \ 100) Mod 60, "00")
        経過時間表示.Text = wk

        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub 拡張子の削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub フォルダ間比較ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles フォルダ間比較ボタン.Click
        フォルダ間比較.Show()
    End Sub

    ''' <summary>
    ''' Adds only the first selected row, passing columns 1 to 6 (path, extension, title, timestamp,
    ''' size and check mark) to お気に入り追加処理.
    ''' </summary>
    Private Sub お気に入りに追加ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles お気に入りに追加ToolStripMenuItem.Click
        Dim tx_1 As String = ""
        Dim tx_2 As String = ""
        Dim tx_3 As String = ""
        Dim tx_4 As String = ""
        Dim tx_5 As String = ""
        Dim tx_6 As String = ""
        Dim msg As Integer
        Dim i As Integer
        For i = 0 To ListView3.Items.Count - 1
            If ListView3.Items(i).Selected = True Then
                tx_1 = ListView3.Items(i).SubItems(1).Text
                tx_2 = ListView3.Items(i).SubItems(2).Text
                tx_3 = ListView3.Items(i).SubItems(3).Text
                tx_4 = ListView3.Items(i).SubItems(4).Text
                tx_5 = ListView3.Items(i).SubItems(5).Text
                tx_6 = ListView3.Items(i).SubItems(6).Text
                Call お気に入り追加処理(tx_1, tx_2, tx_3, tx_4, tx_5, tx_6)
                msg = MsgBox("ファイル名「" & tx_1 & "」お気に入りに追加しました  ")
                Exit For

            End If
        Next
    End Sub

#Region "マウス説明"

    ''' <summary>
    ''' These handlers take the control from sender rather than naming it, but otherwise follow the
    ''' same マウス中 pattern.
    ''' </summary>
    Private Sub フォルダー名指定ボタン_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles フォルダー名指定ボタン.MouseLeave
        ToolTip1.SetToolTip(sender, "")
        マウス中 = 0
    End Sub

    Private Sub フォルダー名指定ボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles フォルダー名指定ボタン.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(sender, "検出するフォルダ名を登録します。" & vbCrLf & _
            "登録したフォルダ名が有効になるのは「フォルダ名指定」にチェックマークがある時です。")
            マウス中 = 1
        End If
    End Sub

    Private Sub フォルダ指定チェックボタン_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles フォルダ指定チェックボタン.MouseLeave
        ToolTip1.SetToolTip(sender, "")
        マウス中 = 0
    End Sub

    Private Sub フォルダ指定チェックボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles フォルダ指定チェックボタン.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(sender, "コンピュータの検出を指定したフォルダから行います。" & vbCrLf & _
            "「フォルダ名指定」ボタンでフォルダを選んで下さい。")
            マウス中 = 1
        End If
    End Sub

    Private Sub 重複ファイルチェックボタン_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles 重複ファイルチェックボタン.MouseLeave
        ToolTip1.SetToolTip(sender, "")
        マウス中 = 0
    End Sub

    Private Sub 重複ファイルチェックボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 重複ファイルチェックボタン.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(sender, "検出リスト中からファイルの内容が重複されたファイルを検出します。")
            マウス中 = 1
        End If
    End Sub

    Private Sub フォルダ間比較ボタン_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles フォルダ間比較ボタン.MouseLeave
        ToolTip1.SetToolTip(sender, "")
        マウス中 = 0
    End Sub

    Private Sub フォルダ間比較ボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles フォルダ間比較ボタン.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(sender, "選択されたフォルダ間でファイルに照合、重複チェックを行います。" & vbCr & _
            "フォルダは「フォルダー名指定」ボタンで登録して下さい")
            マウス中 = 1
        End If
    End Sub

    Private Sub 用途名編集ボタン_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles 用途名編集ボタン.MouseLeave
        ToolTip1.SetToolTip(sender, "")
        マウス中 = 0
    End Sub

    Private Sub 用途名編集ボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 用途名編集ボタン.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(sender, "用途名の登録、削除を行います。")
            マウス中 = 1
        End If
    End Sub

    Private Sub 用途名表示_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles 用途名表示.MouseLeave
        ToolTip1.SetToolTip(sender, "")
        マウス中 = 0
    End Sub

    Private Sub 用途名表示_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 用途名表示.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(sender, "選択された用途名が表示されます。")
            マウス中 = 1
        End If
    End Sub

    Private Sub ドライブ指定チェックボタン_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ドライブ指定チェックボタン.MouseLeave
        ToolTip1.SetToolTip(sender, "")
        マウス中 = 0
    End Sub

    Private Sub ドライブ指定チェックボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ドライブ指定チェックボタン.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(sender, "ドライブ選択でコンピュータ検索を行います。")
            マウス中 = 1
        End If
    End Sub


#End Region

End Class
