<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ライブラリ検索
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ライブラリ検索))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.用途名表示 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.すべてチェック = New System.Windows.Forms.CheckBox
        Me.チェック分を指定フォルダにコピー = New System.Windows.Forms.Button
        Me.チェック分を指定フォルダに移動 = New System.Windows.Forms.Button
        Me.チェック分をお気に入りに追加ボタン = New System.Windows.Forms.Button
        Me.ライブラリ読込ボタン = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.タイトル名が検索キー = New System.Windows.Forms.RadioButton
        Me.ファイル名が検索キー = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.検索キー入力 = New System.Windows.Forms.TextBox
        Me.登録件数表示 = New System.Windows.Forms.Label
        Me.検索件数表示 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ライブラリ検索ボタン = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.エミュレータ名指定変更ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Process1 = New System.Diagnostics.Process
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.用途名表示)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.すべてチェック)
        Me.Panel1.Controls.Add(Me.チェック分を指定フォルダにコピー)
        Me.Panel1.Controls.Add(Me.チェック分を指定フォルダに移動)
        Me.Panel1.Controls.Add(Me.チェック分をお気に入りに追加ボタン)
        Me.Panel1.Controls.Add(Me.ライブラリ読込ボタン)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.登録件数表示)
        Me.Panel1.Controls.Add(Me.検索件数表示)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.ライブラリ検索ボタン)
        Me.Panel1.Location = New System.Drawing.Point(-2, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(870, 95)
        Me.Panel1.TabIndex = 0
        '
        '用途名表示
        '
        Me.用途名表示.BackColor = System.Drawing.Color.Gold
        Me.用途名表示.FormattingEnabled = True
        Me.用途名表示.Location = New System.Drawing.Point(786, 42)
        Me.用途名表示.Name = "用途名表示"
        Me.用途名表示.Size = New System.Drawing.Size(84, 20)
        Me.用途名表示.TabIndex = 36
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(781, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 12)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "選択された用途名"
        '
        'すべてチェック
        '
        Me.すべてチェック.AutoSize = True
        Me.すべてチェック.BackColor = System.Drawing.Color.Gold
        Me.すべてチェック.Location = New System.Drawing.Point(75, 73)
        Me.すべてチェック.Name = "すべてチェック"
        Me.すべてチェック.Size = New System.Drawing.Size(116, 16)
        Me.すべてチェック.TabIndex = 28
        Me.すべてチェック.Text = "全てチェックを付ける"
        Me.すべてチェック.UseVisualStyleBackColor = False
        '
        'チェック分を指定フォルダにコピー
        '
        Me.チェック分を指定フォルダにコピー.BackColor = System.Drawing.Color.Gold
        Me.チェック分を指定フォルダにコピー.Location = New System.Drawing.Point(458, 6)
        Me.チェック分を指定フォルダにコピー.Name = "チェック分を指定フォルダにコピー"
        Me.チェック分を指定フォルダにコピー.Size = New System.Drawing.Size(167, 20)
        Me.チェック分を指定フォルダにコピー.TabIndex = 27
        Me.チェック分を指定フォルダにコピー.Text = "チェック分を指定フォルダにコピー"
        Me.チェック分を指定フォルダにコピー.UseVisualStyleBackColor = False
        '
        'チェック分を指定フォルダに移動
        '
        Me.チェック分を指定フォルダに移動.BackColor = System.Drawing.Color.Gold
        Me.チェック分を指定フォルダに移動.Location = New System.Drawing.Point(458, 26)
        Me.チェック分を指定フォルダに移動.Name = "チェック分を指定フォルダに移動"
        Me.チェック分を指定フォルダに移動.Size = New System.Drawing.Size(167, 20)
        Me.チェック分を指定フォルダに移動.TabIndex = 26
        Me.チェック分を指定フォルダに移動.Text = "チェック分を指定フォルダに移動"
        Me.チェック分を指定フォルダに移動.UseVisualStyleBackColor = False
        '
        'チェック分をお気に入りに追加ボタン
        '
        Me.チェック分をお気に入りに追加ボタン.BackColor = System.Drawing.Color.Gold
        Me.チェック分をお気に入りに追加ボタン.Location = New System.Drawing.Point(458, 49)
        Me.チェック分をお気に入りに追加ボタン.Name = "チェック分をお気に入りに追加ボタン"
        Me.チェック分をお気に入りに追加ボタン.Size = New System.Drawing.Size(167, 20)
        Me.チェック分をお気に入りに追加ボタン.TabIndex = 13
        Me.チェック分をお気に入りに追加ボタン.Text = "チェック分をお気に入りに追加"
        Me.チェック分をお気に入りに追加ボタン.UseVisualStyleBackColor = False
        '
        'ライブラリ読込ボタン
        '
        Me.ライブラリ読込ボタン.BackColor = System.Drawing.Color.Gold
        Me.ライブラリ読込ボタン.Location = New System.Drawing.Point(630, 13)
        Me.ライブラリ読込ボタン.Name = "ライブラリ読込ボタン"
        Me.ライブラリ読込ボタン.Size = New System.Drawing.Size(145, 54)
        Me.ライブラリ読込ボタン.TabIndex = 12
        Me.ライブラリ読込ボタン.Text = "ライブラリ読込"
        Me.ライブラリ読込ボタン.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gold
        Me.GroupBox1.Controls.Add(Me.タイトル名が検索キー)
        Me.GroupBox1.Controls.Add(Me.ファイル名が検索キー)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.検索キー入力)
        Me.GroupBox1.Location = New System.Drawing.Point(197, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(255, 84)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "　　　　　　　検索条件"
        '
        'タイトル名が検索キー
        '
        Me.タイトル名が検索キー.AutoSize = True
        Me.タイトル名が検索キー.Location = New System.Drawing.Point(88, 36)
        Me.タイトル名が検索キー.Name = "タイトル名が検索キー"
        Me.タイトル名が検索キー.Size = New System.Drawing.Size(124, 16)
        Me.タイトル名が検索キー.TabIndex = 4
        Me.タイトル名が検索キー.TabStop = True
        Me.タイトル名が検索キー.Text = "タイトル名が検索キー"
        Me.タイトル名が検索キー.UseVisualStyleBackColor = True
        '
        'ファイル名が検索キー
        '
        Me.ファイル名が検索キー.AutoSize = True
        Me.ファイル名が検索キー.Checked = True
        Me.ファイル名が検索キー.Location = New System.Drawing.Point(88, 19)
        Me.ファイル名が検索キー.Name = "ファイル名が検索キー"
        Me.ファイル名が検索キー.Size = New System.Drawing.Size(123, 16)
        Me.ファイル名が検索キー.TabIndex = 3
        Me.ファイル名が検索キー.TabStop = True
        Me.ファイル名が検索キー.Text = "ファイル名が検索キー"
        Me.ファイル名が検索キー.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "検索キー"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '検索キー入力
        '
        Me.検索キー入力.Location = New System.Drawing.Point(61, 58)
        Me.検索キー入力.Name = "検索キー入力"
        Me.検索キー入力.Size = New System.Drawing.Size(190, 19)
        Me.検索キー入力.TabIndex = 1
        '
        '登録件数表示
        '
        Me.登録件数表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.登録件数表示.Location = New System.Drawing.Point(790, 72)
        Me.登録件数表示.Name = "登録件数表示"
        Me.登録件数表示.Size = New System.Drawing.Size(57, 15)
        Me.登録件数表示.TabIndex = 7
        Me.登録件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '検索件数表示
        '
        Me.検索件数表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.検索件数表示.Location = New System.Drawing.Point(578, 73)
        Me.検索件数表示.Name = "検索件数表示"
        Me.検索件数表示.Size = New System.Drawing.Size(54, 15)
        Me.検索件数表示.TabIndex = 6
        Me.検索件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(680, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "ライブラリー登録件数"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(486, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "見つかった件数"
        '
        'ライブラリ検索ボタン
        '
        Me.ライブラリ検索ボタン.BackColor = System.Drawing.Color.Gold
        Me.ライブラリ検索ボタン.Location = New System.Drawing.Point(3, 6)
        Me.ライブラリ検索ボタン.Name = "ライブラリ検索ボタン"
        Me.ライブラリ検索ボタン.Size = New System.Drawing.Size(124, 61)
        Me.ライブラリ検索ボタン.TabIndex = 0
        Me.ライブラリ検索ボタン.Text = "ライブラリ検索"
        Me.ライブラリ検索ボタン.UseVisualStyleBackColor = False
        '
        'ListView1
        '
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(74, 442)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.TabIndex = 1
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "拡張子"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = ""
        Me.ColumnHeader2.Width = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.エミュレータ名指定変更ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(214, 26)
        '
        'エミュレータ名指定変更ToolStripMenuItem
        '
        Me.エミュレータ名指定変更ToolStripMenuItem.Name = "エミュレータ名指定変更ToolStripMenuItem"
        Me.エミュレータ名指定変更ToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.エミュレータ名指定変更ToolStripMenuItem.Text = "エミュレータ名指定/変更"
        '
        'ListView2
        '
        Me.ListView2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView2.CheckBoxes = True
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader4})
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.Location = New System.Drawing.Point(-2, 1)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(791, 442)
        Me.ListView2.TabIndex = 0
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "No."
        Me.ColumnHeader3.Width = 55
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "ファイル名"
        Me.ColumnHeader5.Width = 200
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "拡張子"
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "タイトル名/長さ"
        Me.ColumnHeader7.Width = 200
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "最終更新日時"
        Me.ColumnHeader8.Width = 120
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "ファイルサイズ"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader9.Width = 90
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "CRC"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(61, 4)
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
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.SplitContainer1)
        Me.Panel2.Location = New System.Drawing.Point(1, 98)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(867, 442)
        Me.Panel2.TabIndex = 2
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListView2)
        Me.SplitContainer1.Size = New System.Drawing.Size(867, 442)
        Me.SplitContainer1.SplitterDistance = 74
        Me.SplitContainer1.TabIndex = 0
        '
        'ライブラリ検索
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(870, 557)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ライブラリ検索"
        Me.Text = "ゲーム・ライブラリー検索"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 検索キー入力 As System.Windows.Forms.TextBox
    Friend WithEvents ライブラリ検索ボタン As System.Windows.Forms.Button
    Friend WithEvents 登録件数表示 As System.Windows.Forms.Label
    Friend WithEvents 検索件数表示 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents エミュレータ名指定変更ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Process1 As System.Diagnostics.Process
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ライブラリ読込ボタン As System.Windows.Forms.Button
    Friend WithEvents タイトル名が検索キー As System.Windows.Forms.RadioButton
    Friend WithEvents ファイル名が検索キー As System.Windows.Forms.RadioButton
    Friend WithEvents チェック分をお気に入りに追加ボタン As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents チェック分を指定フォルダに移動 As System.Windows.Forms.Button
    Friend WithEvents チェック分を指定フォルダにコピー As System.Windows.Forms.Button
    Friend WithEvents すべてチェック As System.Windows.Forms.CheckBox
    Friend WithEvents 用途名表示 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
End Class
