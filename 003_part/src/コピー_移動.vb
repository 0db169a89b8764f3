' Copies or moves the files checked in the shared コピー移動リストビュー into one chosen folder, and settles
' name clashes by skipping, overwriting, comparing contents or assigning a numbered name. Load
' reads the mode from the shared コピー_移動_区分 (0 is copy, any other value is move), copies the
' checked rows into ListView1 and labels the form to match. The start button then walks ListView1
' row by row and writes a status into column 1 of each row. The stop button only sets 中止SW, which
' the loop checks after each Application.DoEvents. Clicking a column header re-sorts and renumbers
' the rows, and hovering shows tooltips gated by shared flags.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.IO
Imports VB = Microsoft.VisualBasic

Public Class コピー_移動
    ''' <summary>
    ''' Holds "コピー" or "移動", set in Load and spliced into every caption, message and tooltip, so
    ''' Load must run before any of them are shown.
    ''' </summary>
    Dim 区分 As String = ""
    ''' <summary>
    ''' Stop request: the stop button sets it to 1 and the loop checks it at the top of each pass.
    ''' It is reset to 0 when a run starts and after the stop message.
    ''' </summary>
    Dim 中止SW As Integer
    ''' <summary>
    ''' Marks this form as closed; Load sets the same shared flag to 1.
    ''' </summary>
    Private Sub コピー_移動_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        コピー_移動_sw = 0

    End Sub


    Sub コピー_移動_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Item As System.Windows.Forms.ListViewItem
        Dim Listviewitems(6) As String

        コピー_移動_FRM = Me
        コピー_移動_sw = 1

        ' Mode 0 labels everything for copying; any other value labels it for moving.
        If コピー_移動_区分 = 0 Then
            区分 = "コピー"
            Me.Text = "ファイルコピー"
            コピー_移動開始ボタン.Text = "コピー開始"
            コピー_移動表示.Text = "コピー先フォルダ名"
            GroupBox1.Text = "コピー先のフォルダーに同じファイル名があった時"
        Else
            区分 = "移動"
            Me.Text = "ファイル移動"
            コピー_移動開始ボタン.Text = "移動開始"
            コピー_移動表示.Text = "移動先フォルダ名"
            GroupBox1.Text = "移動先のフォルダーに同じファイル名があった時"
        End If

        Dim LV_Count As Integer
        Dim LV_count_cnt As Integer = 0

        ListView1.Items.Clear()
        ' Only checked rows are taken. Column 0 gets a 1-based sequence, column 1 is left blank
        ' for the result, and source sub-items 1 to 5 land in columns 2 to 6, so column 2 must
        ' hold the full source path that the start button reads.
        For LV_Count = 0 To コピー移動リストビュー.Items.Count - 1
            If コピー移動リストビュー.Items(LV_Count).Checked = True Then
                Listviewitems(0) = LV_count_cnt + 1
                Listviewitems(1) = ""
                Listviewitems(2) = コピー移動リストビュー.Items(LV_Count).SubItems(1).Text
                Listviewitems(3) = コピー移動リストビュー.Items(LV_Count).SubItems(2).Text
                Listviewitems(4) = コピー移動リストビュー.Items(LV_Count).SubItems(3).Text
                Listviewitems(5) = コピー移動リストビュー.Items(LV_Count).SubItems(4).Text
                Listviewitems(6) = コピー移動リストビュー.Items(LV_Count).SubItems(5).Text
                Item = New System.Windows.Forms.ListViewItem(Listviewitems)
                ListView1.Items.Add(Item)
                LV_count_cnt += 1
            End If
        Next

        リストビュー２色設定(ListView1, Color.Aquamarine, Color.LightYellow)

        コピー_移動件数表示.Text = Format(LV_count_cnt, "##,##0")
        ' ToolTip1 carries the hover hints on the buttons and fields. ToolTip2 carries ListView1
        ' cell text, appears with no delay and stays ten seconds.
        With ToolTip1 ' ツールチップコントロール
            .InitialDelay = 100
            .AutoPopDelay = 3000
            .ShowAlways = False
            .ReshowDelay = 100
        End With
        With ToolTip2 ' ツールチップコントロール
            .InitialDelay = 0
            .AutoPopDelay = 10000
            .ShowAlways = True
            .ReshowDelay = 0
        End With
    End Sub

    Private Sub 参照ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 参照ボタン.Click

        ' The chosen folder is only written into the text box; the start button validates it
        ' later, so a typed path works the same way.
        Dim fbd As New FolderBrowserDialog
        If コピー_移動_区分 = 0 Then
            fbd.Description = "コピー先のフォルダを指定してください。"
        Else
            fbd.Description = "移動先のフォルダを指定してください。"
        End If
        '"参照" ボタンが押されたときに表示されるフォルダを指定する
        'Environment.SpecialFolder列挙型のメンバーを指定する
        fbd.RootFolder = System.Environment.SpecialFolder.Desktop
        'デフォルトを Windows フォルダーに設定する
        fbd.SelectedPath = "C:\Windows"
        'フォルダを作成を許可する（初期値 true）    
        fbd.ShowNewFolderButton = True
        'ダイアログを表示する
        If fbd.ShowDialog(Me) = DialogResult.OK Then
            'OK ボタン押される
            'テキストボックスにセット
            コピー_移動フォルダー名入力.Text = fbd.SelectedPath
        End If

    End Sub

    ''' <summary>
    ''' Transfers every ListView1 row in order. Each row ends at tugi with a status text, and errors
    ''' are counted rather than aborting the run.
    ''' </summary>
    Private Sub コピー_移動開始ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピー_移動開始ボタン.Click
        Dim i As Integer
        Dim Cnt As Integer
        Dim gyou As Integer
        Dim j As Integer
        Dim Entry_filename As String
        Dim Save_filename As String
        Dim Entry_filename_path As String
        Dim ext As String = ""
        Dim Result As String
        Dim Msgbox_result As Integer
        Dim err_flg As Integer
        Dim err_cnt As Integer
        Dim com_fs1 As FileStream
        Dim com_fs2 As FileStream
        Dim b1(), b2() As Byte
        Dim 置き換えSW As Integer
        Dim Save_path_name As String = ""


        ' The folder must be non-blank and exist before anything is touched; either failure exits
        ' with no change.
        If Trim(コピー_移動フォルダー名入力.Text) = "" Then
            MsgBox(区分 & "先フォルダ名を入力して下さい")
            Exit Sub
        End If
        If System.IO.Directory.Exists(コピー_移動フォルダー名入力.Text) = False Then
            'フォルダーが存在しない時
            MsgBox(区分 & "先のフォルダー名「" & コピー_移動フォルダー名入力.Text & "」が見つかりません")
            Exit Sub
        End If

        ' Results from a previous run are cleared before the confirmation, so answering No still
        ' leaves column 1 blank.
        For gyou = 0 To ListView1.Items.Count - 1
            ListView1.Items(gyou).SubItems(1).Text = ""
        Next
        Msgbox_result = MsgBox("今から「" & コピー_移動フォルダー名入力.Text & "」フォルダーへ" & 区分 & "を開始しますが、宜しいでしょうか？", MsgBoxStyle.YesNo)
        If Msgbox_result = MsgBoxResult.No Then Exit Sub
        コピー_移動開始ボタン.Enabled = False
        コピー_移動フォルダー名入力.Enabled = False
        参照ボタン.Enabled = False
        ' The target box, browse button and option group are locked for the run, so the clash rule
        ' read inside the loop cannot change partway.
        GroupBox1.Enabled = False
        コピー移動中表示.Text = 区分 & "中です"
        コピー移動中表示.Visible = True
        中止ボタン.Text = 区分 & "中止"
        中止ボタン.Visible = True
        中止SW = 0
        ' Repaints the disabled controls and the stop button before the loop starts.
        Application.DoEvents()

        Cnt = 0
        err_cnt = 0

        For gyou = 0 To ListView1.Items.Count - 1
            ' A stop takes effect only between files; the file in progress always finishes.
            If 中止SW <> 0 Then Exit For
            err_flg = 0
            置き換えSW = 0
            i = 0
            Result = ""
            Entry_filename_path = ListView1.Items(gyou).SubItems(2).Text
            ' A source that has vanished since the list was built is marked and not counted as an
            ' error.
            If System.IO.File.Exists(Entry_filename_path) = False Then
                'ファイルが存在しない時は何もしない
                Result = "ファイル無"
            Else
                Entry_filename = System.IO.Path.GetFileName(Entry_filename_path)
                ' The destination keeps the source file name, for example C:\src\a.txt into D:\out
                ' gives D:\out\a.txt.
                Save_filename = コピー_移動フォルダー名入力.Text & "\" & Entry_filename
                If System.IO.File.Exists(Save_filename) = True Then
                    'ファイルが存在した時は対処する
                    If 処理をスキップする.Checked = True Then
                        'ファイルがある時はスキップする指示がある時
                        Result = "スキップ"
                        ' Skipping jumps straight to tugi, so neither the transfer nor the source
                        ' delete runs.
                        GoTo tugi
                    ElseIf 無条件に上書きする.Checked = True Then
                        '無条件に上書きする指示がある時
                        If System.IO.File.Exists(Save_filename) = True Then
                            'ファイルがある時は前段で
                            Result = "上書完了"
                            ' The existing destination is deleted first, so the later copy or move
                            ' finds no file in the way.
                            Call DeleteFile(Save_filename, 1)
                        Else
                            Result = 区分 & "完了"
                        End If
                    Else

                        ' This is the remaining choice. With content comparison checked, identical
                        ' files are skipped. A differing or different-length file falls through to
                        ' chigau and gets a numbered name, and so does every clash when comparison
                        ' is unchecked.
                        If ファイルの内容が同じならばスキップする.Checked = True Then
                            com_fs1 = Nothing
                            com_fs2 = Nothing
                            Try
                                com_fs1 = New FileStream(Entry_filename_path, FileMode.Open, FileAccess.Read)
                                com_fs2 = New FileStream(Save_filename, FileMode.Open, FileAccess.Read)
                                ' Differing lengths prove the files differ without reading them;
                                ' both streams are closed before the jump.
                                If com_fs1.Length <> com_fs2.Length Then
                                    com_fs1.Close()
                                    com_fs1.Dispose()
                                    com_fs2.Close()
                                    com_fs2.Dispose()
                                    GoTo chigau
                                End If
                                ReDim b1(com_fs1.Length - 1)
                                ReDim b2(com_fs2.Length - 1)

                                i = com_fs1.Read(b1, 0, CInt(com_fs1.Length))
                                i = com_fs2.Read(b2, 0, CInt(com_fs2.Length))
                                ' Both files are read whole and compared over the full length; a
                                ' result of 0 is treated as identical.
                                i = MemComp(b1, 0, b2, 0, CInt(com_fs1.Length))
                                com_fs1.Close()
                                com_fs1.Dispose()
                                com_fs2.Close()
                                com_fs2.Dispose()
                                If i = 0 Then
                                    Result = "スキップ"
                                    ' In move mode an identical skip still reaches sakujo, where
                                    ' the source is deleted because the destination exists; copy
                                    ' mode leaves both files.
                                    If コピー_移動_区分 = 1 Then GoTo sakujo
                                    GoTo tugi
                                End If
                            Catch
                                If com_fs1 IsNot Nothing Then com_fs1.Dispose()
                                If com_fs2 IsNot Nothing Then com_fs2.Dispose()
                                err_flg = 1
                                err_cnt += 1
                                Result = "エラー有"
                                GoTo tugi
                            End Try
                        End If

chigau:
                        ext = System.IO.Path.GetExtension(Save_filename)
                        'ファイルの置き換える
                        j = 0
zihanchk:
                        ' Inserts a three-digit counter before the extension and counts up until
                        ' the name is free. For example, if D:\out\a.txt exists, the file becomes
                        ' D:\out\a-000.txt, or D:\out\a-001.txt if that is taken too.
                        Save_path_name = Mid(Save_filename, 1, Save_filename.Length - ext.Length) & "-" & Format(j, "000") & ext
chk_yomikae:
                        If System.IO.File.Exists(Save_path_name) Then
                            j = j + 1
                            GoTo zihanchk
                        End If
                        置き換えSW = 1
                        Result = "別名割当"
                    End If
                    'ファイルを別名で書く時は下記に入る
                End If
                'ファイルを書く時は下記に入れ
                Try
                    ' 置き換えSW picks the target: 0 is the plain name and 1 is the numbered name
                    ' found at chigau.
                    If コピー_移動_区分 = 0 Then
                        If 置き換えSW = 0 Then
                            ' A clash was settled above (deleted, skipped or renamed), so the plain
                            ' copy writes to a free name.
                            My.Computer.FileSystem.CopyFile(Entry_filename_path, Save_filename)
                        Else
                            My.Computer.FileSystem.CopyFile(Entry_filename_path, Save_path_name)
                        End If
                    Else
                        If 置き換えSW = 0 Then
                            My.Computer.FileSystem.MoveFile(Entry_filename_path, Save_filename)
                        Else
                            My.Computer.FileSystem.MoveFile(Entry_filename_path, Save_path_name)
                        End If
                    End If
                Catch
                    ' A failed transfer is counted and marked. err_flg then stops sakujo from
                    ' deleting the source.
                    err_flg = 1
                    err_cnt += 1
                    Result = "エラー有"
                End Try
                ' An empty Result means there was no clash, giving for example "コピー完了"; overwrite
                ' and rename keep their own status.
                If Result = "" Then Result = 区分 & "完了"

sakujo:
                ' In move mode the source is deleted only when no error occurred and the file now
                ' exists at the name actually used, plain or numbered.
                If コピー_移動_区分 = 1 AndAlso err_flg = 0 AndAlso System.IO.File.Exists(If(置き換えSW = 0, Save_filename, Save_path_name)) Then Call DeleteFile(Entry_filename_path, 1)
            End If

tugi:
            ' Every path ends here. DoEvents after each row lets a stop click set 中止SW before the
            ' next pass.
            ListView1.Items(gyou).SubItems(1).Text = Result
            ListView1.EnsureVisible(gyou)
            Application.DoEvents()
        Next
        コピー_移動開始ボタン.Enabled = True
        コピー_移動フォルダー名入力.Enabled = True
        参照ボタン.Enabled = True
        GroupBox1.Enabled = True
        コピー移動中表示.Text = 区分 & "中です"
        コピー移動中表示.Visible = False

        中止ボタン.Visible = False
        ' Both messages report ListView1.Items.Count, the total number of rows even after an early
        ' stop, together with the errors counted so far.
        If 中止SW = 1 Then
            中止SW = 0
            MsgBox("中止ボタンが押されたので" & 区分 & "を中止しました " & ListView1.Items.Count & " 件       エラー : " & err_cnt & " 件")

        Else
            MsgBox(区分 & "が終了しました " & ListView1.Items.Count & " 件       エラー : " & err_cnt & " 件")
        End If
    End Sub

    ''' <summary>
    ''' Leaving clears the hint and resets the shared マウス中 flag so the next hover sets it again.
    ''' </summary>
    Private Sub コピー_移動開始ボタン_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles コピー_移動開始ボタン.MouseLeave
        ToolTip1.SetToolTip(コピー_移動開始ボタン, "")
        マウス中 = 0
    End Sub

    ''' <summary>
    ''' The hint is set once per entry while マウス中 is 0, and only when 項目の説明表示 is 1; the other hover
    ''' handlers follow the same pattern.
    ''' </summary>
    Private Sub コピー_移動開始ボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles コピー_移動開始ボタン.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(コピー_移動開始ボタン, 区分 & "の実行を開始します。")
            マウス中 = 1
        End If
    End Sub

    Private Sub コピー_移動フォルダー名入力_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles コピー_移動フォルダー名入力.MouseLeave
        ToolTip1.SetToolTip(コピー_移動フォルダー名入力, "")
        マウス中 = 0
    End Sub

    Private Sub コピー_移動フォルダー名入力_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles コピー_移動フォルダー名入力.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(コピー_移動フォルダー名入力, 区分 & "先のフォルダー選択のフォルダー名を入力します。")
            マウス中 = 1
        End If
    End Sub

    Private Sub 参照ボタン_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles 参照ボタン.MouseLeave
        ToolTip1.SetToolTip(参照ボタン, "")
        マウス中 = 0
    End Sub

    Private Sub 参照ボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 参照ボタン.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(参照ボタン, 区分 & "先のフォルダー選択のダイアログを表示します。")
            マウス中 = 1
        End If
    End Sub

    Private Sub コピー_移動件数表示_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles コピー_移動件数表示.MouseLeave
        ToolTip1.SetToolTip(コピー_移動件数表示, "")
        マウス中 = 0
    End Sub

    Private Sub コピー_移動件数表示_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles コピー_移動件数表示.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(コピー_移動件数表示, 区分 & "対象の件数です。")
            マウス中 = 1
        End If
    End Sub

    ''' <summary>
    ''' Sorts by the clicked column, marks its direction in the header and renumbers column 0.
    ''' Column 0 itself is not sortable.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles ListView1.ColumnClick
        Dim j, item_no As Integer
        Dim Title As String
        Dim Str_item_no As String

        比較方法 = 0
        テキストアライン = 0
        ' 第0カラムは無意味なので対象外
        If e.Column = 0 Then
            Exit Sub
        End If

        ' Listviewの表示を更新しない
        sender.BeginUpdate()

        ' クリックされたカラムのタイトルを取得
        Title = sender.Columns(e.Column).Text

        ' 昇順と降順の表示
        '   △:昇順、▽:降順
        If VB.Right(Title, 1) = "▲" Then
            ' Clicks cycle the marker. On a column titled "サイズ", the first click gives "サイズ▲" with
            ' 比較方法 0 (ascending), the second "サイズ▼" with 1 (descending), and the third "サイズ▲"
            ' again.
            Title = VB.Left(Title, Title.Length - 1) & "▼"
            比較方法 = 1
        ElseIf VB.Right(Title, 1) = "▼" Then
            Title = VB.Left(Title, Title.Length - 1) & "▲"
            比較方法 = 0
        Else
            Title = Title & "▲"
            比較方法 = 0
        End If
        ' クリックされたカラムのタイトル変更
        sender.Columns(e.Column).Text = Title

        ' Markers are removed from every other column, so only the sorted column shows one.
        For j = 0 To sender.Columns.Count - 1
            If j <> e.Column Then
                Title = sender.Columns(j).Text
                If VB.Right(Title, 1) = "▲" Or VB.Right(Title, 1) = "▼" Then
                    Title = VB.Left(Title, Title.Length - 1)
                    sender.Columns(j).Text = Title
                End If
            End If
        Next j

        ' テキストアライン becomes 1 for a right-aligned column. Like 比較方法, it is set before the comparer
        ' is created and Sort runs.
        If sender.Columns(e.Column).TextAlign = HorizontalAlignment.Right Then
            テキストアライン = 1
        End If

        sender.ListViewItemSorter = New ListViewItemComparer(e.Column)
        sender.Sort()

        ' Row numbers are rewritten after sorting, so the first row reads "000001". The
        ' alternating colours are reapplied because the rows have moved.
        For item_no = 0 To sender.Items.Count - 1
            ' "000000" はソートする項目数に合わせること。89個ならば"00"、120個ならば"000"
            Str_item_no = Format(item_no + 1, "000000")
            ' 0カラムにセット
            sender.Items(item_no).SubItems(0).Text = (Str_item_no)
        Next item_no
        リストビュー２色設定(CType(sender, System.Windows.Forms.ListView), Color.Aquamarine, Color.LightYellow)

        sender.EndUpdate()
    End Sub



    ''' <summary>
    ''' Shows the text of the cell under the pointer as ToolTip2.
    ''' </summary>
    Private Sub ListView1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseMove
        Dim j As Integer
        Dim str As Integer
        Dim Lv As System.Windows.Forms.ListView

        If sender.Items.Count = 0 Then Exit Sub
        If ToolTip2 Is Nothing = False Then

            Lv = sender
            Dim ITEM As System.Windows.Forms.ListViewItem

            ITEM = Lv.GetItemAt(e.X, e.Y)

            If ITEM Is Nothing Then Exit Sub


            str = 0
            ' Finds the column under the pointer by summing widths. With widths 50, 200 and 100
            ' and X = 120, 50 is not past X but 250 is, so j = 1. The loop stops at Count - 2, so
            ' the last column gets no tooltip.
            For j = 0 To sender.Columns.Count - 2
                str += sender.Columns(j).Width
                If str > e.X Then
                    ' The shared tooltip_x and tooltip_y keep the last column and Y position, so
                    ' the tooltip is not reset while the pointer stays in the same place.
                    If tooltip_x = j And tooltip_y = e.Y Then
                        Exit Sub
                    End If
                    ToolTip2.SetToolTip(CType(sender, Control), sender.Items(ITEM.Index).SubItems(j).Text)
                    tooltip_x = j
                    tooltip_y = e.Y
                    Exit For

                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Only raises the flag; the transfer loop sees it on its next pass.
    ''' </summary>
    Private Sub 中止ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 中止ボタン.Click
        中止SW = 1
    End Sub
End Class
