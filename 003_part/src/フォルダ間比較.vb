Option Compare Text
Imports System.IO

''' <summary>
''' Compares two folders, subfolders included: lists each file that stands in only one of them, or
''' in both with another size or CRC.
''' </summary>
Public Class フォルダ間比較

    ''' <summary>
    ''' One handler serves both browse buttons. sender picks the text box, and the dialog opens at
    ''' the folder already typed there.
    ''' </summary>
    Private Sub 参照_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 参照１.Click, 参照２.Click
        Dim 入力 As TextBox = If(sender Is 参照１, フォルダ１入力, フォルダ２入力)
        Dim f As New FolderBrowserDialog()
        f.SelectedPath = 入力.Text
        If f.ShowDialog(Me) = DialogResult.OK Then
            入力.Text = f.SelectedPath
        End If
    End Sub

    Private Sub フォルダ入力_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles フォルダ１入力.DragEnter, フォルダ２入力.DragEnter
        ' Without setting Effect here the drop is refused and DragDrop never fires.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub フォルダ入力_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles フォルダ１入力.DragDrop, フォルダ２入力.DragDrop
        ' Only the first dropped item is used, even when several are dropped.
        Dim フォルダ名 As String = e.Data.GetData(DataFormats.FileDrop)(0)
        If Not Directory.Exists(フォルダ名) Then
            MsgBox("フォルダーを選んでください")
            Exit Sub
        End If
        sender.Text = フォルダ名
    End Sub

    Private Sub 比較ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 比較ボタン.Click
        If Not Directory.Exists(フォルダ１入力.Text) Or Not Directory.Exists(フォルダ２入力.Text) Then
            MsgBox("比較するフォルダを２つ指定して下さい")
            Exit Sub
        End If
        Dim 一覧１ = ファイル一覧(フォルダ１入力.Text)
        Dim 一覧２ = ファイル一覧(フォルダ２入力.Text)

        ListView1.Items.Clear()
        ListView1.BeginUpdate()
        ' Union, Contains and OrderBy use the default string comparers, not Option Compare Text,
        ' so names that differ only in case count as two different files.
        For Each ファイル名 In 一覧１.Union(一覧２).OrderBy(Function(f) f)
            Dim 結果 As String = ""
            If Not 一覧２.Contains(ファイル名) Then
                結果 = "フォルダ１のみ"
            ElseIf Not 一覧１.Contains(ファイル名) Then
                結果 = "フォルダ２のみ"
            Else
                Dim ファイル１ = Path.Combine(フォルダ１入力.Text, ファイル名)
                Dim ファイル２ = Path.Combine(フォルダ２入力.Text, ファイル名)
                ' Sizes are compared first, so the CRC is computed only when both files have the
                ' same length.
                If New FileInfo(ファイル１).Length <> New FileInfo(ファイル２).Length Then
                    結果 = "サイズが違います"
                ElseIf 汎用_ＣＲＣ取得(ファイル１) <> 汎用_ＣＲＣ取得(ファイル２) Then
                    結果 = "内容が違います"
                End If
            End If
            ' Files with the same size and CRC leave 結果 empty and are not listed.
            If 結果 <> "" Then ListView1.Items.Add(New ListViewItem({ファイル名, 結果}))
        Next
        リストビュー２色設定(ListView1, Color.Aquamarine, Color.LightYellow)
        ListView1.EndUpdate()
    End Sub

    ''' <summary>The folder's files, subfolders included, as paths relative to it.</summary>
    Private Function ファイル一覧(ByVal フォルダ名 As String) As List(Of String)
        ' Trailing separators are trimmed so the cut is the folder plus one separator. For C:\a\
        ' the file C:\a\sub\x.txt becomes sub\x.txt.
        Return Directory.GetFiles(フォルダ名, "*", SearchOption.AllDirectories).Select(Function(f) f.Substring(フォルダ名.TrimEnd("/"c, "\"c).Length + 1)).ToList()
    End Function
End Class
