Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents 出力フォルダー名 As System.Windows.Forms.TextBox
    Friend WithEvents NESと同じフォルダーに書く As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ＮＳＦプレイヤToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 出力フォルダを開くToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LIST_タイトル名 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents メッセージ表示 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents 入力フォルダー参照 As System.Windows.Forms.Button
    Friend WithEvents 出力フォルダー参照 As System.Windows.Forms.Button
    Friend WithEvents Process1 As System.Diagnostics.Process
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents LST_ファイル名 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 件数表示 As System.Windows.Forms.Label
    Friend WithEvents LST_フォルダー名 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents 変換開始ボタン As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents エミュレータ名入力 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ファイル参照ボタン As System.Windows.Forms.Button
    Private components As System.ComponentModel.IContainer
    Friend WithEvents NESフォルダー名入力 As System.Windows.Forms.TextBox
    Friend WithEvents 表示ボタン As System.Windows.Forms.Button

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.表示ボタン = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.LST_フォルダー名 = New System.Windows.Forms.ColumnHeader
        Me.LST_ファイル名 = New System.Windows.Forms.ColumnHeader
        Me.LIST_タイトル名 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ＮＳＦプレイヤToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.出力フォルダを開くToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.件数表示 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label11 = New System.Windows.Forms.Label
        Me.Process1 = New System.Diagnostics.Process
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.入力フォルダー参照 = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.出力フォルダー参照 = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.メッセージ表示 = New System.Windows.Forms.TextBox
        Me.変換開始ボタン = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ファイル参照ボタン = New System.Windows.Forms.Button
        Me.エミュレータ名入力 = New System.Windows.Forms.TextBox
        Me.NESフォルダー名入力 = New System.Windows.Forms.TextBox
        Me.NESと同じフォルダーに書く = New System.Windows.Forms.CheckBox
        Me.出力フォルダー名 = New System.Windows.Forms.TextBox
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        '表示ボタン
        '
        Me.表示ボタン.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.表示ボタン.BackColor = System.Drawing.SystemColors.Control
        Me.表示ボタン.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.表示ボタン.Location = New System.Drawing.Point(14, 43)
        Me.表示ボタン.Name = "表示ボタン"
        Me.表示ボタン.Size = New System.Drawing.Size(78, 38)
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
        Me.Label2.Text = "NESフォルダー名"
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.LST_フォルダー名, Me.LST_ファイル名, Me.LIST_タイトル名, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader11, Me.ColumnHeader10, Me.ColumnHeader1})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(6, 119)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(989, 559)
        Me.ListView1.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.ListView1, "行ダブルクリックでＮＳＦプレイヤーを開始します" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "No."
        Me.ColumnHeader5.Width = 50
        '
        'LST_フォルダー名
        '
        Me.LST_フォルダー名.Text = "フォルダー名"
        Me.LST_フォルダー名.Width = 120
        '
        'LST_ファイル名
        '
        Me.LST_ファイル名.Text = "ファイル名"
        Me.LST_ファイル名.Width = 195
        '
        'LIST_タイトル名
        '
        Me.LIST_タイトル名.Text = "タイトル名"
        Me.LIST_タイトル名.Width = 120
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "枚数"
        Me.ColumnHeader8.Width = 50
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "サイズ"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "最終更新日時"
        Me.ColumnHeader11.Width = 140
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "作成日時"
        Me.ColumnHeader10.Width = 140
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "処理"
        Me.ColumnHeader1.Width = 40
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
        Me.ＮＳＦプレイヤToolStripMenuItem.Text = "■エミュレータ起動"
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
        Me.Label1.Location = New System.Drawing.Point(6, 97)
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
        Me.件数表示.Location = New System.Drawing.Point(58, 93)
        Me.件数表示.Name = "件数表示"
        Me.件数表示.Size = New System.Drawing.Size(62, 20)
        Me.件数表示.TabIndex = 11
        Me.件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 5000
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(8, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(93, 12)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "FDSフォルダー名"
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
        Me.GroupBox3.Controls.Add(Me.入力フォルダー参照)
        Me.GroupBox3.Controls.Add(Me.NESフォルダー名入力)
        Me.GroupBox3.Controls.Add(Me.表示ボタン)
        Me.GroupBox3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(5, 1)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(446, 87)
        Me.GroupBox3.TabIndex = 34
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "　　　　　　　　　　　　　　　ＮＥＳ入力設定"
        '
        '入力フォルダー参照
        '
        Me.入力フォルダー参照.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.入力フォルダー参照.BackColor = System.Drawing.SystemColors.Control
        Me.入力フォルダー参照.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.入力フォルダー参照.Location = New System.Drawing.Point(329, 51)
        Me.入力フォルダー参照.Name = "入力フォルダー参照"
        Me.入力フォルダー参照.Size = New System.Drawing.Size(103, 22)
        Me.入力フォルダー参照.TabIndex = 3
        Me.入力フォルダー参照.Text = "フォルダー参照"
        Me.入力フォルダー参照.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox4.Controls.Add(Me.出力フォルダー参照)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.NESと同じフォルダーに書く)
        Me.GroupBox4.Controls.Add(Me.出力フォルダー名)
        Me.GroupBox4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(457, 1)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(445, 87)
        Me.GroupBox4.TabIndex = 35
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "                     ＦＤＳ出力設定"
        '
        '出力フォルダー参照
        '
        Me.出力フォルダー参照.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.出力フォルダー参照.BackColor = System.Drawing.SystemColors.Control
        Me.出力フォルダー参照.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.出力フォルダー参照.Location = New System.Drawing.Point(318, 48)
        Me.出力フォルダー参照.Name = "出力フォルダー参照"
        Me.出力フォルダー参照.Size = New System.Drawing.Size(111, 22)
        Me.出力フォルダー参照.TabIndex = 4
        Me.出力フォルダー参照.Text = "フォルダー参照"
        Me.出力フォルダー参照.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(127, 97)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 12)
        Me.Label19.TabIndex = 31
        Me.Label19.Text = "メッセージ"
        '
        'メッセージ表示
        '
        Me.メッセージ表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.メッセージ表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.メッセージ表示.Location = New System.Drawing.Point(183, 94)
        Me.メッセージ表示.Name = "メッセージ表示"
        Me.メッセージ表示.ReadOnly = True
        Me.メッセージ表示.Size = New System.Drawing.Size(269, 19)
        Me.メッセージ表示.TabIndex = 36
        Me.メッセージ表示.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '変換開始ボタン
        '
        Me.変換開始ボタン.BackColor = System.Drawing.SystemColors.Control
        Me.変換開始ボタン.Enabled = False
        Me.変換開始ボタン.Location = New System.Drawing.Point(5, 4)
        Me.変換開始ボタン.Name = "変換開始ボタン"
        Me.変換開始ボタン.Size = New System.Drawing.Size(91, 50)
        Me.変換開始ボタン.TabIndex = 0
        Me.変換開始ボタン.Text = "変換開始"
        Me.変換開始ボタン.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox1.Controls.Add(Me.変換開始ボタン)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(908, 17)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(99, 59)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "　　　　　　　　　　　　　　　"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(482, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 12)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "エミュレータ名"
        '
        'ファイル参照ボタン
        '
        Me.ファイル参照ボタン.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.ファイル参照ボタン.BackColor = System.Drawing.SystemColors.Control
        Me.ファイル参照ボタン.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ファイル参照ボタン.Location = New System.Drawing.Point(904, 91)
        Me.ファイル参照ボタン.Name = "ファイル参照ボタン"
        Me.ファイル参照ボタン.Size = New System.Drawing.Size(91, 21)
        Me.ファイル参照ボタン.TabIndex = 30
        Me.ファイル参照ボタン.Text = "ファイル参照"
        Me.ファイル参照ボタン.UseVisualStyleBackColor = False
        '
        'エミュレータ名入力
        '
        Me.エミュレータ名入力.AllowDrop = True
        Me.エミュレータ名入力.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.エミュレータ名入力.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.FileSystemDirectories
        Me.エミュレータ名入力.BackColor = System.Drawing.Color.Gold
        Me.エミュレータ名入力.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.エミュレータ名入力.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "エミュレータ名入力", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.エミュレータ名入力.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.エミュレータ名入力.Location = New System.Drawing.Point(566, 93)
        Me.エミュレータ名入力.Name = "エミュレータ名入力"
        Me.エミュレータ名入力.Size = New System.Drawing.Size(315, 19)
        Me.エミュレータ名入力.TabIndex = 30
        Me.エミュレータ名入力.Text = My.MySettings.Default.エミュレータ名入力
        Me.ToolTip1.SetToolTip(Me.エミュレータ名入力, "実行するエミュレータ.exeを「フォルダー参照ボタン」で選ぶかあるいはドラッグ＆ドロップして下さい")
        '
        'NESフォルダー名入力
        '
        Me.NESフォルダー名入力.AllowDrop = True
        Me.NESフォルダー名入力.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.NESフォルダー名入力.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.FileSystemDirectories
        Me.NESフォルダー名入力.BackColor = System.Drawing.Color.Gold
        Me.NESフォルダー名入力.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NESフォルダー名入力.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "NSFフォルダー名", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NESフォルダー名入力.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NESフォルダー名入力.Location = New System.Drawing.Point(114, 16)
        Me.NESフォルダー名入力.Name = "NESフォルダー名入力"
        Me.NESフォルダー名入力.Size = New System.Drawing.Size(325, 19)
        Me.NESフォルダー名入力.TabIndex = 1
        Me.NESフォルダー名入力.Text = My.MySettings.Default.NSFフォルダー名
        Me.ToolTip1.SetToolTip(Me.NESフォルダー名入力, "変換対象のNESファイルのあるフォルダーを「フォルダー参照ボタン」で選ぶか、あるいは" & _
                "ドラッグ＆ドロップして下さい")
        '
        'NESと同じフォルダーに書く
        '
        Me.NESと同じフォルダーに書く.AutoSize = True
        Me.NESと同じフォルダーに書く.BackColor = System.Drawing.Color.Gold
        Me.NESと同じフォルダーに書く.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NESと同じフォルダーに書く.Checked = My.MySettings.Default.NESと同じフォルダーに書く
        Me.NESと同じフォルダーに書く.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "NESと同じフォルダーに書く", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NESと同じフォルダーに書く.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NESと同じフォルダーに書く.Location = New System.Drawing.Point(118, 45)
        Me.NESと同じフォルダーに書く.Name = "NESと同じフォルダーに書く"
        Me.NESと同じフォルダーに書く.Size = New System.Drawing.Size(161, 16)
        Me.NESと同じフォルダーに書く.TabIndex = 29
        Me.NESと同じフォルダーに書く.Text = "NESと同じフォルダーに書く"
        Me.NESと同じフォルダーに書く.UseVisualStyleBackColor = False
        '
        '出力フォルダー名
        '
        Me.出力フォルダー名.AllowDrop = True
        Me.出力フォルダー名.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.出力フォルダー名.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.FileSystemDirectories
        Me.出力フォルダー名.BackColor = System.Drawing.Color.Gold
        Me.出力フォルダー名.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.出力フォルダー名.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "出力フォルダー名", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.出力フォルダー名.Enabled = False
        Me.出力フォルダー名.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.出力フォルダー名.Location = New System.Drawing.Point(113, 18)
        Me.出力フォルダー名.Name = "出力フォルダー名"
        Me.出力フォルダー名.Size = New System.Drawing.Size(315, 19)
        Me.出力フォルダー名.TabIndex = 28
        Me.出力フォルダー名.Text = My.MySettings.Default.出力フォルダー名
        Me.ToolTip1.SetToolTip(Me.出力フォルダー名, "フォルダー参照ボタンで選ぶかあるいはフォルダーをドラッグ＆ドロップして下さい。ＮＥＳと同" & _
                "じフォルダーに書く場合は指定しないで下さい。")
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(1008, 682)
        Me.Controls.Add(Me.ファイル参照ボタン)
        Me.Controls.Add(Me.エミュレータ名入力)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.メッセージ表示)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.件数表示)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "ＮＥＳからＦＤＳへの一括変換　(Ver 1.0)"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
