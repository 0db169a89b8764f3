' Edits a list of folder paths, each with a check mark, kept in the shared arrays フォルダ名指定リスト and
' フォルダ名指定フラグ with the count フォルダ名指定リスト数, and saved by フォルダ名指定_書込処理 for 現在のライブラリ名. Load fills the
' ListView from the arrays and restores checks. Registering, deleting, checking and closing copy
' each row back into the arrays (row i to index i, checked as 1, else 0) and write them.
' フォルダ名指定_sw is set to 1 only at the end of Load and reset to 0 on close, so check events raised
' while loading write nothing. Option Compare Text makes every = on folder text ignore case.
Option Compare Text

Public Class フォルダ名指定

    ''' <summary>
    ''' Copies every row back into the arrays and writes them on close; the count is left as is,
    ''' since only registering and deleting change the row count.
    ''' </summary>
    Private Sub フォルダ名指定_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim i As Integer
        Dim WORK As String = ""

        '書込処理
        For i = 0 To ListView1.Items.Count - 1
            フォルダ名指定リスト(i) = ListView1.Items(i).SubItems(1).Text

            '追加 チェックをフラグに反映
            If ListView1.Items(i).Checked Then
                フォルダ名指定フラグ(i) = 1
            Else
                フォルダ名指定フラグ(i) = 0
            End If
            'ここまで追加
        Next
        フォルダ名指定_書込処理(現在のライブラリ名)

        フォルダ名指定_sw = 0

    End Sub


    Private Sub フォルダ名指定_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim i As Integer
        Dim j As Integer

        Dim S() As String

        '読込処理
        For i = 0 To フォルダ名指定リスト数 - 1
            ReDim S(1)
            ' Column 0 holds the 1-based row number (the third row gets "3"), and column 1 holds
            ' the trimmed path.
            S(0) = ListView1.Items.Count + 1
            S(1) = Trim(フォルダ名指定リスト(i))
            ListView1.Items.Add(New ListViewItem(S))
        Next

        '追加
        For i = 0 To フォルダ名指定リスト数 - 1
            ' Checks are restored by matching path text rather than index, and only the first
            ' equal row (case ignored) is checked.
            If フォルダ名指定フラグ(i) = 1 Then
                For j = 0 To ListView1.Items.Count - 1
                    If フォルダ名指定リスト(i) = ListView1.Items(j).SubItems(1).Text Then
                        ListView1.Items(j).Checked = True
                        Exit For
                    End If
                Next
            End If
        Next
        'ここまで追加

        フォルダ名指定_sw = 1

    End Sub

    Private Sub 登録ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click

        Dim i As Integer
        Dim S() As String

        'チェック処理
        If フォルダ名入力.Text = "" Then
            MsgBox("フォルダに入力下さい")
            Exit Sub
        End If
        フォルダ名入力.Text = Trim(フォルダ名入力.Text)
        ' The path must exist as a directory; a file path is rejected here.
        If System.IO.Directory.Exists(フォルダ名入力.Text) = False Then
            MsgBox("指定したフォルダーが見つかりません")
            Exit Sub
        End If

        ' Because of Option Compare Text, "C:\Data" and "c:\data" count as duplicates.
        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).SubItems(1).Text = Trim(フォルダ名入力.Text) Then
                MsgBox("既に同じフォルダで登録されています")
                Exit Sub
            End If
        Next i

        '登録処理
        ReDim S(1)
        ' With two rows already listed, the new row is numbered "3".
        S(0) = ListView1.Items.Count + 1
        S(1) = Trim(フォルダ名入力.Text)
        ListView1.Items.Add(New ListViewItem(S))

        '書込処理
        For i = 0 To ListView1.Items.Count - 1
            フォルダ名指定リスト(i) = ListView1.Items(i).SubItems(1).Text

            '追加 チェックをフラグに反映
            If ListView1.Items(i).Checked Then
                フォルダ名指定フラグ(i) = 1
            Else
                フォルダ名指定フラグ(i) = 0
            End If
            'ここまで追加
        Next

        フォルダ名指定リスト数 = ListView1.Items.Count
        フォルダ名指定_書込処理(現在のライブラリ名)

    End Sub

    Private Sub フォルダー名をリストからToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles フォルダー名をリストからToolStripMenuItem.Click

        Dim i As Integer
        Dim RET As Integer
        Dim S1 As String = ""
        Dim S2 As String = ""
        Dim S3 As String = ""

        S3 = ""

        ' Only the first selected row is found, so only it is deleted even when several are
        ' selected.
        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Selected = True Then
                S3 = ListView1.Items(i).SubItems(1).Text
                Exit For
            End If
        Next

        ' If the loop ends without Exit For, i equals Items.Count, which means no row was
        ' selected.
        If i >= ListView1.Items.Count Then Exit Sub

        '削除確認
        RET = MsgBox("フォルダ名「" & S3 & "」を削除しますか？", MsgBoxStyle.YesNo)

        If RET = vbNo Then
            Exit Sub
        Else
            '削除処理
            ListView1.Items(i).Remove()

            'リスト再設定
            For i = 0 To ListView1.Items.Count - 1
                フォルダ名指定リスト(i) = ListView1.Items(i).SubItems(1).Text
                If ListView1.Items(i).Checked Then
                    フォルダ名指定フラグ(i) = 1
                Else
                    フォルダ名指定フラグ(i) = 0
                End If
            Next
            フォルダ名指定リスト数 = ListView1.Items.Count

            '番号振り直し
            For i = 0 To ListView1.Items.Count - 1
                ' Renumbers so the numbers stay 1..n; deleting row 2 of 3 turns the old row 3 into
                ' 2.
                ListView1.Items(i).SubItems(0).Text = i + 1
            Next

            'ファイル再書込
            フォルダ名指定_書込処理(現在のライブラリ名)
        End If

    End Sub

    Private Sub フォルダ名入力_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles フォルダ名入力.DragEnter

        Dim FilePath As String = ""
        Dim TMP As String = ""

        ' Only file drops get the Copy effect; any other data leaves the effect unset.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            Exit Sub
        End If


        ' Only the first dropped path is used, and the text box is filled as soon as the drag
        ' enters. A folder is taken as is, and a file is replaced by its containing folder.
        TMP = e.Data.GetData(DataFormats.FileDrop)(0)

        If System.IO.Directory.Exists(TMP) Then
            sender.text = TMP
            Exit Sub
        End If
        If System.IO.File.Exists(TMP) Then
            TMP = System.IO.Path.GetDirectoryName(TMP)
            sender.text = TMP
            Exit Sub
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim dlg As New FolderBrowserDialog()

        dlg.Description = "フォルダを指定してください。"
        dlg.RootFolder = Environment.SpecialFolder.Desktop
        dlg.SelectedPath = "C:\Windows"
        dlg.ShowNewFolderButton = True

        If dlg.ShowDialog(Me) = DialogResult.OK Then
            フォルダ名入力.Text = dlg.SelectedPath
        End If

    End Sub

    Private Sub ListView1_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        Dim i As Integer

        ' While Load sets checks, each check raises this event; writing then would reset the flags
        ' of rows not yet restored to 0 before the restore loop reads them.
        If フォルダ名指定_sw = 0 Then Exit Sub

        '書込処理
        For i = 0 To ListView1.Items.Count - 1
            フォルダ名指定リスト(i) = ListView1.Items(i).SubItems(1).Text

            '追加 チェックをフラグに反映
            If ListView1.Items(i).Checked Then
                フォルダ名指定フラグ(i) = 1
            Else
                フォルダ名指定フラグ(i) = 0
            End If
            'ここまで追加
        Next

        フォルダ名指定_書込処理(現在のライブラリ名)

    End Sub

    Private Sub フォルダ名入力_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles フォルダ名入力.KeyDown

        ' Pressing Enter in the text box runs the same checks and registration as the button.
        If e.KeyCode = Keys.Enter Then
            登録ボタン_Click(sender, e)
        End If

    End Sub

End Class
