Partial Class メインメニュー
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(メインメニュー))
        Me.ライブラリ名登録ボタン = New System.Windows.Forms.Button
        Me.拡張子名登録ボタン = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.コンテキストメニューライブラリ名 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.リネームToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.削除ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.コンテキストメニュー拡張子 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.実行ＥＸＥファイル名設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ＥＸＥ１番目設定変更ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ＥＸＥ１番目設定変更ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ＥＸＥ１番目設定変更ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.実行ＥＸＥ優先順位変更ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.拡張子リンク付け優先ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.実行ＥＸＥファイル１番目を優先ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.実行ＥＸＥファイル２番目を優先ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.実行ＥＸＥファイル３番目を優先ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.リネームToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.拡張子説明設定変更ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ライブラリ作成ボタン = New System.Windows.Forms.Button
        Me.ライブラリ検索ボタン = New System.Windows.Forms.Button
        Me.ライブラリー名入力 = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.ファイルエクスプローラチェック = New System.Windows.Forms.RadioButton
        Me.ＥＸＥ１チェック = New System.Windows.Forms.RadioButton
        Me.ＥＸＥ２チェック = New System.Windows.Forms.RadioButton
        Me.ＥＸＥ３チェック = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.ゲームＲＯＭチェック = New System.Windows.Forms.RadioButton
        Me.マルチメディアチェック = New System.Windows.Forms.RadioButton
        Me.その他チェック = New System.Windows.Forms.RadioButton
        Me.入力項目消去ボタン = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.実行EXEファイル名入力３ = New System.Windows.Forms.TextBox
        Me.実行EXEファイル名参照３ = New System.Windows.Forms.Button
        Me.実行EXEファイル名参照２ = New System.Windows.Forms.Button
        Me.実行EXEファイル名参照１ = New System.Windows.Forms.Button
        Me.実行EXEファイル名入力２ = New System.Windows.Forms.TextBox
        Me.実行EXEファイル名入力１ = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.拡張子説明入力 = New System.Windows.Forms.TextBox
        Me.拡張子入力 = New System.Windows.Forms.TextBox
        Me.選択中のライブラリの拡張子リスト = New System.Windows.Forms.Label
        Me.お気に入り表示ボタン = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.選択中のライブラリ名 = New System.Windows.Forms.TextBox
        Me.Process1 = New System.Diagnostics.Process
        Me.Label11 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.項目の説明表示チェック = New System.Windows.Forms.CheckBox
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.ショットカット作成ボタン = New System.Windows.Forms.Button
        Me.コンテキストメニューライブラリ名.SuspendLayout()
        Me.コンテキストメニュー拡張子.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ライブラリ名登録ボタン
        '
        Me.ライブラリ名登録ボタン.BackColor = System.Drawing.Color.Gold
        Me.ライブラリ名登録ボタン.Location = New System.Drawing.Point(27, 95)
        Me.ライブラリ名登録ボタン.Name = "ライブラリ名登録ボタン"
        Me.ライブラリ名登録ボタン.Size = New System.Drawing.Size(168, 29)
        Me.ライブラリ名登録ボタン.TabIndex = 0
        Me.ライブラリ名登録ボタン.Text = "ライブラリー名登録"
        Me.ライブラリ名登録ボタン.UseVisualStyleBackColor = False
        '
        '拡張子名登録ボタン
        '
        Me.拡張子名登録ボタン.BackColor = System.Drawing.Color.Gold
        Me.拡張子名登録ボタン.Location = New System.Drawing.Point(99, 298)
        Me.拡張子名登録ボタン.Name = "拡張子名登録ボタン"
        Me.拡張子名登録ボタン.Size = New System.Drawing.Size(164, 29)
        Me.拡張子名登録ボタン.TabIndex = 1
        Me.拡張子名登録ボタン.Text = "拡張子名登録"
        Me.拡張子名登録ボタン.UseVisualStyleBackColor = False
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListView1.ContextMenuStrip = Me.コンテキストメニューライブラリ名
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(12, 158)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(198, 434)
        Me.ListView1.TabIndex = 2
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "ライブラリー名"
        Me.ColumnHeader3.Width = 192
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = ""
        Me.ColumnHeader4.Width = 0
        '
        'コンテキストメニューライブラリ名
        '
        Me.コンテキストメニューライブラリ名.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.リネームToolStripMenuItem, Me.削除ToolStripMenuItem1})
        Me.コンテキストメニューライブラリ名.Name = "ContextMenuStrip1"
        Me.コンテキストメニューライブラリ名.Size = New System.Drawing.Size(173, 48)
        '
        'リネームToolStripMenuItem
        '
        Me.リネームToolStripMenuItem.Name = "リネームToolStripMenuItem"
        Me.リネームToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.リネームToolStripMenuItem.Text = "ライブラリ名変更"
        '
        '削除ToolStripMenuItem1
        '
        Me.削除ToolStripMenuItem1.Name = "削除ToolStripMenuItem1"
        Me.削除ToolStripMenuItem1.Size = New System.Drawing.Size(172, 22)
        Me.削除ToolStripMenuItem1.Text = "ライブラリ名削除"
        '
        'ListView2
        '
        Me.ListView2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader6, Me.ColumnHeader5, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader10, Me.ColumnHeader9})
        Me.ListView2.ContextMenuStrip = Me.コンテキストメニュー拡張子
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.Location = New System.Drawing.Point(248, 395)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(525, 364)
        Me.ListView2.TabIndex = 3
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "拡張子"
        Me.ColumnHeader1.Width = 64
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "説明"
        Me.ColumnHeader2.Width = 142
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "優先"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 39
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "実行EXEファイル名1"
        Me.ColumnHeader5.Width = 150
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "実行EXEファイル名2"
        Me.ColumnHeader7.Width = 109
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "実行EXEファイル名3"
        Me.ColumnHeader8.Width = 118
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "タイプ"
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = ""
        Me.ColumnHeader9.Width = 0
        '
        'コンテキストメニュー拡張子
        '
        Me.コンテキストメニュー拡張子.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.実行ＥＸＥファイル名設定ToolStripMenuItem, Me.実行ＥＸＥ優先順位変更ToolStripMenuItem, Me.リネームToolStripMenuItem1, Me.拡張子説明設定変更ToolStripMenuItem, Me.削除ToolStripMenuItem})
        Me.コンテキストメニュー拡張子.Name = "ContextMenuStrip2"
        Me.コンテキストメニュー拡張子.Size = New System.Drawing.Size(250, 114)
        '
        '実行ＥＸＥファイル名設定ToolStripMenuItem
        '
        Me.実行ＥＸＥファイル名設定ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ＥＸＥ１番目設定変更ToolStripMenuItem, Me.ＥＸＥ１番目設定変更ToolStripMenuItem1, Me.ＥＸＥ１番目設定変更ToolStripMenuItem2})
        Me.実行ＥＸＥファイル名設定ToolStripMenuItem.Name = "実行ＥＸＥファイル名設定ToolStripMenuItem"
        Me.実行ＥＸＥファイル名設定ToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.実行ＥＸＥファイル名設定ToolStripMenuItem.Text = "実行ＥＸＥファイル名設定/変更"
        '
        'ＥＸＥ１番目設定変更ToolStripMenuItem
        '
        Me.ＥＸＥ１番目設定変更ToolStripMenuItem.Name = "ＥＸＥ１番目設定変更ToolStripMenuItem"
        Me.ＥＸＥ１番目設定変更ToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.ＥＸＥ１番目設定変更ToolStripMenuItem.Text = "ＥＸＥ１番目設定/変更"
        '
        'ＥＸＥ１番目設定変更ToolStripMenuItem1
        '
        Me.ＥＸＥ１番目設定変更ToolStripMenuItem1.Name = "ＥＸＥ１番目設定変更ToolStripMenuItem1"
        Me.ＥＸＥ１番目設定変更ToolStripMenuItem1.Size = New System.Drawing.Size(201, 22)
        Me.ＥＸＥ１番目設定変更ToolStripMenuItem1.Text = "ＥＸＥ２番目設定/変更"
        '
        'ＥＸＥ１番目設定変更ToolStripMenuItem2
        '
        Me.ＥＸＥ１番目設定変更ToolStripMenuItem2.Name = "ＥＸＥ１番目設定変更ToolStripMenuItem2"
        Me.ＥＸＥ１番目設定変更ToolStripMenuItem2.Size = New System.Drawing.Size(201, 22)
        Me.ＥＸＥ１番目設定変更ToolStripMenuItem2.Text = "ＥＸＥ３番目設定/変更"
        '
        '実行ＥＸＥ優先順位変更ToolStripMenuItem
        '
        Me.実行ＥＸＥ優先順位変更ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.拡張子リンク付け優先ToolStripMenuItem, Me.実行ＥＸＥファイル１番目を優先ToolStripMenuItem, Me.実行ＥＸＥファイル２番目を優先ToolStripMenuItem, Me.実行ＥＸＥファイル３番目を優先ToolStripMenuItem})
        Me.実行ＥＸＥ優先順位変更ToolStripMenuItem.Name = "実行ＥＸＥ優先順位変更ToolStripMenuItem"
        Me.実行ＥＸＥ優先順位変更ToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.実行ＥＸＥ優先順位変更ToolStripMenuItem.Text = "実行ＥＸＥ優先順位変更"
        '
        '拡張子リンク付け優先ToolStripMenuItem
        '
        Me.拡張子リンク付け優先ToolStripMenuItem.Name = "拡張子リンク付け優先ToolStripMenuItem"
        Me.拡張子リンク付け優先ToolStripMenuItem.Size = New System.Drawing.Size(352, 22)
        Me.拡張子リンク付け優先ToolStripMenuItem.Text = "拡張子ファイル・エクスプローラ・リンク付け優先"
        '
        '実行ＥＸＥファイル１番目を優先ToolStripMenuItem
        '
        Me.実行ＥＸＥファイル１番目を優先ToolStripMenuItem.Name = "実行ＥＸＥファイル１番目を優先ToolStripMenuItem"
        Me.実行ＥＸＥファイル１番目を優先ToolStripMenuItem.Size = New System.Drawing.Size(352, 22)
        Me.実行ＥＸＥファイル１番目を優先ToolStripMenuItem.Text = "実行ＥＸＥファイル１番目を優先"
        '
        '実行ＥＸＥファイル２番目を優先ToolStripMenuItem
        '
        Me.実行ＥＸＥファイル２番目を優先ToolStripMenuItem.Name = "実行ＥＸＥファイル２番目を優先ToolStripMenuItem"
        Me.実行ＥＸＥファイル２番目を優先ToolStripMenuItem.Size = New System.Drawing.Size(352, 22)
        Me.実行ＥＸＥファイル２番目を優先ToolStripMenuItem.Text = "実行ＥＸＥファイル２番目を優先"
        '
        '実行ＥＸＥファイル３番目を優先ToolStripMenuItem
        '
        Me.実行ＥＸＥファイル３番目を優先ToolStripMenuItem.Name = "実行ＥＸＥファイル３番目を優先ToolStripMenuItem"
        Me.実行ＥＸＥファイル３番目を優先ToolStripMenuItem.Size = New System.Drawing.Size(352, 22)
        Me.実行ＥＸＥファイル３番目を優先ToolStripMenuItem.Text = "実行ＥＸＥファイル３番目を優先"
        '
        'リネームToolStripMenuItem1
        '
        Me.リネームToolStripMenuItem1.Name = "リネームToolStripMenuItem1"
        Me.リネームToolStripMenuItem1.Size = New System.Drawing.Size(249, 22)
        Me.リネームToolStripMenuItem1.Text = "拡張子変更"
        '
        '拡張子説明設定変更ToolStripMenuItem
        '
        Me.拡張子説明設定変更ToolStripMenuItem.Name = "拡張子説明設定変更ToolStripMenuItem"
        Me.拡張子説明設定変更ToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.拡張子説明設定変更ToolStripMenuItem.Text = "拡張子説明設定/変更"
        '
        '削除ToolStripMenuItem
        '
        Me.削除ToolStripMenuItem.Name = "削除ToolStripMenuItem"
        Me.削除ToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.削除ToolStripMenuItem.Text = "拡張子削除"
        '
        'ライブラリ作成ボタン
        '
        Me.ライブラリ作成ボタン.BackColor = System.Drawing.Color.Gold
        Me.ライブラリ作成ボタン.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ライブラリ作成ボタン.Location = New System.Drawing.Point(577, 44)
        Me.ライブラリ作成ボタン.Name = "ライブラリ作成ボタン"
        Me.ライブラリ作成ボタン.Size = New System.Drawing.Size(197, 62)
        Me.ライブラリ作成ボタン.TabIndex = 4
        Me.ライブラリ作成ボタン.Text = "ライブラリ作成"
        Me.ライブラリ作成ボタン.UseVisualStyleBackColor = False
        '
        'ライブラリ検索ボタン
        '
        Me.ライブラリ検索ボタン.BackColor = System.Drawing.Color.Gold
        Me.ライブラリ検索ボタン.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ライブラリ検索ボタン.Location = New System.Drawing.Point(577, 123)
        Me.ライブラリ検索ボタン.Name = "ライブラリ検索ボタン"
        Me.ライブラリ検索ボタン.Size = New System.Drawing.Size(198, 53)
        Me.ライブラリ検索ボタン.TabIndex = 5
        Me.ライブラリ検索ボタン.Text = "ライブラリ検索"
        Me.ライブラリ検索ボタン.UseVisualStyleBackColor = False
        '
        'ライブラリー名入力
        '
        Me.ライブラリー名入力.BackColor = System.Drawing.Color.Gold
        Me.ライブラリー名入力.Location = New System.Drawing.Point(6, 58)
        Me.ライブラリー名入力.Name = "ライブラリー名入力"
        Me.ライブラリー名入力.Size = New System.Drawing.Size(204, 20)
        Me.ライブラリー名入力.TabIndex = 6
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.SpringGreen
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ライブラリー名入力)
        Me.GroupBox1.Controls.Add(Me.ライブラリ名登録ボタン)
        Me.GroupBox1.Controls.Add(Me.ListView1)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 43)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(222, 598)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "　　　　　ライブラリー設定"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(50, 137)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(141, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "ライブラリー名登録リスト"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(51, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "ライブラリー名称"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Thistle
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.入力項目消去ボタン)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.実行EXEファイル名入力３)
        Me.GroupBox2.Controls.Add(Me.実行EXEファイル名参照３)
        Me.GroupBox2.Controls.Add(Me.実行EXEファイル名参照２)
        Me.GroupBox2.Controls.Add(Me.実行EXEファイル名参照１)
        Me.GroupBox2.Controls.Add(Me.実行EXEファイル名入力２)
        Me.GroupBox2.Controls.Add(Me.実行EXEファイル名入力１)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.拡張子名登録ボタン)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.拡張子説明入力)
        Me.GroupBox2.Controls.Add(Me.拡張子入力)
        Me.GroupBox2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(250, 43)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(317, 331)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "　　　　　　　　　　拡張子設定"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gold
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.ファイルエクスプローラチェック)
        Me.Panel2.Controls.Add(Me.ＥＸＥ１チェック)
        Me.Panel2.Controls.Add(Me.ＥＸＥ２チェック)
        Me.Panel2.Controls.Add(Me.ＥＸＥ３チェック)
        Me.Panel2.Location = New System.Drawing.Point(32, 234)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(271, 56)
        Me.Panel2.TabIndex = 27
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(75, 1)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 13)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "ＥＸＥ実行優先順位"
        '
        'ファイルエクスプローラチェック
        '
        Me.ファイルエクスプローラチェック.AutoSize = True
        Me.ファイルエクスプローラチェック.Checked = True
        Me.ファイルエクスプローラチェック.Location = New System.Drawing.Point(117, 36)
        Me.ファイルエクスプローラチェック.Name = "ファイルエクスプローラチェック"
        Me.ファイルエクスプローラチェック.Size = New System.Drawing.Size(141, 17)
        Me.ファイルエクスプローラチェック.TabIndex = 34
        Me.ファイルエクスプローラチェック.TabStop = True
        Me.ファイルエクスプローラチェック.Text = "ファイルエクスプローラ"
        Me.ファイルエクスプローラチェック.UseVisualStyleBackColor = True
        '
        'ＥＸＥ１チェック
        '
        Me.ＥＸＥ１チェック.AutoSize = True
        Me.ＥＸＥ１チェック.Location = New System.Drawing.Point(20, 17)
        Me.ＥＸＥ１チェック.Name = "ＥＸＥ１チェック"
        Me.ＥＸＥ１チェック.Size = New System.Drawing.Size(64, 17)
        Me.ＥＸＥ１チェック.TabIndex = 0
        Me.ＥＸＥ１チェック.Text = "ＥＸＥ１"
        Me.ＥＸＥ１チェック.UseVisualStyleBackColor = True
        '
        'ＥＸＥ２チェック
        '
        Me.ＥＸＥ２チェック.AutoSize = True
        Me.ＥＸＥ２チェック.Location = New System.Drawing.Point(20, 36)
        Me.ＥＸＥ２チェック.Name = "ＥＸＥ２チェック"
        Me.ＥＸＥ２チェック.Size = New System.Drawing.Size(62, 17)
        Me.ＥＸＥ２チェック.TabIndex = 1
        Me.ＥＸＥ２チェック.Text = "ＥＸＥ2"
        Me.ＥＸＥ２チェック.UseVisualStyleBackColor = True
        '
        'ＥＸＥ３チェック
        '
        Me.ＥＸＥ３チェック.AutoSize = True
        Me.ＥＸＥ３チェック.Location = New System.Drawing.Point(117, 19)
        Me.ＥＸＥ３チェック.Name = "ＥＸＥ３チェック"
        Me.ＥＸＥ３チェック.Size = New System.Drawing.Size(62, 17)
        Me.ＥＸＥ３チェック.TabIndex = 33
        Me.ＥＸＥ３チェック.Text = "ＥＸＥ3"
        Me.ＥＸＥ３チェック.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gold
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.ゲームＲＯＭチェック)
        Me.Panel1.Controls.Add(Me.マルチメディアチェック)
        Me.Panel1.Controls.Add(Me.その他チェック)
        Me.Panel1.Location = New System.Drawing.Point(188, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(114, 79)
        Me.Panel1.TabIndex = 26
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(18, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "拡張子タイプ"
        '
        'ゲームＲＯＭチェック
        '
        Me.ゲームＲＯＭチェック.AutoSize = True
        Me.ゲームＲＯＭチェック.Checked = True
        Me.ゲームＲＯＭチェック.Location = New System.Drawing.Point(7, 25)
        Me.ゲームＲＯＭチェック.Name = "ゲームＲＯＭチェック"
        Me.ゲームＲＯＭチェック.Size = New System.Drawing.Size(96, 17)
        Me.ゲームＲＯＭチェック.TabIndex = 0
        Me.ゲームＲＯＭチェック.TabStop = True
        Me.ゲームＲＯＭチェック.Text = "ゲームＲＯＭ"
        Me.ゲームＲＯＭチェック.UseVisualStyleBackColor = True
        '
        'マルチメディアチェック
        '
        Me.マルチメディアチェック.AutoSize = True
        Me.マルチメディアチェック.Location = New System.Drawing.Point(7, 42)
        Me.マルチメディアチェック.Name = "マルチメディアチェック"
        Me.マルチメディアチェック.Size = New System.Drawing.Size(105, 17)
        Me.マルチメディアチェック.TabIndex = 1
        Me.マルチメディアチェック.Text = "動画・サウンド"
        Me.マルチメディアチェック.UseVisualStyleBackColor = True
        '
        'その他チェック
        '
        Me.その他チェック.AutoSize = True
        Me.その他チェック.Location = New System.Drawing.Point(7, 59)
        Me.その他チェック.Name = "その他チェック"
        Me.その他チェック.Size = New System.Drawing.Size(62, 17)
        Me.その他チェック.TabIndex = 2
        Me.その他チェック.Text = "その他"
        Me.その他チェック.UseVisualStyleBackColor = True
        '
        '入力項目消去ボタン
        '
        Me.入力項目消去ボタン.BackColor = System.Drawing.Color.Gold
        Me.入力項目消去ボタン.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.入力項目消去ボタン.Location = New System.Drawing.Point(7, 74)
        Me.入力項目消去ボタン.Name = "入力項目消去ボタン"
        Me.入力項目消去ボタン.Size = New System.Drawing.Size(117, 24)
        Me.入力項目消去ボタン.TabIndex = 26
        Me.入力項目消去ボタン.Text = "入力項目全消去"
        Me.入力項目消去ボタン.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(128, 136)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(180, 11)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "（最大３ファイルとエクスプローラリンク付け)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 204)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 13)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "３"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 178)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(17, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "２"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 155)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "１"
        '
        '実行EXEファイル名入力３
        '
        Me.実行EXEファイル名入力３.AllowDrop = True
        Me.実行EXEファイル名入力３.BackColor = System.Drawing.Color.Gold
        Me.実行EXEファイル名入力３.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.実行EXEファイル名入力３.Location = New System.Drawing.Point(83, 203)
        Me.実行EXEファイル名入力３.Name = "実行EXEファイル名入力３"
        Me.実行EXEファイル名入力３.Size = New System.Drawing.Size(221, 20)
        Me.実行EXEファイル名入力３.TabIndex = 19
        '
        '実行EXEファイル名参照３
        '
        Me.実行EXEファイル名参照３.BackColor = System.Drawing.Color.Gold
        Me.実行EXEファイル名参照３.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.実行EXEファイル名参照３.Location = New System.Drawing.Point(26, 202)
        Me.実行EXEファイル名参照３.Name = "実行EXEファイル名参照３"
        Me.実行EXEファイル名参照３.Size = New System.Drawing.Size(47, 21)
        Me.実行EXEファイル名参照３.TabIndex = 18
        Me.実行EXEファイル名参照３.Text = "参照"
        Me.実行EXEファイル名参照３.UseVisualStyleBackColor = False
        '
        '実行EXEファイル名参照２
        '
        Me.実行EXEファイル名参照２.BackColor = System.Drawing.Color.Gold
        Me.実行EXEファイル名参照２.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.実行EXEファイル名参照２.Location = New System.Drawing.Point(26, 175)
        Me.実行EXEファイル名参照２.Name = "実行EXEファイル名参照２"
        Me.実行EXEファイル名参照２.Size = New System.Drawing.Size(47, 21)
        Me.実行EXEファイル名参照２.TabIndex = 17
        Me.実行EXEファイル名参照２.Text = "参照"
        Me.実行EXEファイル名参照２.UseVisualStyleBackColor = False
        '
        '実行EXEファイル名参照１
        '
        Me.実行EXEファイル名参照１.BackColor = System.Drawing.Color.Gold
        Me.実行EXEファイル名参照１.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.実行EXEファイル名参照１.Location = New System.Drawing.Point(26, 150)
        Me.実行EXEファイル名参照１.Name = "実行EXEファイル名参照１"
        Me.実行EXEファイル名参照１.Size = New System.Drawing.Size(47, 21)
        Me.実行EXEファイル名参照１.TabIndex = 16
        Me.実行EXEファイル名参照１.Text = "参照"
        Me.実行EXEファイル名参照１.UseVisualStyleBackColor = False
        '
        '実行EXEファイル名入力２
        '
        Me.実行EXEファイル名入力２.AllowDrop = True
        Me.実行EXEファイル名入力２.BackColor = System.Drawing.Color.Gold
        Me.実行EXEファイル名入力２.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.実行EXEファイル名入力２.Location = New System.Drawing.Point(83, 175)
        Me.実行EXEファイル名入力２.Name = "実行EXEファイル名入力２"
        Me.実行EXEファイル名入力２.Size = New System.Drawing.Size(221, 20)
        Me.実行EXEファイル名入力２.TabIndex = 15
        '
        '実行EXEファイル名入力１
        '
        Me.実行EXEファイル名入力１.AllowDrop = True
        Me.実行EXEファイル名入力１.BackColor = System.Drawing.Color.Gold
        Me.実行EXEファイル名入力１.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.実行EXEファイル名入力１.Location = New System.Drawing.Point(83, 150)
        Me.実行EXEファイル名入力１.Name = "実行EXEファイル名入力１"
        Me.実行EXEファイル名入力１.Size = New System.Drawing.Size(221, 20)
        Me.実行EXEファイル名入力１.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 134)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "実行EXEファイル名"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 107)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "拡張子説明"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(32, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "拡張子"
        '
        '拡張子説明入力
        '
        Me.拡張子説明入力.BackColor = System.Drawing.Color.Gold
        Me.拡張子説明入力.Location = New System.Drawing.Point(87, 104)
        Me.拡張子説明入力.Name = "拡張子説明入力"
        Me.拡張子説明入力.Size = New System.Drawing.Size(221, 20)
        Me.拡張子説明入力.TabIndex = 10
        '
        '拡張子入力
        '
        Me.拡張子入力.BackColor = System.Drawing.Color.Gold
        Me.拡張子入力.Location = New System.Drawing.Point(88, 28)
        Me.拡張子入力.Name = "拡張子入力"
        Me.拡張子入力.Size = New System.Drawing.Size(56, 20)
        Me.拡張子入力.TabIndex = 9
        '
        '選択中のライブラリの拡張子リスト
        '
        Me.選択中のライブラリの拡張子リスト.Location = New System.Drawing.Point(255, 379)
        Me.選択中のライブラリの拡張子リスト.Name = "選択中のライブラリの拡張子リスト"
        Me.選択中のライブラリの拡張子リスト.Size = New System.Drawing.Size(319, 13)
        Me.選択中のライブラリの拡張子リスト.TabIndex = 9
        Me.選択中のライブラリの拡張子リスト.Text = "拡張子名登録リスト"
        Me.選択中のライブラリの拡張子リスト.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'お気に入り表示ボタン
        '
        Me.お気に入り表示ボタン.BackColor = System.Drawing.Color.Gold
        Me.お気に入り表示ボタン.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.お気に入り表示ボタン.Location = New System.Drawing.Point(577, 193)
        Me.お気に入り表示ボタン.Name = "お気に入り表示ボタン"
        Me.お気に入り表示ボタン.Size = New System.Drawing.Size(198, 54)
        Me.お気に入り表示ボタン.TabIndex = 9
        Me.お気に入り表示ボタン.Text = "お気に入り実行"
        Me.お気に入り表示ボタン.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(22, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(138, 12)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "選択中のライブラリー名称"
        '
        '選択中のライブラリ名
        '
        Me.選択中のライブラリ名.BackColor = System.Drawing.Color.SkyBlue
        Me.選択中のライブラリ名.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.選択中のライブラリ名.Location = New System.Drawing.Point(176, 12)
        Me.選択中のライブラリ名.Name = "選択中のライブラリ名"
        Me.選択中のライブラリ名.Size = New System.Drawing.Size(204, 19)
        Me.選択中のライブラリ名.TabIndex = 9
        Me.選択中のライブラリ名.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Process1
        '
        Me.Process1.StartInfo.Domain = ""
        Me.Process1.StartInfo.LoadUserProfile = False
        Me.Process1.StartInfo.Password = Nothing
        Me.Process1.StartInfo.StandardErrorEncoding = Nothing
        Me.Process1.StartInfo.StandardOutputEncoding = Nothing
        Me.Process1.StartInfo.UserName = ""
        Me.Process1.SynchronizingObject = Me
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Plum
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label11.Location = New System.Drawing.Point(574, 283)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(201, 50)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "この拡張子登録はファイルエクスプローラの" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "関連付けとは無関係です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "実" & _
            "行EXEの指定が無い場合は、ファイル" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "エクスプローラの関連付けが呼ばれます。"
        '
        '項目の説明表示チェック
        '
        Me.項目の説明表示チェック.AutoSize = True
        Me.項目の説明表示チェック.BackColor = System.Drawing.Color.Gold
        Me.項目の説明表示チェック.Location = New System.Drawing.Point(629, 11)
        Me.項目の説明表示チェック.Name = "項目の説明表示チェック"
        Me.項目の説明表示チェック.Size = New System.Drawing.Size(106, 16)
        Me.項目の説明表示チェック.TabIndex = 25
        Me.項目の説明表示チェック.Text = "項目の説明表示"
        Me.項目の説明表示チェック.UseVisualStyleBackColor = False
        '
        'ショットカット作成ボタン
        '
        Me.ショットカット作成ボタン.BackColor = System.Drawing.Color.Gold
        Me.ショットカット作成ボタン.Location = New System.Drawing.Point(65, 694)
        Me.ショットカット作成ボタン.Name = "ショットカット作成ボタン"
        Me.ショットカット作成ボタン.Size = New System.Drawing.Size(107, 53)
        Me.ショットカット作成ボタン.TabIndex = 28
        Me.ショットカット作成ボタン.Text = "「ライブラリ管理」の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ショットカットを" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "デスクトップに作成"
        Me.ショットカット作成ボタン.UseVisualStyleBackColor = False
        '
        'メインメニュー
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(787, 759)
        Me.Controls.Add(Me.ショットカット作成ボタン)
        Me.Controls.Add(Me.項目の説明表示チェック)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.お気に入り表示ボタン)
        Me.Controls.Add(Me.ライブラリ検索ボタン)
        Me.Controls.Add(Me.選択中のライブラリ名)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ライブラリ作成ボタン)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ListView2)
        Me.Controls.Add(Me.選択中のライブラリの拡張子リスト)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "メインメニュー"
        Me.Text = "ライブラリ管理・メインメニュー (V 1.01)"
        Me.コンテキストメニューライブラリ名.ResumeLayout(False)
        Me.コンテキストメニュー拡張子.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
