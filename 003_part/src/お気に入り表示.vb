' Shows the favorites held in shared arrays as rows in ListView1, each with a five-digit row
' number, file name, extension, title, update time, size and CRC. Load registers the form in
' shared variables and fills the list. Clicking a column header sorts by that column and renumbers
' the rows, and dragging a row offers its file name as a file drop. Deleting checked rows or
' renaming a title writes back to the shared arrays and sets お気に入り更新フラグ. Option Compare Text makes
' the string comparisons in this file, such as the file-name match in the title change, ignore
' case.
Option Compare Text
Imports System.Windows.Forms
Public Class お気に入り表示
    Private lastListViewItem As ListViewItem = Nothing

    ''' <summary>
    ''' Resets the flag that Load sets to 1.
    ''' </summary>
    Private Sub お気に入り表示_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        お気に入り表示_sw = 0
    End Sub

    ''' <summary>
    ''' The form reference and flag are stored before the list is filled.
    ''' </summary>
    Private Sub お気に入り表示_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        お気に入り表示_FRM = Me
        お気に入り表示_sw = 1
        ライブラリ名表示.Text = "「" & 現在のライブラリ名 & "」" & vbCrLf & vbCrLf & "お気に入り"
        お気に入り表示処理()

        ' ToolTip1 holds the hover explanations for controls and disappears after 3 seconds.
        ' ToolTip2 shows cell text with no delay and stays up for 10 seconds.
        ToolTip1.InitialDelay = 100
        ToolTip1.AutoPopDelay = 3000
        ToolTip1.ShowAlways = False
        ToolTip1.ReshowDelay = 100

        ToolTip2.InitialDelay = 0
        ToolTip2.AutoPopDelay = 10000
        ToolTip2.ShowAlways = False
        ToolTip2.ReshowDelay = 0

    End Sub

    ''' <summary>
    ''' Rebuilds every row from the shared arrays, so it is called again after the arrays change.
    ''' Record i gets row number i+1, so index 0 shows as 00001. With a record count of 0 the list
    ''' stays empty and the count label shows 0.
    ''' </summary>
    Public Sub お気に入り表示処理()
        Dim i As Integer
        Dim work() As String

        ListView1.Items.Clear()
        ListView1.BeginUpdate()

        For i = 0 To お気に入りレコード数 - 1
            work = New String() {Format(i + 1, "00000"),
                                 お気に入りファイル名(i),
                                 お気に入り拡張子(i),
                                 お気に入りタイトル名(i),
                                 お気に入り更新日時(i),
                                 お気に入りファイルサイズ(i),
                                 お気に入りＣＲＣ(i)}
            ListView1.Items.Add(New ListViewItem(work))
        Next

        ' Limits the file-name column to 250 pixels when it is wider.
        If ListView1.Columns(1).Width > 250 Then
            ListView1.Columns(1).Width = 250
        End If

        リストビュー２色設定(ListView1, Color.Aquamarine, Color.LightYellow)
        ListView1.EndUpdate()
        お気に入りデータ件数表示.Text = Format(お気に入りレコード数, "#,##0")
    End Sub

    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        メインメニュー_frm.行クリック(sender, e)
    End Sub

    ''' <summary>
    ''' Column 0 holds row numbers and is never sorted. The header arrow cycles through these
    ''' states: "Title" becomes "Title▲" with 比較方法 0, "Title▲" becomes "Title▼" with 1, and "Title▼"
    ''' becomes "Title▲" with 0. 比較方法 and テキストアライン are both set before the comparer is created and
    ''' Sort runs.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        Dim i As Integer
        Dim str As String
        Dim n As String

        比較方法 = 0
        テキストアライン = 0

        If e.Column <> 0 Then
            sender.BeginUpdate()

            str = sender.Columns(e.Column).Text

            If Microsoft.VisualBasic.Right(str, 1) = "▲" Then
                str = Microsoft.VisualBasic.Left(str, str.Length - 1) & "▼"
                比較方法 = 1
            ElseIf Microsoft.VisualBasic.Right(str, 1) = "▼" Then
                str = Microsoft.VisualBasic.Left(str, str.Length - 1) & "▲"
                比較方法 = 0
            Else
                str = str & "▲"
                比較方法 = 0
            End If

            sender.Columns(e.Column).Text = str

            ' Removes the arrow from every other header, so only the sorted column shows one.
            For i = 0 To (sender.Columns.Count - 1)
                If i <> e.Column Then
                    str = sender.Columns(i).Text
                    If Microsoft.VisualBasic.Right(str, 1) = "▲" Or Microsoft.VisualBasic.Right(str, 1) = "▼" Then
                        str = Microsoft.VisualBasic.Left(str, str.Length - 1)
                        sender.Columns(i).Text = str
                    End If
                End If
            Next i

            If sender.Columns(e.Column).TextAlign = HorizontalAlignment.Right Then
                テキストアライン = 1
            End If

            sender.ListViewItemSorter = New ListViewItemComparer(e.Column)   '列ソートの動作設定
            sender.Sort()
            ' Sorting moves rows but leaves their old numbers in column 0, so the numbers are
            ' rewritten top to bottom.
            For i = 0 To (sender.Items.Count - 1)
                ' Uses five digits, the same as お気に入り表示処理, so row 12 shows as 00012 after a
                ' sort and after a reload.
                n = Format(i + 1, "00000")
                sender.Items(i).SubItems(0).Text = n
            Next

            リストビュー２色設定(sender, Color.Aquamarine, Color.LightYellow)
            sender.EndUpdate()
        End If
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        メインメニュー_frm.行クリック(sender, e)
    End Sub

    ''' <summary>
    ''' Only the dragged item is offered. Its file name in sub-item 1 is wrapped in a one-element
    ''' array, which is the shape FileDrop data takes.
    ''' </summary>
    Private Sub ListView1_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles ListView1.ItemDrag

        Dim index As Integer
        Dim str As String = ""
        Dim strArray() As String
        Dim dtobj As DataObject

        index = e.Item.Index 'ドラッグする項目のインデックスを調べる

        str = ListView1.Items(index).SubItems(1).Text

        ReDim strArray(0)
        strArray(0) = str


        'ファイル名を設定する
        dtobj = New DataObject(DataFormats.FileDrop, strArray)

        'ドラッグドロップ操作を開始する
        ListView1.DoDragDrop(dtobj, DragDropEffects.Copy)

    End Sub

    ''' <summary>
    ''' Set on MouseDown, which fires before the Click and DoubleClick handlers pass the event on. A
    ''' press within the leftmost 16 pixels counts the same as a right button press.
    ''' </summary>
    Private Sub ListView1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDown
        マウス右 = 0
        If (e.Button = MouseButtons.Right) Then
            マウス右 = 1
        End If
        If e.X < 16 Then
            マウス右 = 1
        End If
    End Sub

    Private Sub チェック分をリストから削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles チェック分をリストから削除.Click
        Dim i As Integer
        Dim j As Integer
        Dim n As Integer

        n = 0
        For i = 0 To (ListView1.Items.Count - 1)
            If ListView1.Items(i).Checked = True Then
                n = n + 1
            End If
        Next
        If n = 0 Then
            MsgBox("削除する行にチェックマークして下さい")
            Exit Sub
        End If
        j = MsgBox("リストから削除する行が「" & n & "」件あります。削除しますか？", vbYesNo)
        If j = vbNo Then
            Exit Sub
        End If

        ' Each pass removes the first checked item and restarts, because removal shifts later
        ' indices. Example: with 5 items and indices 1 and 3 checked, pass one removes index 1,
        ' and pass two removes the old index 3, now at 2. Pass three finds nothing, so i ends at
        ' 3, equal to Count, and the loop exits.
        Do
            For i = 0 To (ListView1.Items.Count - 1)
                If ListView1.Items(i).Checked = True Then
                    ListView1.Items(i).Checked = False
                    ListView1.Items(i).Remove()
                    Exit For
                End If
            Next

            If i = ListView1.Items.Count Then
                Exit Do
            End If
        Loop

        ' Copies the remaining rows back in their displayed order, so a sorted order becomes the
        ' stored order. When the loop ends, i equals the item count, or 0 if every row was
        ' removed. Array slots past that count are left as they were.
        For i = 0 To (ListView1.Items.Count - 1)
            お気に入りファイル名(i) = ListView1.Items(i).SubItems(1).Text
            お気に入り拡張子(i) = ListView1.Items(i).SubItems(2).Text
            お気に入りタイトル名(i) = ListView1.Items(i).SubItems(3).Text
            お気に入り更新日時(i) = ListView1.Items(i).SubItems(4).Text
            お気に入りファイルサイズ(i) = ListView1.Items(i).SubItems(5).Text
            お気に入りＣＲＣ(i) = ListView1.Items(i).SubItems(6).Text
        Next

        お気に入りレコード数 = i
        お気に入り更新フラグ = 1

        お気に入り表示処理()
        MsgBox(n & " 件をリストから削除しました")
    End Sub

    Private Sub チェック分をリストから削除_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles チェック分をリストから削除.MouseLeave
        ToolTip1.SetToolTip(チェック分をリストから削除, "")
        マウス中 = 0
    End Sub

    ''' <summary>
    ''' The マウス中 guard sets the tip only once per entry, and only when 項目の説明表示 is 1. MouseLeave
    ''' clears the tip and the guard.
    ''' </summary>
    Private Sub チェック分をリストから削除_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles チェック分をリストから削除.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(チェック分をリストから削除, "チェックマークの有る行を「お気に入り」から削除します。")
            マウス中 = 1
        End If
    End Sub

    Private Sub お気に入りデータ件数表示_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles お気に入りデータ件数表示.MouseLeave
        ToolTip1.SetToolTip(お気に入りデータ件数表示, "")
        マウス中 = 0
    End Sub

    Private Sub お気に入りデータ件数表示_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles お気に入りデータ件数表示.MouseMove
        If マウス中 = 0 And 項目の説明表示 = 1 Then
            ToolTip1.SetToolTip(お気に入りデータ件数表示, "「お気に入り」の全件数です。")
            マウス中 = 1
        End If
    End Sub

    Private Sub ListView1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.MouseLeave
        ToolTip1.SetToolTip(ListView1, "")
        マウス中 = 0
    End Sub

    ''' <summary>
    ''' Finds the column under the pointer by adding column widths from the left until the sum
    ''' passes e.X. For example, with widths 50, 250 and 60 and X=120, the sum reaches 300 at column
    ''' 1. The loop stops before the last column, so that column sets no tip.
    ''' </summary>
    Private Sub ListView1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseMove
        Dim i As Integer
        Dim x As Integer

        If sender.Items.Count = 0 Then Exit Sub

        If Not Me.ToolTip2 Is Nothing Then
            Dim lv As System.Windows.Forms.ListView = CType(sender, System.Windows.Forms.ListView)
            Dim lvi As System.Windows.Forms.ListViewItem = lv.GetItemAt(e.X, e.Y)

            If Not lvi Is Nothing Then
                x = 0
                For i = 0 To sender.Columns.Count - 2
                    x = x + sender.Columns(i).Width
                    If x > e.X Then
                        ' tooltip_x and tooltip_y skip resetting the same tip while the pointer
                        ' stays in the same column at the same Y.
                        If tooltip_x = i And tooltip_y = e.Y Then
                            Exit Sub
                        End If
                        Me.ToolTip2.SetToolTip(sender, sender.Items(lvi.Index).SubItems(i).Text)
                        tooltip_x = i
                        tooltip_y = e.Y
                        Exit Sub
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    ''' <summary>
    ''' Acts only on the first selected row. The prompt is prefilled with the current title. An
    ''' empty or blank answer, which is also what Cancel returns, exits without changing anything.
    ''' Otherwise the first array entry whose file name matches the row gets the new title.
    ''' </summary>
    Private Sub タイトルの変更ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles タイトルの変更ToolStripMenuItem.Click
        Dim i As Integer
        Dim j As Integer
        Dim o_titl_name As String = ""
        Dim n_titl_name As String = ""

        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Selected = True Then
                o_titl_name = ListView1.Items(i).SubItems(3).Text
                n_titl_name = InputBox("新しいタイトル名を入力して下さい", "タイトル名変更", o_titl_name)
                n_titl_name = Trim(n_titl_name)
                If n_titl_name = "" Then
                    Exit Sub
                Else
                    ListView1.Items(i).SubItems(3).Text = n_titl_name
                    For j = 0 To お気に入りレコード数 - 1
                        If ListView1.Items(i).SubItems(1).Text = お気に入りファイル名(j) Then
                            お気に入りタイトル名(j) = n_titl_name
                            Exit For
                        End If
                    Next
                End If
                お気に入り更新フラグ = 1
                Exit For
            End If
        Next
    End Sub
End Class
