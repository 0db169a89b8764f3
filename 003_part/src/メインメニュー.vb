' Main menu of a file library manager. An ini file holds a tab-separated list of library names
' and, for each library, a comma-separated table of file extensions, shown in ListView1 and
' ListView2. Loading fills in built-in defaults wherever the ini has no entry. Selecting a library
' saves the previous library's extension table before loading the new one, because both go through
' the same shared arrays. Rename and delete keep the ini, the per-library files under the データ
' folder and any open creation, search or favourites form in step. Option Compare Text makes the =
' string comparisons here case-insensitive.
Option Compare Text

Partial Public Class メインメニュー
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Command-line text, read only by Load; when it is not empty, its first eight characters are
    ''' the parent window's handle.
    ''' </summary>
    Dim cmds As String

    ''' <summary>
    ''' Startup order matters: the paths and ini name must be set before any GetIni call, and the
    ''' library list must be filled before the game ROM row can be selected and its extension and
    ''' purpose lists loaded.
    ''' </summary>
    Private Sub メインメニュー_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim bufversion(1024) As Byte
        Dim ansi As String
        Dim i, j As Integer
        Dim ini_region As String
        Dim region_ini As String
        Dim v_str(), v_str2() As String

        ansi = System.Runtime.InteropServices.RuntimeEnvironment.GetSystemVersion()

        cmds = Microsoft.VisualBasic.Command()
        If cmds.Length <> 0 Then
            '親画面(パソファミ)のメインウインドウのハンドル
            pasofami_main_hWnd = CInt("&H" + Mid(cmds, 1, 8))

            '自画面のハンドル
            Dim MyHandle As Integer = Me.Handle

            ' Posts message 273 to the parent with wParam 8887 and this form's handle as lParam,
            ' so the parent can send messages back to WndProc.
            Call PostMessage(pasofami_main_hWnd, 273, 8887, MyHandle) '親ウインドウにメッセージを送る
        End If

        '64ビット＝１、３２ビット＝０
        j = Runtime.InteropServices.Marshal.SizeOf(IntPtr.Zero)
        If j = 8 Then
            ビット６４ = 1
        Else
            ビット６４ = 0
        End If

        'デスクトップのパス指定
        Desktop = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)


        'メインフォーム設定
        メインメニュー_frm = Me


        実行フォルダ名 = Application.StartupPath

        実行フォルダ名データ = 実行フォルダ名 & "\データ"

        'フォルダ作成
        IO.Directory.CreateDirectory(実行フォルダ名データ)

        'iniファイル名
        iniファイル名 = 実行フォルダ名 & "\ライブラリー管理.ini"

        'ライブラリー名
        region_ini = "ゲームＲＯＭ" & Chr(9) & "0" & Chr(&H9) & "0" & Chr(&H9) & "0" & Chr(&H9) & "ドキュメント" & Chr(&H9) & "0" & Chr(&H9) & "0" & Chr(&H9) & "0" & Chr(&H9) & "ピクチャー" & Chr(&H9) & "0" & Chr(&H9) & "0" & Chr(&H9) & "0" & Chr(&H9) & "ビデオ" & Chr(&H9) & "0" & Chr(&H9) & "0" & Chr(&H9) & "0" & Chr(&H9) & "ミュージック" & Chr(&H9) & "0" & Chr(&H9) & "0" & Chr(&H9) & "0"
        ' The default passed in is the five built-in libraries; an empty result also falls back to
        ' it.
        ini_region = GetIni("ライブラリ", "登録リスト", region_ini, iniファイル名)
        If ini_region = "" Then
            ini_region = region_ini
        End If

        ' Each library takes four tab-separated fields: the name and three numbers.
        v_str = Split(ini_region, Chr(&H9))

        ライブラリリスト数 = 0

        ListView1.Sorting = SortOrder.None

        ' Only whole groups of four are read: with 22 fields, the last start is i = 16, so fields
        ' 20 and 21 are dropped. The five defaults give 20 fields and five rows.
        For i = 0 To v_str.Length - 4 Step 4

            ' Each row has two columns: the library name and a blank second column.
            ReDim v_str2(1)

            v_str2(0) = v_str(i + 0)
            v_str2(1) = "" '削除する場合は「１」を使う

            ライブラリリスト名(ライブラリリスト数) = v_str(i + 0)
            ライブラリリスト_OPT1(ライブラリリスト数) = CInt(v_str(i + 1))
            ライブラリリスト_OPT1(ライブラリリスト数) = CInt(v_str(i + 2))
            ライブラリリスト_OPT1(ライブラリリスト数) = CInt(v_str(i + 3))
            ListView1.Items.Add(New System.Windows.Forms.ListViewItem(v_str2))

            ライブラリリスト数 = ライブラリリスト数 + 1
        Next

        ' Once sorting is turned back on the rows are reordered, so the game ROM row below is
        ' found by its text rather than by its position.
        ListView1.Sorting = SortOrder.Ascending '（SortOrderの値）最後に１に戻さなければ２回目の後続処理で実行されない

        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items.Item(i).SubItems.Item(0).Text = "ゲームＲＯＭ" Then
                ListView1.Items.Item(i).Selected = True
                Exit For
            End If
        Next

        ' Fills ListView2 and the extension arrays for the game ROM library, matching the row just
        ' selected.
        Call 拡張子リスト読込("ゲームＲＯＭ")

        '用途名リスト読取処理呼び出し
        Call 用途名リスト読込("ゲームＲＯＭ")


        ' Delays are in milliseconds: ToolTip1 appears after 0.1 s and stays 3 s, and ToolTip2
        ' appears at once and stays 10 s.
        ToolTip1.InitialDelay = 100
        ToolTip1.AutoPopDelay = 3000
        ToolTip1.ShowAlways = False
        ToolTip1.ReshowDelay = 100

        ToolTip2.InitialDelay = 0
        ToolTip2.AutoPopDelay = 10000
        ToolTip2.ShowAlways = False
        ToolTip2.ReshowDelay = 0

        'お気に入り読取処理呼び出し
        Call お気に入り読取処理()

        項目の説明表示 = CInt(GetIni("メインメニュ", "項目の説明表示", 1, iniファイル名))
        ' The ini default is 1, so the description checkbox starts checked unless the ini holds
        ' another value.
        If 項目の説明表示 = 1 Then
            項目の説明表示チェック.Checked = True
        Else
            項目の説明表示チェック.Checked = False
        End If

        'データーファイル名の初期処理
        Call trc_put_int()


        nestitleテーブル = My.Resources.nestitle


        ' Moves the table's contents down by 16 bytes, and the ReDim then cuts the array to Length
        ' - 16; a 100-byte resource becomes 84 bytes with its first 16 bytes gone.
        Call MemCopy2(nestitleテーブル, 16, nestitleテーブル, 0, (nestitleテーブル.Length - 16))
        ReDim Preserve nestitleテーブル(nestitleテーブル.Length - 17)

        ' Shares the CRC table resource through NES_CRC_TBLX for use elsewhere.
        NES_CRC_TBLX.nes_crc_tbl = My.Resources.NES_CRC_TBL

    End Sub

    ''' <summary>
    ''' Handles messages from the parent: message 273 with wParam 8889 closes this form, and with
    ''' 8890 its lParam is stored as pasofami_play_hWnd. All other messages pass on to the base
    ''' class.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)

        Try

            If m.Msg = 273 And m.WParam = 8889 Then
                Me.Close()
            End If

            If m.Msg = 273 And m.WParam = 8890 Then
                pasofami_play_hWnd = m.LParam
            End If

            ' The base handler still runs after these checks, so the messages above also get
            ' default processing.
            MyBase.WndProc(m)

        Catch ex As System.Exception
            ' Any exception here shows its full text and then End stops the whole application.
            MessageBox.Show(ex.ToString)
            End
        End Try
    End Sub


    ''' <summary>
    ''' Loads one library's extension table from the ini section 拡張子リスト into the shared arrays and
    ''' ListView2. Only the five built-in libraries have a default table; for any other library with
    ''' no ini entry the text stays empty, the loop never runs and ListView2 ends up empty.
    ''' </summary>
    Private Sub 拡張子リスト読込(ByVal ライブラリ名 As String)
        Dim i, j As Integer
        Dim v_str() As String
        Dim region_ini As String = ""

        Dim ini_region As String

        ' Each record has ten comma-separated fields: extension, description, program priority,
        ' three program paths, FLG1, FLG2, OPT1 and OPT2. The spaces in the game ROM defaults are
        ' removed by Trim, and CInt accepts " 0".
        Dim e_region_ini As String = "NES, ファミコン, 0, , , , 0, 0,0, 0,FDS, ファミコン・ディスク, 0, , , , 0, 0,0, 0,NSF, ファミコン・サウンド, 0, , , , 0, 0,0, 0,SMC, スーパーファミコン, 0, , , , 0, 0,0, 0,SFC, スーパーファミコン, 0, , , , 0, 0,0, 0,048, スーパーファミコン, 0, , , , 0, 0,0, 0,058, スーパーファミコン, 0, , , , 0, 0,0, 0,078, スーパーファミコン, 0, , , , 0, 0,0, 0,GB, ゲームボーイ, 0, , , , 0, 0,0, 0,GBC, ゲームボーイ・カラー, 0, , , , 0, 0,0, 0,GBA, ゲームボーイ・カラー・アドバンス, 0, , , , 0, 0,0, 0,GG, ゲームギア, 0, , , , 0, 0,0, 0,SMD, メガドライブ, 0, , , , 0, 0,0, 0,SMS, マスター・システム, 0, , , , 0, 0,0, 0,PCE, ＰＣエンジン, 0, , , , 0, 0,0, 0,ROM, ＭＳＸ, 0, , , , 0, 0,0, 0,NGP, ネオジオ・ポケット, 0, , , , 0, 0,0, 0, NGC, ネオジオ・ポケット, 0, , , , 0, 0,0, 0, WS, ワンダースワン, 0, , , , 0, 0,0, 0,VB, バーチャルボーイ, 0, , , , 0, 0,0, 0,V64, ニンテンドウ６４, 0, , , , 0, 0,0, 0,N64, ニンテンドウ６４, 0, , , , 0, 0,0, 0,Z64, ニンテンドウ６４, 0, , , , 0, 0,0, 0,NDS, ニンテンドーDS, 0, , , , 0, 0,0, 0"
        Dim i_region_ini As String = "PNG,Portable Network Graphics形式,0,,,,0,0,2,0,GIF,Graphics Interchange Format,0,,,,0,0,2,0,BMP,Windowsの標準的な静止画像ファイル,0,,,,0,0,2,0,JPG,JPEG形式で圧縮された静止画像ファイル,0,,,,0,0,2,0,JPEG,JPEG形式で圧縮された静止画像ファイル,0,,,,0,0,2,0"
        Dim t_region_ini As String = "AVI,Audio Video Interleaving,0,,,,0,0,1,0,MOV,QuickTime,0,,,,0,0,0,0,QT,QuickTime,0,,,,0,0,1,0,MPG,Moving Picture Experts,0,,,,0,0,1,0,VOB,Moving Picture Experts,0,,,,0,0,1,0,ASF,Moving Picture Experts,0,,,,0,0,1,0,FLV,Flash Video,0,,,,0,0,1,0,DIV,DivX Media Format,0,,,,0,0,1,0,DIVX,DivX Media Format,0,,,,0,0,1,0,3GP,携帯動画,0,,,,0,0,1,0,3G2,携帯動画,0,,,,0,0,1,0,MP4,MP4コンテナ。動画ファイル,0,,,,0,0,1,0,WMV,Windows Media Video,0,,,,0,0,1,0,WEBM,オープンな形式のWebM動画ファイル,0,,,,0,0,1,0,TS,,0,,,,0,0,1,0"
        Dim y_region_ini As String = "WAV,Windows 標準の音声ファイル,0,,,,0,0,1,0,CDA,CDオーディオファイル,0,,,,0,0,1,0,MP3,MPEG1 Audio Layer-3,0,,,,0,0,1,0,MID,MPEG オーディオ,0,,,,0,0,1,0,MIDI,MPEG オーディオ,0,,,,0,0,1,0,SND,Sunオーディオ,0,,,,0,0,1,0,AU,Sunオーディオ,0,,,,0,0,1,0,MOV,QuickTimeビデオファイル,0,,,,0,0,1,0,ASF,Advanced Streaming,0,,,,0,0,0,0,RA,RealAudioプレーヤーの音声データ,0,,,,0,0,1,0,RAM,RealAudioプレーヤーの音声データ,0,,,,0,0,0,0,AIFF,Macオーディオ形式,0,,,,0,0,1,0,AIF,Macオーディオ形式,0,,,,0,0,1,0,WMA,Macオーディオ形式,0,,,,0,0,1,0,MP2,MPEG1 Audio Layer-2,0,,,,0,0,1,0"
        Dim d_region_ini As String = "DOC,Microsoft Word文書,0,,,,0,0,2,0,DOCX,Microsoft Word文書,0,,,,0,0,2,0,TXT,プレーンテキスト,0,,,,0,0,2,0,XLS,Microsoft Excel形式,0,,,,0,0,2,0,XLSX,Microsoft Excel形式,0,,,,0,0,2,0"

        If ライブラリ名 = "ゲームＲＯＭ" Then
            region_ini = e_region_ini
        End If
        If ライブラリ名 = "ピクチャー" Then
            region_ini = i_region_ini
        End If
        If ライブラリ名 = "ドキュメント" Then
            region_ini = d_region_ini
        End If
        If ライブラリ名 = "ミュージック" Then
            region_ini = y_region_ini
        End If
        If ライブラリ名 = "ビデオ" Then
            region_ini = t_region_ini
        End If

        ini_region = GetIni("拡張子リスト", ライブラリ名, region_ini, iniファイル名)
        If ini_region = "" Then
            ini_region = region_ini
        End If

        ' Splits only on commas, so a description that contains a comma would shift every later
        ' field.
        v_str = Split(ini_region, ",")

        拡張子リスト数 = 0

        Call ListView2.Items.Clear()

        ListView2.Sorting = SortOrder.None

        j = 0
        ' Steps through whole ten-field records only, and any leftover fields are ignored;
        ' Split("") gives one element, so empty text gives no pass at all.
        For i = 0 To v_str.Length - 10 Step 10

            拡張子リスト(j) = Trim(v_str(i + 0))
            ' A record with a blank extension is skipped without advancing j, so the next record
            ' reuses that slot in the arrays.
            If 拡張子リスト(j) = "" Then
                Continue For
            End If


            拡張子リスト_説明(j) = Trim(v_str(i + 1))
            拡張子リスト_EXE_優先(j) = CInt(v_str(i + 2))
            拡張子リスト_EXE(j, 0) = Trim(v_str(i + 3))
            拡張子リスト_EXE(j, 1) = Trim(v_str(i + 4))
            拡張子リスト_EXE(j, 2) = Trim(v_str(i + 5))
            拡張子リスト_FLG1(j) = CInt(v_str(i + 6))
            拡張子リスト_FLG2(j) = CInt(v_str(i + 7))
            拡張子リスト_OPT1(j) = CInt(v_str(i + 8))
            拡張子リスト_OPT2(j) = CInt(v_str(i + 9))

            ' Turns OPT1 into the category column: 0 is game ROM, 1 is video and sound, 2 is
            ' other, and any other value leaves the column blank.
            Dim t1 As String = ""
            If 拡張子リスト_OPT1(j) = 0 Then
                t1 = "ゲームＲＯＭ"
            End If
            If 拡張子リスト_OPT1(j) = 1 Then
                t1 = "動画・サウンド"
            End If
            If 拡張子リスト_OPT1(j) = 2 Then
                t1 = "その他"
            End If

            ' Seven display columns; FLG1, FLG2 and OPT2 are kept only in the arrays, and the
            ' integer priority is converted to text here.
            Dim v_str2() As String = _
            {拡張子リスト(j), _
            拡張子リスト_説明(j), _
            拡張子リスト_EXE_優先(j), _
            拡張子リスト_EXE(j, 0), _
            拡張子リスト_EXE(j, 1), _
            拡張子リスト_EXE(j, 2), _
            t1}
            ListView2.Items.Add(New System.Windows.Forms.ListViewItem(v_str2))

            拡張子リスト数 = 拡張子リスト数 + 1
            j = j + 1
        Next

        ListView2.Sorting = SortOrder.Ascending '（SortOrderの値）最後に１に戻さなければ２回目の後続処理で実行されない

        'ライブラリ作成メニューの拡張子リスト初期化
        If ライブラリ作成_sw = 1 Then
            ライブラリ作成_FRM.ListView2.Items.Clear()

            ' Copies the extension names, in ListView2's sorted order, into the open creation form
            ' as rows whose other two columns are blank.
            For i = 0 To ListView2.Items.Count - 1

                Dim v_str2() As String = _
                {ListView2.Items.Item(i).SubItems.Item(0).Text, _
                "", _
                ""}
                ライブラリ作成_FRM.ListView2.Items.Add(New System.Windows.Forms.ListViewItem(v_str2))
            Next
        End If

    End Sub

    ''' <summary>
    ''' Reads the purpose names for a library from a tab-separated ini value into 用途名リスト. With no
    ''' entry, the library gets the one name ディフォルト, and empty pieces, such as the one after a
    ''' trailing tab, still count as names.
    ''' </summary>
    Private Sub 用途名リスト読込(ByVal ライブラリ名 As String)
        Dim i As Integer
        Dim j As Integer
        Dim v_str() As String
        Dim ini_region As String
        Dim region_ini As String = "ディフォルト"
        Dim lr As String

        ini_region = GetIni("用途名リスト", ライブラリ名, region_ini, iniファイル名)
        If ini_region = "" Then
            ini_region = region_ini
        End If

        v_str = Split(ini_region, Chr(&H9))

        用途名リスト数 = 0

        ListView2.Sorting = SortOrder.None

        j = 0
        For i = 0 To v_str.Length - 1

            用途名リスト(j) = Trim(v_str(i + 0))

            lr = ""

            用途名リスト数 = 用途名リスト数 + 1

            j = j + 1

        Next

    End Sub

    ''' <summary>
    ''' Writes the shared extension arrays back in the same ten-field comma format that 拡張子リスト読込
    ''' parses, under the given library name. For example, two records become
    ''' "NES,ファミコン,0,,,,0,0,0,0,FDS,...".
    ''' </summary>
    Private Sub 拡張子リスト書込(ByVal ライブラリ名 As String)
        Dim i, j As Integer
        Dim wstr As String = ""

        ' An empty name, as before any library has been selected, writes nothing.
        If ライブラリ名 = "" Then
            Exit Sub
        End If

        ListView2.Sorting = System.Windows.Forms.SortOrder.None '並べ替えを禁止する

        j = 0
        For i = 0 To 拡張子リスト数 - 1

            If 拡張子リスト(i) = "" Then
                Continue For
            End If

            ' Puts a comma before each record except the one at index 0, so the records join into
            ' one flat field list.
            If i <> 0 Then
                wstr = wstr & ","
            End If

            wstr = wstr & 拡張子リスト(i) & ","
            wstr = wstr & 拡張子リスト_説明(i) & ","
            wstr = wstr & 拡張子リスト_EXE_優先(i) & ","
            wstr = wstr & 拡張子リスト_EXE(i, 0) & ","
            wstr = wstr & 拡張子リスト_EXE(i, 1) & ","
            wstr = wstr & 拡張子リスト_EXE(i, 2) & ","
            wstr = wstr & 拡張子リスト_FLG1(i) & ","
            wstr = wstr & 拡張子リスト_FLG2(i) & ","
            wstr = wstr & 拡張子リスト_OPT1(i) & ","
            wstr = wstr & 拡張子リスト_OPT2(i)

        Next

        ListView2.Sorting = System.Windows.Forms.SortOrder.Ascending '（SortOrderの値）最後に１に戻さなければ２回目の後続処理で実行されない

        'Iniファイルに書き込み
        Call PutIni("拡張子リスト", ライブラリ名, wstr, iniファイル名)
    End Sub

    Private Sub ライブラリ検索ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ライブラリ検索ボタン.Click
        ライブラリ検索.Show()
    End Sub

    Private Sub ライブラリ作成ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ライブラリ作成ボタン.Click
        ライブラリ作成.Show()
    End Sub

    ''' <summary>
    ''' Adds a new library after checking that the name is not empty, is not already listed and
    ''' passes 無効文字チェック. It then rewrites the whole 登録リスト from ListView1.
    ''' </summary>
    Private Sub ライブラリ名登録ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ライブラリ名登録ボタン.Click
        Dim i As Integer
        Dim wstr As String
        Dim res As Integer

        If ライブラリー名入力.Text = "" Then
            MsgBox("ライブラリー名称欄に登録するライブラリー名を入力して下さい")
            Exit Sub
        End If

        For i = 0 To ListView1.Items.Count - 1
            ' Because of Option Compare Text, a name that differs from an existing one only in
            ' case also counts as already registered.
            If Trim(ライブラリー名入力.Text) = ListView1.Items.Item(i).SubItems.Item(0).Text Then
                MsgBox("「" & ライブラリー名入力.Text & "」は既に登録しています")
                Exit Sub
            End If
        Next i

        res = 無効文字チェック(ライブラリー名入力.Text)
        If res = True Then
            MsgBox("ライブラリー名に無効な文字が含まれています")
            Exit Sub
        End If


        ListView1.Items.Add(New System.Windows.Forms.ListViewItem(Trim(ライブラリー名入力.Text)))

        For i = 0 To ListView1.Items.Count - 1
            If i <> 0 Then
                wstr = wstr & Chr(&H9)
            End If
            ' Each name is saved with three zeros, which is the four-field group that Load reads
            ' back. Because ListView1 is sorted, the saved order is its alphabetical order.
            wstr = wstr & ListView1.Items.Item(i).SubItems.Item(0).Text & Chr(&H9) & "0" & Chr(&H9) & "0" & Chr(&H9) & "0"
        Next

        Call PutIni("ライブラリ", "登録リスト", wstr, iniファイル名)

    End Sub


    ''' <summary>
    ''' Sets マウス右 for a right click or a click less than 16 pixels from the left edge.
    ''' SelectedIndexChanged then skips switching libraries once and clears the flag.
    ''' </summary>
    Private Sub ListView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDown
        マウス右 = 0

        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            マウス右 = 1
        End If

        If e.X < 16 Then
            マウス右 = 1
        End If
    End Sub

    Private Sub ListView1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.MouseLeave
        Call ToolTip1.SetToolTip(ListView1, "")
        マウス中 = 0
    End Sub

    ''' <summary>
    ''' Switches the current library. The extension table of the old library (現在のライブラリ名) is written
    ''' back before the new one is read, since 拡張子リスト読込 overwrites the same arrays. Doing it the
    ''' other way round would save the new library's data under the old name.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Dim ret As Integer
        Dim wstr_lb As String = ""

        ret = マウス右
        If ret = 1 Then
            マウス右 = 0
            Exit Sub
        End If

        ' Takes the text of the last selected item. A change that leaves nothing selected keeps
        ' wstr_lb empty, and the method returns.
        For Each li As ListViewItem In sender.SelectedItems
            wstr_lb = li.SubItems(0).Text '選択したリスト項目の取得
            If wstr_lb = "" Then
                Continue For
            End If
        Next

        If wstr_lb = "" Then
            Exit Sub
        End If

        Call お気に入り書込処理()

        '拡張子リスト書込
        Call 拡張子リスト書込(現在のライブラリ名)

        現在のライブラリ名 = wstr_lb

        選択中のライブラリ名.Text = wstr_lb

        選択中のライブラリの拡張子リスト.Text = "「" & wstr_lb & "」ライブラリの拡張子名登録リスト"

        ライブラリ作成ボタン.Text = "「" & wstr_lb & "」の" & vbCrLf & vbCrLf & "ライブラリ作成"
        ライブラリ検索ボタン.Text = "「" & wstr_lb & "」の" & vbCrLf & vbCrLf & "ライブラリ検索"

        '拡張子リスト読込　
        Call 拡張子リスト読込(wstr_lb)

        用途名リスト読込(wstr_lb)

        '元ファイル名指定
        Call フォルダ名指定_読取処理(wstr_lb)

        'お気に入り読取処理
        Call お気に入り読取処理()

        'ライブラリー作成画面が開いている場合
        If ライブラリ作成_sw = 1 Then
            ライブラリ作成_FRM.Text = "ライブラリ作成（ライブラリ : " & wstr_lb & ")"
            ライブラリ作成_FRM.ライブラリ作成ボタン.Text = "「" & 現在のライブラリ名 & "」" & vbCrLf & vbCrLf & "ライブラリー作成"
            ライブラリ作成_FRM.ListView3.Items.Clear()
            ライブラリ作成_FRM.検出ファイル数表示.Text = ""
            ライブラリ作成_FRM.検索ドライブ表示.Text = ""
            ライブラリ作成_FRM.検出フォルダー名表示.Text = ""
            ライブラリ作成_FRM.検出ファイル名表示.Text = ""
            ライブラリ作成_FRM.検索ファイル数表示.Text = ""
            ライブラリ作成_FRM.ライブラリ作成ボタン.Enabled = False
            ライブラリ作成完了_SW = 0

            ライブラリ作成_FRM.拡張子リスト作成()

            ' When the creation form is open, its lists are reset and its build button is disabled
            ' until later handling; Timer1 is switched on for that.
            Timer1.Enabled = True
        End If

        'ライブラリー検索画面が開いている場合
        If ライブラリ検索_sw = 1 Then
            ライブラリ検索_frm.Text = "ライブラリ検索（ライブラリ : " & wstr_lb & ")"
            ライブラリ検索_frm.ListView2.Items.Clear()
            ライブラリ検索_frm.検索件数表示.Text = ""
            ライブラリ検索_frm.ライブラリ検索ボタン.Text = "「" & 現在のライブラリ名 & "」" & vbCrLf & vbCrLf & "ライブラリ検索"
            ライブラリ検索_frm.ライブラリ読込ボタン.Text = "「" & 現在のライブラリ名 & "」" & vbCrLf & vbCrLf & "ライブラリ全件表示"

            ライブラリ検索_frm.拡張子リスト作成()

            Timer2.Enabled = True
        End If


        'お気に入りファイル一覧画面が開いている場合
        If お気に入り表示_sw = 1 Then
            Timer3.Enabled = True
        End If

        '項目消去
        Call 入力項目消去ボタン_Click(sender, e)

    End Sub

    Private Sub ContextMenuStrip2_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles コンテキストメニュー拡張子.Opening
        '拡張子右クリックメニュー表示中

    End Sub


    Private Sub リネームToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles リネームToolStripMenuItem.Click
        Dim i, j As Integer
        Dim selname As String = ""
        Dim ret As String
        Dim res As Integer
        Dim wstr As String

        ret = ""
        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Selected = True Then
                selname = ListView1.Items(i).SubItems(0).Text
                Exit For
            End If
        Next

        If selname = "" Then
            Exit Sub
        End If

        ' The game ROM library cannot be renamed.
        If selname = "ゲームＲＯＭ" Then
            MsgBox("「ゲームＲＯＭ」のライブラリ名は変更できません")
            Exit Sub
        End If

        ret = InputBox("新しいライブラリ名を入力して下さい", "ライブラリ名の変更", selname)
        ' InputBox returns an empty string when cancelled, so cancelling lands here too.
        If ret = "" Then
            MsgBox("新しいライブラリ名を入力して下さい")
            Exit Sub
        End If

        For j = 0 To ListView1.Items.Count - 1
            ' The current name is also compared, so with Option Compare Text a case-only change
            ' such as "Music" to "MUSIC" is refused as a duplicate.
            If Trim(ret) = ListView1.Items.Item(j).SubItems.Item(0).Text Then
                MsgBox("「" & ret & "」は既に登録しています")
                Exit Sub
            End If
        Next

        res = 無効文字チェック(ret)
        If res = True Then
            MsgBox("ライブラリー名に無効な文字が含まれています")
            Exit Sub
        End If

        ListView1.Items(i).SubItems(0).Text = ret '書き換えられた文字列に変更

        '選択中のライブラリ名の書き換え
        選択中のライブラリ名.Text = ret

        選択中のライブラリの拡張子リスト.Text = "「" & ret & "」ライブラリの拡張子名登録リスト"

        現在のライブラリ名 = ret


        ' Each list of the library, ライブラリ管理_<library>_<用途名>.txt, moves to the new name.
        For Each リスト In System.IO.Directory.GetFiles(実行フォルダ名データ, "ライブラリ管理_" & selname & "_*.txt")
            ' Mid drops the old prefix and keeps the purpose part. For example,
            ' ライブラリ管理_ビデオ_ディフォルト.txt with the prefix ライブラリ管理_ビデオ (11 characters) keeps
            ' "_ディフォルト.txt", so renaming to 映像 gives ライブラリ管理_映像_ディフォルト.txt.
            Dim 新リスト As String = 実行フォルダ名データ & "\ライブラリ管理_" & ret & Mid(System.IO.Path.GetFileName(リスト), Len("ライブラリ管理_" & selname) + 1)
            ' File.Move throws if the target exists, so any file already there is deleted first;
            ' File.Delete does nothing when there is no file.
            System.IO.File.Delete(新リスト)
            System.IO.File.Move(リスト, 新リスト)
        Next

        If System.IO.File.Exists(実行フォルダ名データ & "\ライブラリ管理_お気に入り_" & selname & ".txt") = True Then
            System.IO.File.Delete(実行フォルダ名データ & "\ライブラリ管理_お気に入り_" & ret & ".txt")
            System.IO.File.Move(実行フォルダ名データ & "\ライブラリ管理_お気に入り_" & selname & ".txt", 実行フォルダ名データ & "\ライブラリ管理_お気に入り_" & ret & ".txt")
        End If

        For j = 0 To ListView1.Items.Count - 1
            If j <> 0 Then
                wstr = wstr & Chr(&H9)
            End If
            wstr = wstr & ListView1.Items.Item(j).SubItems.Item(0).Text & Chr(&H9) & "0" & Chr(&H9) & "0" & Chr(&H9) & "0"
        Next

        Call PutIni("ライブラリ", "登録リスト", wstr, iniファイル名)

        ' Copies the extension table to the new key; the old key is left in the ini. With no old
        ' entry the new key gets an empty value, and 拡張子リスト読込 treats that as "use the default".
        wstr = GetIni("拡張子リスト", selname, "", iniファイル名)

        Call PutIni("拡張子リスト", ret, wstr, iniファイル名)

        If ライブラリ作成_sw = 1 Then
            ライブラリ作成_FRM.Text = "ライブラリ作成（ライブラリ : " & ret
        End If

        If ライブラリ検索_sw = 1 Then
            ライブラリ検索_frm.Text = "ライブラリ検索（ライブラリ : " & ret
        End If

    End Sub

    ''' <summary>
    ''' Deletes the selected library after a Yes/No prompt. i again keeps the selected row's index
    ''' from the first loop for the Remove call.
    ''' </summary>
    Private Sub 削除ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem1.Click
        Dim i, bt As Integer
        Dim scs, res, wstr_pa As String
        Dim wstr As String = ""

        res = ""
        scs = ""
        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Selected = True Then
                res = ListView1.Items(i).SubItems(0).Text
                Exit For
            End If
        Next

        If res = "" Then
            Exit Sub
        End If

        bt = MsgBox("ライブラリ名「" & res & "」を削除しますか？", MsgBoxStyle.YesNo)
        If bt = MsgBoxResult.No Then
            Exit Sub
        End If

        ListView1.Items.Item(i).Remove()

        '選択中のライブラリ名が存在しなくなった場合
        If bt = MsgBoxResult.No Then
            Exit Sub
        End If


        'ライブラリ検索画面が開いている場合、ライブラリ検索画面を閉じる
        If ライブラリ検索_sw = 1 Then
            ライブラリ検索_frm.Close()
        End If

        'ライブラリ作成画面が開いている場合、ライブラリ作成画面を閉じる
        If ライブラリ作成_sw = 1 Then
            ライブラリ作成_FRM.Close()
        End If

        'お気に入り一覧画面が開いている場合、お気に入り一覧画面を閉じる
        If お気に入り表示_sw = 1 Then
            お気に入り表示_FRM.Close()
        End If

        ' Removes every purpose list file of the library, matched by the pattern
        ' ライブラリ管理_<name>_*.txt.
        For Each scs In System.IO.Directory.GetFiles(実行フォルダ名データ, "ライブラリ管理_" & res & "_*.txt")
            DeleteFile(scs, 1)
        Next

        scs = 実行フォルダ名データ & "\ライブラリ管理_お気に入り_" & res & ".txt"
        If System.IO.File.Exists(scs) = True Then
            DeleteFile(scs, 1)
        End If

        ' Rewrites the registered list from the rows left, in the same four-field tab format.
        For i = 0 To ListView1.Items.Count - 1
            If i <> 0 Then
                wstr_pa = wstr_pa & Chr(&H9)
            End If
            wstr_pa = wstr_pa & ListView1.Items.Item(i).SubItems.Item(0).Text & Chr(&H9) & "0" & Chr(&H9) & "0" & Chr(&H9) & "0"
        Next

        Call PutIni("ライブラリ", "登録リスト", wstr_pa, iniファイル名)

        MsgBox("ライブラリ名「" & res & "」の削除が完了しました。")

        選択中のライブラリ名.Text = "ゲームＲＯＭ"

        現在のライブラリ名 = "ゲームＲＯＭ"

        ' Falls back to the game ROM library's extension table, matching the name set just above.
        Call 拡張子リスト読込("ゲームＲＯＭ")

    End Sub

End Class
