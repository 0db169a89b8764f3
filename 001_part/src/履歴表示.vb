' A form that lists history entries and lets the user reopen one by clicking its row, drag its
' file out to other programs, or hover to see a cell's text as a tooltip. On load it stores itself
' in shared variables and fills the list through 履歴テーブル表示処理, and closing clears the open flag. The
' shared flag マウス右 is set on mouse down and tells the next click not to launch.
Option Compare Text
Public Class 履歴表示

    Private Sub 履歴表示_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        履歴表示_sw = 0
    End Sub

    Private Sub 履歴表示_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        履歴表示_frm = Me

        履歴テーブル表示処理(ListView1)
        履歴表示_sw = 1

        ToolTip2.InitialDelay = 0
        ToolTip2.AutoPopDelay = 10000
        ToolTip2.ShowAlways = False
        ToolTip2.ReshowDelay = 0
    End Sub

    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        行クリック(sender)
    End Sub
    Public Sub 行クリック(ByVal sender As Object)
        Dim full_fname As String = ""
        Dim title As String = ""
        Dim ext_cmp As String = ""
        Dim expand As String

        ' A set flag uses up this click and is cleared, so the next plain click launches again.
        If マウス右 = 1 Then
            マウス右 = 0
            Exit Sub
        End If

        If sender.Items.Count = 0 Then Exit Sub

        Dim ListItem As ListViewItem
        For Each ListItem In sender.SelectedItems
            full_fname = ListItem.SubItems(3).Text
            ' Column 4 holds the extension: dots are removed and one leading asterisk is dropped,
            ' so "*.txt" becomes "txt" before it reaches the launcher.
            ext_cmp = Replace(ListItem.SubItems(4).Text, ".", "")

            If Mid(ext_cmp, 1, 1) = "*" Then
                ext_cmp = Mid(ext_cmp, 2, ext_cmp.Length - 1)
            End If

            If System.IO.File.Exists(full_fname) = False Then
                MsgBox("選ばれたファイル名「" & full_fname & "」が見つかりません")
                Exit Sub
            End If

            expand = ListItem.SubItems(2).Text

            ' Column 2 names the row's library. If it differs from the current one, that library's
            ' extension list is loaded for the launch and the current list is reloaded afterwards,
            ' so later launches use the current settings.
            If expand = 現在のライブラリ名 Then
                メイン_frm.ランチャ(full_fname, ext_cmp)
            Else
                拡張子リスト読込(expand)
                メイン_frm.ランチャ(full_fname, ext_cmp)
                拡張子リスト読込(現在のライブラリ名)
            End If
            ' Only the first selected item is handled.
            Exit Sub
        Next
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' The first click of a double-click has already launched the row through ListView1_Click.
        マウス右 = 1
        行クリック(sender)
    End Sub

    Private Sub ListView1_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles ListView1.ItemDrag
        Dim i As Integer
        Dim full_path As String = ""
        i = e.Item.Index
        full_path = ListView1.Items(i).SubItems(3).Text

        If System.IO.File.Exists(full_path) = False Then
            Exit Sub
        End If

        ' FileDrop data takes an array of paths, so the single file goes into a one-element array.
        ' The Copy effect lets drop targets copy the file but not move it.
        Dim fnames(0) As String
        fnames(0) = full_path
        'ドラッグ＆ドロップ操作を開始
        Dim dragFiles As New DataObject(DataFormats.FileDrop, fnames)
        ListView1.DoDragDrop(dragFiles, DragDropEffects.Copy)
    End Sub

    Private Sub ListView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDown
        マウス右 = 0
        If e.Button = Windows.Forms.MouseButtons.Right Then
            マウス右 = 1
        End If

        ' A click in the leftmost 16 pixels is treated like a right click and launches nothing.
        If e.X < 16 Then
            マウス右 = 1
        End If
    End Sub

    Private Sub ListView1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.MouseLeave
        ToolTip2.SetToolTip(sender, "")
        マウス中 = 0
    End Sub

    Private Sub ListView1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseMove
        Dim old_x, old_y As Integer

        If sender.Items.Count = 0 Then Exit Sub

        If Not ToolTip2 Is Nothing Then
            Dim lv As ListView = CType(sender, ListView)
            Dim lvi As ListViewItem = lv.GetItemAt(e.X, e.Y)
            If Not lvi Is Nothing Then
                Dim col_w_total As Integer = 0
                Dim col_idx As Integer
                ' Column widths are summed from the left to find the column under the pointer.
                ' With widths 100 and 150 and X=120, the running total of 100 is not past 120, but
                ' 250 is, so column 1 is chosen. The last column is never checked.
                For col_idx = 0 To sender.Columns.Count - 2
                    col_w_total = col_w_total + sender.Columns(col_idx).Width
                    If col_w_total > e.X Then
                        If old_x = col_idx And old_y = e.Y Then Exit Sub
                        ToolTip2.SetToolTip(sender, sender.Items(lvi.Index).SubItems(col_idx).Text)
                        old_x = col_idx
                        old_y = e.Y
                        Exit Sub
                    End If
                Next
            End If
        End If
    End Sub
End Class
