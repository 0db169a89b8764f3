' Shows the favourite files of the chosen library in a list, launches a clicked file with the
' program set for its extension, and records each launch in a history of up to 200 entries. State
' is shared through module-level arrays and counts: the library list, the favourites, the history,
' the extension list, and the name in 現在のライブラリ名 that selects which favourites and extensions are
' loaded. Load sets the paths, fills the library tree, restores the last library, reads its
' favourites, extensions and history, and only then starts the file watcher. The watcher reloads
' data when the ini or the current library's favourites file changes. Option Compare Text makes
' every string "=" below ignore case, including extension matching and file-name checks.
Option Compare Text
Imports System.IO
Public Class メイン

    ''' <summary>
    ''' Column index and mouse Y of the last cell text put into ToolTip2. MouseMove skips SetToolTip
    ''' while both still match, so the tip is not reset on every small move.
    ''' </summary>
    Private tooltip_x As Integer
    Private tooltip_Y As Integer

    Private Sub メイン_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing before any library is chosen (none registered yet) has nothing to save. Otherwise
        ' the last library is saved first, then history and favourites are written.
        If 現在のライブラリ名 = "" Then Exit Sub
        PutIni("お気に入り実行", "最後のライブラリ名", 現在のライブラリ名, iniファイル名)

        履歴表示書込処理()
        お気に入り書込処理()

    End Sub

    ''' <summary>
    ''' Sets the folder paths and the ini path first, because GetIni, PutIni and every loader below
    ''' depend on them. It then reads the library list before the last library name, so the tree
    ''' exists when favourites and extensions are loaded for that name.
    ''' </summary>
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        メイン_FRM = Me                               '後でフォームを参照するのに使用する
        実行フォルダ名 = Application.StartupPath       'exeのある場所を調べて変数に入れる
        実行フォルダ名データ = 実行フォルダ名 + "\データ"       'データフォルダ
        iniファイル名 = 実行フォルダ名 + "\ライブラリー管理.ini"      'ライブラリー管理.ini
        お気に入り実行_FRM = Me
        お気に入り表示_sw = 1
        Desktop = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        お気に入り表示処理()

        '** ToolTip ( 100m(3sec) )
        ToolTip1.InitialDelay = 100
        ' ToolTip1 carries the buttons' fixed help texts: it appears after 100 ms and hides after
        ' 3 s. ToolTip2 carries list cell text: it has no delay and shows for 10 s.
        ToolTip1.AutoPopDelay = 3000
        ToolTip1.ShowAlways = False
        ToolTip1.ReshowDelay = 100

        ToolTip2.InitialDelay = 0
        ToolTip2.AutoPopDelay = 10000
        ToolTip2.ShowAlways = False
        ToolTip2.ReshowDelay = 0


        ライブラリ読込()

        現在のライブラリ名 = GetIni("お気に入り実行", "最後のライブラリ名", "", iniファイル名)
        ' With no saved last library, a fixed default library name is used.
        If 現在のライブラリ名 = "" Then
            現在のライブラリ名 = "ゲームＲＯＭ"
        End If
        ライブラリ名表示.Text = 現在のライブラリ名
        お気に入り読取処理()
        お気に入り表示処理()

        拡張子リスト読込(現在のライブラリ名)
        履歴表示読取処理()
        ' Started last, so change events cannot arrive before the data they reload has been set
        ' up.
        watcher設定()
    End Sub

    ''' <summary>
    ''' Rebuilds the tree and the library arrays from the ini's tab-separated "登録リスト": four fields
    ''' per library, a name followed by three integers. For example, 9 fields (two groups plus a
    ''' trailing empty one) give a loop bound of 5, so i takes the values 0 and 4 and two libraries
    ''' are added. A trailing group of fewer than four fields is ignored. CInt raises an exception
    ''' on a non-numeric field.
    ''' </summary>
    Public Sub ライブラリ読込()
        Dim i As Integer
        Dim 登録リスト As String
        Dim ライブラリ() As String

        登録リスト = GetIni("ライブラリ", "登録リスト", "", iniファイル名)        'iniデータの取得
        ' Close does not leave this method, so the rest still runs. Split("") gives one element,
        ' the loop bound becomes -3, and the tree is left empty.
        If 登録リスト = "" Then
            MsgBox("ライブラリが作成されていません" & vbCrLf & vbCrLf & _
                   "「ライブラリ管理」でライブラリを作成下さい　" & vbCrLf & _
                   "　あるいは「お気に入り実行.exe」は「ライブラリ管理.exe」" & vbCrLf & _
                   "  と同じフォルダーに入れて実行下さい")
            Call Me.Close()
        End If

        ライブラリ = Split(登録リスト, vbTab)     ' 指定された区切り記号を使って、文字列の配列に区切ります
        ライブラリリスト数 = 0
        ' Removing the selected node selects another; that is no choice of the user's.
        RemoveHandler TreeView1.AfterSelect, AddressOf TreeView1_AfterSelect
        TreeView1.Nodes.Clear()
        AddHandler TreeView1.AfterSelect, AddressOf TreeView1_AfterSelect

        For i = 0 To ライブラリ.Length - 4 Step 4
            Dim 追加要素(1) As String

            追加要素(0) = ライブラリ(i + 0)
            追加要素(1) = ""
            ライブラリリスト名(ライブラリリスト数) = ライブラリ(i + 0)
            ライブラリリスト_OPT1(ライブラリリスト数) = CInt(ライブラリ(i + 1))
            ライブラリリスト_OPT1(ライブラリリスト数) = CInt(ライブラリ(i + 2))
            ライブラリリスト_OPT1(ライブラリリスト数) = CInt(ライブラリ(i + 3))

            ' Nodes are added only at top level, so e.Node.FullPath in AfterSelect equals the
            ' library name.
            TreeView1.Nodes.Add(ライブラリリスト名(ライブラリリスト数))

            ライブラリリスト数 = ライブラリリスト数 + 1
        Next

    End Sub

    ''' <summary>
    ''' Watches the exe folder and its subfolders for file changes. With SynchronizingObject set to
    ''' the form, fsw_event runs on the form's thread and can update the controls directly.
    ''' </summary>
    Private Sub watcher設定()

        Try
            FSW = New System.IO.FileSystemWatcher()
            ' Events stay off while the properties are set, and are switched on only once Path is
            ' assigned.
            FSW.EnableRaisingEvents = False
            FSW.SynchronizingObject = Me
            AddHandler FSW.Changed, AddressOf fsw_event
            FSW.InternalBufferSize = 8192
            FSW.Filter = "*.*"
            FSW.IncludeSubdirectories = False
            ' The later assignment is the one that applies, so subfolders are watched.
            FSW.IncludeSubdirectories = True
            FSW.Path = 実行フォルダ名
            FSW.EnableRaisingEvents = True

        Catch ex As System.Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Reacts only to Changed events on files that still exist.
    ''' </summary>
    Private Sub fsw_event(sender As Object, e As System.IO.FileSystemEventArgs)

        If e.ChangeType = System.IO.WatcherChangeTypes.Changed Then
            Dim ファイル名f As String = e.FullPath
            If (Not System.IO.File.Exists(ファイル名f)) Then
                Exit Sub
            End If
            Dim ファイル名s As String = IO.Path.GetFileName(ファイル名f)
            ' A change to the shared ini reloads the library tree and the current library's
            ' extension list.
            If ファイル名s = "ライブラリー管理.ini" Then
                ライブラリ読込()
                拡張子リスト読込(現在のライブラリ名)
                Exit Sub
            End If
            ' Favourites files are named with this 14-character prefix, then the library name,
            ' then a 4-character ending. Mid from position 15 with length Len-18 leaves only the
            ' name: a 24-character file name yields characters 15 to 20. The favourites are
            ' reloaded only when that name is the current library.
            If (Mid(ファイル名s, 1, 14) = "ライブラリ管理_お気に入り_") Then
                Dim お気に入り名s As String = Mid(ファイル名s, 15, ファイル名s.Length - 18)
                If お気に入り名s = 現在のライブラリ名 Then
                    お気に入り読取処理()
                    お気に入り表示処理()
                    Exit Sub
                End If
            End If
            Exit Sub

        End If

    End Sub


    ''' <summary>
    ''' Rebuilds the list from the favourites arrays as seven columns: number, path, extension,
    ''' title, date, size and CRC. The number uses "000", so row 1 shows "001". The count label uses
    ''' "#,##0", so 1234 shows "1,234".
    ''' </summary>
    Sub お気に入り表示処理()
        Dim i As Integer

        ListView1.Items.Clear()
        ListView1.BeginUpdate()

        For i = 0 To お気に入りレコード数 - 1
            Dim src(6) As String
            src(0) = Format((i + 1), "000")
            src(1) = お気に入りファイル名(i)
            src(2) = お気に入り拡張子(i)
            src(3) = お気に入りタイトル名(i)
            src(4) = お気に入り更新日時(i)
            src(5) = お気に入りファイルサイズ(i)
            src(6) = お気に入りＣＲＣ(i)
            ListView1.Items.Add(New System.Windows.Forms.ListViewItem(src))
        Next i

        Call リストビュー２色設定(ListView1, Color.Aquamarine, Color.LightYellow)
        ListView1.EndUpdate()
        お気に入りデータ件数表示.Text = Format$(お気に入りレコード数, "#,##0")

    End Sub

    ''' <summary>
    ''' The current favourites are written before 現在のライブラリ名 changes, so edits are saved under the
    ''' old library. After that, the new library's favourites and extensions are loaded.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

        Dim フォルダ As String = e.Node.FullPath

        Dim noded As TreeNode = sender.SelectedNode
        お気に入り書込処理()
        現在のライブラリ名 = フォルダ
        ライブラリ名表示.Text = 現在のライブラリ名
        お気に入り読取処理()
        お気に入り表示処理()
        拡張子リスト読込(現在のライブラリ名)
    End Sub

    ''' <summary>
    ''' Launches the file of the first selected row and updates the history. MouseDown sets マウス右 for
    ''' a right click or a click in the left 16 pixels; such a click is swallowed once here and the
    ''' flag is reset.
    ''' </summary>
    Sub 行クリック(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim ファイル名 As String = ""
        Dim ファイル名s As String = ""
        Dim タイトル名 As String = ""
        Dim ライブラリ名 As String = ""
        Dim 更新日時 As String = ""
        Dim 拡張子 As String = ""

        Console.WriteLine("111111")
        If マウス右 = 1 Then                     '右クリック時にListViewが働かないようにした
            マウス右 = 0
            Exit Sub
        End If

        If sender.Items.Count = 0 Then
            Exit Sub
        End If

        '** ListViewコントロールからクリックされた部分の文字列取得するための処理
        For Each itm As System.Windows.Forms.ListViewItem In sender.SelectedItems
            With itm
                ファイル名 = .SubItems(1).Text
                ファイル名s = Replace(.SubItems(2).Text, ".", "")
                If Mid(ファイル名s, 1, 1) = "*" Then
                    ファイル名s = Mid(ファイル名s, 2, ファイル名s.Length - 1)
                End If
                ' A missing file is reported, and the history is left unchanged.
                If (Not System.IO.File.Exists(ファイル名)) Then
                    MsgBox("選ばれたファイル名「" & ファイル名 & "」が見つかりません")
                    Exit Sub
                End If

                更新日時 = Format$(Now, "yyyy/MM/dd HH:mm:ss")
                ライブラリ名 = 現在のライブラリ名
                ファイル名 = .SubItems(1).Text
                タイトル名 = .SubItems(3).Text

                Dim i As Integer
                ' History entries are keyed by library plus file path, compared without case. A
                ' match is updated in place with the new time and is not moved.
                For i = 0 To 履歴表示レコード数 - 1
                    If ライブラリ名 = 履歴表示ライブラリ名(i) And _
                        ファイル名 = 履歴表示ファイル名(i) Then
                        履歴表示書込日時(i) = 更新日時
                        履歴表示ライブラリ名(i) = ライブラリ名
                        履歴表示ファイル名(i) = ファイル名
                        履歴表示拡張子(i) = ファイル名s
                        履歴表示タイトル名(i) = タイトル名
                        If 履歴表示_sw = 1 Then
                            履歴テーブル表示処理(履歴表示.ListView1)
                        End If
                        ' The GoTo leaves both the With and the For Each, so only the first
                        ' selected row is handled.
                        GoTo 起動処理
                    End If

                Next i
                i = 履歴表示レコード数
                ' A full history (200 entries) gives its last entry to the newest launch.
                If i = 200 Then i = 199 : 履歴表示レコード数 = 199
                履歴表示書込日時(i) = 更新日時
                履歴表示ライブラリ名(i) = ライブラリ名
                履歴表示ファイル名(i) = ファイル名
                履歴表示拡張子(i) = ファイル名s
                履歴表示タイトル名(i) = タイトル名

                履歴表示レコード数 = 履歴表示レコード数 + 1
                If 履歴表示_sw = 1 Then
                    履歴テーブル表示処理(履歴表示.ListView1)       '履歴テーブル表示処理が１ならフォームに行を追加
                End If

                GoTo 起動処理
            End With
        Next
        ' Reached only when no row is selected, so nothing is launched.
        Exit Sub


        '-------------------------------------------------
起動処理:                                       ' 処理の起動
        Call ランチャ(ファイル名, ファイル名s)

    End Sub

    ''' <summary>
    ''' Picks the program for a file from the current library's extension list. A priority of 0
    ''' means "use the file association": the name is asked first from FindAssociatedExecutableFile,
    ''' then from 関連付けファイル名取得, and if both are empty the launch stops. A priority of n uses the nth
    ''' program slot, so priority 2 reads 拡張子リスト_EXE(i, 1). That slot must be filled and the file
    ''' must exist.
    ''' </summary>
    Sub ランチャ(ByVal ファイル名 As String, ByVal 拡張子 As String)
        Dim i As Integer
        Dim 実行ファイル名 As String = ""
        For i = 0 To 拡張子リスト数 - 1                'EXEから拡張子を探す
            If 拡張子 = 拡張子リスト(i) Then

                If 拡張子リスト_EXE_優先(i) = 0 Then
                    実行ファイル名 = FindAssociatedExecutableFile(ファイル名)
                    If 実行ファイル名 = "" Then
                        実行ファイル名 = 関連付けファイル名取得(ファイル名)
                    End If

                    ' When an association exists, the name is cleared, so the file goes below to the
                    ' program associated with its type.
                    If 実行ファイル名 <> "" Then
                        実行ファイル名 = ""
                        Exit For
                    Else
                        MsgBox("ファイル名「" & ファイル名 & "」は" & vbCrLf & _
                          "拡張子「" & 拡張子 & "」で実行プログラムの関連付けが行われていません")
                        Exit Sub

                    End If

                Else
                    実行ファイル名 = 拡張子リスト_EXE(i, 拡張子リスト_EXE_優先(i) - 1)
                    If 実行ファイル名 = "" Then
                        MsgBox("実行プログラム名(" & 拡張子リスト_EXE_優先(i) & "番目の指定がありません")
                        Exit Sub
                    End If

                    If System.IO.File.Exists(実行ファイル名) = False Then
                        MsgBox("実行プログラム名「" & 実行ファイル名 & "」のファイルが見つかりません")
                        Exit Sub

                    End If

                    Exit For
                End If
            End If
        Next
        ' Also reached when no extension entry matched. If no program name is found at all, the
        ' quoted file itself is started, and the shell opens it with whatever handles its type.
        If 実行ファイル名 = "" Then 実行ファイル名 = 関連付けファイル名取得(ファイル名)
        If 実行ファイル名 <> "" Then
            ' The file is quoted so that spaces in it survive as one argument.
            System.Diagnostics.Process.Start(実行ファイル名, """" & Trim(ファイル名) & """")
        Else
            System.Diagnostics.Process.Start("""" & ファイル名 & """")
        End If

        ' Saved as "library<TAB>file<TAB>extension", the layout that 最後に選んだファイル実行ボタン_Click splits
        ' apart. It is written only after Process.Start returns without an exception.
        PutIni("お気に入り実行", "最後に選んだファイル", 現在のライブラリ名 & vbTab & ファイル名 & vbTab & 拡張子, iniファイル名)
    End Sub

    Private Sub ListView1_Click(sender As Object, e As System.EventArgs) Handles ListView1.Click
        Call 行クリック(sender, e)
    End Sub

    ''' <summary>
    ''' Sorts the list by the clicked column; column 0, the row number, is not sortable. The marker
    ''' cycles through three states: no marker becomes ▲ (比較方法 0), ▲ becomes ▼ (1), and ▼ becomes ▲
    ''' (0). Markers are removed from all other columns. 比較方法 and テキストアライン are reset here and then
    ''' set before the comparer is created. テキストアライン is 1 for right-aligned columns.
    ''' </summary>
    Private Sub ListView1_ColumnClick(sender As Object, _
                                      e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        Dim i As Integer
        Dim 列名 As String
        Dim 番号 As String

        比較方法 = 0
        テキストアライン = 0
        If e.Column = 0 Then
            Exit Sub
        End If

        sender.BeginUpdate()
        列名 = sender.Columns(e.Column).Text
        If Strings.Right(列名, 1) = "▲" Then
            列名 = Strings.Left(列名, 列名.Length - 1) & "▼"
            比較方法 = 1
        ElseIf Strings.Right(列名, 1) = "▼" Then
            列名 = Strings.Left(列名, 列名.Length - 1) & "▲"
            比較方法 = 0
        Else
            列名 = 列名 & "▲"
            比較方法 = 0
        End If
        sender.Columns(e.Column).Text = 列名

        For i = 0 To sender.Columns.Count - 1                   '他の列の▲▼を外す
            If i <> e.Column Then
                列名 = sender.Columns(i).Text
                If Strings.Right(列名, 1) = "▲" Or Strings.Right(列名, 1) = "▼" Then
                    列名 = Strings.Left(列名, 列名.Length - 1)
                    sender.Columns(i).Text = 列名
                End If
            End If
        Next

        If sender.Columns(e.Column).TextAlign = HorizontalAlignment.Right Then
            テキストアライン = 1
        End If
        sender.ListViewItemSorter = New ListViewItemComparer(e.Column)
        sender.Sort()

        ' After sorting, the numbers are rewritten so they follow the displayed order. The
        ' favourites arrays take this order only when a row deletion rebuilds them from the list.
        For i = 0 To sender.Items.Count - 1              'No変更
            番号 = Format((i + 1), "000")
            sender.Items(i).SubItems(0).Text = 番号
        Next

        Call リストビュー２色設定(CType(sender, ListView), Color.Aquamarine, Color.LightYellow)
        sender.EndUpdate()

    End Sub

    Private Sub ListView1_ControlAdded(sender As Object, e As System.Windows.Forms.ControlEventArgs) Handles ListView1.ControlAdded

    End Sub

    ''' <summary>
    ''' Only file drops get the Copy effect; other data leaves the effect at None, so it cannot be
    ''' dropped.
    ''' </summary>
    Private Sub ListView1_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Adds the first dropped file to the list and to the end of the favourites arrays. It is not
    ''' saved to disk here; the save happens on a library switch, a title change, a deletion or
    ''' closing. A file that is already listed gets a second row.
    ''' </summary>
    Private Sub ListView1_DragDrop(sender As Object, _
                                     e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragDrop
        Dim 新項目 As String
        Dim iTmp As Integer
        Dim dLen As Long
        Dim aFileinfo As FileInfo
        Dim file_path As String = ""
        Dim ライブラリ名 As String = ""
        Dim 拡張子 As String = ""
        Dim 更新日時 As String


        '** ドラッグされたデータ形式を調査 
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy         '** ドラッグされたデータ形式を調査
        End If

        file_path = e.Data.GetData(DataFormats.FileDrop)(0)
        ' Folders fail this check and are refused.
        If Not System.IO.File.Exists(file_path) Then
            MsgBox("ファイルを選んでください")
            Exit Sub
        End If

        ライブラリ名 = 現在のライブラリ名
        拡張子 = System.IO.Path.GetExtension(file_path)
        拡張子 = Mid(拡張子, 2)

        更新日時 = Format$(System.IO.File.GetLastWriteTime(file_path), "yyyy/MM/dd HH:mm:ss")

        aFileinfo = New FileInfo(file_path)
        dLen = aFileinfo.Length
        Trim(Format$(dLen \ 1024, "###,###,##0KB"))

        Dim src(6) As String
        src(0) = Format((ListView1.Items.Count + 1), "000")
        src(1) = file_path
        src(2) = 拡張子
        src(3) = ""
        src(4) = 更新日時
        ' Whole kilobytes by integer division: 1536 bytes gives "1KB", anything under 1024 bytes
        ' gives "0KB", and 2,048,000 bytes gives "2,000KB".
        src(5) = Trim(Format(dLen \ 1024, "###,###,##0KB"))
        src(6) = ""
        ListView1.Items.Add(New System.Windows.Forms.ListViewItem(src))

        iTmp = お気に入りレコード数
        お気に入りファイル名(iTmp) = file_path
        お気に入り拡張子(iTmp) = 拡張子
        お気に入りタイトル名(iTmp) = ""
        お気に入り更新日時(iTmp) = 更新日時
        お気に入りファイルサイズ(iTmp) = Trim(Format(dLen \ 1024, "###,###,##0KB"))
        お気に入りＣＲＣ(iTmp) = ""
        お気に入り更新フラグ = 1
        お気に入りレコード数 = お気に入りレコード数 + 1
        お気に入りデータ件数表示.Text = Format$(お気に入りレコード数, "#,##0")

    End Sub

    ''' <summary>
    ''' Drags the row's file path out as a FileDrop, so Explorer or another program receives the
    ''' file itself.
    ''' </summary>
    Private Sub ListView1_ItemDrag(sender As Object, e As System.Windows.Forms.ItemDragEventArgs) Handles ListView1.ItemDrag
        Dim con As Integer
        Dim ファイル名 As String = ""
        Dim dataobj As DataObject

        'カレントセル
        con = e.Item.Index

        ファイル名 = ListView1.Items(con).SubItems(1).Text
        Console.WriteLine(ファイル名)

        Dim ファイル名dz() As String = {ファイル名}

        dataobj = New DataObject(DataFormats.FileDrop, ファイル名dz)
        ListView1.DoDragDrop(dataobj, DragDropEffects.Copy)
    End Sub


    ''' <summary>
    ''' Runs before Click and sets the flag that 行クリック checks.
    ''' </summary>
    Private Sub ListView1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDown
        マウス右 = 0                        '0はなにもなし
        If e.Button = Windows.Forms.MouseButtons.Right Then
            マウス右 = 1
        End If
        If e.X < 16 Then
            マウス右 = 1
        End If
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    ''' <summary>
    ''' Renames the title of the first selected row only. An empty entry or Cancel (InputBox returns
    ''' "") changes nothing. The favourites entry is matched by file path (the first match only) and
    ''' saved at once.
    ''' </summary>
    Private Sub タイトル名の変更ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles タイトル名の変更ToolStripMenuItem.Click

        Dim i As Integer, j As Integer
        Dim タイトル名 As String = ""
        Dim 変更タイトル名 As String = ""

        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Selected = True Then
                タイトル名 = ListView1.Items(i).SubItems(3).Text
                変更タイトル名 = InputBox("新しいタイトル名を入力して下さい", "タイトル名変更", タイトル名)
                変更タイトル名 = Trim(変更タイトル名)                       '前後空白の除去
                If 変更タイトル名 = "" Then
                    Exit Sub
                End If
                ListView1.Items(i).SubItems(3).Text = 変更タイトル名

                For j = 0 To お気に入りレコード数 - 1
                    If ListView1.Items(i).SubItems(1).Text = お気に入りファイル名(j) Then
                        お気に入りタイトル名(j) = 変更タイトル名
                        Exit For
                    End If
                Next

                お気に入り更新フラグ = 1
                お気に入り書込処理()
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' After the confirmed row is removed, the favourites arrays are rebuilt wholesale from the
    ''' list in its displayed order and then saved. When no row is selected, the arrays are still
    ''' rebuilt and saved.
    ''' </summary>
    Private Sub 行の削除ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 行の削除ToolStripMenuItem.Click
        Dim i As Integer, j As Integer
        Dim タイトル名 As String = ""
        Dim ファイル名 As String = ""

        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Selected = True Then
                タイトル名 = ListView1.Items(i).SubItems(3).Text
                ファイル名 = ListView1.Items(i).SubItems(1).Text
                Select Case MsgBox("この行のファイル名「" & ファイル名 & "」" & vbCrLf & _
                 " タイトル名「" & タイトル名 & "」を削除しますか?", MsgBoxStyle.YesNo)

                    Case MsgBoxResult.No
                        Exit Sub
                End Select
                ListView1.Items(i).Remove()
                Exit For
            End If
        Next

        For i = 0 To ListView1.Items.Count - 1
            お気に入りファイル名(i) = ListView1.Items(i).SubItems(1).Text
            お気に入り拡張子(i) = ListView1.Items(i).SubItems(2).Text
            お気に入りタイトル名(i) = ListView1.Items(i).SubItems(3).Text
            お気に入り更新日時(i) = ListView1.Items(i).SubItems(4).Text
            お気に入りファイルサイズ(i) = ListView1.Items(i).SubItems(5).Text
            お気に入りＣＲＣ(i) = ListView1.Items(i).SubItems(6).Text
        Next
        お気に入りレコード数 = i
        お気に入り更新フラグ = 1
        お気に入り書込処理()

        ' Here numbers use "###", so row 1 shows "1" rather than "001" until the list is redrawn.
        For i = 0 To ListView1.Items.Count - 1              'No変更
            ListView1.Items(i).SubItems(0).Text = Format((i + 1), "###")
        Next
        お気に入りデータ件数表示.Text = Format$(お気に入りレコード数, "#,##0")

    End Sub

    Private Sub ListView1_MouseLeave(sender As Object, e As System.EventArgs) Handles ListView1.MouseLeave
        ToolTip1.SetToolTip(sender, "")     '<ToolTip の表示内容を空に>
        マウス中 = 0

    End Sub

    ''' <summary>
    ''' Finds the column under the cursor by adding column widths from the left. For example, with
    ''' widths 40 and 200, X=100 passes 40 and stops at 240, which gives column 1. The loop stops
    ''' one short of the last column, so the last column never gets a tip.
    ''' </summary>
    Private Sub ListView1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseMove
        Dim iCol As Integer
        Dim xCol As Integer

        If sender.Items.Count = 0 Then
            Exit Sub
        End If

        If Not ToolTip2 Is Nothing Then                                '<ToolTip ①>
            Dim lv As ListView = CType(sender, ListView)
            'どの項目にカーソルがあるか
            Dim row As ListViewItem = lv.GetItemAt(e.X, e.Y)
            If row IsNot Nothing Then                                        '<ToolTip ②> 
                '増分方向にスキャン
                xCol = 0
                For iCol = 0 To sender.Columns.Count - 2                                'ListView の鈎引きは０から
                    xCol += sender.Columns(iCol).Width
                    If xCol > e.X Then                                  'ToolTip を表示するカラムインデックスを登録済みで場合は ToolTip 表示を抑制(入力情報を表示)
                        If tooltip_x = iCol And tooltip_Y = e.Y Then
                            Exit Sub
                        Else                                                                '<ToolTip ③>
                            Call ToolTip2.SetToolTip(CType(sender, Control), sender.Items(row.Index).SubItems(iCol).Text)
                            tooltip_x = iCol                                 '<ToolTip 表示後 ToolTip を表示したカラムインデックス登録>
                            tooltip_Y = e.Y
                            Exit Sub
                        End If
                    End If
                Next
            End If
        End If

    End Sub

    Private Sub 履歴表示ボタン_Click(sender As System.Object, e As System.EventArgs) Handles 履歴表示ボタン.Click
        履歴表示.Show()
    End Sub

    ''' <summary>
    ''' Re-launches the saved last file after checking that its library is still registered and the
    ''' file still exists. The extension is looked up in the extension list loaded for the currently
    ''' selected library, whichever library was saved.
    ''' </summary>
    Private Sub 最後に選んだファイル実行ボタン_Click(sender As System.Object, e As System.EventArgs) Handles 最後に選んだファイル実行ボタン.Click

        Dim i As Integer
        Dim iniデータ As String
        Dim ヒストリ() As String
        Dim ライブラリ名 As String
        Dim ファイル名 As String
        Dim 拡張子 As String

        iniデータ = GetIni("お気に入り実行", "最後に選んだファイル", "", iniファイル名)
        If iniデータ = "" Then
            MsgBox("最後に選んだ情報はみつかりません")
            Exit Sub
        End If

        ヒストリ = Split(iniデータ, vbTab)     ' 指定された区切り記号を使って、文字列の配列に区切ります
        ライブラリ名 = ヒストリ(0)
        ファイル名 = ヒストリ(1)
        拡張子 = ヒストリ(2)
        For i = 0 To ライブラリリスト数 - 1
            If ライブラリ名 = ライブラリリスト名(i) Then
                GoTo 起動処理
            End If
        Next
        MsgBox("最後に選んだライブラリ「" & ライブラリ名 & "」は登録リストから見つかりません")
        Exit Sub

起動処理:                                       ' 処理の起動
        If (Not System.IO.File.Exists(ファイル名)) Then
            MsgBox("ファイル名「" & ファイル名 & " 」は見つかりません")
            Exit Sub
        End If
        Call ランチャ(ファイル名, 拡張子)
    End Sub

    ''' <summary>
    ''' Uses the Desktop path found in Load, and points the shortcut at お気に入り実行.exe in the startup
    ''' folder.
    ''' </summary>
    Private Sub ショートカットの登録ボタン_Click(sender As System.Object, e As System.EventArgs) Handles ショートカットの登録ボタン.Click


        Call CreateShortCut((Application.StartupPath & "\お気に入り実行.exe"), Desktop, "お気に入り実行")
        MsgBox("デスクトップに「お気に入り実行」のショートカットを作成しました")
    End Sub

    ''' <summary>
    ''' Every button shares マウス中: leaving a control clears its tip and resets the flag, so the next
    ''' control entered can set its own tip.
    ''' </summary>
    Private Sub 履歴表示ボタン_MouseLeave(sender As Object, e As System.EventArgs) Handles 履歴表示ボタン.MouseLeave
        ToolTip1.SetToolTip(sender, "")     '<ToolTip の表示内容を空に>
        マウス中 = 0
    End Sub

    ''' <summary>
    ''' The flag limits SetToolTip to one call per hover instead of one call per mouse move.
    ''' </summary>
    Private Sub 履歴表示ボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 履歴表示ボタン.MouseMove

        If マウス中 = 0 Then
            ToolTip1.SetToolTip(sender, "過去に実行した履歴のリストを表示して、再度、選んで実行することが出来ます。")
            マウス中 = 1
        End If
    End Sub

    Private Sub 最後に選んだファイル実行ボタン_MouseLeave(sender As Object, e As System.EventArgs) Handles 最後に選んだファイル実行ボタン.MouseLeave
        ToolTip1.SetToolTip(sender, "")     '<ToolTip の表示内容を空に>
        マウス中 = 0
    End Sub

    Private Sub 最後に選んだファイル実行ボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 最後に選んだファイル実行ボタン.MouseMove
        If マウス中 = 0 Then
            ToolTip1.SetToolTip(sender, "最後に選んだファイルを再度実行します。")
            マウス中 = 1
        End If
    End Sub

    Private Sub ショートカットの登録ボタン_MouseLeave(sender As Object, e As System.EventArgs) Handles ショートカットの登録ボタン.MouseLeave
        ToolTip1.SetToolTip(sender, "")     '<ToolTip の表示内容を空に>
        マウス中 = 0

    End Sub

    Private Sub ショートカットの登録ボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ショートカットの登録ボタン.MouseMove

        If マウス中 = 0 Then
            ToolTip1.SetToolTip(sender, "「お気に入り実行」のショートカットをデスクトップにを登録します。")
            マウス中 = 1
        End If

    End Sub


    ''' <summary>
    ''' Checks for the management program beside this exe before starting it, so a missing file
    ''' gives a message instead of an exception.
    ''' </summary>
    Private Sub ライブラリ管理実行ボタン_Click(sender As System.Object, e As System.EventArgs) Handles ライブラリ管理実行ボタン.Click
        If System.IO.File.Exists(実行フォルダ名 & "\ライブラリ管理.exe") = False Then
            MsgBox("[「" & 実行フォルダ名 & "」に　「ライブラリ管理.exe」がありません")
            Exit Sub
        End If
        ' Mono's runtime finds the program's .config (its dllmaps) only by a path joined with "/".
        System.Diagnostics.Process.Start(IO.Path.Combine(実行フォルダ名, "ライブラリ管理.exe"))
    End Sub

    Private Sub ライブラリ管理実行ボタン_MouseLeave(sender As Object, e As System.EventArgs) Handles ライブラリ管理実行ボタン.MouseLeave
        ToolTip1.SetToolTip(sender, "")     '<ToolTip の表示内容を空に>
        マウス中 = 0

    End Sub

    Private Sub ライブラリ管理実行ボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ライブラリ管理実行ボタン.MouseMove

        If マウス中 = 0 Then
            ToolTip1.SetToolTip(sender, "「ライブラリ管理」を呼び出します。")
            マウス中 = 1
        End If

    End Sub

    Private Sub ライブラリ名表示_MouseLeave(sender As Object, e As System.EventArgs) Handles ライブラリ名表示.MouseLeave
        ToolTip1.SetToolTip(sender, "")     '<ToolTip の表示内容を空に>
        マウス中 = 0
    End Sub

    Private Sub ライブラリ名表示_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ライブラリ名表示.MouseMove

        If マウス中 = 0 Then
            ToolTip1.SetToolTip(sender, "現在選択されているライブラリ名を表示します。")
            マウス中 = 1
        End If

    End Sub

End Class
