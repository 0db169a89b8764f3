' Saves the main form's state when it closes. Secondary forms that Module1 flags as open are
' closed first. Then the ListView1 library names and the item-description setting are written with
' PutIni to the file named by iniファイル名, and the extension list for 現在のライブラリ名 and the favourites
' are written as well. The class also holds a test routine that reads one file twice and passes
' both reads to 比較. Option Compare Text makes string comparisons in this file textual, ignoring
' case.
Option Compare Text

Imports Microsoft
Imports System
Imports Microsoft.Win32
Imports System.IO
Imports IWshRuntimeLibrary

Partial Public Class メインメニュー
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These controls are declared WithEvents so that methods with Handles clauses can receive
    ''' their events.
    ''' </summary>
    Friend WithEvents 拡張子説明設定変更ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ＥＸＥ１番目設定変更ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ＥＸＥ１番目設定変更ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ＥＸＥ１番目設定変更ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 実行ＥＸＥ優先順位変更ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 拡張子リンク付け優先ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 実行ＥＸＥファイル１番目を優先ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 実行ＥＸＥファイル２番目を優先ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 実行ＥＸＥファイル３番目を優先ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Process1 As System.Diagnostics.Process
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents 入力項目消去ボタン As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents 項目の説明表示チェック As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents その他チェック As System.Windows.Forms.RadioButton
    Friend WithEvents マルチメディアチェック As System.Windows.Forms.RadioButton
    Friend WithEvents ゲームＲＯＭチェック As System.Windows.Forms.RadioButton
    Friend WithEvents ＥＸＥ１チェック As System.Windows.Forms.RadioButton
    Friend WithEvents ＥＸＥ２チェック As System.Windows.Forms.RadioButton
    Friend WithEvents ファイルエクスプローラチェック As System.Windows.Forms.RadioButton
    Friend WithEvents ＥＸＥ３チェック As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents ショットカット作成ボタン As System.Windows.Forms.Button

    Private Sub メインメニュー_FormClosed(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim a As Integer
        Dim data As String = ""
        Dim 項目名 As String
        Dim 番号 As Integer
        Dim スキャン1 As Integer      ''スキャン
        Dim スキャン2 As Integer      ''スキャン
        Dim 同じライブラリ名 As Integer
        ' Each secondary form is closed only when its Module1 flag equals 1. Any other value
        ' leaves that form reference untouched.
        If Module1.ライブラリ検索_sw = 1 Then
            Module1.ライブラリ検索_frm.Close()
        End If
        If Module1.ライブラリ作成_sw = 1 Then
            Module1.ライブラリ作成_FRM.Close()
        End If
        If Module1.お気に入り表示_sw = 1 Then
            Module1.お気に入り表示_FRM.Close()
        End If
        If Module1.コピー_移動_sw = 1 Then
            Module1.コピー_移動_FRM.Close()
        End If
        ' Builds one tab-separated record. Each item's first column is followed by three "0"
        ' fields, and a tab goes before every item except the first. Items A and B give
        ' A,0,0,0,B,0,0,0 joined by tabs, and an empty list yields an empty string.
        For a = 0 To ListView1.Items.Count - 1
            If (a <> 0) Then
                data += ControlChars.Tab
            End If
            項目名 = ListView1.Items(a).SubItems(0).Text
            data += ListView1.Items(a).SubItems(0).Text & ControlChars.Tab & "0" & ControlChars.Tab & "0" & ControlChars.Tab & "0"

        Next a
        ' The whole record replaces key 登録リスト in section ライブラリ, so the saved order follows
        ' ListView1's current item order.
        PutIni("ライブラリ", "登録リスト", data, iniファイル名)
        拡張子リスト書込(現在のライブラリ名)
        お気に入り書込処理()
        '' 終了時にデータを更新

        PutIni("メインメニュ", "項目の説明表示", CStr(項目の説明表示), iniファイル名)
        If ゲームＲＯＭチェック.Checked = True Then
        End If

    End Sub

    Private Sub test()
        ' Each buffer has an upper bound of 1048576, so it holds 1048577 bytes, but at most 65536
        ' bytes are read into it.
        Dim 確認用バッファー1(1048576) As Byte
        Dim 確認用バッファー2(1048576) As Byte
        Dim 確認用バッファー3(1048576) As Byte
        ' Opens a fixed path for reading. If the file is missing, the FileStream constructor
        ' throws, and nothing here catches it.
        Dim f1 As New System.IO.FileStream("d:\pso99\pasofami.exe", IO.FileMode.Open, IO.FileAccess.Read)
        Dim fa As System.IO.FileStream

        ' Read may return fewer bytes than requested. l1 holds the actual count, and that count,
        ' not l2, is the length passed on below.
        Dim l1 As Integer = f1.Read(確認用バッファー1, 0, 1024 * 64)

        f1.Close()


        f1.Dispose()

        ' A new stream on the same file makes the second read start again at offset 0.
        fa = New System.IO.FileStream("d:\pso99\pasofami.exe", IO.FileMode.Open, IO.FileAccess.Read)
        Dim l2 As Integer = fa.Read(確認用バッファー2, 0, 1024 * 64)

        fa.Close()


        fa.Dispose()

        ' Passes both buffers and the first read's length to 比較, and keeps the result in fff.
        Dim fff As Integer = 比較(確認用バッファー1, 確認用バッファー2, l1)


    End Sub

End Class
