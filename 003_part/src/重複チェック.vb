' Finds files with identical contents among the rows listed on ライブラリ作成.ListView3, and lets the
' user delete the duplicates. On load, rows whose file still exists are copied into this form's
' ListView3 with their byte size added, then sorted by that size so that equal-sized files sit
' together. The check walks those runs of equal size, compares the members by CRC from 汎用_ＣＲＣ取得,
' and lists each matching set in ListView1 in alternating colours while Timer1 shows the elapsed
' time. The form-level flags チェック中 and チェック中止 let the stop button interrupt the walk, and the
' delete handlers remove both the files and their ListView1 rows.
Option Compare Text

Public Class 重複チェック
    ''' <summary>
    ''' Set to 1 while ダブりチェック runs and back to 0 in チェック終了; the stop button only raises チェック中止
    ''' while this is nonzero.
    ''' </summary>
    Dim チェック中 As Integer
    ''' <summary>
    ''' Stop request, read at the top of each outer loop step in ダブりチェック and reset to 0 when a check
    ''' starts.
    ''' </summary>
    Dim チェック中止 As Integer
    Dim 開始時刻 As Date
    Dim 現在時刻 As Date
    ''' <summary>
    ''' Elapsed time scaled to hundredths of a second, shared by Timer1_Tick and チェック終了 for the
    ''' hh:mm:ss display.
    ''' </summary>
    Dim 差時間 As Long

    Private Sub 重複チェック_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim WK(10) As String
        Dim Na(0) As String
        Dim fl As System.IO.FileInfo
        Dim fileSize As Long
        Dim i As Integer

        ListView3.Enabled = False
        ListView3.BeginUpdate()
        ' Rows whose column 1 path does not exist are dropped, so later reads only target files
        ' that were present at load time.
        For i = 0 To ライブラリ作成.ListView3.Items.Count - 1
            WK(0) = ライブラリ作成.ListView3.Items(i).SubItems(0).Text
            WK(1) = ライブラリ作成.ListView3.Items(i).SubItems(1).Text
            WK(2) = ライブラリ作成.ListView3.Items(i).SubItems(2).Text
            WK(3) = ライブラリ作成.ListView3.Items(i).SubItems(3).Text
            WK(4) = ライブラリ作成.ListView3.Items(i).SubItems(4).Text
            WK(5) = ライブラリ作成.ListView3.Items(i).SubItems(5).Text
            WK(6) = ライブラリ作成.ListView3.Items(i).SubItems(6).Text
            If System.IO.File.Exists(Trim(WK(1))) = True Then
                fl = New System.IO.FileInfo(Trim(WK(1)))
                fileSize = fl.Length
                ' The size is zero-padded to ten digits so that text order on column 7 matches
                ' numeric order: 512 becomes 0000000512 and sorts before 0000001024. ダブりチェック
                ' parses this column back to a number.
                Na = New String() {WK(0), WK(1), WK(2), WK(3), WK(4), WK(5), WK(6), Format(fileSize, "0000000000"), ""}
                ListView3.Items.Add(New System.Windows.Forms.ListViewItem(Na))
            End If
        Next
        テキストアライン = 1
        ' Sorting on the size column puts equal-sized files next to each other, and the grouping
        ' in ダブりチェック depends on that.
        ListView3.ListViewItemSorter = New ListViewItemComparer(7)
        ListView3.Sort()
        ListView3.EndUpdate()
        ListView3.Enabled = True
        Application.DoEvents()
        チェック全件数表示.Text = Format(ListView3.Items.Count, "###,###0")
    End Sub

    Private Sub 重複チェック開始ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 重複チェック開始ボタン.Click
        Call ダブりチェック()
    End Sub
    Private Sub チェック終了()
        重複チェック開始ボタン.Enabled = True
        チェック中表示.Visible = False
        チェック中止ボタン.Enabled = False
        チェック中 = 0
        Timer1.Enabled = False
        現在時刻 = Now
        差時間 = DateDiff(DateInterval.Second, 開始時刻, 現在時刻)
        差時間 = 差時間 * 100
        経過時間表示.Text = Format(差時間 \ 360000 Mod 60, "00") & ":" & Format(差時間 \ 6000 Mod 60, "00") & ":" & Format(差時間 \ 100 Mod 60, "00")
        Application.DoEvents()
        Call サウンド出力(0)
    End Sub
    Private Sub チェック中止ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles チェック中止ボタン.Click
        ' Only a request: the running loop sees it after DoEvents lets this click through and the
        ' next outer step begins.
        If チェック中 <> 0 Then チェック中止 = 1
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        現在時刻 = Now
        差時間 = DateDiff(DateInterval.Second, 開始時刻, 現在時刻)
        差時間 = 差時間 * 100
        Dim tx As String = Format(差時間 \ 360000 Mod 60, "00") & ":" & Format(差時間 \ 6000 Mod 60, "00") & ":" & Format(差時間 \ 100 Mod 60, "00")
        経過時間表示.Text = tx
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Collects each run of equal size into Idx, with one Flg per entry. When the size changes or
    ''' the list ends, the run is resolved by taking the first unflagged entry as a reference and
    ''' flagging every later entry that matches it, repeating until all entries are flagged. Matches
    ''' go to ListView1 with the reference row first.
    ''' </summary>
    Private Sub ダブりチェック()
        Dim buf(4096) As Byte   '１ブロック（１バッファーとして使用）
        Dim buf1(4096) As Byte   '１ブロック（１バッファーとして使用）
        Dim Na(0) As String     'ListViewセット用ワーク
        ' A size run can hold at most 個数 + 1 rows, since Idx, Flg and CRC are indexed 0 to 個数.
        Const 個数 As Integer = 10000 '配列数を設定する
        Dim Idx(個数) As Integer
        Dim Flg(個数) As Integer
        Dim CRC(個数) As UInteger
        Dim ctr As Integer
        Dim ix As Integer   'ループカウンター
        Dim ix1 As Integer   'ループカウンター
        Dim i As Integer
        Dim k As Integer
        Dim m As Integer
        Dim Ia As Integer
        Dim n As Long
        Dim cnt As Long
        Dim 最終End As Integer
        Dim 表示色 As Integer
        Dim 先頭表示 As Integer
        Dim 重複件数 As Integer
        ' Never assigned in this method, so it stays 0 and runs are compared by CRC; the
        ' whole-file reads apply only when it is 1.
        Dim CRCチェック As Integer
        Dim FS1 As System.IO.FileStream
        Dim FS2 As System.IO.FileStream
        Dim stFile0 As String
        Dim stFile1 As String

        重複チェック開始ボタン.Enabled = False
        チェック中表示.Visible = True
        チェック中止ボタン.Enabled = True
        チェック中 = 1  '重複チェック中フラグをたてる

        チェック中止 = 0
        開始時刻 = Now
        ListView1.Items.Clear()
        ListView1.BeginUpdate()

        Timer1.Enabled = True

        ' Running two past the last index gives one extra step, with ix equal to Count, that
        ' flushes the final run; 最終End then stops the loop on the following step.
        For ix = 0 To ListView3.Items.Count + 1

            If チェック中止 <> 0 Then
                Exit For
            End If

            If 最終End = 1 Then 'リストの最終チェック中か
                Exit For
            End If

            If ix >= ListView3.Items.Count Then
                最終End = 1
                ' A final run of one row has nothing to compare with, so the check ends without
                ' resolving it.
                If ctr <= 1 Then Exit For '最終行が重複していない場合
                m = 0
            Else

                n = Long.Parse(ListView3.Items(ix).SubItems(7).Text)
                ' Zero-byte files never join a run and are never reported.
                If n = 0 Then Continue For 'バイトデータセットなしの場合、次の行へ

                ' cnt is 0 only before the first run, so the first nonzero row starts a run; a row
                ' of the same size simply joins the current run.
                If cnt = 0 Or n = cnt Then  'ファイルバイトサイズが同一の場合
                    cnt = n
                    Idx(ctr) = ix
                    Flg(ctr) = 0
                    ctr = ctr + 1
                    Continue For
                End If
                '違うファイルバイトサイズになった場合の処理
                m = 0

            End If

            If CRCチェック = 0 Then
                For ix1 = 0 To ctr - 1
                    ' CRC(j) belongs to the row at Idx(j) and is computed once per run, before any
                    ' comparison.
                    CRC(ix1) = 汎用_ＣＲＣ取得(ListView3.Items(Idx(ix1)).SubItems(1).Text)
                Next
            End If

' Takes the first unflagged entry as reference i. When none is left, the run is finished and the
' current row ix starts a new run of size n.
L_検索:     '重複するファイル名を検索する
            Ia = 0
            i = 検索(Idx, Flg, ctr, Ia)
            If i = -1 Then '重複は無い
                cnt = n
                Idx(0) = ix
                Flg(0) = 0
                ctr = 1
                m = 0
            Else
                Flg(i) = 1
                ' m counts flagged entries; once it reaches ctr, every member has been placed and
                ' the run is closed.
                m = m + 1
                If CRCチェック = 1 Then
                    stFile0 = ListView3.Items(Idx(i)).SubItems(1).Text
                    FS1 = New System.IO.FileStream( _
                        stFile0, _
                        System.IO.FileMode.Open, _
                        System.IO.FileAccess.Read)

                    ' Whole-file buffer sized to the run's byte size cnt.
                    buf = New Byte(cnt - 1) {}
                    FS1.Read(buf, 0, cnt)
                    FS1.Close()
                    FS1.Dispose()
                End If
                先頭表示 = 0
                ' Candidates are searched only after i, because 検索 started at 0 and every entry
                ' before i is already flagged.
                Ia = i + 1

                Do

                    If m >= ctr Then '重複の最終処理
                        cnt = n   'ファイルバイトサイズを設定する
                        Idx(0) = ix 'リストの行数を設定する
                        Flg(0) = 0  'チェックフラグを未チェックにセットする
                        ctr = 1     '個数加算を初期化
                        m = 0   '重複チェック行数初期化
                        Exit Do
                    End If

                    k = 検索(Idx, Flg, ctr, Ia)
                    ' When no unflagged entry remains after Ia, the reference has no more matches
                    ' and control returns for the next reference. Example: CRCs x, y, x give the
                    ' set {0, 2}; then entry 1 becomes the reference, m reaches 3, and the run
                    ' closes.
                    If k = -1 Then GoTo L_検索

                    If CRCチェック = 1 Then
                        '二つの行のファイルの中身を取り出す処理

                        stFile1 = ListView3.Items(Idx(k)).SubItems(1).Text
                        FS2 = New System.IO.FileStream( _
                            stFile1, _
                            System.IO.FileMode.Open, _
                            System.IO.FileAccess.Read)
                        buf1 = New Byte(cnt - 1) {}
                        FS2.Read(buf1, 0, cnt)
                        FS2.Close()
                        FS2.Dispose()
                        '二つの行のバイト配列を比較

                        Dim res As Integer
                        ' A zero result is taken as equal contents.
                        res = memcmp(buf, buf1, cnt)
                        If res = 0 Then GoTo L_重複
                        Ia = k + 1
                        Continue Do
                    Else
                        ' Different CRCs mean different contents; the candidate stays unflagged so
                        ' that a later reference can still pair with it.
                        If CRC(i) <> CRC(k) Then
                            Ia = k + 1
                            Continue Do
                        End If
                    End If
L_重複:             '内容が重複している場合
                    Flg(k) = 1 '一致が見つかった場合、フラグを１にする
                    m = m + 1
                    Ia = k + 1
                    '画面表示の色設定処理
                    If 先頭表示 = 0 Then
                        '前処理　１行目を表示する為の処理
                        表示色 = (表示色 + 1) And 1 'カレントの表示色を決定
                        ' The reference row is added once, before its first match, and is also
                        ' counted in 重複件数. 表示色 flips between 0 and 1 for each set, so adjacent
                        ' sets alternate between Cyan and Yellow.
                        Na = New String() {ListView3.Items(Idx(i)).SubItems(0).Text, ListView3.Items(Idx(i)).SubItems(1).Text, ListView3.Items(Idx(i)).SubItems(2).Text, ListView3.Items(Idx(i)).SubItems(3).Text, ListView3.Items(Idx(i)).SubItems(4).Text, ListView3.Items(Idx(i)).SubItems(5).Text, ListView3.Items(Idx(i)).SubItems(6).Text}
                        ListView1.Items.Add(New System.Windows.Forms.ListViewItem(Na))
                        If 表示色 = 1 Then
                            指定色設定(ListView1, ListView1.Items.Count - 1, System.Drawing.Color.Cyan)
                        Else
                            指定色設定(ListView1, ListView1.Items.Count - 1, System.Drawing.Color.Yellow)
                        End If
                        重複件数 = 重複件数 + 1
                        ' Lets the stop button and Timer1 run during the scan.
                        Call Application.DoEvents()
                        先頭表示 = 1
                    End If

                    Na = New String() {ListView3.Items(Idx(k)).SubItems(0).Text, ListView3.Items(Idx(k)).SubItems(1).Text, ListView3.Items(Idx(k)).SubItems(2).Text, ListView3.Items(Idx(k)).SubItems(3).Text, ListView3.Items(Idx(k)).SubItems(4).Text, ListView3.Items(Idx(k)).SubItems(5).Text, ListView3.Items(Idx(k)).SubItems(6).Text}
                    ListView1.Items.Add(New System.Windows.Forms.ListViewItem(Na))
                    If 表示色 = 1 Then
                        指定色設定(ListView1, ListView1.Items.Count - 1, System.Drawing.Color.Cyan)
                    Else
                        指定色設定(ListView1, ListView1.Items.Count - 1, System.Drawing.Color.Yellow)
                    End If
                    重複件数 = 重複件数 + 1
                    Call Application.DoEvents()

                    ' Same closing step as at the top of the loop, taken right after the last
                    ' member is flagged.
                    If m >= ctr Then
                        cnt = n   'ファイルバイトサイズを設定する
                        Idx(0) = ix 'リストの行数を設定する
                        Flg(0) = 0  'チェックフラグを未チェックにセットする
                        ctr = 1     '個数加算を初期化
                        m = 0   '重複チェック行数初期化
                        Exit Do
                    End If
                Loop
            End If
        Next
        ListView1.EndUpdate()
        チェック終了()
        重複全件数表示.Text = Format(重複件数, "###,##0")

        MsgBox("終了しました 重複件数 :" & Format(重複件数, "###,##0"), MsgBoxStyle.MsgBoxSetForeground)
    End Sub
    ''' <summary>
    ''' Returns the first index from 開始位置 to ctr - 1 whose flag is 0, or -1 when there is none,
    ''' including when 開始位置 is already ctr or more.
    ''' </summary>
    Function 検索(ByVal idx() As Integer, ByVal flg() As Integer, ByVal ctr As Integer, ByVal 開始位置 As Integer) As Integer
        Dim ia As Integer

        For ia = 開始位置 To ctr - 1
            If flg(ia) = 0 Then Return (ia)
        Next
        Return (-1)
    End Function

    Private Sub チェックマーク分のファイルを全て削除する_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles チェックマーク分のファイルを全て削除する.Click
        Dim ia As Integer
        Dim flg As Integer
        Dim selSu As Integer
        Dim stFile As String
        Dim sel As Integer

        For ia = 0 To ListView1.Items.Count - 1
            If ListView1.Items(ia).Checked = True Then selSu = selSu + 1
        Next

        If selSu = 0 Then
            MsgBox("削除するファイルの行をチェックマークして下さい")
            Exit Sub
        End If
        sel = MsgBox("削除するファイルが「" & selSu & "」件ありますが削除しますか？", MsgBoxStyle.YesNo)
        ' MsgBox returns 7 for No in the YesNo style, which cancels the deletion.
        If sel = 7 Then Exit Sub

        '削除する処理
        For ia = 0 To ListView1.Items.Count - 1
            If ListView1.Items(ia).Checked = True Then
                stFile = ListView1.Items(ia).SubItems(1).Text
                System.IO.File.Delete(stFile)
            End If
        Next
        ' Rows are removed one at a time, and the scan restarts after each removal, because
        ' removing a row shifts the indexes of the rows after it.
        Do
            flg = 0
            For ia = 0 To ListView1.Items.Count - 1
                If ListView1.Items(ia).Checked = True Then
                    ListView1.Items(ia).Remove()
                    flg = 1
                    Exit For
                End If
            Next

        Loop Until flg = 0

        ' The count shown is the number of rows checked before deletion.
        MsgBox(selSu & " 件の削除が完了しました")

    End Sub
    Private Sub このファイルを削除するToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles このファイルを削除するToolStripMenuItem.Click
        Dim ia As Integer
        Dim stFile As String = ""
        Dim sel As Integer

        For ia = 0 To ListView1.Items.Count - 1
            ' Only the first selected row is handled; declining the prompt leaves both the file
            ' and the row in place.
            If ListView1.Items(ia).Selected = True Then
                stFile = ListView1.Items(ia).SubItems(1).Text
                sel = MsgBox("このファイル「" & stFile & "」を削除しますか？", MsgBoxStyle.YesNo)
                If sel = 7 Then Exit Sub
                System.IO.File.Delete(stFile)
                ListView1.Items(ia).Remove()
                MsgBox("削除が完了しました")
                Exit For
            End If
        Next

    End Sub
    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        ' Single and double clicks both go to メインメニュー_frm.行クリック, with this list as the sender.
        Call メインメニュー_frm.行クリック(sender, e)
    End Sub
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call メインメニュー_frm.行クリック(sender, e)
    End Sub
    Private Sub ListView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDown
        マウス右 = 0
        ' マウス右 is cleared on every press and set to 1 for the right button or for any press within
        ' 16 pixels of the list's left edge.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            マウス右 = 1
        End If
        If e.X < 16 Then
            マウス右 = 1
        End If
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub Panel1_SystemColorsChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.SystemColorsChanged

    End Sub
End Class
