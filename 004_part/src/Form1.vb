Imports System.IO

Public Class Form1
    ''' <summary>
    ''' Input buffer for one side, shared with 変換処理; its upper bound of 262144 gives 262145 bytes,
    ''' though only the first 65536 are ever filled by a read.
    ''' </summary>
    Dim NES_REC(262144) As Byte    ' ＮＥＳファイル１バンク読み込み分
    ''' <summary>
    ''' Output buffer for one side, rebuilt by 変換処理; only its first 65500 bytes are written to the
    ''' .fds file.
    ''' </summary>
    Dim FDS_REC(262144) As Byte    ' ＦＤＳファイル１バンク書き込み分

    Dim ファイル名 As String            ' ＮＥＳ読込ファイル名
    Dim 実行パス名 As String
    Dim リスト件数 As Integer
    Dim cmds As String
    Dim パソファミフルファイル名 As String
    Dim カウントスキップ As Integer
    '*************************************************************
    ' ファイルリスト選択中のフォルダー名その他を保持
    '*************************************************************
    Dim 選択番号 As Integer
    Dim 選択フォルダ名 As String
    Dim 選択ファイル名 As String
    ''----------------’
    Dim 全選択ファイル数 As Integer
    Dim 全選択総曲数 As Integer
    Dim 選択ファイル数 As Integer
    Dim 選択総曲数 As Integer

    Dim 実績選択ファイル数 As Integer
    Dim 実績選択総曲数 As Integer
    '*************************************************************
    Dim 入力ＮＳＦファイル名 As String
    Dim 作成フォルダー名 As String
    Dim 最大起動数 As Integer
    Dim 初期起動数 As Integer
    Dim 起動数 As Integer
    Dim 完了数 As Integer
    Dim 全ソング終了フラグ As Integer
    Dim パソファミ起動パラメータ As String
    Dim 出力フォルダー名指定SW As Integer
    Dim ウインドウハンドラ As IntPtr

    Dim vol_wav_kbn_sw As Integer
    Dim vol_wav_kbn_sw_str As String

    Dim nsf_prm_max_str As String
    Dim nsf_prm_max As Integer
    Dim nsf_prm_fed_str As String
    Dim nsf_prm_fed As Integer
    '-----------------------------
    Dim 全開始時刻 As Date
    Dim 全終了時刻 As Date
    Dim ファイル毎開始時刻 As Date
    Dim ファイル毎終了時刻 As Date

    Dim 時刻差 As Long
    Dim 時差 As Integer
    Dim 分差 As Integer
    Dim 秒差 As Integer
    Dim 時刻表示 As String

    ''' <summary>
    ''' Set to 1 while the convert loop runs, so a second click that arrives through DoEvents
    ''' returns at once.
    ''' </summary>
    Dim 変換実行中 As Integer
    Dim キャンセル As Integer
    ''' <summary>
    ''' Records the last mouse button pressed on the list: 0 for left, 1 for right.
    ''' </summary>
    Dim mouse_sw As Integer
    Dim 初期音量 As Integer
    Dim ロックＳＷ As Integer
    '-- --'
    Dim プロセス名 As Process


    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private player As System.Media.SoundPlayer = Nothing       ' 再生に使用する


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        実行パス名 = Application.StartupPath
        パソファミフルファイル名 = 実行パス名 & "\pasofami.exe"
        ' Pressing Enter anywhere on the form acts as a click on the list button.
        Me.AcceptButton = 表示ボタン

        初期化完了スイッチ = 1

        ' Command() returns the raw command-line argument text; any launch whose arguments are not
        ' exactly PASOFAMI ends the program before the form is used.
        cmds = Command()
        If cmds <> "PASOFAMI" Then
            End
        End If
        Environment.ExitCode = 0
    End Sub

    ''' <summary>
    ''' Collects matching files depth-first: this folder's files first, then each subfolder in turn.
    ''' Any exception from Directory.GetFiles or GetDirectories, such as an unreadable folder, stops
    ''' the whole walk and reaches the caller.
    ''' </summary>
    Public Sub GetAllFiles(ByVal folder As String, _
   ByVal searchPattern As String, ByRef files As ArrayList)
        files.AddRange(Directory.GetFiles(folder, searchPattern))

        Dim dirs As String() = Directory.GetDirectories(folder)
        Dim dir As String
        For Each dir In dirs
            GetAllFiles(dir, searchPattern, files)
        Next
    End Sub
    Private Sub 表示ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 表示ボタン.Click
        ' Empty input and a missing folder are both reported in the message box with the error
        ' sound, and the list is left unchanged.
        If NESフォルダー名入力.Text = "" Then
            メッセージ表示.BackColor = Color.Yellow
            メッセージ表示.Text = "NESフォルダー名 に入力してください"
            サウンド出力(1)
            Exit Sub
        End If
        If Not System.IO.Directory.Exists(NESフォルダー名入力.Text) Then
            メッセージ表示.BackColor = Color.Yellow
            メッセージ表示.Text = "指定したフォルダー名が見つかりません" & NESフォルダー名入力.Text
            サウンド出力(1)
            Exit Sub
        End If

        表示処理(NESフォルダー名入力.Text)
        ' Conversion is enabled only when the scan found at least one matching file.
        If ListView1.Items.Count <> 0 Then
            変換開始ボタン.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Scans the folder tree, fills the ListView with one row per matching file, and checks every
    ''' row so that all of them are converted by default. The walk reads NESフォルダー名入力.Text directly
    ''' rather than its parameter.
    ''' </summary>
    Sub 表示処理(ByVal 表示フォルダー名 As String)
        ' Declared with 17 elements, but only indices 0 to 15 are filled by the header read.
        Dim REC(16) As Byte

        Dim カウント As Integer
        Dim kの As Integer
        Dim iの As Integer
        Dim ua As Byte

        Dim 集合リスト As ArrayList
        '------------------

        Dim 表示ボタン表示色 As Color
        Dim ファイルサイズ As String
        Dim フォルダー名 As String
        Dim タイトル名 As String

        Dim ファイルサイズ数値 As Integer

        Dim 日付 As String
        Dim 最終日付 As String
        Dim 格納配列() As String
        Dim 格納サイズ As String


        メッセージ表示.BackColor = SystemColors.Window
        メッセージ表示.Text = ""

        集合リスト = New System.Collections.ArrayList()

        表示ボタン表示色 = 表示ボタン.BackColor
        表示ボタン.BackColor = Color.Red

        ' Lets the red button colour paint before the possibly slow directory walk starts.
        System.Windows.Forms.Application.DoEvents()
        GetAllFiles(NESフォルダー名入力.Text, "*.NES", 集合リスト)

        カウント = 0
        リスト件数 = 0
        ListView1.Items.Clear()
        ' BeginUpdate stops the list redrawing for every added row, and the Finally block makes
        ' sure EndUpdate runs even if a file read fails.
        ListView1.BeginUpdate()
        Dim 枚数hantei As String
        Try

            For iの = 0 To 集合リスト.Count - 1
                枚数hantei = ""
                格納サイズ = ""
                ファイル名 = 集合リスト(iの)
                フォルダー名 = System.IO.Path.GetDirectoryName(ファイル名)
                タイトル名 = System.IO.Path.GetFileNameWithoutExtension(ファイル名)

                ' ファイルの情報を取得する
                FileOpen(1, ファイル名, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

                'ヘッダーに記録されたファイルサイズを取得
                For kの = 0 To 16 - 1
                    ' FileGet reads one byte into each element, so this loop takes exactly the
                    ' 16-byte header.
                    FileGet(1, REC(kの))
                Next

                ' Files without these two header values are skipped with no row added, but they
                ' are still closed below.
                If REC(6) = &H40 And REC(7) = &H10 Then

                    ' Header byte 4 selects the disk label: 4 gives 片面, 8 gives 両面, and 12 or 16
                    ' give ２枚. Any other value leaves the label column blank.
                    If REC(4) = 4 Then
                        枚数hantei = "片面"
                    End If
                    If REC(4) = 8 Then
                        枚数hantei = "両面"
                    End If
                    If REC(4) = 12 Then
                        枚数hantei = "２枚"
                    End If
                    If REC(4) = 16 Then
                        枚数hantei = "２枚"
                    End If

                    ファイルサイズ数値 = LOF(1) - 16
                    ファイルサイズ = Format(ファイルサイズ数値 / 1024, "###KB")
                    'フッターに記録されたファイルサイズを取得
                    格納サイズ = ""
                    ' Size shown is the file length minus the 16-byte header, in KB: a 131088-byte
                    ' file gives 131072 / 1024 = 128, which shows as 128KB.
                    Dim info2 As System.Byte() = New System.Byte(32) {}

                    日付 = Format(System.IO.File.GetCreationTime(ファイル名), "yyyy/MM/dd HH:mm:ss")

                    最終日付 = Format(System.IO.File.GetLastWriteTime(ファイル名), "yyyy/MM/dd HH:mm:ss")

                    ' Nine columns: row number, folder, title, an empty column, disk label, size,
                    ' last write time, creation time, and a status column that the converter later
                    ' sets to 完了.
                    ReDim 格納配列(8)
                    格納配列(0) = Format(リスト件数 + 1, "##0")
                    格納配列(1) = フォルダー名
                    格納配列(2) = タイトル名
                    格納配列(3) = 格納サイズ
                    格納配列(4) = 枚数hantei
                    格納配列(5) = ファイルサイズ
                    格納配列(6) = 最終日付
                    格納配列(7) = 日付
                    格納配列(8) = ""

                    ListView1.Items.Add(New ListViewItem(格納配列))
                    リスト件数 = リスト件数 + 1
                End If
                FileClose(1)
            Next

            リストビュー２色設定(ListView1, Color.Aquamarine, Color.LightYellow)

        Finally
            ListView1.EndUpdate()
            ' Closes file number 1 again in case an exception left it open inside the loop.
            FileClose(1)

            表示ボタン.BackColor = 表示ボタン表示色
        End Try
        件数表示.Text = Format(ListView1.Items.Count, "###,##0")


        ' Every listed file starts checked; the converter skips only the rows the user unchecks.
        For iの = 0 To ListView1.Items.Count - 1
            ListView1.Items(iの).Checked = True
        Next
    End Sub
    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click

    End Sub

    ''' <summary>
    ''' Clicking a header cycles its marker: no marker or ▼ becomes ▲ with 比較方法 0, and ▲ becomes ▼
    ''' with 比較方法 1. All other headers lose their marker, so only one column ever shows a direction.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        Dim i As Integer
        Dim s As String

        比較方法 = 0
        テキストアライン = 0
        ' The marker is stored as the last character of the header text, so the current direction
        ' is read back from that text.
        s = ListView1.Columns(e.Column).Text
        If Strings.Right(s, 1) = "▲" Then 'すでに▲が付いている場合は▼を付ける
            s = Strings.Left(s, s.Length - 1) + "▼"
            比較方法 = 1
        ElseIf Strings.Right(s, 1) = "▼" Then
            s = Strings.Left(s, s.Length - 1) + "▲"
            比較方法 = 0
        Else
            s = s + "▲"
            比較方法 = 0
        End If
        ListView1.Columns(e.Column).Text = s

        For i = 0 To ListView1.Columns.Count - 1
            If i <> e.Column Then
                s = ListView1.Columns(i).Text
                If Strings.Right(s, 1) = "▲" Or Strings.Right(s, 1) = "▼" Then
                    s = Strings.Left(s, s.Length - 1)
                    ListView1.Columns(i).Text = s
                End If
            End If
        Next

        'クリックされた列が右詰めの場合
        If ListView1.Columns(e.Column).TextAlign = HorizontalAlignment.Right Then
            テキストアライン = 1
        End If

        ' A fresh comparer for the clicked column is installed on each click, and Sort applies it
        ' at once.
        ListView1.ListViewItemSorter = New ListViewItemComparer(e.Column)
        ListView1.Sort()
        '------
        '並び替えた付番の表示を合わせる
        Dim newNum As String
        ' After sorting, column 0 is renumbered from 1 so the numbers follow display order rather
        ' than the original scan order.
        For i = 0 To ListView1.Items.Count - 1
            newNum = Format(i + 1, "##0")
            ListView1.Items(i).SubItems(0).Text = newNum
        Next
        '--------

    End Sub
    ''' <summary>
    ''' Takes the first dropped path only; a folder replaces the input path and is listed
    ''' immediately, without pressing the list button.
    ''' </summary>
    Private Sub NSFフォルダー名_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles NESフォルダー名入力.DragDrop
        Dim dropData As Object = e.Data.GetData(DataFormats.FileDrop)
        ' dropData is an Object, so this index is resolved at run time and yields the first path
        ' in the dropped array.
        Dim filename As String = dropData(0)

        If Not IO.Directory.Exists(filename) Then 'ファイル出ない場合
            MsgBox("フォルダーを選んでください")
            Exit Sub
        End If


        NESフォルダー名入力.Text = filename
        表示処理(NESフォルダー名入力.Text)

    End Sub
    ''' <summary>
    ''' Shows the copy cursor only for a folder; for anything else Effect stays unchanged and the
    ''' message box appears while the drag is still in progress.
    ''' </summary>
    Private Sub NSFフォルダー名_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles NESフォルダー名入力.DragEnter
        Dim dropData As Object = e.Data.GetData(DataFormats.FileDrop)
        If dropData Is Nothing Then Exit Sub
        Dim filename As String = dropData(0)

        'ドラッグ＆ドロップされたオブジェクトがファイルだった場合
        If Not IO.Directory.Exists(filename) Then
            MsgBox("フォルダーを選んでください")
            Exit Sub
        End If
        e.Effect = DragDropEffects.Copy
        NESフォルダー名入力.Text = filename

    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


        If 初期化完了スイッチ = 0 Then
            Exit Sub
        End If

    End Sub
#Region "wavの再生 Function"
    ''' <summary>
    ''' Plays a sound embedded in the assembly: 区分 0 plays the completion sound, and 1 plays the
    ''' error sound used after failed checks.
    ''' </summary>
    Public Function サウンド出力(ByVal 区分 As Integer) As Integer

        System.Windows.Forms.Application.DoEvents()
        Dim ファイル名 As String
        Dim サウンドストリーム As IO.Stream
        Dim 実行アセンブリ As Reflection.Assembly
        実行アセンブリ = Reflection.Assembly.GetExecutingAssembly()
        ファイル名 = ""
        ' Manifest resource names are the assembly name followed by the file name, so both names
        ' are built from GetExecutingAssembly.
        If 区分 = 0 Then
            ファイル名 = 実行アセンブリ.GetName().Name & ".REMINDER.WAV"
        End If
        If 区分 = 1 Then
            ファイル名 = 実行アセンブリ.GetName().Name & ".Loopo_d.wav"
        End If


        サウンドストリーム = 実行アセンブリ.GetManifestResourceStream(ファイル名)

        ' WaitToComplete blocks the UI thread until the sound has finished playing.
        My.Computer.Audio.Play( _
            サウンドストリーム, _
            AudioPlayMode.WaitToComplete)

    End Function
#End Region

    ''' <summary>
    ''' Opens Explorer on the output folder. Each selected row overwrites s, so the last selected
    ''' row decides when files are written next to their inputs.
    ''' </summary>
    Private Sub 出力フォルダを開くToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 出力フォルダを開くToolStripMenuItem.Click
        Dim listViewItem2 As System.Windows.Forms.ListViewItem
        Dim s As String
        s = ""

        For Each listViewItem2 In ListView1.SelectedItems

            If NESと同じフォルダーに書く.Checked Then
                s = listViewItem2.SubItems(1).Text
            Else
                s = 出力フォルダー名.Text
            End If
        Next

        Process1.StartInfo.UserName = ""
        ' The /e, switch opens an Explorer window, and the path is wrapped in quotes so that
        ' spaces in it survive.
        Process1.StartInfo.Arguments = "/e,""" & s & """"
        Process1.StartInfo.FileName = "Explorer.exe"
        Process1.Start()
    End Sub

    Private Sub メッセージ表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles メッセージ表示.Click
        メッセージ表示.Text = ""
        メッセージ表示.BackColor = SystemColors.Window
    End Sub
    Private Sub ListView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDown
        If e.Button = MouseButtons.Left Then
            mouse_sw = 0
        End If

        If e.Button = MouseButtons.Right Then
            mouse_sw = 1
        End If
    End Sub
    Private Sub 出力フォルダー参照_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 出力フォルダー参照.Click
        Dim f As New FolderBrowserDialog()
        'フォルダを選択するダイアログを表示する
        f.Description = "ＦＤＳ出力フォルダを指定してください。"
        f.RootFolder = Environment.SpecialFolder.Desktop
        f.SelectedPath = 出力フォルダー名.Text
        'フォルダを作成するボタン
        f.ShowNewFolderButton = True
        ' The text box changes only on OK; a cancelled dialog keeps the old path.
        If f.ShowDialog(Me) = DialogResult.OK Then
            '選択された値をテキストボックスに設定する
            出力フォルダー名.Text = f.SelectedPath
        End If
        Exit Sub

    End Sub
    Private Sub ＮＥＳフォルダー参照_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 入力フォルダー参照.Click
        Dim f As New FolderBrowserDialog()
        'フォルダを選択するダイアログを表示する
        f.Description = "ＮＥＳフォルダを指定してください。"
        f.RootFolder = Environment.SpecialFolder.Desktop
        f.SelectedPath = NESフォルダー名入力.Text
        'フォルダを作成するボタン
        f.ShowNewFolderButton = True
        If f.ShowDialog(Me) = DialogResult.OK Then
            '選択された値をテキストボックスに設定する
            NESフォルダー名入力.Text = f.SelectedPath
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Converts every checked row into an .fds file, either next to its .nes file or in the chosen
    ''' output folder. After all rows are done it reports the count and plays the completion sound.
    ''' </summary>
    Private Sub 変換開始ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 変換開始ボタン.Click
        Dim REC(16) As Byte

        Dim ua As Integer
        Dim Idx As Integer
        Dim みだしREC(15) As Byte

        みだしREC(0) = &H46     ' FDS MARK "FDS" + &H1A
        みだしREC(1) = &H44
        みだしREC(2) = &H53
        みだしREC(3) = &H1A
        みだしREC(4) = 0        ' 枚数,予約
        みだしREC(5) = 0
        みだしREC(6) = 0        ' 枚数,予約
        みだしREC(7) = 0
        みだしREC(8) = 0
        みだしREC(9) = 0
        みだしREC(10) = 0
        みだしREC(11) = 0
        みだしREC(12) = 0       ' 枚数,予約
        みだしREC(13) = 0
        みだしREC(14) = 0
        みだしREC(15) = 0

        ' しみだしREC refers to the same array as みだしREC, so the side count stored into みだしREC(4)
        ' below is what the header write sends.
        Dim しみだしREC() As Byte = みだしREC
        メッセージ表示.BackColor = SystemColors.Window
        メッセージ表示.Text = ""


        Dim Kkk As Integer
        Dim 処理前色 As System.Drawing.Color

        Dim フォルダー名 As String
        Dim ファイル名 As String
        Dim 枚数レコード As Integer

        Dim 終了枚数 As Integer

        処理前色 = 変換開始ボタン.BackColor   ' 処理前の色

        If 変換実行中 = 1 Then                ' 処理実行中なら抜ける
            Exit Sub                '（念のため）
        End If

        出力フォルダー名指定SW = 0

        ' Nothing is converted unless the list has rows, and, when writing to a separate folder,
        ' that folder must be named and must exist.
        If ListView1.Items.Count = 0 Then
            メッセージ表示.Text = "対象となるＮＥＳファイルが１件もありません"
            メッセージ表示.BackColor = Color.Yellow
            サウンド出力(1)
            Exit Sub
        End If

        If NESと同じフォルダーに書く.Checked = False Then
            If 出力フォルダー名.Text = "" Then
                メッセージ表示.Text = "出力フォルダー名を入力下さい"
                メッセージ表示.BackColor = Color.Yellow
                サウンド出力(1)
                Exit Sub
            End If
            If Not System.IO.Directory.Exists(出力フォルダー名.Text) Then
                メッセージ表示.BackColor = Color.Yellow
                メッセージ表示.Text = "「" + 出力フォルダー名.Text + "」がみつかりません"
                サウンド出力(1)
                Exit Sub
            End If
            '   同じフォルダーに書かない
            出力フォルダー名指定SW = 1
        End If

        変換実行中 = 1                  ' 処理実行中スイッチＯｎ
        変換開始ボタン.BackColor = Color.Red
        System.Windows.Forms.Application.DoEvents()


        終了枚数 = 0

        '---------------------’
        Try
            ' Rows are processed in display order; unchecked rows are passed over without any
            ' message.
            For Kkk = 0 To ListView1.Items.Count - 1
                If ListView1.Items(Kkk).Checked = False Then

                Else

                    フォルダー名 = ListView1.Items(Kkk).SubItems(1).Text
                    ファイル名 = ListView1.Items(Kkk).SubItems(2).Text
                    Dim 入力ファイル名, 出力ファイル名 As String
                    入力ファイル名 = フォルダー名 & "\" & ファイル名 & ".nes"

                    ' 出力フォルダー名指定SW 0 writes the .fds next to the source, while 1 writes it into
                    ' the chosen output folder under the same title.
                    If 出力フォルダー名指定SW = 0 Then
                        出力ファイル名 = フォルダー名 & "\" & ファイル名 & ".fds"
                    Else
                        出力ファイル名 = 出力フォルダー名.Text & "\" & ファイル名 & ".fds"
                    End If
                    '------------------
                    Dim s1 As FileStream = Nothing
                    Dim s2 As FileStream = Nothing

                    Try
                        s1 = New FileStream( _
                           入力ファイル名, _
                           FileMode.Open, _
                           FileAccess.Read)
                        ' Reads the 16-byte header, which leaves the stream positioned at the
                        ' first side's data.
                        s1.Read(REC, 0, 16)

                        枚数レコード = REC(4) \ 4
                        みだしREC(4) = 枚数レコード

                        s2 = New FileStream( _
                            出力ファイル名, _
                            FileMode.Create, _
                            FileAccess.Write)

                        s2.Write(しみだしREC, 0, 16)
                        ' Header byte 4 divided by 4 gives the side count: 8 gives 2 sides, so the
                        ' output is 16 + 2 × 65500 = 131016 bytes. A count of 0 writes only the
                        ' 16-byte header.
                        For Idx = 0 To 枚数レコード - 1

                            ' Takes up to 65536 bytes for one side; a short read is zero-filled up
                            ' to 65536 so that 変換処理 never sees bytes left over from the previous
                            ' side or file.
                            Dim 読込数 As Integer = s1.Read(NES_REC, 0, 65536)
                            If 読込数 < 65536 Then Array.Clear(NES_REC, 読込数, 65536 - 読込数)

                            変換処理()

                            ' Each side is written as exactly 65500 bytes of FDS_REC, whatever
                            ' 変換処理 placed beyond that.
                            s2.Write(FDS_REC, 0, 65500)


                        Next

                    Finally
                        ' Both streams are closed even when a read or write throws. The exception
                        ' then passes through the outer Finally, which clears the running flag and
                        ' restores the button colour, but no completion message is shown.
                        If s1 IsNot Nothing Then
                            s1.Close()
                            s1.Dispose()
                        End If
                        If s2 IsNot Nothing Then
                            s2.Close()
                            s2.Dispose()
                        End If
                    End Try

                    ' Column 8 marks the row 完了 only after its file has been written and closed.
                    ListView1.Items(Kkk).SubItems(8).Text = "完了"
                    終了枚数 = 終了枚数 + 1
                End If
            Next
        Finally
            変換実行中 = 0          '処理中スイッチ ＯＦＦ
            変換開始ボタン.BackColor = 処理前色
        End Try

        メッセージ表示.Text = "変換が全て完了しました 「" + _
        Format(終了枚数, "##0」") + "件"
        メッセージ表示.BackColor = Color.Yellow
        サウンド出力(0)

    End Sub

    ''' <summary>
    ''' Rebuilds one side from NES_REC into FDS_REC: a fixed 16-byte block at offset 0, two set
    ''' bytes, 40 bytes taken from NES offset 1, the count byte, then each record in turn. Every
    ''' 16-byte record header is followed by an inserted 04 byte and then its data.
    ''' </summary>
    Private Sub 変換処理()
        Dim バイナリロード数 As Integer
        Dim kの As Integer
        Dim ua As Integer
        Dim NESボディ件数 As Byte

        Dim 書込み数の As Integer
        Dim 読込み数の As Integer


        Dim みだしREC(15) As Byte

        みだしREC(0) = &H1
        みだしREC(1) = &H2A
        みだしREC(2) = &H4E
        みだしREC(3) = &H49
        みだしREC(4) = &H4E
        みだしREC(5) = &H54
        みだしREC(6) = &H45
        みだしREC(7) = &H4E
        みだしREC(8) = &H44
        みだしREC(9) = &H4F
        みだしREC(10) = &H2D
        みだしREC(11) = &H48
        みだしREC(12) = &H56
        みだしREC(13) = &H43
        みだしREC(14) = &H2A
        みだしREC(15) = &H1


        Dim しみだしREC() As Byte = みだしREC

        ' Clears the first 65536 bytes of FDS_REC, so any area that no record reaches is written
        ' as zeros.
        MemSet(FDS_REC, 0, 65536)

        MemCpy(しみだしREC, 0, FDS_REC, 0, 16)

        FDS_REC(25) = &HF
        FDS_REC(56) = 2

        ' The record count comes from NES byte 63. Because it is a Byte it ranges from 0 to 255,
        ' and 0 skips the loop.
        NESボディ件数 = NES_REC(63)

        ' Copies 40 bytes starting at NES offset 1 into FDS offsets 16 to 55, and the single byte
        ' at NES offset 63 into FDS offset 57.
        MemCpy(NES_REC, 1, FDS_REC, 16, 40)

        MemCpy(NES_REC, 63, FDS_REC, 57, 1)

        読込み数の = 64
        書込み数の = 58
        ' Each record moves 16 + length bytes on the NES side and 17 + length on the FDS side.
        ' With length 512, the first record reads from 64 and writes at 58, and the next record
        ' starts at read 592 and write 587.
        For kの = 0 To NESボディ件数 - 1
            ' These bounds are the full array lengths of 262145, so a long record list can run
            ' past the 65500 bytes that are written out; bytes of NES_REC past 65536 are never
            ' filled and read as zero.
            If 読込み数の + 16 > NES_REC.Length OrElse 書込み数の + 17 > FDS_REC.Length Then
                Exit For
            End If
            'レコードのコピー
            MemCpy(NES_REC, 読込み数の, FDS_REC, 書込み数の, 16)

            ' NES次に記録するレコードの読込みアドレス計算
            バイナリロード数 = NES_REC(読込み数の + 13) + NES_REC(読込み数の + 14) * 256

            読込み数の = 読込み数の + 16   ' NES次に記録するレコードの読込みアドレス
            書込み数の = 書込み数の + 16   ' FDS記録レコードの次の書込みアドレス具体的な
            FDS_REC(書込み数の) = 4         ' FDS次に記録するレコードのID=04（プログラムレコード）m

            書込み数の = 書込み数の + 1
            ' If the data would overrun either buffer, the loop stops and keeps only the records
            ' already copied.
            If 読込み数の + バイナリロード数 > NES_REC.Length OrElse 書込み数の + バイナリロード数 > FDS_REC.Length Then
                Exit For
            End If
            MemCpy(NES_REC, 読込み数の, FDS_REC, 書込み数の, バイナリロード数)

            読込み数の = 読込み数の + バイナリロード数
            書込み数の = 書込み数の + バイナリロード数
        Next

    End Sub

    ''' <summary>
    ''' Writing next to the inputs makes the output folder box irrelevant, so it is disabled while
    ''' the box is checked.
    ''' </summary>
    Private Sub NESと同じフォルダーに書く_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NESと同じフォルダーに書く.CheckedChanged

        If NESと同じフォルダーに書く.Checked = True Then
            出力フォルダー名.Enabled = False
        Else
            出力フォルダー名.Enabled = True
        End If

    End Sub
    Private Sub 出力フォルダー名_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles 出力フォルダー名.DragDrop
        Dim dropData As Object = e.Data.GetData(DataFormats.FileDrop)
        Dim filename As String = dropData(0)

        If Not IO.Directory.Exists(filename) Then
            'ファイル出ない場合
            MsgBox("フォルダーを選んでください")
            Exit Sub
        End If
        出力フォルダー名.Text = filename


    End Sub

    Private Sub 出力フォルダー名_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles 出力フォルダー名.DragEnter
        Dim dropData As Object = e.Data.GetData(DataFormats.FileDrop)
        If dropData Is Nothing Then Exit Sub
        Dim filename As String = dropData(0)


        If Not IO.Directory.Exists(filename) Then
            'ドラッグ＆ドロップされたオブジェクトがファイルだった場合
            MsgBox("フォルダーを選んでください")
            Exit Sub
        End If
        e.Effect = DragDropEffects.Copy
        出力フォルダー名.Text = filename


    End Sub

    Private Sub ＮＳＦプレイヤToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ＮＳＦプレイヤToolStripMenuItem.Click

        エミュレータ起動()

    End Sub

    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        ' Double-clicks in the leftmost 16 pixels of a row are ignored, so they never launch the
        ' emulator.
        If e.X < 16 Then
        Else

            エミュレータ起動()

        End If
    End Sub
    ''' <summary>
    ''' Opens the .fds file built from the last selected row in the emulator named in the text box.
    ''' When that path contains pasofami.exe, a running process started from the same file is first
    ''' ended.
    ''' </summary>
    Private Sub エミュレータ起動()

        Dim c As Integer
        Dim a As Integer
        Dim z As Integer

        Dim 対象ファイル名 As String


        Dim listViewItem2 As System.Windows.Forms.ListViewItem

        対象ファイル名 = ""
        If エミュレータ名入力.Text = "" Then
            MsgBox("エミュレータ名に指定を行って下さい")
            Exit Sub
        End If

        If System.IO.File.Exists(エミュレータ名入力.Text) = False Then
            MsgBox("指定したエミュレータ・ファイルが見つかりません　" & エミュレータ名入力.Text)
            Exit Sub
        End If

        ' Each selected row overwrites the target, so the last one wins; with no selection the
        ' target stays empty and the existence check below stops the launch.
        For Each listViewItem2 In ListView1.SelectedItems
            If NESと同じフォルダーに書く.Checked Then
                対象ファイル名 = IO.Path.Combine(Trim(listViewItem2.SubItems(1).Text), Trim(listViewItem2.SubItems(2).Text) + ".fds")
            Else
                対象ファイル名 = IO.Path.Combine(出力フォルダー名.Text, Trim(listViewItem2.SubItems(2).Text) + ".fds")
            End If
        Next


        If System.IO.File.Exists(対象ファイル名) = False Then
            MsgBox("選択したファイルが見つかりません　" & 対象ファイル名)
            Exit Sub
        End If
        ' InStr with CompareMethod.Text matches the name regardless of case, so PASOFAMI.EXE also
        ' triggers the kill.
        a = InStr(エミュレータ名入力.Text, "pasofami.exe", CompareMethod.Text)
        If a <> 0 Then
            プロセス実行中チェック(Trim(エミュレータ名入力.Text))
        End If
        ' The target path is quoted so that a path containing spaces reaches the emulator as a
        ' single argument.
        System.Diagnostics.Process.Start(Trim(エミュレータ名入力.Text), """" & 対象ファイル名 & """")

    End Sub
    ''' <summary>
    ''' Ends the first running process whose main module path equals フルファイル名, ignoring case, and
    ''' then stops looking.
    ''' </summary>
    Private Sub プロセス実行中チェック(ByVal フルファイル名 As String)
        Dim clsProcess As Process
        Dim aaa As Integer
        Dim フォルダー As String = ""
        Dim 名称 As String
        Dim IDメニュー As String
        Dim ID As String
        Dim フォルダー名 As String
        ' 各プロセスの情報を読み取る
        For Each clsProcess In Process.GetProcesses()
            ' Processes whose MainModule cannot be read throw here; the outer Catch skips them and
            ' the loop goes on to the next process.
            Try
                Dim 時刻 As String
                Dim タイトル1 As String
                IDメニュー = ""
                名称 = ""
                ID = ""
                ID = clsProcess.ProcessName
                時刻 = clsProcess.Id
                Try
                    Dim タイトル As String
                    タイトル = clsProcess.StartTime
                Catch ex As Exception

                End Try
                タイトル1 = clsProcess.MainWindowTitle
                Try

                    IDメニュー = clsProcess.MainModule.ModuleName
                Catch ex As Exception
                End Try

                名称 = clsProcess.MainModule.FileName
                フォルダー = System.IO.Path.GetDirectoryName(名称)
                フォルダー名 = clsProcess.MainWindowTitle

                '-------------
                aaa = StrComp(フルファイル名, 名称, CompareMethod.Text)
                ' StrComp returns 0 only for equal paths, so a program of the same name in another
                ' folder is not touched.
                If aaa = 0 Then
                    clsProcess.Kill()
                    Exit Sub
                End If

            Catch ex As Exception

            End Try
            Try

            Catch

            End Try

        Next
    End Sub

    ''' <summary>
    ''' Accepts only an existing file as the emulator path; a folder or anything else is rejected
    ''' with a message.
    ''' </summary>
    Private Sub エミュレータ名入力_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles エミュレータ名入力.DragDrop
        Dim dropData As Object = e.Data.GetData(DataFormats.FileDrop)
        Dim filename As String = dropData(0)

        If Not IO.File.Exists(filename) Then
            'ファイル出ない場合
            MsgBox("ファイルを選んでください")
            Exit Sub
        End If

        エミュレータ名入力.Text = filename

    End Sub

    ''' <summary>
    ''' The copy cursor is shown only for an existing file; the text box is filled here already,
    ''' before the drop happens.
    ''' </summary>
    Private Sub エミュレータ名入力_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles エミュレータ名入力.DragEnter
        Dim dropData As Object = e.Data.GetData(DataFormats.FileDrop)
        If dropData Is Nothing Then Exit Sub
        Dim filename As String = dropData(0)

        If Not IO.File.Exists(filename) Then
            'ファイル出ない場合
            MsgBox("ファイルを選んでください")
            Exit Sub
        End If

        e.Effect = DragDropEffects.Copy
        エミュレータ名入力.Text = filename

    End Sub

    ''' <summary>
    ''' The dialog returns only a file that exists, and it restores the current directory
    ''' afterwards, so later relative paths are not affected.
    ''' </summary>
    Private Sub ファイル参照ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ファイル参照ボタン.Click

        Dim f As New OpenFileDialog()
        'はじめのファイル名を指定する
        'はじめに「ファイル名」で表示される文字列を指定する
        f.FileName = "pasofami.exe"

        'はじめに表示されるフォルダを指定する
        '指定しない（空の文字列）の時は、現在のディレクトリが表示される
        f.InitialDirectory = "C:\"

        '[ファイルの種類]に表示される選択肢を指定する
        f.Filter = "EXEファイル(*.exe)|*.exe;*.htm|すべてのファイル(*.*)|*.*"

        '[ファイルの種類]ではじめに選択されるものを指定する
        f.FilterIndex = 1
        'タイトルを設定する
        f.Title = "エミュレータの実行ファイル(パソファミ)を選択してください"
        'ダイアログボックスを閉じる前に現在のディレクトリを復元する
        f.RestoreDirectory = True
        '存在しないファイルの名前が指定されたとき警告を表示する
        '既定値はTrueなので指定する必要はない
        f.CheckFileExists = True
        '存在しないパスが指定されたとき警告を表示する
        '既定値はTrueなので指定する必要はない
        f.CheckPathExists = True

        'ダイアログを表示する
        If f.ShowDialog() = DialogResult.OK Then
            'OKボタンがクリックされたとき、選択されたファイル名を表示する
            エミュレータ名入力.Text = f.FileName
        End If
        Exit Sub


    End Sub
End Class
