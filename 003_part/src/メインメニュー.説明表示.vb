' Shows hover explanations for the main menu's fields and buttons through ToolTip1, but only while
' the explanation checkbox has set 項目の説明表示 to 1. Each control's MouseMove sets its tip once and
' raises the shared flag マウス中, and its MouseLeave clears the tip and lowers the flag, so these
' pairs must stay matched for the next control to get its tip. The two list views use ToolTip2 to
' show the text of the cell under the cursor. The three EXE path boxes take a dropped file path,
' and three timers each run one step on another form when they fire: library loading, library
' search display and favourites display.
Option Compare Text

Imports System.IO

Partial Public Class メインメニュー
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checking マウス中 first means SetToolTip runs once per hover rather than on every mouse move
    ''' event, which would keep re-setting the same tip while the pointer moves.
    ''' </summary>
    Private Sub 入力項目消去ボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 入力項目消去ボタン.MouseMove

        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(入力項目消去ボタン, "「拡張子」,「拡張子説明」「実行EXEファイル名」、「EXE優先順位」" & Chr(13) & Chr(10) & _
        "の入力項目の内容を空白に消去します。")
            マウス中 = 1
        End If


    End Sub

    Private Sub ライブラリー名入力_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ライブラリー名入力.MouseMove

        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(ライブラリー名入力, "任意のライブラリー名です。" & Chr(13) & Chr(10) & _
                    " 特殊記号は入力できません。")
            マウス中 = 1
        End If

    End Sub

    ''' <summary>
    ''' Clearing the tip with an empty string and lowering マウス中 lets the next MouseMove, on this or
    ''' any other control, set its tip again.
    ''' </summary>
    Private Sub ライブラリー名登録_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ライブラリ名登録ボタン.MouseLeave
        ToolTip1.SetToolTip(ライブラリ名登録ボタン, "")
        マウス中 = 0
    End Sub

    Private Sub ライブラリー名登録_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ライブラリ名登録ボタン.MouseMove

        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(ライブラリ名登録ボタン, "ライブラリ名の登録を行います。" & Chr(13) & Chr(10) & _
                   "名前の削除、変更は登録リストを右クリックして、メニューを選びます。")
            マウス中 = 1
        End If
    End Sub

    Private Sub 選択中のライブラリ名_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles 選択中のライブラリ名.MouseLeave

        ToolTip1.SetToolTip(選択中のライブラリ名, "")
        マウス中 = 0
    End Sub


    Private Sub 選択中のライブラリ名_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 選択中のライブラリ名.MouseMove

        If マウス中 = 0 And 項目の説明表示 = 1 Then

            ToolTip1.SetToolTip(選択中のライブラリ名, "現在選択中の「ライブラリ名称」です。")
            マウス中 = 1
        End If
    End Sub


    Private Sub 拡張子入力_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles 拡張子入力.MouseLeave
        ToolTip1.SetToolTip(拡張子入力, "")
        マウス中 = 0
    End Sub


    Private Sub 拡張子入力_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 拡張子入力.MouseMove

        If マウス中 = 0 And 項目の説明表示 = 1 Then

            ToolTip1.SetToolTip(拡張子入力, "現在選択中の「ライブラリー名称」で扱う「拡張子」です。")
            マウス中 = 1
        End If
    End Sub

    ''' <summary>
    ''' The path is read and written into the box while the drag is still entering, not on drop.
    ''' Only the first of several dropped items is used. A path that is not an existing file, such
    ''' as a folder, brings up a message and leaves the text unchanged.
    ''' </summary>
    Private Sub 実行EXEファイル名入力１_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles 実行EXEファイル名入力１.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Copy is set before the existence check, so the drop cursor shows copy even for a
            ' folder.
            e.Effect = DragDropEffects.Copy
        Else
            Exit Sub
        End If
        Dim s As String = ""
        ' ドロップされたファイル一覧を取得する
        s = e.Data.GetData(DataFormats.FileDrop)(0)
        'もし存在しなければ処理を抜ける
        If Not (System.IO.File.Exists(s) = True) Then
            MsgBox("ファイルを選んでください")
            Exit Sub
        End If

        sender.Text = s

    End Sub

    Private Sub 実行EXEファイル名入力１_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles 実行EXEファイル名入力１.MouseLeave
        ToolTip1.SetToolTip(実行EXEファイル名入力１, "")
        マウス中 = 0
    End Sub

    Private Sub 実行EXEファイル名入力１_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 実行EXEファイル名入力１.MouseMove

        If マウス中 = 0 And 項目の説明表示 = 1 Then

            ' A filled box shows its full path as the tip, which helps when the path is wider than
            ' the box. The tip is fixed at the first move of a hover, so a path dropped during
            ' that hover shows only after the pointer leaves and comes back.
            If sender.text <> "" Then
                ToolTip1.SetToolTip(sender, sender.text)
            Else
                ToolTip1.SetToolTip(sender, "EXEファイル１のファイル名です。")
            End If


            マウス中 = 1
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the first EXE box's DragEnter: it copies the first dropped path into the box
    ''' if it is an existing file.
    ''' </summary>
    Private Sub 実行EXEファイル名入力２_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles 実行EXEファイル名入力２.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            Exit Sub
        End If
        Dim s As String = ""
        ' ドロップされたファイル一覧を取得する
        s = e.Data.GetData(DataFormats.FileDrop)(0)
        'もし存在しなければ処理を抜ける
        If Not (System.IO.File.Exists(s) = True) Then
            MsgBox("ファイルを選んでください")
            Exit Sub
        End If

        sender.Text = s
    End Sub

    Private Sub 実行EXEファイル名入力２_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles 実行EXEファイル名入力２.MouseLeave
        ToolTip1.SetToolTip(実行EXEファイル名入力２, "")
        マウス中 = 0
    End Sub

    Private Sub 実行EXEファイル名入力２_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 実行EXEファイル名入力２.MouseMove

        If マウス中 = 0 And 項目の説明表示 = 1 Then

            If sender.text <> "" Then
                ToolTip1.SetToolTip(sender, sender.text)
            Else
                ToolTip1.SetToolTip(sender, "EXEファイル２のファイル名です。")
            End If
            マウス中 = 1
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the first EXE box's DragEnter, applied to the third box.
    ''' </summary>
    Private Sub 実行EXEファイル名入力３_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles 実行EXEファイル名入力３.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            Exit Sub
        End If
        Dim s As String = ""
        ' ドロップされたファイル一覧を取得する
        s = e.Data.GetData(DataFormats.FileDrop)(0)
        'もし存在しなければ処理を抜ける
        If Not (System.IO.File.Exists(s) = True) Then
            MsgBox("ファイルを選んでください")
            Exit Sub
        End If

        sender.Text = s
    End Sub

    Private Sub 実行EXEファイル名入力３_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles 実行EXEファイル名入力３.MouseLeave
        ToolTip1.SetToolTip(実行EXEファイル名入力３, "")
        マウス中 = 0
    End Sub

    Private Sub 実行EXEファイル名入力３_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 実行EXEファイル名入力３.MouseMove

        If マウス中 = 0 And 項目の説明表示 = 1 Then

            If sender.text <> "" Then
                ToolTip1.SetToolTip(sender, sender.text)
            Else
                ToolTip1.SetToolTip(sender, "EXEファイル３のファイル名です。")
            End If
            マウス中 = 1
        End If
    End Sub

    Private Sub 拡張子名登録ボタン_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles 拡張子名登録ボタン.MouseLeave
        ToolTip1.SetToolTip(拡張子名登録ボタン, "")
        マウス中 = 0
    End Sub

    Private Sub 拡張子名登録ボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 拡張子名登録ボタン.MouseMove

        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(拡張子名登録ボタン, "上記の内容で「拡張子名」の登録を行います。")
            マウス中 = 1

        End If
    End Sub

    Private Sub ライブラリ作成ボタン_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ライブラリ作成ボタン.KeyDown

    End Sub

    Private Sub ライブラリ作成ボタン_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ライブラリ作成ボタン.MouseLeave
        ToolTip1.SetToolTip(ライブラリ作成ボタン, "")
        マウス中 = 0
    End Sub

    Private Sub ライブラリ作成ボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ライブラリ作成ボタン.MouseMove

        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ' 現在のライブラリ名 is read at hover time, so the tip names whichever library is current when
            ' the pointer enters the button.
            ToolTip1.SetToolTip(ライブラリ作成ボタン, "「" & 現在のライブラリ名 & "」の「ライブラリを作成」します。")
            マウス中 = 1
        End If
    End Sub

    Private Sub ライブラリ検索ボタン_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ライブラリ検索ボタン.MouseLeave
        ToolTip1.SetToolTip(ライブラリ検索ボタン, "")
        マウス中 = 0
    End Sub

    Private Sub ライブラリ検索ボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ライブラリ検索ボタン.MouseMove

        If マウス中 = 0 And 項目の説明表示 = 1 Then

            ToolTip1.SetToolTip(ライブラリ検索ボタン, "「" & 現在のライブラリ名 & "」の「ライブラリを検索」します。" & Chr(13) & Chr(10) & _
           "「ライブラリを検索」は「ライブラリを作成」後に行います。")
            マウス中 = 1
        End If
    End Sub

    Private Sub お気に入り表示ボタン_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles お気に入り表示ボタン.MouseLeave
        ToolTip1.SetToolTip(お気に入り表示ボタン, "")
        マウス中 = 0
    End Sub

    Private Sub お気に入り表示ボタン_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles お気に入り表示ボタン.MouseMove

        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(お気に入り表示ボタン, "「お気に入り」で登録した内容を表示します。")
            マウス中 = 1
        End If
    End Sub


    Private Sub ListView2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.MouseLeave

        ToolTip1.SetToolTip(ListView2, "")
        マウス中 = 0

    End Sub

    ''' <summary>
    ''' Shows the text of the cell under the cursor: GetItemAt finds the row, and the column is
    ''' found from the running total of column widths.
    ''' </summary>
    Private Sub ListView1_MouseMove(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseMove

        If sender.Items.Count = 0 Then Exit Sub

        If Not (ToolTip2 Is Nothing) Then
            Dim lsv_ As ListView = CType(sender, ListView)
            ' GetItemAt returns Nothing over blank space below the last row, and the check below
            ' skips that case.
            Dim ls As ListViewItem = lsv_.GetItemAt(e.X, e.Y)

            If Not (ls Is Nothing) Then
                Dim col As Integer
                Dim x As Integer = 0
                ' Widths are summed left to right until the running edge passes the cursor. With
                ' widths 100, 150 and 80 and e.X = 120, x is 100 after column 0 and 250 after
                ' column 1, so column 1 is chosen. The loop stops at Columns.Count - 2, so the
                ' last column never gets a tip, and a one-column view gets none.
                For col = 0 To sender.Columns.Count - 2
                    x += sender.Columns(col).Width
                    If (x > e.X) Then
                        ' tooltip_x and tooltip_y remember the last cell that was set. The same
                        ' column at the same Y exits so the tip is not re-set, while any vertical
                        ' move, even within one row, sets it again.
                        If (tooltip_x = col) And (tooltip_y = e.Y) Then Exit Sub
                        ToolTip2.SetToolTip(sender, sender.Items(ls.Index).SubItems(col).Text)
                        tooltip_x = col
                        tooltip_y = e.Y
                        Exit For
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same logic as ListView1_MouseMove. It shares tooltip_x and tooltip_y, so the cached position
    ''' carries over between the two lists.
    ''' </summary>
    Private Sub ListView2_MouseMove(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseMove

        If sender.Items.Count = 0 Then Exit Sub

        If Not (ToolTip2 Is Nothing) Then
            Dim lsv_ As ListView = CType(sender, ListView)
            Dim ls As ListViewItem = lsv_.GetItemAt(e.X, e.Y)

            If Not (ls Is Nothing) Then
                Dim col As Integer
                Dim x As Integer = 0
                For col = 0 To sender.Columns.Count - 2
                    x += sender.Columns(col).Width
                    If (x > e.X) Then
                        If (tooltip_x = col) And (tooltip_y = e.Y) Then Exit Sub
                        ToolTip2.SetToolTip(sender, sender.Items(ls.Index).SubItems(col).Text)
                        tooltip_x = col
                        tooltip_y = e.Y
                        Exit For
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' 項目の説明表示 is the gate that the hover handlers check: 1 shows explanations and 0 suppresses
    ''' them.
    ''' </summary>
    Private Sub 項目の説明表示チェック_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 項目の説明表示チェック.CheckedChanged

        If 項目の説明表示チェック.Checked = True Then
            項目の説明表示 = 1
        Else
            項目の説明表示 = 0
        End If
    End Sub

    Private Sub 項目の説明表示チェック_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles 項目の説明表示チェック.MouseLeave
        ToolTip1.SetToolTip(sender, "")
        マウス中 = 0
    End Sub

    Private Sub 項目の説明表示チェック_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 項目の説明表示チェック.MouseMove

        ' Unlike the other hover handlers, this one ignores 項目の説明表示, so the checkbox explains
        ' itself even when explanations are turned off.
        If マウス中 = 0 Then
            ToolTip1.SetToolTip(sender, "項目の上にマウスカーソルが有る時に項目の説明を表示します。")
            マウス中 = 1
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled before the load, so each time it is enabled the load runs once.
        Timer1.Enabled = False
        ライブラリ作成_FRM.読込処理()

    End Sub

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        Timer2.Enabled = False


        ライブラリ検索_int = 0
        ライブラリ検索_frm.ライブラリー読取処理()
        ライブラリ検索_frm.データ表示処理()
        ライブラリ検索_frm.登録件数表示.Text = Format(データレコード数, "#,###,##0")
        ライブラリ検索_int = 1

    End Sub

    Private Sub Timer3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Timer3.Enabled = False

        お気に入り表示_FRM.ListView1.Items.Clear()
        お気に入り表示_FRM.お気に入りデータ件数表示.Text = ""
        お気に入り表示_FRM.ライブラリ名表示.Text = "「" & 現在のライブラリ名 & "」" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "お気に入り"
        お気に入り表示_FRM.お気に入り表示処理()
        お気に入り表示_FRM.お気に入りデータ件数表示.Text = Format(お気に入り表示_FRM.ListView1.Items.Count, "#,###,##0")

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ショットカット作成ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ショットカット作成ボタン.Click

        ' The target is ライブラリ管理.exe in the application's startup folder, and Desktop is passed as
        ' the location. The message below is shown once the call returns, without checking any
        ' result.
        CreateShortCut(Application.StartupPath + "\ライブラリ管理.exe", Desktop, "ライブラリ管理")

        MsgBox("デスクトップに「ライブラリ管理」のショートカットを作成しました")

    End Sub
End Class
