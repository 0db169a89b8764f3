<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents 出力ファイル数表示 As System.Windows.Forms.TextBox
    Friend WithEvents 選択ファイル数表示 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents 出力フォルダー名 As System.Windows.Forms.TextBox
    Friend WithEvents NSFと同じフォルダーに書く As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents WAV出力 As System.Windows.Forms.RadioButton
    Friend WithEvents MP3出力 As System.Windows.Forms.RadioButton
    Friend WithEvents MID出力 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents 全所要時間表示 As System.Windows.Forms.TextBox
    Friend WithEvents 全終了時刻表示 As System.Windows.Forms.TextBox
    Friend WithEvents 全開始時刻表示 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ＮＳＦプレイヤToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 出力フォルダを開くToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LIST_タイトル名 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents 変換中No As System.Windows.Forms.TextBox
    Friend WithEvents 変換中ファイル名 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents 変換中止ボタン As System.Windows.Forms.Button
    Friend WithEvents 曲毎最長演奏秒表示 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents メッセージ表示 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ＮＳＦフォルダー参照 As System.Windows.Forms.Button
    Friend WithEvents 出力フォルダー参照 As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents フエードアウト秒 As System.Windows.Forms.TextBox
    Friend WithEvents Process1 As System.Diagnostics.Process
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents LST_ファイル名 As System.Windows.Forms.ColumnHeader
    Friend WithEvents リスト_総曲 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 件数表示 As System.Windows.Forms.Label
    Friend WithEvents 全チェック As System.Windows.Forms.CheckBox
    Friend WithEvents チェック分は外すボタン As System.Windows.Forms.Button
    Friend WithEvents チェック分以外は外すボタン As System.Windows.Forms.Button
    Friend WithEvents コピーボタン As System.Windows.Forms.Button
    Friend WithEvents LST_フォルダー名 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents 追加モードチェック As System.Windows.Forms.CheckBox
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents 最大起動数表示 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 変換開始ボタン As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 完了数表示 As System.Windows.Forms.TextBox
    Friend WithEvents 起動数表示 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 所要時間表示 As System.Windows.Forms.TextBox
    Friend WithEvents 終了時刻表示 As System.Windows.Forms.TextBox
    Friend WithEvents 変換終了時にシャットダウン As System.Windows.Forms.CheckBox
    Friend WithEvents 開始時刻表示 As System.Windows.Forms.TextBox
    Friend WithEvents NSFフォルダー名 As System.Windows.Forms.TextBox
    Friend WithEvents 表示ボタン As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.表示ボタン = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.LST_フォルダー名 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.LST_ファイル名 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.LIST_タイトル名 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.リスト_総曲 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ＮＳＦプレイヤToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.出力フォルダを開くToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.件数表示 = New System.Windows.Forms.Label()
        Me.全チェック = New System.Windows.Forms.CheckBox()
        Me.チェック分は外すボタン = New System.Windows.Forms.Button()
        Me.チェック分以外は外すボタン = New System.Windows.Forms.Button()
        Me.コピーボタン = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.追加モードチェック = New System.Windows.Forms.CheckBox()
        Me.最大起動数表示 = New System.Windows.Forms.TextBox()
        Me.NSFフォルダー名 = New System.Windows.Forms.TextBox()
        Me.出力フォルダー名 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.変換終了時にシャットダウン = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.フエードアウト秒 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.曲毎最長演奏秒表示 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.変換中止ボタン = New System.Windows.Forms.Button()
        Me.変換中No = New System.Windows.Forms.TextBox()
        Me.変換中ファイル名 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.全所要時間表示 = New System.Windows.Forms.TextBox()
        Me.全終了時刻表示 = New System.Windows.Forms.TextBox()
        Me.全開始時刻表示 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.出力ファイル数表示 = New System.Windows.Forms.TextBox()
        Me.選択ファイル数表示 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.所要時間表示 = New System.Windows.Forms.TextBox()
        Me.終了時刻表示 = New System.Windows.Forms.TextBox()
        Me.開始時刻表示 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.完了数表示 = New System.Windows.Forms.TextBox()
        Me.起動数表示 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.変換開始ボタン = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.WAV出力 = New System.Windows.Forms.RadioButton()
        Me.MP3出力 = New System.Windows.Forms.RadioButton()
        Me.MID出力 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Process1 = New System.Diagnostics.Process()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ＮＳＦフォルダー参照 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ＭＰ３設定ボタン = New System.Windows.Forms.Button()
        Me.出力フォルダー参照 = New System.Windows.Forms.Button()
        Me.NSFと同じフォルダーに書く = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.メッセージ表示 = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        '表示ボタン
        '
        Me.表示ボタン.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.表示ボタン.BackColor = System.Drawing.SystemColors.Control
        Me.表示ボタン.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.表示ボタン.Location = New System.Drawing.Point(373, 18)
        Me.表示ボタン.Name = "表示ボタン"
        Me.表示ボタン.Size = New System.Drawing.Size(68, 30)
        Me.表示ボタン.TabIndex = 2
        Me.表示ボタン.Text = "読込"
        Me.表示ボタン.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(17, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 12)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "NSFフォルダー名"
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.LST_フォルダー名, Me.LST_ファイル名, Me.LIST_タイトル名, Me.リスト_総曲, Me.ColumnHeader6, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(6, 214)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(989, 464)
        Me.ListView1.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.ListView1, "行ダブルクリックでＮＳＦプレイヤーを開始します" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "No."
        Me.ColumnHeader5.Width = 55
        '
        'LST_フォルダー名
        '
        Me.LST_フォルダー名.Text = "フォルダー名"
        Me.LST_フォルダー名.Width = 120
        '
        'LST_ファイル名
        '
        Me.LST_ファイル名.Text = "ファイル名"
        Me.LST_ファイル名.Width = 224
        '
        'LIST_タイトル名
        '
        Me.LIST_タイトル名.Text = "タイトル名"
        Me.LIST_タイトル名.Width = 163
        '
        'リスト_総曲
        '
        Me.リスト_総曲.Text = "総曲数"
        Me.リスト_総曲.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.リスト_総曲.Width = 48
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "拡張音源"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 70
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "開始時刻"
        Me.ColumnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader1.Width = 70
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "終了時刻"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 70
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "所要時間"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 70
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "変換数"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader4.Width = 65
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ＮＳＦプレイヤToolStripMenuItem, Me.出力フォルダを開くToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(197, 48)
        '
        'ＮＳＦプレイヤToolStripMenuItem
        '
        Me.ＮＳＦプレイヤToolStripMenuItem.Name = "ＮＳＦプレイヤToolStripMenuItem"
        Me.ＮＳＦプレイヤToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ＮＳＦプレイヤToolStripMenuItem.Text = "■ＮＳＦプレイヤ"
        '
        '出力フォルダを開くToolStripMenuItem
        '
        Me.出力フォルダを開くToolStripMenuItem.Name = "出力フォルダを開くToolStripMenuItem"
        Me.出力フォルダを開くToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.出力フォルダを開くToolStripMenuItem.Text = "■出力フォルダを開く"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(400, 193)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 12)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "全件数"
        '
        '件数表示
        '
        Me.件数表示.BackColor = System.Drawing.SystemColors.Control
        Me.件数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.件数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.件数表示.Location = New System.Drawing.Point(445, 190)
        Me.件数表示.Name = "件数表示"
        Me.件数表示.Size = New System.Drawing.Size(62, 20)
        Me.件数表示.TabIndex = 11
        Me.件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '全チェック
        '
        Me.全チェック.AutoSize = True
        Me.全チェック.BackColor = System.Drawing.Color.Gold
        Me.全チェック.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.全チェック.Location = New System.Drawing.Point(6, 191)
        Me.全チェック.Name = "全チェック"
        Me.全チェック.Size = New System.Drawing.Size(116, 16)
        Me.全チェック.TabIndex = 12
        Me.全チェック.Text = "全てチェック付ける"
        Me.全チェック.UseVisualStyleBackColor = False
        '
        'チェック分は外すボタン
        '
        Me.チェック分は外すボタン.Location = New System.Drawing.Point(117, 189)
        Me.チェック分は外すボタン.Name = "チェック分は外すボタン"
        Me.チェック分は外すボタン.Size = New System.Drawing.Size(126, 20)
        Me.チェック分は外すボタン.TabIndex = 13
        Me.チェック分は外すボタン.Text = "チェック分を削除"
        Me.チェック分は外すボタン.UseVisualStyleBackColor = True
        '
        'チェック分以外は外すボタン
        '
        Me.チェック分以外は外すボタン.Location = New System.Drawing.Point(249, 188)
        Me.チェック分以外は外すボタン.Name = "チェック分以外は外すボタン"
        Me.チェック分以外は外すボタン.Size = New System.Drawing.Size(141, 19)
        Me.チェック分以外は外すボタン.TabIndex = 14
        Me.チェック分以外は外すボタン.Text = "チェック分以外は削除"
        Me.チェック分以外は外すボタン.UseVisualStyleBackColor = True
        '
        'コピーボタン
        '
        Me.コピーボタン.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.コピーボタン.Location = New System.Drawing.Point(907, 190)
        Me.コピーボタン.Name = "コピーボタン"
        Me.コピーボタン.Size = New System.Drawing.Size(87, 19)
        Me.コピーボタン.TabIndex = 15
        Me.コピーボタン.Text = "コピー"
        Me.ToolTip1.SetToolTip(Me.コピーボタン, "下のリストの内容をクリップボードに書きます。")
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 5000
        '
        '追加モードチェック
        '
        Me.追加モードチェック.AutoSize = True
        Me.追加モードチェック.BackColor = System.Drawing.Color.Gold
        Me.追加モードチェック.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.追加モードチェック.Location = New System.Drawing.Point(173, 47)
        Me.追加モードチェック.Name = "追加モードチェック"
        Me.追加モードチェック.Size = New System.Drawing.Size(81, 16)
        Me.追加モードチェック.TabIndex = 25
        Me.追加モードチェック.Text = "追加モード"
        Me.ToolTip1.SetToolTip(Me.追加モードチェック, "チェックマークの状態だと下のリストに追加します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "オフの場合は上書きでかかれます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.追加モードチェック.UseVisualStyleBackColor = False
        '
        '最大起動数表示
        '
        Me.最大起動数表示.BackColor = System.Drawing.Color.Gold
        Me.最大起動数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.最大起動数表示.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "最大起動数表示", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.最大起動数表示.Location = New System.Drawing.Point(305, 17)
        Me.最大起動数表示.Name = "最大起動数表示"
        Me.最大起動数表示.Size = New System.Drawing.Size(39, 19)
        Me.最大起動数表示.TabIndex = 2
        Me.最大起動数表示.Text = My.MySettings.Default.最大起動数表示
        Me.最大起動数表示.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.最大起動数表示, "変換するパソファミを同時に起動する最大値です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "この値はＣＰＵの能力に依存します、")
        '
        'NSFフォルダー名
        '
        Me.NSFフォルダー名.AllowDrop = True
        Me.NSFフォルダー名.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.NSFフォルダー名.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.FileSystemDirectories
        Me.NSFフォルダー名.BackColor = System.Drawing.Color.Gold
        Me.NSFフォルダー名.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NSFフォルダー名.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "NSFフォルダー名", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NSFフォルダー名.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NSFフォルダー名.Location = New System.Drawing.Point(114, 16)
        Me.NSFフォルダー名.Name = "NSFフォルダー名"
        Me.NSFフォルダー名.Size = New System.Drawing.Size(240, 19)
        Me.NSFフォルダー名.TabIndex = 1
        Me.NSFフォルダー名.Text = My.MySettings.Default.NSFフォルダー名
        Me.ToolTip1.SetToolTip(Me.NSFフォルダー名, "フォルダーをドラッグ＆ドロップして下さい")
        '
        '出力フォルダー名
        '
        Me.出力フォルダー名.AllowDrop = True
        Me.出力フォルダー名.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.出力フォルダー名.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.FileSystemDirectories
        Me.出力フォルダー名.BackColor = System.Drawing.Color.Gold
        Me.出力フォルダー名.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.出力フォルダー名.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "出力フォルダー名", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.出力フォルダー名.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.出力フォルダー名.Location = New System.Drawing.Point(113, 30)
        Me.出力フォルダー名.Name = "出力フォルダー名"
        Me.出力フォルダー名.Size = New System.Drawing.Size(240, 19)
        Me.出力フォルダー名.TabIndex = 28
        Me.出力フォルダー名.Text = My.MySettings.Default.出力フォルダー名
        Me.ToolTip1.SetToolTip(Me.出力フォルダー名, "フォルダーをドラッグ＆ドロップして下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ＮＳＦと同じフォルダーに書く場合は指定しないで下さい。")
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox1.Controls.Add(Me.変換終了時にシャットダウン)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.フエードアウト秒)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.曲毎最長演奏秒表示)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.変換中止ボタン)
        Me.GroupBox1.Controls.Add(Me.変換中No)
        Me.GroupBox1.Controls.Add(Me.変換中ファイル名)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.全所要時間表示)
        Me.GroupBox1.Controls.Add(Me.全終了時刻表示)
        Me.GroupBox1.Controls.Add(Me.全開始時刻表示)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.出力ファイル数表示)
        Me.GroupBox1.Controls.Add(Me.選択ファイル数表示)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.所要時間表示)
        Me.GroupBox1.Controls.Add(Me.終了時刻表示)
        Me.GroupBox1.Controls.Add(Me.開始時刻表示)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.完了数表示)
        Me.GroupBox1.Controls.Add(Me.起動数表示)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.最大起動数表示)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.変換開始ボタン)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(455, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(545, 175)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "　　　　　　　　　　　　　　　　変換処理表示"
        '
        '変換終了時にシャットダウン
        '
        Me.変換終了時にシャットダウン.AutoSize = True
        Me.変換終了時にシャットダウン.BackColor = System.Drawing.Color.Gold
        Me.変換終了時にシャットダウン.Location = New System.Drawing.Point(114, 47)
        Me.変換終了時にシャットダウン.Name = "変換終了時にシャットダウン"
        Me.変換終了時にシャットダウン.Size = New System.Drawing.Size(166, 16)
        Me.変換終了時にシャットダウン.TabIndex = 34
        Me.変換終了時にシャットダウン.Text = "変換終了時にシャットダウン"
        Me.変換終了時にシャットダウン.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(9, 62)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 33
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'フエードアウト秒
        '
        Me.フエードアウト秒.BackColor = System.Drawing.Color.Gold
        Me.フエードアウト秒.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.フエードアウト秒.Location = New System.Drawing.Point(476, 38)
        Me.フエードアウト秒.Name = "フエードアウト秒"
        Me.フエードアウト秒.Size = New System.Drawing.Size(45, 19)
        Me.フエードアウト秒.TabIndex = 32
        Me.フエードアウト秒.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(374, 38)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(87, 12)
        Me.Label20.TabIndex = 31
        Me.Label20.Text = "フエードアウト秒"
        '
        '曲毎最長演奏秒表示
        '
        Me.曲毎最長演奏秒表示.BackColor = System.Drawing.Color.Gold
        Me.曲毎最長演奏秒表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.曲毎最長演奏秒表示.Location = New System.Drawing.Point(476, 17)
        Me.曲毎最長演奏秒表示.Name = "曲毎最長演奏秒表示"
        Me.曲毎最長演奏秒表示.Size = New System.Drawing.Size(45, 19)
        Me.曲毎最長演奏秒表示.TabIndex = 30
        Me.曲毎最長演奏秒表示.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(374, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(96, 12)
        Me.Label18.TabIndex = 29
        Me.Label18.Text = "曲毎最長演奏秒"
        '
        '変換中止ボタン
        '
        Me.変換中止ボタン.BackColor = System.Drawing.SystemColors.Control
        Me.変換中止ボタン.Enabled = False
        Me.変換中止ボタン.Location = New System.Drawing.Point(109, 19)
        Me.変換中止ボタン.Name = "変換中止ボタン"
        Me.変換中止ボタン.Size = New System.Drawing.Size(81, 19)
        Me.変換中止ボタン.TabIndex = 28
        Me.変換中止ボタン.Text = "変換中止"
        Me.変換中止ボタン.UseVisualStyleBackColor = False
        '
        '変換中No
        '
        Me.変換中No.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.変換中No.Location = New System.Drawing.Point(90, 148)
        Me.変換中No.Name = "変換中No"
        Me.変換中No.ReadOnly = True
        Me.変換中No.Size = New System.Drawing.Size(36, 19)
        Me.変換中No.TabIndex = 27
        Me.変換中No.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '変換中ファイル名
        '
        Me.変換中ファイル名.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.変換中ファイル名.Location = New System.Drawing.Point(258, 149)
        Me.変換中ファイル名.Name = "変換中ファイル名"
        Me.変換中ファイル名.ReadOnly = True
        Me.変換中ファイル名.Size = New System.Drawing.Size(263, 19)
        Me.変換中ファイル名.TabIndex = 26
        Me.変換中ファイル名.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(151, 152)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(95, 12)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "変換中ファイル名"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(21, 152)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(63, 12)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "変換中No."
        '
        '全所要時間表示
        '
        Me.全所要時間表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.全所要時間表示.Location = New System.Drawing.Point(463, 122)
        Me.全所要時間表示.Name = "全所要時間表示"
        Me.全所要時間表示.ReadOnly = True
        Me.全所要時間表示.Size = New System.Drawing.Size(58, 19)
        Me.全所要時間表示.TabIndex = 23
        Me.全所要時間表示.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '全終了時刻表示
        '
        Me.全終了時刻表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.全終了時刻表示.Location = New System.Drawing.Point(463, 101)
        Me.全終了時刻表示.Name = "全終了時刻表示"
        Me.全終了時刻表示.ReadOnly = True
        Me.全終了時刻表示.Size = New System.Drawing.Size(58, 19)
        Me.全終了時刻表示.TabIndex = 22
        Me.全終了時刻表示.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '全開始時刻表示
        '
        Me.全開始時刻表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.全開始時刻表示.Location = New System.Drawing.Point(463, 78)
        Me.全開始時刻表示.Name = "全開始時刻表示"
        Me.全開始時刻表示.ReadOnly = True
        Me.全開始時刻表示.Size = New System.Drawing.Size(58, 19)
        Me.全開始時刻表示.TabIndex = 21
        Me.全開始時刻表示.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(481, 62)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(31, 12)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "全体"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(110, 86)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(83, 12)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "変換対象全体"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(246, 83)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(81, 12)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "NSFファイル毎"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(387, 61)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(81, 12)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "NSFファイル毎"
        '
        '出力ファイル数表示
        '
        Me.出力ファイル数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.出力ファイル数表示.Location = New System.Drawing.Point(110, 123)
        Me.出力ファイル数表示.Name = "出力ファイル数表示"
        Me.出力ファイル数表示.ReadOnly = True
        Me.出力ファイル数表示.Size = New System.Drawing.Size(92, 19)
        Me.出力ファイル数表示.TabIndex = 16
        Me.出力ファイル数表示.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '選択ファイル数表示
        '
        Me.選択ファイル数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.選択ファイル数表示.Location = New System.Drawing.Point(110, 101)
        Me.選択ファイル数表示.Name = "選択ファイル数表示"
        Me.選択ファイル数表示.ReadOnly = True
        Me.選択ファイル数表示.Size = New System.Drawing.Size(92, 19)
        Me.選択ファイル数表示.TabIndex = 15
        Me.選択ファイル数表示.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 128)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(108, 12)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "曲毎出力ファイル数"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 104)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(107, 12)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "選択NSFファイル数"
        '
        '所要時間表示
        '
        Me.所要時間表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.所要時間表示.Location = New System.Drawing.Point(399, 122)
        Me.所要時間表示.Name = "所要時間表示"
        Me.所要時間表示.ReadOnly = True
        Me.所要時間表示.Size = New System.Drawing.Size(58, 19)
        Me.所要時間表示.TabIndex = 12
        Me.所要時間表示.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '終了時刻表示
        '
        Me.終了時刻表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.終了時刻表示.Location = New System.Drawing.Point(399, 99)
        Me.終了時刻表示.Name = "終了時刻表示"
        Me.終了時刻表示.ReadOnly = True
        Me.終了時刻表示.Size = New System.Drawing.Size(58, 19)
        Me.終了時刻表示.TabIndex = 11
        Me.終了時刻表示.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '開始時刻表示
        '
        Me.開始時刻表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.開始時刻表示.Location = New System.Drawing.Point(399, 77)
        Me.開始時刻表示.Name = "開始時刻表示"
        Me.開始時刻表示.ReadOnly = True
        Me.開始時刻表示.Size = New System.Drawing.Size(58, 19)
        Me.開始時刻表示.TabIndex = 10
        Me.開始時刻表示.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(337, 127)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 12)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "所要時間"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(337, 103)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 12)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "終了時刻"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(336, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 12)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "開始時刻"
        '
        '完了数表示
        '
        Me.完了数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.完了数表示.Location = New System.Drawing.Point(259, 122)
        Me.完了数表示.Name = "完了数表示"
        Me.完了数表示.ReadOnly = True
        Me.完了数表示.Size = New System.Drawing.Size(72, 19)
        Me.完了数表示.TabIndex = 6
        Me.完了数表示.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '起動数表示
        '
        Me.起動数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.起動数表示.Location = New System.Drawing.Point(258, 100)
        Me.起動数表示.Name = "起動数表示"
        Me.起動数表示.ReadOnly = True
        Me.起動数表示.Size = New System.Drawing.Size(73, 19)
        Me.起動数表示.TabIndex = 5
        Me.起動数表示.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(209, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "完了数"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(208, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "起動数"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(204, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "最大同時起動数"
        '
        '変換開始ボタン
        '
        Me.変換開始ボタン.BackColor = System.Drawing.SystemColors.Control
        Me.変換開始ボタン.Enabled = False
        Me.変換開始ボタン.Location = New System.Drawing.Point(5, 11)
        Me.変換開始ボタン.Name = "変換開始ボタン"
        Me.変換開始ボタン.Size = New System.Drawing.Size(91, 37)
        Me.変換開始ボタン.TabIndex = 0
        Me.変換開始ボタン.Text = "変換開始"
        Me.変換開始ボタン.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(11, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(94, 12)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "出力フォルダー名"
        '
        'WAV出力
        '
        Me.WAV出力.AutoSize = True
        Me.WAV出力.BackColor = System.Drawing.Color.Gold
        Me.WAV出力.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.WAV出力.Location = New System.Drawing.Point(375, 94)
        Me.WAV出力.Name = "WAV出力"
        Me.WAV出力.Size = New System.Drawing.Size(51, 16)
        Me.WAV出力.TabIndex = 30
        Me.WAV出力.TabStop = True
        Me.WAV出力.Text = "WAV"
        Me.WAV出力.UseVisualStyleBackColor = False
        '
        'MP3出力
        '
        Me.MP3出力.AutoSize = True
        Me.MP3出力.BackColor = System.Drawing.Color.Gold
        Me.MP3出力.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MP3出力.Location = New System.Drawing.Point(374, 113)
        Me.MP3出力.Name = "MP3出力"
        Me.MP3出力.Size = New System.Drawing.Size(56, 19)
        Me.MP3出力.TabIndex = 31
        Me.MP3出力.TabStop = True
        Me.MP3出力.Text = "MP3"
        Me.MP3出力.UseVisualStyleBackColor = False
        '
        'MID出力
        '
        Me.MID出力.AutoSize = True
        Me.MID出力.BackColor = System.Drawing.Color.Gold
        Me.MID出力.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MID出力.Location = New System.Drawing.Point(374, 135)
        Me.MID出力.Name = "MID出力"
        Me.MID出力.Size = New System.Drawing.Size(46, 16)
        Me.MID出力.TabIndex = 32
        Me.MID出力.TabStop = True
        Me.MID出力.Text = "MID"
        Me.MID出力.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(357, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(76, 79)
        Me.GroupBox2.TabIndex = 33
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "出力形式"
        '
        'Process1
        '
        Me.Process1.StartInfo.Domain = My.Resources.Resources.wavfile
        Me.Process1.StartInfo.LoadUserProfile = False
        Me.Process1.StartInfo.Password = Nothing
        Me.Process1.StartInfo.StandardErrorEncoding = Nothing
        Me.Process1.StartInfo.StandardOutputEncoding = Nothing
        Me.Process1.StartInfo.UserName = My.Resources.Resources.wavfile
        Me.Process1.SynchronizingObject = Me
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox3.Controls.Add(Me.ＮＳＦフォルダー参照)
        Me.GroupBox3.Controls.Add(Me.NSFフォルダー名)
        Me.GroupBox3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(5, 7)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(446, 65)
        Me.GroupBox3.TabIndex = 34
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "　　　　　　　　　　　　　　　　　ＮＳＦ読込"
        '
        'ＮＳＦフォルダー参照
        '
        Me.ＮＳＦフォルダー参照.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.ＮＳＦフォルダー参照.BackColor = System.Drawing.SystemColors.Control
        Me.ＮＳＦフォルダー参照.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ＮＳＦフォルダー参照.Location = New System.Drawing.Point(11, 38)
        Me.ＮＳＦフォルダー参照.Name = "ＮＳＦフォルダー参照"
        Me.ＮＳＦフォルダー参照.Size = New System.Drawing.Size(102, 22)
        Me.ＮＳＦフォルダー参照.TabIndex = 3
        Me.ＮＳＦフォルダー参照.Text = "フォルダー参照"
        Me.ＮＳＦフォルダー参照.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox4.Controls.Add(Me.ＭＰ３設定ボタン)
        Me.GroupBox4.Controls.Add(Me.出力フォルダー参照)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.NSFと同じフォルダーに書く)
        Me.GroupBox4.Controls.Add(Me.出力フォルダー名)
        Me.GroupBox4.Controls.Add(Me.GroupBox2)
        Me.GroupBox4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(6, 77)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(445, 106)
        Me.GroupBox4.TabIndex = 35
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "                               出力設定"
        '
        'ＭＰ３設定ボタン
        '
        Me.ＭＰ３設定ボタン.BackColor = System.Drawing.Color.Gold
        Me.ＭＰ３設定ボタン.Location = New System.Drawing.Point(357, 82)
        Me.ＭＰ３設定ボタン.Name = "ＭＰ３設定ボタン"
        Me.ＭＰ３設定ボタン.Size = New System.Drawing.Size(76, 21)
        Me.ＭＰ３設定ボタン.TabIndex = 34
        Me.ＭＰ３設定ボタン.Text = "ＭＰ３設定"
        Me.ＭＰ３設定ボタン.UseVisualStyleBackColor = False
        '
        '出力フォルダー参照
        '
        Me.出力フォルダー参照.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.出力フォルダー参照.BackColor = System.Drawing.SystemColors.Control
        Me.出力フォルダー参照.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.出力フォルダー参照.Location = New System.Drawing.Point(10, 57)
        Me.出力フォルダー参照.Name = "出力フォルダー参照"
        Me.出力フォルダー参照.Size = New System.Drawing.Size(103, 22)
        Me.出力フォルダー参照.TabIndex = 4
        Me.出力フォルダー参照.Text = "フォルダー参照"
        Me.出力フォルダー参照.UseVisualStyleBackColor = False
        '
        'NSFと同じフォルダーに書く
        '
        Me.NSFと同じフォルダーに書く.AutoSize = True
        Me.NSFと同じフォルダーに書く.BackColor = System.Drawing.Color.Gold
        Me.NSFと同じフォルダーに書く.Checked = My.MySettings.Default.NSFと同じフォルダーに書く
        Me.NSFと同じフォルダーに書く.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "NSFと同じフォルダーに書く", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NSFと同じフォルダーに書く.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NSFと同じフォルダーに書く.Location = New System.Drawing.Point(159, 57)
        Me.NSFと同じフォルダーに書く.Name = "NSFと同じフォルダーに書く"
        Me.NSFと同じフォルダーに書く.Size = New System.Drawing.Size(161, 16)
        Me.NSFと同じフォルダーに書く.TabIndex = 29
        Me.NSFと同じフォルダーに書く.Text = "NSFと同じフォルダーに書く"
        Me.NSFと同じフォルダーに書く.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(513, 195)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 12)
        Me.Label19.TabIndex = 31
        Me.Label19.Text = "メッセージ"
        '
        'メッセージ表示
        '
        Me.メッセージ表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.メッセージ表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.メッセージ表示.Location = New System.Drawing.Point(582, 190)
        Me.メッセージ表示.Name = "メッセージ表示"
        Me.メッセージ表示.ReadOnly = True
        Me.メッセージ表示.Size = New System.Drawing.Size(319, 19)
        Me.メッセージ表示.TabIndex = 36
        Me.メッセージ表示.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(1008, 682)
        Me.Controls.Add(Me.メッセージ表示)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.MID出力)
        Me.Controls.Add(Me.MP3出力)
        Me.Controls.Add(Me.WAV出力)
        Me.Controls.Add(Me.追加モードチェック)
        Me.Controls.Add(Me.コピーボタン)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.チェック分以外は外すボタン)
        Me.Controls.Add(Me.チェック分は外すボタン)
        Me.Controls.Add(Me.全チェック)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.件数表示)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.表示ボタン)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "ＮＳＦ一括高速曲毎変換  　(Ver 1.0)"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ＭＰ３設定ボタン As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button

End Class
