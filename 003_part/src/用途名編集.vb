' Maintains the current library's list of 用途名 names. On load, the shared array 用途名リスト is shown in
' ListView1. The user can add, rename or delete names, and on close the array is written back to
' the ini file. Each change updates the array and 用途名リスト数 together, then refreshes the 用途名表示 of
' ライブラリ作成 and, when ライブラリ検索_sw is nonzero, of ライブラリ検索. Option Compare Text makes the duplicate
' checks ignore case.
Option Compare Text

Public Class 用途名編集

    Private Sub 登録ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click

        If 用途名入力.Text = "" Then MsgBox("用途名に入力下さい") : Exit Sub

        For i = 0 To ListView1.Items.Count - 1

            ' Compares against column 1, the name; column 0 holds only the row number.
            If ListView1.Items(i).SubItems(1).Text() = Trim(用途名入力.Text) Then MsgBox("既に同じ用途名で登録されています") : Exit Sub

        Next

        If 無効文字チェック(用途名入力.Text) = True Then  'モジュール
            MsgBox("用途名に無効な文字が含まれています")
            Exit Sub
        End If

        Dim list As String()

        ' The row number is Count+1, so with 3 rows the new one shows 4; the same trimmed text is
        ' stored at index 用途名リスト数 so the array stays in step with the rows.
        list = New String() {ListView1.Items.Count + 1, Trim(用途名入力.Text)}
        ListView1.Items.Add(New ListViewItem(list))

        用途名リスト(用途名リスト数) = Trim(用途名入力.Text)
        用途名リスト数 = 用途名リスト数 + 1

        用途名表示処理(ライブラリ作成.用途名表示)
        If ライブラリ検索_sw <> 0 Then 用途名表示処理(ライブラリ検索.用途名表示)

    End Sub

    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click

        ' マウス右 is set by ListView1_MouseDown, which runs before Click; a right-button press or one
        ' left of x=16 leaves the form open without picking a name.
        If マウス右 <> 0 Then Exit Sub

        If ListView1.Items.Count = 0 Then Exit Sub

        Dim node As ListViewItem
        For Each node In sender.SelectedItems
            ライブラリ作成_FRM.用途名表示.Text = node.SubItems(1).Text()
            Me.Close()
        Next

    End Sub

    Private Sub 用途名編集_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Dim i As Integer
        Dim 文字列 As String = ""

        ' Joins the names with tabs, so A and B become "A<tab>B"; with no names an empty string is
        ' stored under the current library's key.
        For i = 0 To 用途名リスト数 - 1

            If i <> 0 Then 文字列 = 文字列 + vbTab
            文字列 = 文字列 + 用途名リスト(i)

        Next

        PutIni("用途名リスト", 現在のライブラリ名, 文字列, iniファイル名)

    End Sub

    Private Sub 用途名編集_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim list As String()

        For i = 0 To 用途名リスト数 - 1

            list = New String() {ListView1.Items.Count + 1, Trim(用途名リスト(i))}
            ListView1.Items.Add(New ListViewItem(list))

        Next

    End Sub


    Private Sub 用途名入力_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles 用途名入力.KeyDown
        ' Enter registers exactly as the button does.
        If e.KeyCode = Keys.Enter Then 登録ボタン_Click(sender, e)
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    Private Sub 用途名削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 用途名削除ToolStripMenuItem.Click
        Dim i As Integer
        Dim msg_rc As Integer
        Dim msg_主 As String
        Dim ファイルパス As String
        Dim infoPath As String = ""

        msg_主 = ""
        ファイルパス = ""

        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Selected = True Then
                msg_主 = ListView1.Items(i).SubItems(1).Text
                Exit For
            End If
        Next

        ' When no row is selected the loop ends with i equal to Count, so this leaves without
        ' deleting.
        If i > ListView1.Items.Count - 1 Then Exit Sub

        msg_rc = MsgBox("用途名「" & msg_主 & "」を削除しますか？", MsgBoxStyle.YesNo)

        If msg_rc = vbNo Then Exit Sub

        ListView1.Items(i).Remove()

        ' Rebuilds the array from the remaining rows in order, so later names move down one slot.
        For i = 0 To ListView1.Items.Count - 1
            用途名リスト(i) = ListView1.Items(i).SubItems(1).Text
        Next i

        用途名リスト数 = ListView1.Items.Count

        用途名表示処理(ライブラリ作成.用途名表示)
        If ライブラリ検索_sw <> 0 Then 用途名表示処理(ライブラリ検索.用途名表示)

    End Sub

    Private Sub 用途名変更ToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 用途名変更ToolStripMenuItem.Click
        Dim i As Integer
        Dim msg_主 As String = ""
        Dim 新用途名 As String
        Dim リスト As String

        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Selected = True Then
                msg_主 = ListView1.Items(i).SubItems(1).Text
                Exit For
            End If
        Next

        If i > ListView1.Items.Count - 1 Then Exit Sub

        新用途名 = Trim(InputBox("新しい用途名を入力して下さい", "用途名の変更", msg_主))
        ' InputBox returns an empty string on Cancel, so cancelling also ends here.
        If 新用途名 = "" Then MsgBox("用途名に入力下さい") : Exit Sub

        ' The selected row is included, so keeping the same name, or changing only its case, is
        ' reported as a duplicate.
        For j = 0 To ListView1.Items.Count - 1
            If ListView1.Items(j).SubItems(1).Text() = 新用途名 Then MsgBox("既に同じ用途名で登録されています") : Exit Sub
        Next

        If 無効文字チェック(新用途名) = True Then
            MsgBox("用途名に無効な文字が含まれています")
            Exit Sub
        End If

        ListView1.Items(i).SubItems(1).Text = 新用途名

        For i = 0 To ListView1.Items.Count - 1
            用途名リスト(i) = ListView1.Items(i).SubItems(1).Text
        Next i

        ' The library's list for this 用途名 moves to the new name.
        リスト = 実行フォルダ名データ & "\ライブラリ管理_" & 現在のライブラリ名 & "_"
        If System.IO.File.Exists(リスト & msg_主 & ".txt") Then
            ' File.Move throws if the target already exists, so any file under the new name is
            ' deleted first; Delete does nothing when that file is absent.
            System.IO.File.Delete(リスト & 新用途名 & ".txt")
            System.IO.File.Move(リスト & msg_主 & ".txt", リスト & 新用途名 & ".txt")
        End If

        用途名表示処理(ライブラリ作成.用途名表示)
        If ライブラリ検索_sw <> 0 Then 用途名表示処理(ライブラリ検索.用途名表示)

    End Sub

    Private Sub ListView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDown

        マウス右 = 0
        If e.Button = Windows.Forms.MouseButtons.Right Then マウス右 = 1

        ' Presses within the leftmost 16 pixels count like a right click, so they do not pick a
        ' name.
        If e.X < 16 Then マウス右 = 1

    End Sub
End Class
