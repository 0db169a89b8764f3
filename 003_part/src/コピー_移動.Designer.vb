<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class コピー_移動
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(コピー_移動))
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.コピー_移動開始ボタン = New System.Windows.Forms.Button()
        Me.参照ボタン = New System.Windows.Forms.Button()
        Me.コピー_移動フォルダー名入力 = New System.Windows.Forms.TextBox()
        Me.コピー_移動表示 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.コピー_移動件数表示 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ファイルの内容が同じならばスキップする = New System.Windows.Forms.RadioButton()
        Me.別名に替えて処理する = New System.Windows.Forms.RadioButton()
        Me.処理をスキップする = New System.Windows.Forms.RadioButton()
        Me.無条件に上書きする = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.コピー移動中表示 = New System.Windows.Forms.Label()
        Me.中止ボタン = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader5, Me.ColumnHeader8, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(8, 3)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(789, 550)
        Me.ListView1.TabIndex = 3
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "No."
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "処理結果"
        Me.ColumnHeader2.Width = 70
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "ファイル名"
        Me.ColumnHeader3.Width = 190
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "拡張子"
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "タイトル名/長さ"
        Me.ColumnHeader8.Width = 150
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "更新作成日時"
        Me.ColumnHeader6.Width = 120
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "ファイルサイズ"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 80
        '
        'コピー_移動開始ボタン
        '
        Me.コピー_移動開始ボタン.BackColor = System.Drawing.Color.Gold
        Me.コピー_移動開始ボタン.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.コピー_移動開始ボタン.Location = New System.Drawing.Point(12, 12)
        Me.コピー_移動開始ボタン.Name = "コピー_移動開始ボタン"
        Me.コピー_移動開始ボタン.Size = New System.Drawing.Size(94, 36)
        Me.コピー_移動開始ボタン.TabIndex = 4
        Me.コピー_移動開始ボタン.Text = "コピー開始"
        Me.コピー_移動開始ボタン.UseVisualStyleBackColor = False
        '
        '参照ボタン
        '
        Me.参照ボタン.BackColor = System.Drawing.Color.Gold
        Me.参照ボタン.Location = New System.Drawing.Point(400, 23)
        Me.参照ボタン.Name = "参照ボタン"
        Me.参照ボタン.Size = New System.Drawing.Size(37, 20)
        Me.参照ボタン.TabIndex = 5
        Me.参照ボタン.Text = "参照"
        Me.参照ボタン.UseVisualStyleBackColor = False
        '
        'コピー_移動フォルダー名入力
        '
        Me.コピー_移動フォルダー名入力.BackColor = System.Drawing.Color.Gold
        Me.コピー_移動フォルダー名入力.Location = New System.Drawing.Point(217, 23)
        Me.コピー_移動フォルダー名入力.Name = "コピー_移動フォルダー名入力"
        Me.コピー_移動フォルダー名入力.Size = New System.Drawing.Size(179, 19)
        Me.コピー_移動フォルダー名入力.TabIndex = 6
        '
        'コピー_移動表示
        '
        Me.コピー_移動表示.AutoSize = True
        Me.コピー_移動表示.Location = New System.Drawing.Point(119, 26)
        Me.コピー_移動表示.Name = "コピー_移動表示"
        Me.コピー_移動表示.Size = New System.Drawing.Size(91, 12)
        Me.コピー_移動表示.TabIndex = 7
        Me.コピー_移動表示.Text = "コピー先フォルダ名"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(284, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "件数"
        '
        'コピー_移動件数表示
        '
        Me.コピー_移動件数表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.コピー_移動件数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.コピー_移動件数表示.Location = New System.Drawing.Point(329, 84)
        Me.コピー_移動件数表示.Name = "コピー_移動件数表示"
        Me.コピー_移動件数表示.Size = New System.Drawing.Size(67, 20)
        Me.コピー_移動件数表示.TabIndex = 9
        Me.コピー_移動件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gold
        Me.GroupBox1.Controls.Add(Me.ファイルの内容が同じならばスキップする)
        Me.GroupBox1.Controls.Add(Me.別名に替えて処理する)
        Me.GroupBox1.Controls.Add(Me.処理をスキップする)
        Me.GroupBox1.Controls.Add(Me.無条件に上書きする)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(446, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(356, 94)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "　　コピー/移動先のフォルダーに同じファイル名があった時"
        '
        'ファイルの内容が同じならばスキップする
        '
        Me.ファイルの内容が同じならばスキップする.AutoSize = True
        Me.ファイルの内容が同じならばスキップする.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ファイルの内容が同じならばスキップする.Location = New System.Drawing.Point(12, 56)
        Me.ファイルの内容が同じならばスキップする.Name = "ファイルの内容が同じならばスキップする"
        Me.ファイルの内容が同じならばスキップする.Size = New System.Drawing.Size(331, 16)
        Me.ファイルの内容が同じならばスキップする.TabIndex = 3
        Me.ファイルの内容が同じならばスキップする.Text = "ファイルの内容が同じならばスキップ(移動の場合は移動元は削除)"
        Me.ファイルの内容が同じならばスキップする.UseVisualStyleBackColor = True
        '
        '別名に替えて処理する
        '
        Me.別名に替えて処理する.AutoSize = True
        Me.別名に替えて処理する.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.別名に替えて処理する.Location = New System.Drawing.Point(12, 72)
        Me.別名に替えて処理する.Name = "別名に替えて処理する"
        Me.別名に替えて処理する.Size = New System.Drawing.Size(308, 16)
        Me.別名に替えて処理する.TabIndex = 2
        Me.別名に替えて処理する.Text = "別名を割り当てて書き込む（_nnn)を追加　nnnは数値の追番"
        Me.別名に替えて処理する.UseVisualStyleBackColor = True
        '
        '処理をスキップする
        '
        Me.処理をスキップする.AutoSize = True
        Me.処理をスキップする.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.処理をスキップする.Location = New System.Drawing.Point(11, 22)
        Me.処理をスキップする.Name = "処理をスキップする"
        Me.処理をスキップする.Size = New System.Drawing.Size(269, 16)
        Me.処理をスキップする.TabIndex = 1
        Me.処理をスキップする.Text = "無条件に処理をスキップ(移動の場合移動元は残る)"
        Me.処理をスキップする.UseVisualStyleBackColor = True
        '
        '無条件に上書きする
        '
        Me.無条件に上書きする.AutoSize = True
        Me.無条件に上書きする.Checked = True
        Me.無条件に上書きする.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.無条件に上書きする.Location = New System.Drawing.Point(12, 39)
        Me.無条件に上書きする.Name = "無条件に上書きする"
        Me.無条件に上書きする.Size = New System.Drawing.Size(256, 16)
        Me.無条件に上書きする.TabIndex = 0
        Me.無条件に上書きする.TabStop = True
        Me.無条件に上書きする.Text = "無条件に上書きする(移動の場合移動元は削除)"
        Me.無条件に上書きする.UseVisualStyleBackColor = True
        '
        'コピー移動中表示
        '
        Me.コピー移動中表示.AutoSize = True
        Me.コピー移動中表示.BackColor = System.Drawing.Color.Yellow
        Me.コピー移動中表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.コピー移動中表示.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.コピー移動中表示.Location = New System.Drawing.Point(12, 57)
        Me.コピー移動中表示.Name = "コピー移動中表示"
        Me.コピー移動中表示.Size = New System.Drawing.Size(134, 18)
        Me.コピー移動中表示.TabIndex = 11
        Me.コピー移動中表示.Text = "コピー移動中表示"
        Me.コピー移動中表示.Visible = False
        '
        '中止ボタン
        '
        Me.中止ボタン.BackColor = System.Drawing.Color.Yellow
        Me.中止ボタン.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.中止ボタン.Location = New System.Drawing.Point(160, 54)
        Me.中止ボタン.Name = "中止ボタン"
        Me.中止ボタン.Size = New System.Drawing.Size(92, 25)
        Me.中止ボタン.TabIndex = 12
        Me.中止ボタン.Text = "中止"
        Me.中止ボタン.UseVisualStyleBackColor = False
        Me.中止ボタン.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.ListView1)
        Me.Panel1.Location = New System.Drawing.Point(-4, 112)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(809, 563)
        Me.Panel1.TabIndex = 13
        '
        'コピー_移動
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(806, 675)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.中止ボタン)
        Me.Controls.Add(Me.コピー移動中表示)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.コピー_移動件数表示)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.コピー_移動表示)
        Me.Controls.Add(Me.コピー_移動フォルダー名入力)
        Me.Controls.Add(Me.参照ボタン)
        Me.Controls.Add(Me.コピー_移動開始ボタン)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "コピー_移動"
        Me.Text = "コピー_移動画面"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents コピー_移動開始ボタン As System.Windows.Forms.Button
    Friend WithEvents 参照ボタン As System.Windows.Forms.Button
    Friend WithEvents コピー_移動フォルダー名入力 As System.Windows.Forms.TextBox
    Friend WithEvents コピー_移動表示 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents コピー_移動件数表示 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents 処理をスキップする As System.Windows.Forms.RadioButton
    Friend WithEvents 無条件に上書きする As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents コピー移動中表示 As System.Windows.Forms.Label
    Friend WithEvents 中止ボタン As System.Windows.Forms.Button
    Friend WithEvents 別名に替えて処理する As System.Windows.Forms.RadioButton
    Friend WithEvents ファイルの内容が同じならばスキップする As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
