' Manages a table of registered file extensions and launches files through it. The table lives in
' parallel arrays indexed by slot: 拡張子リスト, _説明, the three program paths in 拡張子リスト_EXE, the
' priority 拡張子リスト_EXE_優先 and the category 拡張子リスト_OPT1. ListView2 shows one row per slot. Most menu
' handlers take the first selected row's text, turn it into a slot with 拡張子リスト検索, and change both
' the array and the row. When their _sw flags are nonzero, new, renamed and deleted extensions are
' also copied to ライブラリ検索_frm and ライブラリ作成_FRM. 行クリック passes a chosen file to ランチャ, which picks
' パソファミ通知, the file association or a registered program, and Option Compare Text makes every =
' string test here case-insensitive.
Option Compare Text
Imports System
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.IO.Ports
Imports System.Text
Partial Public Class メインメニュー
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Checks the typed extension and up to three program paths. It then either fills the next free
  ''' slot or overwrites the slot that already holds the same extension, and updates ListView2 to
  ''' match.
  ''' </summary>
  Private Sub 拡張子名登録ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 拡張子名登録ボタン.Click
    Dim j, r, Kakutyousi           As Integer
    Dim kakutyousi_help            As String
    Dim lList1(), lList2()         As String
    Dim 応答                       As Integer
    Dim 拡張子重複                 As Integer

    拡張子重複 = 0
    応答 = 0

    If 拡張子入力.Text = "" Then
      MsgBox("拡張子を入力して下さい")
      Exit Sub
    End If

    ' InStr is 1-based and returns 0 when there is no match, so a dot anywhere is refused, whether
    ' as ".nes" or "tar.gz".
    j = InStr(拡張子入力.Text, ".")
    If j <> 0 Then
      MsgBox("拡張子に「.」は入力できません")
      Exit Sub
    End If
    ' The stored form is trimmed and upper-case; under Option Compare Text the duplicate test
    ' below would match "nes" against "NES" anyway.
    kakutyousi_help = UCase(Trim(拡張子入力.Text))

    ' On a match, Exit For leaves Kakutyousi at that slot; otherwise the loop runs out at 拡張子リスト数,
    ' the first free slot, so with 3 entries r becomes 3. In the Yes/No box (style 4), No returns
    ' 7 and abandons the edit.
    For Kakutyousi = 0 To 拡張子リスト数 - 1
      If kakutyousi_help = 拡張子リスト(Kakutyousi) Then
        j = MsgBox("既にこの拡張子は登録されていますので、現在の設定を変更しますか？", 4)
        If j = 7 Then Exit Sub
        拡張子重複 = 1
        Exit For
      End If
    Next Kakutyousi
    r = Kakutyousi

    ' Each program path may be blank, but a filled one must name an existing file; the first
    ' missing one aborts before any array is written.
    If Trim(実行EXEファイル名入力１.Text) <> "" Then
      If File.Exists(Trim(実行EXEファイル名入力１.Text)) = False Then
        MsgBox("実行EXEファイル名１番目指定の「" & Trim(実行EXEファイル名入力１.Text) & "」が見つかりません")
        Exit Sub
      End If
    End If
    If Trim(実行EXEファイル名入力２.Text) <> "" Then
      If File.Exists(Trim(実行EXEファイル名入力２.Text)) = False Then
        MsgBox("実行EXEファイル名２番目指定の「" & Trim(実行EXEファイル名入力２.Text) & "」が見つかりません")
        Exit Sub
      End If
    End If
    If Trim(実行EXEファイル名入力３.Text) <> "" Then
      If File.Exists(Trim(実行EXEファイル名入力３.Text)) = False Then
        MsgBox("実行EXEファイル名３番目指定の「" & Trim(実行EXEファイル名入力３.Text) & "」が見つかりません")
        Exit Sub
      End If
    End If

    拡張子リスト(r) = kakutyousi_help
    拡張子リスト_説明(r) = 拡張子説明入力.Text
    拡張子リスト_EXE_優先(r) = 0

    拡張子リスト_EXE(r, 0) = Trim(実行EXEファイル名入力１.Text)
    拡張子リスト_EXE(r, 1) = Trim(実行EXEファイル名入力２.Text)
    拡張子リスト_EXE(r, 2) = Trim(実行EXEファイル名入力３.Text)

    ' The checks run in order, so if several are set the last wins: EXE3 gives 3 over EXE1's 1.
    ' With none checked, the 0 written just above stays.
    If ファイルエクスプローラチェック.Checked = True Then
      拡張子リスト_EXE_優先(r) = 0
    End If
    If ＥＸＥ１チェック.Checked = True Then
      拡張子リスト_EXE_優先(r) = 1
    End If
    If ＥＸＥ２チェック.Checked = True Then
      拡張子リスト_EXE_優先(r) = 2
    End If
    If ＥＸＥ３チェック.Checked = True Then
      拡張子リスト_EXE_優先(r) = 3
    End If

    ' Category codes are 0, 1 and 2; OPT1 is not reset first, so with no box checked the slot
    ' keeps its earlier value.
    If ゲームＲＯＭチェック.Checked = True Then
      拡張子リスト_OPT1(r) = 0
    End If
    If マルチメディアチェック.Checked = True Then
      拡張子リスト_OPT1(r) = 1
    End If
    If その他チェック.Checked = True Then
      拡張子リスト_OPT1(r) = 2
    End If
    '　－－－　現在状況　－－－
    '　Ｓｔｅｐ６

    If 拡張子重複 = 0 Then
      '　Ｓｔｅｐ７
      拡張子リスト数 = r
      ' Turns the category code back into the text shown in the last column of the row.
      Dim ゲームＲＯＭセット As String = ""
      If 拡張子リスト_OPT1(r) = 0 Then
        ゲームＲＯＭセット = "ゲームＲＯＭ"
      End If
      If 拡張子リスト_OPT1(r) = 1 Then
        ゲームＲＯＭセット = "動画・サウンド"
      End If
      If 拡張子リスト_OPT1(r) = 2 Then
        ゲームＲＯＭセット = "その他"
      End If
      ' Row layout used by every handler that addresses subitems: extension, description, priority
      ' number, program paths 1 to 3, category text.
      Dim Lview_Add2() As String = _
    {拡張子リスト(r), _
     拡張子リスト_説明(r), _
     拡張子リスト_EXE_優先(r), _
     拡張子リスト_EXE(r, 0), _
     拡張子リスト_EXE(r, 1), _
     拡張子リスト_EXE(r, 2), _
     ゲームＲＯＭセット}
      ListView2.Items.Add(New ListViewItem(Lview_Add2))
      拡張子リスト数 = 拡張子リスト数 + 1
    Else
      ' For an extension that already exists, the row with the same text is found and its
      ' description, priority and three paths are refreshed in place.
      For Kakutyousi = 0 To ListView2.Items.Count - 1
        If kakutyousi_help = ListView2.Items(Kakutyousi).SubItems(0).Text Then
          ListView2.Items(Kakutyousi).SubItems(1).Text = 拡張子リスト_説明(r)
          ListView2.Items(Kakutyousi).SubItems(2).Text = 拡張子リスト_EXE_優先(r)
          ListView2.Items(Kakutyousi).SubItems(3).Text = 拡張子リスト_EXE(r, 0)
          ListView2.Items(Kakutyousi).SubItems(4).Text = 拡張子リスト_EXE(r, 1)
          ListView2.Items(Kakutyousi).SubItems(5).Text = 拡張子リスト_EXE(r, 2)
          Exit For
        End If
      Next Kakutyousi
    End If
    拡張子リスト書込(現在のライブラリ名)

    ' Other open forms get a new extension added to their lists, with an empty second column. An
    ' updated one is already there.
    If 拡張子重複 = 0 And ライブラリ検索_sw <> 0 Then
      ' ReDim lList1(1) gives two elements, indexes 0 and 1, one per column of a row.
      ReDim lList1(1)
      lList1(0) = kakutyousi_help
      lList1(1) = ""
      ライブラリ検索_frm.ListView1.Items.Add(New ListViewItem(lList1))
    End If
    If 拡張子重複 = 0 And ライブラリ作成_sw <> 0 Then
      ReDim lList2(1)
      lList2(0) = kakutyousi_help
      lList2(1) = ""
      ライブラリ作成_FRM.ListView2.Items.Add(New ListViewItem(lList2))
    End If
  End Sub
  ''' <summary>
  ''' Renames the first selected extension. It refuses an empty reply (Cancel also gives ""), a
  ''' dotted name and any name already in ListView2. It then updates the slot, the row and the rows
  ''' in the other open forms that still carry the old name.
  ''' </summary>
  Private Sub リネームToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles リネームToolStripMenuItem1.Click
    Dim i, r, t                         As Integer
    Dim ライブラリ検索S_拡張子          As String = ""
    Dim すごく未定義の変数あり As Integer
    Dim 新しい拡張子                    As String = ""

    ' すごく未定義の変数あり keeps the selected row index so that the same row can be rewritten after the
    ' checks.
    For i = 0 To ListView2.Items.Count - 1
      If ListView2.Items(i).Selected = True Then
        ライブラリ検索S_拡張子 = ListView2.Items(i).SubItems(0).Text
        すごく未定義の変数あり = i
        Exit For
      End If
    Next i

    r = 拡張子リスト検索(ライブラリ検索S_拡張子)

               新しい拡張子 = _
     InputBox("新しい拡張子を入力して下さい", "拡張子の変更", 拡張子リスト(r))

    If 新しい拡張子 = "" Then
      Exit Sub
    End If

    t = InStr(新しい拡張子, ".")
    If t <> 0 Then
      MsgBox("拡張子に「.」は入力できません")
      Exit Sub
    End If

    新しい拡張子 = UCase(Trim(新しい拡張子))

    ' The upper-cased name is compared with every row, the selected one included, so entering the
    ' unchanged name reports it as already registered.
    For i = 0 To ListView2.Items.Count - 1
      If 新しい拡張子 = ListView2.Items(i).SubItems(0).Text Then
        MsgBox("既にこの拡張子は登録されています")
        Exit Sub
      End If
    Next i
    拡張子リスト(r) = 新しい拡張子

    ListView2.Items(すごく未定義の変数あり).SubItems(0).Text = 新しい拡張子

    拡張子リスト書込(現在のライブラリ名)

    ' Rows in the other forms are matched by the old name saved before the edit; only the first
    ' match in each form is renamed.
    If ライブラリ検索_sw <> 0 Then
      For i = 0 To ライブラリ検索_frm.ListView1.Items.Count - 1
        If ライブラリ検索S_拡張子 = ライブラリ検索_frm.ListView1.Items(i).SubItems(0).Text Then
          ライブラリ検索_frm.ListView1.Items(i).SubItems(0).Text = 新しい拡張子
          Exit For
        End If
      Next i
    End If
    If ライブラリ作成_sw <> 0 Then
      For i = 0 To ライブラリ作成_FRM.ListView2.Items.Count - 1
        If ライブラリ検索S_拡張子 = ライブラリ作成_FRM.ListView2.Items(i).SubItems(0).Text Then
          ライブラリ作成_FRM.ListView2.Items(i).SubItems(0).Text = 新しい拡張子
          Exit For
        End If
      Next i
    End If

  End Sub
  ''' <summary>
  ''' Deletes the first selected extension after a Yes/No question (No returns 7). It removes its
  ''' row and closes the gap in every parallel array.
  ''' </summary>
  Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click
    Dim i, r                      As Integer
    Dim 拡張子名_tmp              As String = ""
    Dim exe_tmp                   As String = ""
    Dim system_Response                 As Integer

    For i = 0 To ListView2.Items.Count - 1
      If ListView2.Items(i).Selected = True Then
        拡張子名_tmp = ListView2.Items(i).SubItems(0).Text
        Exit For
      End If
    Next i

    system_Response = MsgBox("拡張子「" & 拡張子名_tmp & "」を削除しますか？", 4)
    If system_Response = 7 Then Exit Sub

    r = 拡張子リスト検索(拡張子名_tmp)
    ' i still holds the selected row index left by the Exit For above.
    ListView2.Items(i).Remove()
    ' The copy reads up to index 99, so the arrays need at least 100 slots. Deleting r = 2 moves
    ' slot 3 into 2, and so on until slot 99 moves into 98. Slot 99 keeps its old contents, and
    ' the count drops by one.
    For i = r To 98
      拡張子リスト(i) = 拡張子リスト(i + 1)
      拡張子リスト_説明(i) = 拡張子リスト_説明(i + 1)
      拡張子リスト_EXE_優先(i) = 拡張子リスト_EXE_優先(i + 1)
      拡張子リスト_EXE(i, 0) = 拡張子リスト_EXE(i + 1, 0)
      拡張子リスト_EXE(i, 1) = 拡張子リスト_EXE(i + 1, 1)
      拡張子リスト_EXE(i, 2) = 拡張子リスト_EXE(i + 1, 2)
      拡張子リスト_OPT1(i) = 拡張子リスト_OPT1(i + 1)
    Next i
    拡張子リスト数 = 拡張子リスト数 - 1
    拡張子リスト書込(現在のライブラリ名)

    ' Only the first row carrying the deleted name is removed from each open form.
    If ライブラリ検索_sw <> 0 Then
      For i = 0 To ライブラリ検索_frm.ListView1.Items.Count - 1
        If 拡張子名_tmp = ライブラリ検索_frm.ListView1.Items(i).SubItems(0).Text Then
          ライブラリ検索_frm.ListView1.Items(i).Remove()
          Exit For
        End If
      Next i
    End If
    If ライブラリ作成_sw <> 0 Then
      For i = 0 To ライブラリ作成_FRM.ListView2.Items.Count - 1
        If 拡張子名_tmp = ライブラリ作成_FRM.ListView2.Items(i).SubItems(0).Text Then
          ライブラリ作成_FRM.ListView2.Items(i).Remove()
          Exit For
        End If
      Next i
    End If

  End Sub
  Private Sub 実行ＥＸＥファイル名設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 実行ＥＸＥファイル名設定ToolStripMenuItem.Click

  End Sub
  ''' <summary>
  ''' Returns the chosen program path through the ByRef argument. When ListView1 is empty it returns
  ''' at once and leaves the argument as it was; otherwise it clears the argument first, so Cancel
  ''' yields "".
  ''' </summary>
  Private Sub 実行ＥＸＥファイル名応答(ByRef ファイル名 As String)
    If ListView1.Items.Count = 0 Then Exit Sub
    ファイル名 = ""
    Dim odlg As New System.Windows.Forms.OpenFileDialog()

    '[ファイルの種類]に表示される選択肢を指定する
    '指定しないとすべてのファイルが表示される
    odlg.Filter = _
        "EXEファイル(*.EXE;*.BAT)|*.EXE;*.BAT|すべてのファイル(*.*)|*.*"

    '[ファイルの種類]ではじめに選択されているものを指定する
    odlg.FilterIndex = 1

    'タイトルを設定する
    odlg.Title = "エミュレータの実行ファイルを選択してください"

    'ダイアログボックスを閉じる前に現在のディレクトリを復元するようにする
    odlg.RestoreDirectory = True

    '存在しないファイルの名前が指定されたとき警告を表示する
    'デフォルトでTrueなので指定する必要はない
    odlg.CheckFileExists = True

    '存在しないパスが指定されたとき警告を表示する
    'デフォルトでTrueなので指定する必要はない
    odlg.CheckPathExists = True

    'ダイアログボックスを表示する
    If odlg.ShowDialog() = _
        System.Windows.Forms.DialogResult.OK Then

      'OKボタンがクリックされたとき、選択されたファイル名を表示する
      ファイル名 = odlg.FileName
    End If

  End Sub
  ''' <summary>
  ''' The box is overwritten even when the dialog is cancelled, so Cancel clears any earlier path;
  ''' the second and third browse buttons behave the same way.
  ''' </summary>
  Private Sub 実行EXEファイル名参照_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 実行EXEファイル名参照１.Click
    Dim 実行EXEファイル名_tmp As String = ""
    実行ＥＸＥファイル名応答(実行EXEファイル名_tmp)
    実行EXEファイル名入力１.Text = 実行EXEファイル名_tmp
  End Sub
  Private Sub 実行EXEファイル名参照２_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 実行EXEファイル名参照２.Click
    Dim 実行EXEファイル名_tmp As String = ""
    実行ＥＸＥファイル名応答(実行EXEファイル名_tmp)
    実行EXEファイル名入力２.Text = 実行EXEファイル名_tmp
  End Sub
  Private Sub 実行EXEファイル名参照３_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 実行EXEファイル名参照３.Click
    Dim 実行EXEファイル名_tmp As String = ""
    実行ＥＸＥファイル名応答(実行EXEファイル名_tmp)
    実行EXEファイル名入力３.Text = 実行EXEファイル名_tmp
  End Sub
  ''' <summary>
  ''' Edits the description of the first selected extension. An empty reply, which Cancel also
  ''' gives, leaves the description unchanged, so it cannot be cleared here.
  ''' </summary>
  Private Sub 拡張子説明設定変更ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 拡張子説明設定変更ToolStripMenuItem.Click
    Dim i, r                      As Integer
    Dim 拡張子                    As String = ""
    Dim eeexe_tmp                 As String = ""

    For i = 0 To ListView2.Items.Count - 1
      If ListView2.Items(i).Selected = True Then
        拡張子 = ListView2.Items(i).SubItems(0).Text
        Exit For
      End If
    Next i

    r = 拡張子リスト検索(拡張子)

    eeexe_tmp = _
     InputBox("新しい説明文を入力して下さい", "拡張子説明文の変更", 拡張子リスト_説明(r))

    If eeexe_tmp = "" Then
      Exit Sub
    End If

    拡張子リスト_説明(r) = eeexe_tmp

    ' i is the selected row index left by the Exit For.
    ListView2.Items(i).SubItems(1).Text = eeexe_tmp

  End Sub
  ''' <summary>
  ''' Loads the selected extension's stored settings into the input controls. Pressing the register
  ''' button afterwards overwrites that same slot, because the duplicate test finds it.
  ''' </summary>
  Private Sub ListView2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.Click
    Dim i, r          As Integer
    Dim 拡張子        As String = ""
    Dim eeexe_tmp     As String = ""

    For i = 0 To ListView2.Items.Count - 1
      If ListView2.Items(i).Selected = True Then
        拡張子 = ListView2.Items(i).SubItems(0).Text

        r = 拡張子リスト検索(拡張子)

        拡張子入力.Text = 拡張子リスト(r)
        拡張子説明入力.Text = 拡張子リスト_説明(r)
        実行EXEファイル名入力１.Text = 拡張子リスト_EXE(r, 0)
        実行EXEファイル名入力２.Text = 拡張子リスト_EXE(r, 1)
        実行EXEファイル名入力３.Text = 拡張子リスト_EXE(r, 2)
        ' Only priority codes 0 to 3 and category codes 0 to 2 set a check; any other stored value
        ' leaves the previous check state as it was.
        If 拡張子リスト_EXE_優先(r) = 0 Then
          ファイルエクスプローラチェック.Checked = True
        End If
        If 拡張子リスト_EXE_優先(r) = 1 Then
          ＥＸＥ１チェック.Checked = True
        End If
        If 拡張子リスト_EXE_優先(r) = 2 Then
          ＥＸＥ２チェック.Checked = True
        End If
        If 拡張子リスト_EXE_優先(r) = 3 Then
          ＥＸＥ３チェック.Checked = True
        End If
        If 拡張子リスト_OPT1(r) = 0 Then
          ゲームＲＯＭチェック.Checked = True
        End If
        If 拡張子リスト_OPT1(r) = 1 Then
          マルチメディアチェック.Checked = True
        End If
        If 拡張子リスト_OPT1(r) = 2 Then
          その他チェック.Checked = True
        End If

        Exit For
      End If
    Next i

  End Sub
  ''' <summary>
  ''' マウス右 becomes 1 for a right button press or for a press within 16 pixels of the left edge.
  ''' 行クリック reads the flag, resets it and skips that launch.
  ''' </summary>
  Private Sub ListView2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseDown
    マウス右 = 0
    If e.Button = Windows.Forms.MouseButtons.Right Then
      マウス右 = 1
    End If
    If e.X < 16 Then
      'ﾀﾞﾌﾞるｸﾘｯｸは行わない方が良い
      マウス右 = 1
    End If
  End Sub
  ''' <summary>
  ''' Replaces the first program path (拡張子リスト_EXE column 0, list column 3) of the selected
  ''' extension; an empty reply from the dialog keeps the old path.
  ''' </summary>
  Private Sub ＥＸＥ１番目設定変更ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ＥＸＥ１番目設定変更ToolStripMenuItem.Click
    Dim i, r  As Integer
    Dim 拡張子                    As String = ""
    Dim eeexe_tmp                 As String = ""

    For i = 0 To ListView2.Items.Count - 1
      If ListView2.Items(i).Selected = True Then
        拡張子 = ListView2.Items(i).SubItems(0).Text
        Exit For
      End If
    Next i

    r = 拡張子リスト検索(拡張子)

    実行ＥＸＥファイル名応答(eeexe_tmp)
    If eeexe_tmp <> "" Then
      拡張子リスト_EXE(r, 0) = eeexe_tmp
      ListView2.Items(i).SubItems(3).Text = _
       eeexe_tmp
    End If
  End Sub
  ''' <summary>
  ''' Same as the first-path handler, but for 拡張子リスト_EXE column 1 and list column 4.
  ''' </summary>
  Private Sub ＥＸＥ２番目設定変更ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ＥＸＥ１番目設定変更ToolStripMenuItem1.Click
    Dim i, r                      As Integer
    Dim 拡張子                    As String = ""
    Dim eeexe_tmp                 As String = ""

    For i = 0 To ListView2.Items.Count - 1
      If ListView2.Items(i).Selected = True Then
        拡張子 = ListView2.Items(i).SubItems(0).Text
        Exit For
      End If
    Next i

    r = 拡張子リスト検索(拡張子)

    実行ＥＸＥファイル名応答(eeexe_tmp)
    If eeexe_tmp <> "" Then
      拡張子リスト_EXE(r, 1) = eeexe_tmp
      ListView2.Items(i).SubItems(4).Text = _
         eeexe_tmp
    End If
  End Sub
  ''' <summary>
  ''' Same as the first-path handler, but for 拡張子リスト_EXE column 2 and list column 5.
  ''' </summary>
  Private Sub ＥＸＥ３番目設定変更ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ＥＸＥ１番目設定変更ToolStripMenuItem2.Click
    Dim i, r                      As Integer
    Dim 拡張子                    As String = ""
    Dim eeexe_tmp                 As String = ""

    For i = 0 To ListView2.Items.Count - 1
      If ListView2.Items(i).Selected = True Then
        拡張子 = ListView2.Items(i).SubItems(0).Text
        Exit For
      End If
    Next i

    r = 拡張子リスト検索(拡張子)

    実行ＥＸＥファイル名応答(eeexe_tmp)
    If eeexe_tmp <> "" Then
      拡張子リスト_EXE(r, 2) = eeexe_tmp
      ListView2.Items(i).SubItems(5).Text = _
        eeexe_tmp
    End If
  End Sub
  ''' <summary>
  ''' Priority 0 makes ランチャ use the file association, which needs no stored path, so nothing is
  ''' checked before setting it.
  ''' </summary>
  Private Sub 拡張子リンク付け優先ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 拡張子リンク付け優先ToolStripMenuItem.Click
    Dim i, r      As Integer
    Dim exe_tmp   As String = ""
    Dim 拡張子    As String = ""

    For i = 0 To ListView2.Items.Count - 1
      If ListView2.Items(i).Selected = True Then
        拡張子 = ListView2.Items(i).SubItems(0).Text
        Exit For
      End If
    Next i
    r = 拡張子リスト検索(拡張子)

    拡張子リスト_EXE_優先(r) = "0"
    ' (0) is an Integer that becomes the text "0" when assigned to Text.
    ListView2.Items(i).SubItems(2).Text = _
     (0)

  End Sub
  ''' <summary>
  ''' ランチャ reads priority n from program slot n-1, so slot 0 must be filled before priority 1 is
  ''' allowed.
  ''' </summary>
  Private Sub 実行ＥＸＥファイル１番目を優先ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 実行ＥＸＥファイル１番目を優先ToolStripMenuItem.Click
    Dim i, r            As Integer
    Dim exe_tmp         As String = ""
    Dim 拡張子          As String = ""

    For i = 0 To ListView2.Items.Count - 1
      If ListView2.Items(i).Selected = True Then
        拡張子 = ListView2.Items(i).SubItems(0).Text
        Exit For
      End If
    Next i
    r = 拡張子リスト検索(拡張子)

    If 拡張子リスト_EXE(r, 0) = "" Then
      MsgBox("実行EXEファイル名(１番目)が設定されていません")
      Exit Sub
    End If
    拡張子リスト_EXE_優先(r) = "1"
    ListView2.Items(i).SubItems(2).Text = _
     (1)

  End Sub
  ''' <summary>
  ''' Priority 2 is allowed only when program slot 1 is filled.
  ''' </summary>
  Private Sub 実行ＥＸＥファイル２番目を優先ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 実行ＥＸＥファイル２番目を優先ToolStripMenuItem.Click
    Dim i, r As Integer
    Dim 拡張子 As String = ""

    For i = 0 To ListView2.Items.Count - 1
      If ListView2.Items(i).Selected = True Then
        拡張子 = ListView2.Items(i).SubItems(0).Text
        Exit For
      End If
    Next i

    r = 拡張子リスト検索(拡張子)

    If 拡張子リスト_EXE(r, 1) = "" Then
      MsgBox("実行EXEファイル名(２番目)が設定されていません")
      Exit Sub
    End If
    拡張子リスト_EXE_優先(r) = "2"
    ListView2.Items(i).SubItems(2).Text = _
        (2)
  End Sub
  ''' <summary>
  ''' Priority 3 is allowed only when program slot 2 is filled.
  ''' </summary>
  Private Sub 実行ＥＸＥファイル３番目を優先ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 実行ＥＸＥファイル３番目を優先ToolStripMenuItem.Click
    Dim i, r As Integer
    Dim 拡張子 As String = ""

    For i = 0 To ListView2.Items.Count - 1
      If ListView2.Items(i).Selected = True Then
        拡張子 = ListView2.Items(i).SubItems(0).Text
        Exit For
      End If
    Next i

    r = 拡張子リスト検索(拡張子)

    If 拡張子リスト_EXE(r, 2) = "" Then
      MsgBox("実行EXEファイル名(３番目)が設定されていません")
      Exit Sub
    End If
    拡張子リスト_EXE_優先(r) = "3"
    ListView2.Items(i).SubItems(2).Text = _
     (3)
  End Sub
  ''' <summary>
  ''' Launches the file of the selected row in sender, which must expose Items and SelectedItems;
  ''' column 1 holds the full path and column 2 the extension. A pending マウス右 flag cancels exactly
  ''' one click.
  ''' </summary>
  Public Sub 行クリック(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Dim 検索ファイル As String = ""
    Dim fullpath As String
    Dim 拡張子 As String = ""

    fullpath = ""

    If マウス右 = 1 Then
      マウス右 = 0
      Exit Sub
    End If

    If sender.Items.Count = 0 Then Exit Sub

    ' Every selected file is checked for existence, but only the last one's path and extension are
    ' passed to ランチャ.
    For Each itm As ListViewItem In sender.SelectedItems
      検索ファイル = itm.SubItems(1).Text
      拡張子 = Replace(itm.SubItems(2).Text, ".", "")
      If Mid(拡張子, 1, 1) = "*" Then
        拡張子 = Mid(拡張子, 2, 拡張子.Length - 1)
      End If

      If File.Exists(検索ファイル) = False Then
        MsgBox("選ばれたファイル名「" & 検索ファイル & "」が見つかりません")
        Exit Sub
      End If

    Next
    ランチャ(検索ファイル, 拡張子)

  End Sub
  ''' <summary>
  ''' Chooses how to open a file. NES, FDS and NSF go to パソファミ通知 while the stored window handle
  ''' passes the IsWindow test. Otherwise the registered slot's priority selects either the
  ''' association or one of its three programs.
  ''' </summary>
  Public Sub ランチャ(ByVal ファイル名 As String, ByVal 拡張子 As String)
    Dim tmp1, r           As Integer
    Dim fullpath          As String

    fullpath = ""

    If 拡張子 = "NES" Or 拡張子 = "FDS" Or 拡張子 = "NSF" Then
      ' A zero handle skips the IsWindow call entirely.
      If pasofami_main_hWnd <> 0 Then
        tmp1 = IsWindow(pasofami_main_hWnd)
        If tmp1 = True Then
          パソファミ通知(ファイル名)
          Exit Sub
        End If
      End If
    End If

    For r = 0 To 拡張子リスト数 - 1
      If (拡張子 = 拡張子リスト(r)) Then
        ' Priority 0 only confirms that some association exists, trying
        ' FindAssociatedExecutableFile first and 関連付けファイル名取得 second; when neither finds one, a
        ' message is shown instead of launching.
        If 拡張子リスト_EXE_優先(r) = 0 Then
          '外部プログラムIDを取得 
          fullpath = FindAssociatedExecutableFile(ファイル名)
          If (fullpath = "") Then
            'Shell関数から得る
            fullpath = 関連付けファイル名取得(ファイル名)
          End If

          ' An association was found, so fullpath is cleared on purpose. Below, the file then goes
          ' to the program associated with its type.
          If (fullpath <> "") Then
            fullpath = ""
            Exit For
          Else

            MsgBox("ファイル名「" & ファイル名 & "」は" & vbCrLf & "拡張子「" & 拡張子 _
                        & "」で実行プログラムの関連付けが行われていません")
            Exit Sub
          End If
        Else
          ' EXE1の場合は　EXE(r,0)  EXE2　EXE(r,1) 
          fullpath = 拡張子リスト_EXE(r, 拡張子リスト_EXE_優先(r) - 1)
          If fullpath = "" Then
            MsgBox("実行プログラム名(" & 拡張子リスト_EXE_優先(r) & "番目の指定がありません")
            Exit Sub
          End If

          '実行プログラムが存在するかを調べる
          If File.Exists(fullpath) = False Then
            MsgBox("実行プログラム名「" & fullpath & "」のファイルが見つかりません")
            Exit Sub
          Else
            Exit For
          End If
        End If

      End If
    Next r

    ' fullpath is also empty when no registered extension matched, so unregistered extensions fall
    ' back to the association too.
    If fullpath = "" Then fullpath = 関連付けファイル名取得(ファイル名)
    ' With a program path, the trimmed file name becomes its argument; otherwise Process.Start
    ' receives only the file name, wrapped in quotes so a path with spaces stays one name.
    If fullpath <> "" Then
      System.Diagnostics.Process.Start(fullpath, Trim(ファイル名))
    Else
      System.Diagnostics.Process.Start(CStr("""" & (ファイル名) & """"))
    End If

  End Sub
  ''' <summary>
  ''' Starts the separate program in 実行フォルダ名, after first confirming that the file exists there.
  ''' </summary>
  Private Sub お気に入り表示ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles お気に入り表示ボタン.Click
    Const FILE_MODIFY_BW = "\お気に入り実行.exe"
    If File.Exists(実行フォルダ名 & FILE_MODIFY_BW) = False Then
      MsgBox("[「" & 実行フォルダ名 & "」に　「お気に入り実行.exe」がありません")
      Exit Sub
    End If
    ' Mono's runtime finds the program's .config (its dllmaps) only by a path joined with "/".
    System.Diagnostics.Process.Start(IO.Path.Combine(実行フォルダ名, "お気に入り実行.exe"))
  End Sub
  ''' <summary>
  ''' With no Handles clause, nothing in this declaration ties the method to a control. It calls
  ''' Unlha twice with command strings and shows each reply buffer.
  ''' </summary>
  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Dim r As Integer
    Dim com1 As String
    Dim I As Byte()
    Dim I_uni As String
    ' ReDim I(4096) makes 4097 bytes, indexes 0 to 4096, one more than the 4096 passed as the
    ' size.
    ReDim I(4096)

    com1 = " l ""g:\@1\sum.lzh"" ""g:\@1\解凍\"" *.nes"

    r = Unlha(0, com1, I, 4096)
    ' Code page 932 is Shift_JIS; the whole buffer is decoded, trailing zero bytes included.
    I_uni = System.Text.Encoding.GetEncoding(932).GetString(I)
    MsgBox(I_uni)

    com1 = " e  ""g:\@1\sum.lzh"" ""g:\@1\解凍\"""
    r = Unlha(0, com1, I, 4096)
    I_uni = System.Text.Encoding.GetEncoding(932).GetString(I)
    MsgBox(I_uni)
    r = r

  End Sub
  ''' <summary>
  ''' Clears the inputs and checks the game ROM and file association boxes. A following registration
  ''' therefore starts from category 0 and priority 0.
  ''' </summary>
  Private Sub 入力項目消去ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 入力項目消去ボタン.Click

    拡張子入力.Text = ""
    拡張子説明入力.Text = ""
    実行EXEファイル名入力１.Text = ""
    実行EXEファイル名入力２.Text = ""
    実行EXEファイル名入力３.Text = ""
    ゲームＲＯＭチェック.Checked = True
    ファイルエクスプローラチェック.Checked = True
  End Sub
  Private Sub ToolTip1_Popup(ByVal sender As Object, ByVal e As System.Windows.Forms.PopupEventArgs)
  End Sub

  ''' <summary>
  ''' Enter in the library name box acts like pressing the library register button; the key event
  ''' arguments are passed on as plain EventArgs.
  ''' </summary>
  Private Sub ライブラリー名入力_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ライブラリー名入力.KeyDown
    If e.KeyCode = Keys.Enter Then
      ライブラリ名登録ボタン_Click(sender, e)
    End If
  End Sub
  ''' <summary>
  ''' Leaving the box clears its tooltip and resets マウス中 to 0; the clear button below does the same.
  ''' </summary>
  Private Sub ライブラリー名入力_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ライブラリー名入力.MouseLeave
    ToolTip1.SetToolTip(ライブラリー名入力, "")
    マウス中 = 0
  End Sub
  Private Sub 入力項目消去ボタン_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles 入力項目消去ボタン.MouseLeave
    ToolTip1.SetToolTip(入力項目消去ボタン, "")
    マウス中 = 0
  End Sub

End Class
