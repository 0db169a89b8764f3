<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ライブラリ作成
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ライブラリ作成))
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.ドライブ検索 = New System.Windows.Forms.Button
        Me.ライブラリ作成ボタン = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader
        Me.Label2 = New System.Windows.Forms.Label
        Me.検出ファイル数表示 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.検出フォルダー名表示 = New System.Windows.Forms.Label
        Me.検出ファイル名表示 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.検索ドライブ表示 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.検索ファイル数表示 = New System.Windows.Forms.Label
        Me.ZIPチェック = New System.Windows.Forms.CheckBox
        Me.LZHチェック = New System.Windows.Forms.CheckBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.お気に入りに追加ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Process1 = New System.Diagnostics.Process
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ListView3 = New System.Windows.Forms.ListView
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.検索中止ボタン = New System.Windows.Forms.Button
        Me.チェック分をリストから削除 = New System.Windows.Forms.Button
        Me.チェック分を指定フォルダにコピー = New System.Windows.Forms.Button
        Me.チェック分を指定フォルダに移動 = New System.Windows.Forms.Button
        Me.ライブラリ読込ボタン = New System.Windows.Forms.Button
        Me.タイトル名を取得 = New System.Windows.Forms.CheckBox
        Me.終了音 = New System.Windows.Forms.CheckBox
        Me.検索中表示 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CRCチェック = New System.Windows.Forms.CheckBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.用途名編集ボタン = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.用途名表示 = New System.Windows.Forms.ComboBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.フォルダ指定チェックボタン = New System.Windows.Forms.RadioButton
        Me.ドライブ指定チェックボタン = New System.Windows.Forms.RadioButton
        Me.フォルダー名指定ボタン = New System.Windows.Forms.Button
        Me.重複ファイルチェックボタン = New System.Windows.Forms.Button
        Me.経過時間表示 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.フォルダ間比較ボタン = New System.Windows.Forms.Button
        Me.ToolTip3 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView2
        '
        Me.ListView2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView2.CheckBoxes = True
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader17, Me.ColumnHeader18})
        Me.ListView2.FullRowSelect = True
        Me.ListView2.HideSelection = False
        Me.ListView2.Location = New System.Drawing.Point(149, 3)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(111, 570)
        Me.ListView2.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView2.TabIndex = 1
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "拡張子"
        Me.ColumnHeader9.Width = 50
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "検出件数"
        Me.ColumnHeader17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = ""
        Me.ColumnHeader18.Width = 0
        '
        'ドライブ検索
        '
        Me.ドライブ検索.BackColor = System.Drawing.Color.Gold
        Me.ドライブ検索.Location = New System.Drawing.Point(5, 9)
        Me.ドライブ検索.Name = "ドライブ検索"
        Me.ドライブ検索.Size = New System.Drawing.Size(110, 40)
        Me.ドライブ検索.TabIndex = 3
        Me.ドライブ検索.Text = "コンピュータの検索"
        Me.ドライブ検索.UseVisualStyleBackColor = False
        '
        'ライブラリ作成ボタン
        '
        Me.ライブラリ作成ボタン.BackColor = System.Drawing.Color.Gold
        Me.ライブラリ作成ボタン.Location = New System.Drawing.Point(777, 1)
        Me.ライブラリ作成ボタン.Name = "ライブラリ作成ボタン"
        Me.ライブラリ作成ボタン.Size = New System.Drawing.Size(121, 46)
        Me.ライブラリ作成ボタン.TabIndex = 6
        Me.ライブラリ作成ボタン.Text = "ライブラリ作成"
        Me.ライブラリ作成ボタン.UseVisualStyleBackColor = False
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader12, Me.ColumnHeader19})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(14, 2)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(130, 571)
        Me.ListView1.TabIndex = 8
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "ドライブ"
        Me.ColumnHeader13.Width = 63
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "検出件数"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader12.Width = 66
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = ""
        Me.ColumnHeader19.Width = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(352, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 11)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "検出ファイル数"
        '
        '検出ファイル数表示
        '
        Me.検出ファイル数表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.検出ファイル数表示.Location = New System.Drawing.Point(430, 78)
        Me.検出ファイル数表示.Name = "検出ファイル数表示"
        Me.検出ファイル数表示.Size = New System.Drawing.Size(48, 18)
        Me.検出ファイル数表示.TabIndex = 10
        Me.検出ファイル数表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(346, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 22)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "検出フォルダ名"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(352, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 16)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "検出ファイル名"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '検出フォルダー名表示
        '
        Me.検出フォルダー名表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.検出フォルダー名表示.Location = New System.Drawing.Point(430, 29)
        Me.検出フォルダー名表示.Name = "検出フォルダー名表示"
        Me.検出フォルダー名表示.Size = New System.Drawing.Size(174, 18)
        Me.検出フォルダー名表示.TabIndex = 13
        Me.検出フォルダー名表示.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '検出ファイル名表示
        '
        Me.検出ファイル名表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.検出ファイル名表示.Location = New System.Drawing.Point(430, 51)
        Me.検出ファイル名表示.Name = "検出ファイル名表示"
        Me.検出ファイル名表示.Size = New System.Drawing.Size(174, 18)
        Me.検出ファイル名表示.TabIndex = 14
        Me.検出ファイル名表示.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(352, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 20)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "検索ドライブ名"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '検索ドライブ表示
        '
        Me.検索ドライブ表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.検索ドライブ表示.Location = New System.Drawing.Point(430, 5)
        Me.検索ドライブ表示.Name = "検索ドライブ表示"
        Me.検索ドライブ表示.Size = New System.Drawing.Size(20, 18)
        Me.検索ドライブ表示.TabIndex = 16
        Me.検索ドライブ表示.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(470, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 11)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "検索ファイル数"
        '
        '検索ファイル数表示
        '
        Me.検索ファイル数表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.検索ファイル数表示.Location = New System.Drawing.Point(554, 3)
        Me.検索ファイル数表示.Name = "検索ファイル数表示"
        Me.検索ファイル数表示.Size = New System.Drawing.Size(50, 18)
        Me.検索ファイル数表示.TabIndex = 18
        Me.検索ファイル数表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ZIPチェック
        '
        Me.ZIPチェック.AutoSize = True
        Me.ZIPチェック.BackColor = System.Drawing.Color.Gold
        Me.ZIPチェック.Location = New System.Drawing.Point(224, 11)
        Me.ZIPチェック.Name = "ZIPチェック"
        Me.ZIPチェック.Size = New System.Drawing.Size(108, 16)
        Me.ZIPチェック.TabIndex = 20
        Me.ZIPチェック.Text = "ZIPファイルも検索"
        Me.ZIPチェック.UseVisualStyleBackColor = False
        '
        'LZHチェック
        '
        Me.LZHチェック.AutoSize = True
        Me.LZHチェック.BackColor = System.Drawing.Color.Gold
        Me.LZHチェック.Location = New System.Drawing.Point(224, 33)
        Me.LZHチェック.Name = "LZHチェック"
        Me.LZHチェック.Size = New System.Drawing.Size(112, 16)
        Me.LZHチェック.TabIndex = 21
        Me.LZHチェック.Text = "LZHファイルも検索"
        Me.LZHチェック.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.お気に入りに追加ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(173, 26)
        '
        'お気に入りに追加ToolStripMenuItem
        '
        Me.お気に入りに追加ToolStripMenuItem.Name = "お気に入りに追加ToolStripMenuItem"
        Me.お気に入りに追加ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.お気に入りに追加ToolStripMenuItem.Text = "お気に入りに追加"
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
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(61, 4)
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "No."
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "ファイル名"
        Me.ColumnHeader3.Width = 140
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "拡張子"
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "タイトル名/長さ"
        Me.ColumnHeader8.Width = 180
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "最終更新日時"
        Me.ColumnHeader6.Width = 120
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "ファイルサイズ"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 90
        '
        'ListView3
        '
        Me.ListView3.AllowDrop = True
        Me.ListView3.CheckBoxes = True
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader5, Me.ColumnHeader8, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader4})
        Me.ListView3.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView3.FullRowSelect = True
        Me.ListView3.GridLines = True
        Me.ListView3.Location = New System.Drawing.Point(0, 0)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(743, 563)
        Me.ListView3.TabIndex = 2
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "CRC"
        '
        '検索中止ボタン
        '
        Me.検索中止ボタン.BackColor = System.Drawing.SystemColors.Window
        Me.検索中止ボタン.Location = New System.Drawing.Point(121, 11)
        Me.検索中止ボタン.Name = "検索中止ボタン"
        Me.検索中止ボタン.Size = New System.Drawing.Size(96, 24)
        Me.検索中止ボタン.TabIndex = 22
        Me.検索中止ボタン.Text = "検索中止"
        Me.検索中止ボタン.UseVisualStyleBackColor = False
        '
        'チェック分をリストから削除
        '
        Me.チェック分をリストから削除.BackColor = System.Drawing.Color.Gold
        Me.チェック分をリストから削除.Enabled = False
        Me.チェック分をリストから削除.Location = New System.Drawing.Point(606, 51)
        Me.チェック分をリストから削除.Name = "チェック分をリストから削除"
        Me.チェック分をリストから削除.Size = New System.Drawing.Size(167, 20)
        Me.チェック分をリストから削除.TabIndex = 23
        Me.チェック分をリストから削除.Text = "チェック分をリストから削除"
        Me.チェック分をリストから削除.UseVisualStyleBackColor = False
        '
        'チェック分を指定フォルダにコピー
        '
        Me.チェック分を指定フォルダにコピー.BackColor = System.Drawing.Color.Gold
        Me.チェック分を指定フォルダにコピー.Enabled = False
        Me.チェック分を指定フォルダにコピー.Location = New System.Drawing.Point(605, 5)
        Me.チェック分を指定フォルダにコピー.Name = "チェック分を指定フォルダにコピー"
        Me.チェック分を指定フォルダにコピー.Size = New System.Drawing.Size(167, 20)
        Me.チェック分を指定フォルダにコピー.TabIndex = 24
        Me.チェック分を指定フォルダにコピー.Text = "チェック分を指定フォルダにコピー"
        Me.チェック分を指定フォルダにコピー.UseVisualStyleBackColor = False
        '
        'チェック分を指定フォルダに移動
        '
        Me.チェック分を指定フォルダに移動.BackColor = System.Drawing.Color.Gold
        Me.チェック分を指定フォルダに移動.Enabled = False
        Me.チェック分を指定フォルダに移動.Location = New System.Drawing.Point(606, 29)
        Me.チェック分を指定フォルダに移動.Name = "チェック分を指定フォルダに移動"
        Me.チェック分を指定フォルダに移動.Size = New System.Drawing.Size(167, 20)
        Me.チェック分を指定フォルダに移動.TabIndex = 25
        Me.チェック分を指定フォルダに移動.Text = "チェック分を指定フォルダに移動"
        Me.チェック分を指定フォルダに移動.UseVisualStyleBackColor = False
        '
        'ライブラリ読込ボタン
        '
        Me.ライブラリ読込ボタン.BackColor = System.Drawing.Color.Gold
        Me.ライブラリ読込ボタン.Location = New System.Drawing.Point(777, 46)
        Me.ライブラリ読込ボタン.Name = "ライブラリ読込ボタン"
        Me.ライブラリ読込ボタン.Size = New System.Drawing.Size(121, 49)
        Me.ライブラリ読込ボタン.TabIndex = 26
        Me.ライブラリ読込ボタン.Text = "ライブラリ読込"
        Me.ライブラリ読込ボタン.UseVisualStyleBackColor = False
        '
        'タイトル名を取得
        '
        Me.タイトル名を取得.AutoSize = True
        Me.タイトル名を取得.BackColor = System.Drawing.Color.Gold
        Me.タイトル名を取得.Location = New System.Drawing.Point(224, 53)
        Me.タイトル名を取得.Name = "タイトル名を取得"
        Me.タイトル名を取得.Size = New System.Drawing.Size(130, 16)
        Me.タイトル名を取得.TabIndex = 27
        Me.タイトル名を取得.Text = "タイトル名/長さを取得"
        Me.タイトル名を取得.UseVisualStyleBackColor = False
        '
        '終了音
        '
        Me.終了音.AutoSize = True
        Me.終了音.Location = New System.Drawing.Point(608, 77)
        Me.終了音.Name = "終了音"
        Me.終了音.Size = New System.Drawing.Size(60, 16)
        Me.終了音.TabIndex = 28
        Me.終了音.Text = "終了音"
        Me.終了音.UseVisualStyleBackColor = True
        '
        '検索中表示
        '
        Me.検索中表示.AutoSize = True
        Me.検索中表示.BackColor = System.Drawing.Color.Yellow
        Me.検索中表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.検索中表示.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.検索中表示.Location = New System.Drawing.Point(139, 41)
        Me.検索中表示.Name = "検索中表示"
        Me.検索中表示.Size = New System.Drawing.Size(61, 18)
        Me.検索中表示.TabIndex = 29
        Me.検索中表示.Text = "検索中"
        Me.検索中表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.検索中表示.Visible = False
        '
        'CRCチェック
        '
        Me.CRCチェック.AutoSize = True
        Me.CRCチェック.BackColor = System.Drawing.Color.Gold
        Me.CRCチェック.Location = New System.Drawing.Point(224, 75)
        Me.CRCチェック.Name = "CRCチェック"
        Me.CRCチェック.Size = New System.Drawing.Size(105, 16)
        Me.CRCチェック.TabIndex = 30
        Me.CRCチェック.Text = "CRC/サムチェック"
        Me.CRCチェック.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        '
        '用途名編集ボタン
        '
        Me.用途名編集ボタン.BackColor = System.Drawing.Color.Gold
        Me.用途名編集ボタン.Location = New System.Drawing.Point(904, 2)
        Me.用途名編集ボタン.Name = "用途名編集ボタン"
        Me.用途名編集ボタン.Size = New System.Drawing.Size(89, 27)
        Me.用途名編集ボタン.TabIndex = 32
        Me.用途名編集ボタン.Text = "用途名編集"
        Me.用途名編集ボタン.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(905, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 12)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "選択された用途名"
        '
        '用途名表示
        '
        Me.用途名表示.BackColor = System.Drawing.Color.Gold
        Me.用途名表示.FormattingEnabled = True
        Me.用途名表示.Location = New System.Drawing.Point(907, 48)
        Me.用途名表示.Name = "用途名表示"
        Me.用途名表示.Size = New System.Drawing.Size(84, 20)
        Me.用途名表示.TabIndex = 34
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gold
        Me.Panel1.Controls.Add(Me.フォルダ指定チェックボタン)
        Me.Panel1.Controls.Add(Me.ドライブ指定チェックボタン)
        Me.Panel1.Location = New System.Drawing.Point(9, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(106, 39)
        Me.Panel1.TabIndex = 35
        '
        'フォルダ指定チェックボタン
        '
        Me.フォルダ指定チェックボタン.AutoSize = True
        Me.フォルダ指定チェックボタン.Location = New System.Drawing.Point(3, 3)
        Me.フォルダ指定チェックボタン.Name = "フォルダ指定チェックボタン"
        Me.フォルダ指定チェックボタン.Size = New System.Drawing.Size(94, 16)
        Me.フォルダ指定チェックボタン.TabIndex = 1
        Me.フォルダ指定チェックボタン.Text = "フォルダ名指定"
        Me.フォルダ指定チェックボタン.UseVisualStyleBackColor = True
        '
        'ドライブ指定チェックボタン
        '
        Me.ドライブ指定チェックボタン.AutoSize = True
        Me.ドライブ指定チェックボタン.Checked = True
        Me.ドライブ指定チェックボタン.Location = New System.Drawing.Point(3, 21)
        Me.ドライブ指定チェックボタン.Name = "ドライブ指定チェックボタン"
        Me.ドライブ指定チェックボタン.Size = New System.Drawing.Size(82, 16)
        Me.ドライブ指定チェックボタン.TabIndex = 0
        Me.ドライブ指定チェックボタン.TabStop = True
        Me.ドライブ指定チェックボタン.Text = "ドライブ指定"
        Me.ドライブ指定チェックボタン.UseVisualStyleBackColor = True
        '
        'フォルダー名指定ボタン
        '
        Me.フォルダー名指定ボタン.BackColor = System.Drawing.Color.Gold
        Me.フォルダー名指定ボタン.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.フォルダー名指定ボタン.Location = New System.Drawing.Point(121, 65)
        Me.フォルダー名指定ボタン.Name = "フォルダー名指定ボタン"
        Me.フォルダー名指定ボタン.Size = New System.Drawing.Size(98, 25)
        Me.フォルダー名指定ボタン.TabIndex = 36
        Me.フォルダー名指定ボタン.Text = "フォルダ名指定"
        Me.フォルダー名指定ボタン.UseVisualStyleBackColor = False
        '
        '重複ファイルチェックボタン
        '
        Me.重複ファイルチェックボタン.BackColor = System.Drawing.Color.Gold
        Me.重複ファイルチェックボタン.Location = New System.Drawing.Point(668, 73)
        Me.重複ファイルチェックボタン.Name = "重複ファイルチェックボタン"
        Me.重複ファイルチェックボタン.Size = New System.Drawing.Size(104, 20)
        Me.重複ファイルチェックボタン.TabIndex = 37
        Me.重複ファイルチェックボタン.Text = "重複ファイルチェック"
        Me.重複ファイルチェックボタン.UseVisualStyleBackColor = False
        '
        '経過時間表示
        '
        Me.経過時間表示.BackColor = System.Drawing.Color.SkyBlue
        Me.経過時間表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.経過時間表示.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.経過時間表示.Location = New System.Drawing.Point(539, 75)
        Me.経過時間表示.Name = "経過時間表示"
        Me.経過時間表示.Size = New System.Drawing.Size(65, 20)
        Me.経過時間表示.TabIndex = 38
        Me.経過時間表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(484, 79)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "経過時間"
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'フォルダ間比較ボタン
        '
        Me.フォルダ間比較ボタン.BackColor = System.Drawing.Color.Gold
        Me.フォルダ間比較ボタン.Location = New System.Drawing.Point(906, 68)
        Me.フォルダ間比較ボタン.Name = "フォルダ間比較ボタン"
        Me.フォルダ間比較ボタン.Size = New System.Drawing.Size(86, 25)
        Me.フォルダ間比較ボタン.TabIndex = 40
        Me.フォルダ間比較ボタン.Text = "フォルダ間比較"
        Me.フォルダ間比較ボタン.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.SplitContainer1)
        Me.Panel2.Location = New System.Drawing.Point(-5, 96)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1003, 563)
        Me.Panel2.TabIndex = 41
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListView1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListView2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListView3)
        Me.SplitContainer1.Size = New System.Drawing.Size(1003, 563)
        Me.SplitContainer1.SplitterDistance = 256
        Me.SplitContainer1.TabIndex = 0
        '
        'ライブラリ作成
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(999, 652)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.検出ファイル数表示)
        Me.Controls.Add(Me.フォルダ間比較ボタン)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.経過時間表示)
        Me.Controls.Add(Me.重複ファイルチェックボタン)
        Me.Controls.Add(Me.フォルダー名指定ボタン)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.用途名表示)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.用途名編集ボタン)
        Me.Controls.Add(Me.検索ファイル数表示)
        Me.Controls.Add(Me.チェック分を指定フォルダに移動)
        Me.Controls.Add(Me.検索中表示)
        Me.Controls.Add(Me.CRCチェック)
        Me.Controls.Add(Me.チェック分をリストから削除)
        Me.Controls.Add(Me.チェック分を指定フォルダにコピー)
        Me.Controls.Add(Me.ライブラリ読込ボタン)
        Me.Controls.Add(Me.タイトル名を取得)
        Me.Controls.Add(Me.検索ドライブ表示)
        Me.Controls.Add(Me.ZIPチェック)
        Me.Controls.Add(Me.LZHチェック)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.検出ファイル名表示)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.検出フォルダー名表示)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.終了音)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ライブラリ作成ボタン)
        Me.Controls.Add(Me.検索中止ボタン)
        Me.Controls.Add(Me.ドライブ検索)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ライブラリ作成"
        Me.Text = "ライブラリー作成"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ドライブ検索 As System.Windows.Forms.Button
    Friend WithEvents ライブラリ作成ボタン As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 検出ファイル数表示 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 検出フォルダー名表示 As System.Windows.Forms.Label
    Friend WithEvents 検出ファイル名表示 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents 検索ドライブ表示 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 検索ファイル数表示 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ZIPチェック As System.Windows.Forms.CheckBox
    Friend WithEvents LZHチェック As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Process1 As System.Diagnostics.Process
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 検索中止ボタン As System.Windows.Forms.Button
    Friend WithEvents チェック分を指定フォルダに移動 As System.Windows.Forms.Button
    Friend WithEvents チェック分を指定フォルダにコピー As System.Windows.Forms.Button
    Friend WithEvents チェック分をリストから削除 As System.Windows.Forms.Button
    Friend WithEvents ライブラリ読込ボタン As System.Windows.Forms.Button
    Friend WithEvents 終了音 As System.Windows.Forms.CheckBox
    Friend WithEvents タイトル名を取得 As System.Windows.Forms.CheckBox
    Friend WithEvents 検索中表示 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents CRCチェック As System.Windows.Forms.CheckBox
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents 用途名編集ボタン As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 用途名表示 As System.Windows.Forms.ComboBox
    Friend WithEvents フォルダー名指定ボタン As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents フォルダ指定チェックボタン As System.Windows.Forms.RadioButton
    Friend WithEvents ドライブ指定チェックボタン As System.Windows.Forms.RadioButton
    Friend WithEvents 重複ファイルチェックボタン As System.Windows.Forms.Button
    Friend WithEvents 経過時間表示 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents フォルダ間比較ボタン As System.Windows.Forms.Button
    Friend WithEvents ToolTip3 As System.Windows.Forms.ToolTip
    Friend WithEvents お気に入りに追加ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
End Class
