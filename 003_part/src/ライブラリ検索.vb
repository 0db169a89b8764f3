' Runs a search window over one library's file list. On load it restores the last usage-name
' choice from the ini file and builds the checkable extension list, then a one-shot timer reads
' the library's tab-separated text file into shared record arrays and shows them in ListView2. A
' search filters those in-memory records by the ticked extensions and an optional part of the file
' name or title. Option Compare Text makes the = and InStr comparisons here case-insensitive, so
' "ZIP" matches "zip". Checked result rows can be added to the favorites or passed to the
' copy/move form, and any row can be dragged out as a file drop. The shared flag ライブラリ検索_int stays
' 0 until the first load finishes, so check events and tooltips raised during setup are ignored.
Option Compare Text
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Text
Imports System.IO
Imports System.IO.File
Imports IWshRuntimeLibrary '.lnkのリンク情報を出すのに必要


Public Class ライブラリ検索
    Dim lastListViewItem As ListViewItem = Nothing


    ''' <summary>
    ''' Stores the chosen usage name in the ini file under this library's name and clears the open
    ''' flag that Load set to 1.
    ''' </summary>
    Private Sub ライブラリーを検索_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Libraly_name As String

        Libraly_name = ""

        ' Load reads this value back with the same section and key, falling back to "ディフォルト" when
        ' nothing is saved yet.
        PutIni("ライブラリ検索_用途名リスト選択テキスト", 現在のライブラリ名, 用途名表示.Text, iniファイル名)
        ライブラリ検索_sw = 0
    End Sub

    ''' <summary>
    ''' The order matters here. The usage-name list is filled before the saved text is applied, and
    ''' the button captions are built only after that text is restored. The captions first set to
    ''' "ライブラリ全件表示" are overwritten a few lines later with "ライブラリ読込". Reading the library file is
    ''' left to Timer1, which ticks only after Load returns.
    ''' </summary>
    Private Sub ライブラリーを検索_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ライブラリ検索_frm = Me
        ライブラリ検索_sw = 1
        ライブラリ検索_int = 0
        ライブラリ検索_frm.Text = "ライブラリ検索（ライブラリ : " & 現在のライブラリ名 & ")"
        ライブラリ検索_frm.ライブラリ検索ボタン.Text = "「" & 現在のライブラリ名 & "」" & vbCrLf & vbCrLf & "ライブラリ検索"
        ライブラリ検索_frm.ライブラリ読込ボタン.Text = "「" & 現在のライブラリ名 & "」" & vbCrLf & vbCrLf & "ライブラリ全件表示"
        用途名表示処理(用途名表示)
        用途名表示.Text = GetIni("ライブラリ検索_用途名リスト選択テキスト", 現在のライブラリ名, "ディフォルト", iniファイル名)
        ライブラリ検索_frm.ライブラリ検索ボタン.Text = "「" & 現在のライブラリ名 & "」" & vbCrLf & "「" & 用途名表示.Text & "」" & vbCrLf & "ライブラリ検索"
        ライブラリ検索_frm.ライブラリ読込ボタン.Text = "「" & 現在のライブラリ名 & "」" & vbCrLf & "「" & 用途名表示.Text & "」" & vbCrLf & "ライブラリ読込"

        '*******************************************************************************
        '*******************************************************************************
        Application.DoEvents()  'デバック

        拡張子リスト作成()

        ' ToolTip1 carries the help texts (shown 100 ms after hover, hidden after 3 s). ToolTip2
        ' carries the cell text of ListView2, which appears at once and stays for 10 s.
        ToolTip1.InitialDelay = 100
        ToolTip1.AutoPopDelay = 3000
        ToolTip1.ShowAlways = False
        ToolTip1.ReshowDelay = 100

        ToolTip2.InitialDelay = 0
        ToolTip2.AutoPopDelay = 10000
        ToolTip2.ShowAlways = False
        ToolTip2.ReshowDelay = 0

        ' Timer1_Tick disables itself, so the library is read exactly once, after the form is on
        ' screen.
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from the shared extension arrays and restores each row's check mark from
    ''' 拡張子リスト_FLG1.
    ''' </summary>
    Public Sub 拡張子リスト作成()
        Dim strArray(1) As String
        Dim i As Integer
        Dim j As Integer
        Dim ret As Integer

        ListView1.Items.Clear()
        ' Rows are added unsorted and then sorted once when Sorting becomes Ascending.
        ListView1.Sorting = SortOrder.None

        '拡張子リスト
        For i = 0 To 拡張子リスト数 - 1
            ReDim strArray(1)
            strArray(0) = 拡張子リスト(i)
            strArray(1) = ""
            ListView1.Items.Add(New ListViewItem(strArray))

        Next

        ListView1.Sorting = SortOrder.Ascending

        ' After sorting, a row's index no longer matches its position in 拡張子リスト, so each extension
        ' is looked up again to find its flag. Setting Checked raises ListView1_ItemChecked, but
        ' that handler returns early while ライブラリ検索_int is 0.
        For i = 0 To ListView1.Items.Count - 1
            ret = 拡張子リスト検索(ListView1.Items.Item(i).SubItems(0).Text)
            If 拡張子リスト_FLG1(ret) = 1 Then
                ListView1.Items(i).Checked = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Column 0 holds row numbers and is never sorted. Clicking the same header again flips the
    ''' order. For example, "Size" becomes "Size▲" with 比較方法 = 0, then "Size▼" with 比較方法 = 1, then
    ''' "Size▲" again.
    ''' </summary>
    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        'ClickされたColumnの値をソートするように設定する
        'ソート可能なListViewの場合は、自動的にソートされる
        'プロパティで設定可能なので、プロパティで設定しておくほうが望ましい

        Dim oldColName, newColName As String
        Dim i As Integer
        Dim sststr As String

        比較方法 = 0
        テキストアライン = 0
        ' Exits before BeginUpdate, so no update is left pending.
        If e.Column = 0 Then
            Exit Sub
        End If

        sender.BeginUpdate()

        'カラム見出しの「▲」や「▼」も消去する
        oldColName = sender.Columns(e.Column).Text
        If Microsoft.VisualBasic.Right(oldColName, 1) = "▲" Then
            newColName = Microsoft.VisualBasic.Left(oldColName, oldColName.Length - 1) & "▼"
            比較方法 = 1
        ElseIf Microsoft.VisualBasic.Right(oldColName, 1) = "▼" Then
            newColName = Microsoft.VisualBasic.Left(oldColName, oldColName.Length - 1) & "▲"
            比較方法 = 0
        Else
            newColName = oldColName & "▲"
            比較方法 = 0
        End If
        sender.Columns(e.Column).Text = newColName

        ' Strips the ▲ or ▼ marker from every other header, so only the sorted column carries one.
        For i = 0 To sender.Columns.Count - 1
            If Not i = e.Column Then
                oldColName = sender.Columns(i).Text
                If Microsoft.VisualBasic.Right(oldColName, 1) = "▲" Or Microsoft.VisualBasic.Right(oldColName, 1) = "▼" Then
                    oldColName = Microsoft.VisualBasic.Left(oldColName, oldColName.Length - 1)
                    sender.Columns(i).Text = oldColName
                End If
            End If
        Next
        ' テキストアライン is 1 only for a right-aligned column. Both shared values are reset at the start
        ' of every click.
        If sender.Columns(e.Column).TextAlign = HorizontalAlignment.Right Then
            テキストアライン = 1
        End If

        'ListViewItemSorterに比較をするオブジェクトを指定する
        sender.ListViewItemSorter = New ListViewItemComparer(e.Column)
        '並び替え
        sender.Sort()

        ' Rows are renumbered after sorting because the old numbers moved with their rows, in five
        ' digits as in loading and searching, e.g. the 12th row becomes "00012".
        For i = 0 To sender.Items.Count - 1
            sststr = Format(i + 1, "00000")
            sender.Items(i).SubItems(0).Text = sststr
        Next
        リストビュー２色設定(sender, Color.Aquamarine, Color.LightYellow)
        sender.EndUpdate()
    End Sub

    ''' <summary>
    ''' Both Click and DoubleClick pass this list as the sender to the main menu's 行クリック.
    ''' </summary>
    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick

        メインメニュー_frm.行クリック(sender, e)
    End Sub

    Private Sub ListView2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.Click

        メインメニュー_frm.行クリック(sender, e)
    End Sub

    ''' <summary>
    ''' マウス右 becomes 1 for a right-button press, or for any press within 16 pixels of the list's
    ''' left edge, and 0 otherwise.
    ''' </summary>
    Private Sub ListView2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseDown

        マウス右 = 0
        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            マウス右 = 1
        End If
        If e.X < 16 Then
            マウス右 = 1
        End If

    End Sub

    Private Sub エミュレータ名指定変更ToolStripMenuItem_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles エミュレータ名指定変更ToolStripMenuItem.DoubleClick

    End Sub

    ''' <summary>
    ''' Fills ListView2 with all records from the shared data arrays, numbering rows "00001" upward.
    ''' The column order set here (file name, extension, title, date, size, CRC as subitems 1 to 6)
    ''' is what the favorites, drag and copy/move code rely on.
    ''' </summary>
    Public Sub データ表示処理()
        Dim strArray(6) As String
        Dim i As Integer
        '*******************************************************************************
        '*******************************************************************************
        ListView2.Items.Clear()
        ListView2.BeginUpdate()

        For i = 0 To データレコード数 - 1
            strArray(0) = Format(i + 1, "00000")
            strArray(1) = データファイル名(i)
            strArray(2) = データ拡張子(i)
            strArray(3) = データタイトル名(i)
            strArray(4) = データ更新日時(i)
            strArray(5) = データファイルサイズ(i)
            strArray(6) = データＣＲＣ(i)
            ListView2.Items.Add(New ListViewItem(strArray))
        Next
        リストビュー２色設定(ListView2, Color.Aquamarine, Color.LightYellow)
        ListView2.EndUpdate()

    End Sub

    ''' <summary>
    ''' Loads the file for the current library and usage name into the shared data arrays, starting
    ''' at index 0. For library "A" with usage "ディフォルト" the path is 実行フォルダ名データ &amp;
    ''' "\ライブラリ管理_A_ディフォルト.txt".
    ''' </summary>
    Public Sub ライブラリー読取処理()
        Dim strArray() As String
        Dim strWkRecord As String
        Dim sr As System.IO.StreamReader
        Dim i As Integer
        Dim sststr As String

        sststr = ""

        sststr = 実行フォルダ名データ & "\ライブラリ管理_" & 現在のライブラリ名 & "_" & 用途名表示.Text & ".txt"
        If Not System.IO.File.Exists(sststr) Then
            'ファイルが存在しない時の処理
            データレコード数 = 0
            ' データレコード数 was just set to 0, so only the flag decides here. The message appears only
            ' after startup has finished; at startup a missing file silently gives an empty list.
            If データレコード数 = 0 And ライブラリ検索_int = 1 Then
                MsgBox("ライブラリ「" & 現在のライブラリ名 & "」用途名「" & 用途名表示.Text & "」は作成されていません。")
                Exit Sub
            End If
        Else
            ' The file is read as Shift_JIS.
            sr = New System.IO.StreamReader(sststr, System.Text.Encoding.GetEncoding("shift_jis"))

            データレコード数 = 0

            Do While sr.Peek() >= 0
                strWkRecord = sr.ReadLine()

                ' Each line must have at least six tab-separated fields, in the same order as the
                ' ListView2 columns. Each field is trimmed before it is stored.
                strArray = Split(strWkRecord, vbTab)
                データファイル名(データレコード数) = Trim(strArray(0))
                データ拡張子(データレコード数) = Trim(strArray(1))
                データタイトル名(データレコード数) = Trim(strArray(2))
                データ更新日時(データレコード数) = Trim(strArray(3))
                データファイルサイズ(データレコード数) = Trim(strArray(4))
                データＣＲＣ(データレコード数) = Trim(strArray(5))
                データレコード数 = データレコード数 + 1
            Loop

            sr.Close()
        End If

    End Sub

    ''' <summary>
    ''' Re-reads the file for the usage name now selected and shows every record. The count is
    ''' formatted with "#,###,##0", so 1234 shows as "1,234" and 0 shows as "0".
    ''' </summary>
    Private Sub ライブラリ全件表示_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ライブラリ読込ボタン.Click
        ライブラリー読取処理()
        データ表示処理()
        登録件数表示.Text = Format(データレコード数, "#,###,##0")
    End Sub

    ''' <summary>
    ''' Filters only the records already in memory from the last read. If the usage name was changed
    ''' without reloading, the previous library data is searched.
    ''' </summary>
    Private Sub ライブラリー検索_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ライブラリ検索ボタン.Click

        ' Holds every ticked extension, up to the number of rows in ListView1.
        Dim strSelExt(ListView1.Items.Count) As String
        Dim intSelExt As Integer
        Dim sststr2 As String
        Dim i As Integer
        Dim ii As Integer
        Dim kk As Integer
        Dim strArray() As String
        Dim hit_count As Integer
        Dim mode_sw As Integer


        intSelExt = 0
        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Checked = True Then
                strSelExt(intSelExt) = ListView1.Items(i).SubItems(0).Text
                intSelExt = intSelExt + 1
            End If
        Next

        ' With no extension ticked nothing is searched, and the previous results stay on screen.
        If intSelExt = 0 Then
            MsgBox("検索対象となる拡張子をチェックしてください")
            Exit Sub
        End If
        sststr2 = Trim(検索キー入力.Text)
        ' mode_sw 0 searches inside file names, and 1 searches inside titles when that option is
        ' checked.
        mode_sw = 0
        If タイトル名が検索キー.Checked = True Then
            mode_sw = 1
        End If
        '*******************************************************************************
        '*******************************************************************************
        ListView2.Items.Clear()
        ListView2.BeginUpdate()

        hit_count = 0

        For i = 0 To データレコード数 - 1
            For ii = 0 To intSelExt - 1
                ' A record matches a ticked extension stored either exactly or with a leading "*".
                ' For example, a ticked "zip" matches a stored "zip" or "*zip".
                If データ拡張子(i) = strSelExt(ii) Or データ拡張子(i) = "*" & strSelExt(ii) Then
                    GoTo Match_ext
                End If
            Next
            ' Reached only when no ticked extension matched, so the record is skipped.
            Continue For
Match_ext:
            ' An empty key (after trimming) keeps every record whose extension matched.
            If sststr2 = "" Then

            Else
                If mode_sw = 0 Then
                    ' InStr returns 0 when the key is not found. Under Option Compare Text, the
                    ' key "abc" also finds "ABC".
                    kk = InStr(データファイル名(i), sststr2)
                    If kk = 0 Then
                        Continue For
                    End If
                ElseIf mode_sw = 1 Then
                    kk = InStr(データタイトル名(i), sststr2)
                    If kk = 0 Then
                        Continue For
                    End If
                Else
                    Continue For
                End If
            End If


            ' Hits are renumbered from "00001" in the order of the records, not by their position
            ' in the full list.
            strArray = New String() {Format(hit_count + 1, "00000"), データファイル名(i), データ拡張子(i), データタイトル名(i), データ更新日時(i), データファイルサイズ(i), データＣＲＣ(i)}
            ListView2.Items.Add(New ListViewItem(strArray))

            hit_count = hit_count + 1

        Next

        リストビュー２色設定(ListView2, Color.Aquamarine, Color.LightYellow)
        ListView2.EndUpdate()
        検索件数表示.Text = Format(ListView2.Items.Count, "###,##0")


    End Sub

    ''' <summary>
    ''' Appends every checked row to the end of the shared favorites arrays, copying subitems 1 to
    ''' 6, and then writes the favorites out.
    ''' </summary>
    Private Sub チェック分をお気に入りに追加ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles チェック分をお気に入りに追加ボタン.Click
        Dim i As Integer
        Dim cnt As Integer
        Dim sstr1 As String

        cnt = 0
        For i = 0 To ListView2.Items.Count - 1
            If ListView2.Items(i).Checked = True Then
                cnt = cnt + 1
            End If
        Next

        ' Nothing is written when no row is checked.
        If cnt = 0 Then
            MsgBox("お気に入り追加行にチェックマークして下さい")
            Exit Sub
        End If

        For i = 0 To ListView2.Items.Count - 1
            If ListView2.Items(i).Checked = True Then
                お気に入りファイル名(お気に入りレコード数) = ListView2.Items(i).SubItems(1).Text
                お気に入り拡張子(お気に入りレコード数) = ListView2.Items(i).SubItems(2).Text
                お気に入りタイトル名(お気に入りレコード数) = ListView2.Items(i).SubItems(3).Text
                お気に入り更新日時(お気に入りレコード数) = ListView2.Items(i).SubItems(4).Text
                お気に入りファイルサイズ(お気に入りレコード数) = ListView2.Items(i).SubItems(5).Text
                お気に入りＣＲＣ(お気に入りレコード数) = ListView2.Items(i).SubItems(6).Text
                お気に入りレコード数 = お気に入りレコード数 + 1
                ' Each row is unchecked as it is copied, so pressing the button again does not add
                ' it a second time.
                ListView2.Items(i).Checked = False
            End If
        Next

        お気に入り更新フラグ = 1
        お気に入り書込処理()

        ' The favorites window is redrawn only when it is open.
        If お気に入り表示_sw = 1 Then
            お気に入り表示_FRM.お気に入り表示処理()
        End If

        チェック分を指定フォルダにコピー.Enabled = False
        チェック分を指定フォルダに移動.Enabled = False
        チェック分をお気に入りに追加ボタン.Enabled = False
        ' The message reports the number of rows added, counted before the loop.
        sstr1 = CStr(cnt)
        MsgBox(sstr1 & " 件のお気に入り追加が終わりました")

    End Sub

    ''' <summary>
    ''' Writes a user's tick or untick back to 拡張子リスト_FLG1, found by looking up the extension, so
    ''' 拡張子リスト作成 restores it next time.
    ''' </summary>
    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked

        Dim ret As Integer


        If ライブラリ検索_int = 0 Then
            Exit Sub
        End If

        ret = 拡張子リスト検索(ListView1.Items(e.Item.Index).SubItems(0).Text)
        If e.Item.Checked = True Then
            拡張子リスト_FLG1(ret) = 1
        Else
            拡張子リスト_FLG1(ret) = 0
        End If

    End Sub

    ''' <summary>
    ''' The shared マウス中 flag makes each help tooltip be set once per hover instead of on every mouse
    ''' move, and leaving the control clears it again. Help texts appear only when 項目の説明表示 is 1. The
    ''' other control pairs below follow the same pattern.
    ''' </summary>
    Private Sub ライブラリー検索ボタン_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ライブラリ検索ボタン.MouseLeave
        ToolTip1.SetToolTip(Me.ライブラリ検索ボタン, "")
        マウス中 = 0
    End Sub

    Private Sub ライブラリー検索ボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ライブラリ検索ボタン.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(Me.ライブラリ検索ボタン, "チェックマークのある拡張子と検索キーで対象分を検索します。")
            マウス中 = 1
        End If
    End Sub

    Private Sub ファイル名が検索キー_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ファイル名が検索キー.MouseLeave
        ToolTip1.SetToolTip(Me.ファイル名が検索キー, "")
        マウス中 = 0
    End Sub

    Private Sub ファイル名が検索キー_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ファイル名が検索キー.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(Me.ファイル名が検索キー, "検索キーはファイル名に含まれる一部の指定となります。")
            マウス中 = 1
        End If
    End Sub

    Private Sub タイトル名が検索キー_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles タイトル名が検索キー.MouseLeave
        ToolTip1.SetToolTip(Me.タイトル名が検索キー, "")
        マウス中 = 0
    End Sub

    Private Sub タイトル名が検索キー_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles タイトル名が検索キー.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(Me.タイトル名が検索キー, "検索キーはタイトル名に含まれる一部の指定となります。")
            マウス中 = 1
        End If
    End Sub

    Private Sub 検索キー入力_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles 検索キー入力.MouseLeave
        ToolTip1.SetToolTip(Me.検索キー入力, "")
        マウス中 = 0
    End Sub

    Private Sub 検索キー入力_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 検索キー入力.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(Me.検索キー入力, "ファイル名の一部、あるいはタイトル名に一部の指定ですが、空白の場合は全てが対象です。")
            マウス中 = 1
        End If
    End Sub

    Private Sub チェック分をお気に入りに追加ボタン_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles チェック分をお気に入りに追加ボタン.MouseLeave
        ToolTip1.SetToolTip(Me.チェック分をお気に入りに追加ボタン, "")
        マウス中 = 0
    End Sub

    Private Sub チェック分をお気に入りに追加ボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles チェック分をお気に入りに追加ボタン.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(Me.チェック分をお気に入りに追加ボタン, "チェックマークの有る行を「お気に入り」に追加します。")
            マウス中 = 1
        End If
    End Sub

    Private Sub 検索件数表示_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles 検索件数表示.MouseLeave
        ToolTip1.SetToolTip(Me.検索件数表示, "")
        マウス中 = 0
    End Sub

    Private Sub 検索件数表示_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 検索件数表示.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(Me.検索件数表示, "検索した結果見つかった行数です。")
            マウス中 = 1
        End If
    End Sub

    Private Sub ライブラリ全件表示ボタン_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ライブラリ読込ボタン.MouseLeave
        ToolTip1.SetToolTip(Me.ライブラリ読込ボタン, "")
        マウス中 = 0
    End Sub

    Private Sub ライブラリ全件表示ボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ライブラリ読込ボタン.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(Me.ライブラリ読込ボタン, "「" & 現在のライブラリ名 & "」ライブラリーから全件読み取った行数です。")
            マウス中 = 1
        End If
    End Sub

    Private Sub 登録件数表示_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録件数表示.MouseLeave
        ToolTip1.SetToolTip(Me.登録件数表示, "")
        マウス中 = 0
    End Sub

    Private Sub 登録件数表示_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 登録件数表示.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(Me.登録件数表示, "ライブラリーから全件読み取った行数です。")
            マウス中 = 1
        End If
    End Sub

    ''' <summary>
    ''' Shows the text of the cell under the pointer in ToolTip2. Nothing happens until the first
    ''' load has finished or while the list is empty.
    ''' </summary>
    Private Sub ListView2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseMove

        If ライブラリ検索_int = 0 Then
            Exit Sub
        End If

        Dim lvi As System.Windows.Forms.ListViewItem
        Dim i As Integer
        Dim x As Integer

        If sender.Items.Count = 0 Then
            Exit Sub
        End If

        If Not ToolTip2 Is Nothing Then
            'e.X,e.Yはコントロールの左上隅からのマウスポインタの位置を示す
            'GetItemAtはコントロール内の座標(Point)を指定する
            lvi = DirectCast(sender, ListView).GetItemAt(e.X, e.Y)
            If Not lvi Is Nothing Then
                'この項目の範囲だけに制限する
                x = 0
                ' Adds up column widths from the left until the total passes e.X, which gives the
                ' column under the pointer. For example, with widths 50 and 200 and e.X = 120, the
                ' total is 50 at column 0 and 250 at column 1, so column 1 is chosen. The loop
                ' stops before the last column, so the last column gets no tooltip.
                For i = 0 To sender.Columns.Count - 2
                    x += sender.Columns(i).Width
                    If x > e.X Then
                        ' The tooltip is set again only when the column or the Y position has
                        ' changed since the last move.
                        If tooltip_x = i And tooltip_y = e.Y Then
                            Exit Sub
                        End If
                        'ToolTipに指定の文字列を表示する
                        ToolTip2.SetToolTip(DirectCast(sender, Control), sender.Items(lvi.Index).SubItems(i).Text)
                        tooltip_x = i
                        tooltip_y = e.Y
                        Exit For
                    End If
                Next
            End If
        End If

    End Sub

    Private Sub ListView2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.MouseLeave

        ToolTip1.SetToolTip(Me.ListView2, "")
        マウス中 = 0

    End Sub

    Public Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        ライブラリー読取処理()
        データ表示処理()
        登録件数表示.Text = Format(データレコード数, "#,###,##0")
        ライブラリ検索_int = 1

    End Sub

    ''' <summary>
    ''' Starts a file-drop drag for the dragged item only, carrying its file-name column text as a
    ''' copy.
    ''' </summary>
    Private Sub ListView2_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles ListView2.ItemDrag

        Dim selstridx As Integer
        Dim wk_filename As String
        Dim strArray() As String
        Dim dt As System.Windows.Forms.DataObject

        wk_filename = ""
        'アイテムのインデクス番号を取得
        selstridx = e.Item.Index
        wk_filename = ListView2.Items(selstridx).SubItems(1).Text
        'ドラッグするデータを作成する
        'ファイル名だけの文字列を配列にする
        ReDim strArray(0)
        strArray(0) = wk_filename
        'ファイル名の入った配列をデータとする
        dt = New System.Windows.Forms.DataObject(
            System.Windows.Forms.DataFormats.FileDrop, strArray)
        'ドラッグ&ドロップを開始する
        ListView2.DoDragDrop(dt, System.Windows.Forms.DragDropEffects.Copy)

    End Sub

    ''' <summary>
    ''' Passes ListView2 to the copy/move form with 区分 0. If that form is closed (コピー_移動_sw = 0) it
    ''' is shown, otherwise its Load is run again.
    ''' </summary>
    Private Sub チェック分を指定フォルダにコピー_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles チェック分を指定フォルダにコピー.Click
        Dim i As Integer

        For i = 0 To ListView2.Items.Count - 1
            If ListView2.Items(i).Checked = True Then
                GoTo CP_ck_exist
            End If
        Next

        ' Reached only when no row is checked.
        MsgBox("コピーするファイル行はチェックマークをつけて下さい")
        Exit Sub

CP_ck_exist:
        コピー移動リストビュー = ListView2

        If コピー_移動_sw = 0 Then
            コピー_移動_区分 = 0
            コピー_移動.Show()
        Else
            コピー_移動_区分 = 0
            コピー_移動_FRM.コピー_移動_Load(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Works like the copy button, but with 区分 1 for a move.
    ''' </summary>
    Private Sub チェック分を指定フォルダに移動_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles チェック分を指定フォルダに移動.Click
        Dim i As Integer

        For i = 0 To ListView2.Items.Count - 1
            If ListView2.Items(i).Checked = True Then
                GoTo IDO_ck_exist
            End If
        Next

        MsgBox("移動するファイル行はチェックマークをつけて下さい")
        Exit Sub

IDO_ck_exist:

        コピー移動リストビュー = ListView2

        If コピー_移動_sw = 0 Then
            コピー_移動_区分 = 1
            コピー_移動.Show()
        Else
            コピー_移動_区分 = 1
            コピー_移動_FRM.コピー_移動_Load(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The flag is cleared while every row is set to match the box and restored afterward, so
    ''' handlers that test it do nothing in the meantime. The box caption then describes the
    ''' opposite action.
    ''' </summary>
    Private Sub すべてチェック_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles すべてチェック.CheckedChanged
        Dim i As Integer
        Dim chk_sw As Boolean

        ライブラリ検索_int = 0

        If sender.Checked = True Then
            chk_sw = True
            sender.text = "全てチェックを消す"
        Else
            chk_sw = False
            sender.text = "全てチェックを付ける"
        End If
        For i = 0 To ListView2.Items.Count - 1
            ListView2.Items(i).Checked = chk_sw
        Next

        ライブラリ検索_int = 1

    End Sub

    Private Sub ListView2_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView2.ItemChecked

    End Sub

    ''' <summary>
    ''' Keeps the button captions in step with the usage name selected, in the same form Load builds
    ''' them.
    ''' </summary>
    Private Sub 用途名表示_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 用途名表示.SelectedIndexChanged
        ライブラリ検索_frm.ライブラリ検索ボタン.Text = "「" & 現在のライブラリ名 & "」" & vbCrLf & "「" & 用途名表示.Text & "」" & vbCrLf & "ライブラリ検索"
        ライブラリ検索_frm.ライブラリ読込ボタン.Text = "「" & 現在のライブラリ名 & "」" & vbCrLf & "「" & 用途名表示.Text & "」" & vbCrLf & "ライブラリ読込"
    End Sub

    Private Sub エミュレータ名指定変更ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles エミュレータ名指定変更ToolStripMenuItem.Click
        Dim 拡張子 As String = ""

        ' The menu belongs to the extension list (ListView1): its selected extension is set.
        For Each itm As ListViewItem In ListView1.SelectedItems
            拡張子 = itm.Text
        Next
        ' An empty string means no row was selected in ListView1, so nothing is done.
        If 拡張子 = "" Then Exit Sub

        ' A result of -1 means the extension is not in the current library's list.
        If 拡張子リスト検索(拡張子) = -1 Then
            MsgBox("拡張子「" & 拡張子 & "」はライブラリ「" & 現在のライブラリ名 & "」に登録されていません")
            Exit Sub
        End If

        ' The main menu's extension list sets it, as its ＥＸＥ１番目設定変更 does for its selected row.
        For Each itm As ListViewItem In メインメニュー_frm.ListView2.Items
            ' Selects only the matching row in the main menu's list, so that the menu click acts
            ' on that extension alone.
            itm.Selected = (itm.Text = 拡張子)
        Next
        メインメニュー_frm.ＥＸＥ１番目設定変更ToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub
End Class
