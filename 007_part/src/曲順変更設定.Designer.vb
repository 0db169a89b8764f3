Imports System.Resources

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 曲順変更設定
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントのクリーンアップを実行するために dispose をオーバーライドします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer


    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
 Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(曲順変更設定))
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.出力NSFファイル名作成ボタン = New System.Windows.Forms.Button()
        Me.総曲数表示 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.設定位置ボタン４ = New System.Windows.Forms.RadioButton()
        Me.設定位置ボタン３ = New System.Windows.Forms.RadioButton()
        Me.設定位置ボタン２ = New System.Windows.Forms.RadioButton()
        Me.設定位置ボタン１ = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.曲順設定入力 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.出力NSFファイル名 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.入力NSFファイル名 = New System.Windows.Forms.Label()
        Me.曲名表示入力 = New System.Windows.Forms.TextBox()
        Me.コピーライト表示入力 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.一括設定ボタン = New System.Windows.Forms.Button()
        Me.アーティスト表示入力 = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.AllowColumnReorder = True
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(16, 329)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(119, 188)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "新曲番"
        Me.ColumnHeader1.Width = 50
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "元曲番"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "入力NSFファイル名"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "出力NSFファイル名"
        '
        '出力NSFファイル名作成ボタン
        '
        Me.出力NSFファイル名作成ボタン.BackColor = System.Drawing.Color.SkyBlue
        Me.出力NSFファイル名作成ボタン.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.出力NSFファイル名作成ボタン.Location = New System.Drawing.Point(183, 266)
        Me.出力NSFファイル名作成ボタン.Name = "出力NSFファイル名作成ボタン"
        Me.出力NSFファイル名作成ボタン.Size = New System.Drawing.Size(239, 37)
        Me.出力NSFファイル名作成ボタン.TabIndex = 5
        Me.出力NSFファイル名作成ボタン.Text = "曲番変更したNSFファイル作成"
        Me.出力NSFファイル名作成ボタン.UseVisualStyleBackColor = False
        '
        '総曲数表示
        '
        Me.総曲数表示.BackColor = System.Drawing.Color.PaleGreen
        Me.総曲数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.総曲数表示.Location = New System.Drawing.Point(128, 275)
        Me.総曲数表示.Name = "総曲数表示"
        Me.総曲数表示.Size = New System.Drawing.Size(31, 18)
        Me.総曲数表示.TabIndex = 26
        Me.総曲数表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(28, 280)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 12)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "作成された総曲数"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Bisque
        Me.GroupBox1.Controls.Add(Me.設定位置ボタン４)
        Me.GroupBox1.Controls.Add(Me.設定位置ボタン３)
        Me.GroupBox1.Controls.Add(Me.設定位置ボタン２)
        Me.GroupBox1.Controls.Add(Me.設定位置ボタン１)
        Me.GroupBox1.Location = New System.Drawing.Point(219, 384)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(108, 104)
        Me.GroupBox1.TabIndex = 33
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "　　　設定位置"
        '
        '設定位置ボタン４
        '
        Me.設定位置ボタン４.AutoSize = True
        Me.設定位置ボタン４.Location = New System.Drawing.Point(18, 83)
        Me.設定位置ボタン４.Name = "設定位置ボタン４"
        Me.設定位置ボタン４.Size = New System.Drawing.Size(79, 16)
        Me.設定位置ボタン４.TabIndex = 3
        Me.設定位置ボタン４.Text = "設定位置４"
        Me.設定位置ボタン４.UseVisualStyleBackColor = True
        '
        '設定位置ボタン３
        '
        Me.設定位置ボタン３.AutoSize = True
        Me.設定位置ボタン３.Location = New System.Drawing.Point(18, 63)
        Me.設定位置ボタン３.Name = "設定位置ボタン３"
        Me.設定位置ボタン３.Size = New System.Drawing.Size(79, 16)
        Me.設定位置ボタン３.TabIndex = 2
        Me.設定位置ボタン３.Text = "設定位置３"
        Me.設定位置ボタン３.UseVisualStyleBackColor = True
        '
        '設定位置ボタン２
        '
        Me.設定位置ボタン２.AutoSize = True
        Me.設定位置ボタン２.Location = New System.Drawing.Point(19, 42)
        Me.設定位置ボタン２.Name = "設定位置ボタン２"
        Me.設定位置ボタン２.Size = New System.Drawing.Size(79, 16)
        Me.設定位置ボタン２.TabIndex = 1
        Me.設定位置ボタン２.Text = "設定位置２"
        Me.設定位置ボタン２.UseVisualStyleBackColor = True
        '
        '設定位置ボタン１
        '
        Me.設定位置ボタン１.AutoSize = True
        Me.設定位置ボタン１.Checked = True
        Me.設定位置ボタン１.Location = New System.Drawing.Point(19, 22)
        Me.設定位置ボタン１.Name = "設定位置ボタン１"
        Me.設定位置ボタン１.Size = New System.Drawing.Size(79, 16)
        Me.設定位置ボタン１.TabIndex = 0
        Me.設定位置ボタン１.TabStop = True
        Me.設定位置ボタン１.Text = "設定位置１"
        Me.設定位置ボタン１.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(162, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 13)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "入力NSFと別ファイルを指定下さい"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(128, 196)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(318, 18)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "元NSFの曲番をカンマで区切って順に入力下さい(例　3,7,1)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.UseCompatibleTextRendering = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 232)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 12)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "曲順設定一括入力"
        '
        '曲順設定入力
        '
        Me.曲順設定入力.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.曲順設定入力.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "曲順設定入力", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.曲順設定入力.Location = New System.Drawing.Point(125, 229)
        Me.曲順設定入力.Name = "曲順設定入力"
        Me.曲順設定入力.Size = New System.Drawing.Size(306, 19)
        Me.曲順設定入力.TabIndex = 38
        Me.曲順設定入力.Text = My.MySettings.Default.曲順設定入力
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(127, 214)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(355, 13)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "1曲目は元の3番曲,2曲目は元の7番曲,3曲目は元の1番曲。"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(27, 310)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(105, 12)
        Me.Label8.TabIndex = 40
        Me.Label8.Text = "作成された曲番リスト"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(207, 329)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(174, 12)
        Me.Label9.TabIndex = 41
        Me.Label9.Text = "NSFファイルメモリーのどの位置に"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(206, 345)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(173, 12)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "曲番リストを入れるかの指定です"
        '
        '出力NSFファイル名
        '
        Me.出力NSFファイル名.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.出力NSFファイル名.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "出力NSFファイル名", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.出力NSFファイル名.Location = New System.Drawing.Point(133, 74)
        Me.出力NSFファイル名.Name = "出力NSFファイル名"
        Me.出力NSFファイル名.Size = New System.Drawing.Size(255, 19)
        Me.出力NSFファイル名.TabIndex = 1
        Me.出力NSFファイル名.Text = My.MySettings.Default.出力NSFファイル名
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(206, 364)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(231, 12)
        Me.Label11.TabIndex = 43
        Me.Label11.Text = "1で不具合があれば2,3,4と変更してみます。"
        '
        '入力NSFファイル名
        '
        Me.入力NSFファイル名.BackColor = System.Drawing.Color.PaleGreen
        Me.入力NSFファイル名.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.入力NSFファイル名.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "入力NSFファイル名", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.入力NSFファイル名.Location = New System.Drawing.Point(132, 20)
        Me.入力NSFファイル名.Name = "入力NSFファイル名"
        Me.入力NSFファイル名.Size = New System.Drawing.Size(255, 21)
        Me.入力NSFファイル名.TabIndex = 44
        Me.入力NSFファイル名.Text = My.MySettings.Default.入力NSFファイル名
        Me.入力NSFファイル名.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '曲名表示入力
        '
        Me.曲名表示入力.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.曲名表示入力.Location = New System.Drawing.Point(133, 104)
        Me.曲名表示入力.Name = "曲名表示入力"
        Me.曲名表示入力.Size = New System.Drawing.Size(255, 19)
        Me.曲名表示入力.TabIndex = 45
        '
        'コピーライト表示入力
        '
        Me.コピーライト表示入力.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.コピーライト表示入力.Location = New System.Drawing.Point(132, 161)
        Me.コピーライト表示入力.Name = "コピーライト表示入力"
        Me.コピーライト表示入力.Size = New System.Drawing.Size(255, 19)
        Me.コピーライト表示入力.TabIndex = 47
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(74, 108)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 12)
        Me.Label12.TabIndex = 48
        Me.Label12.Text = "曲名"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(74, 140)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(57, 12)
        Me.Label13.TabIndex = 49
        Me.Label13.Text = "アーティスト"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(71, 166)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 12)
        Me.Label14.TabIndex = 50
        Me.Label14.Text = "コピーライト"
        '
        '一括設定ボタン
        '
        Me.一括設定ボタン.Location = New System.Drawing.Point(437, 228)
        Me.一括設定ボタン.Name = "一括設定ボタン"
        Me.一括設定ボタン.Size = New System.Drawing.Size(73, 20)
        Me.一括設定ボタン.TabIndex = 51
        Me.一括設定ボタン.Text = "一括設定"
        Me.一括設定ボタン.UseVisualStyleBackColor = True
        '
        'アーティスト表示入力
        '
        Me.アーティスト表示入力.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.アーティスト表示入力.Location = New System.Drawing.Point(133, 133)
        Me.アーティスト表示入力.Name = "アーティスト表示入力"
        Me.アーティスト表示入力.Size = New System.Drawing.Size(255, 19)
        Me.アーティスト表示入力.TabIndex = 52
        '
        '曲順変更設定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(528, 521)
        Me.Controls.Add(Me.アーティスト表示入力)
        Me.Controls.Add(Me.一括設定ボタン)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.コピーライト表示入力)
        Me.Controls.Add(Me.曲名表示入力)
        Me.Controls.Add(Me.入力NSFファイル名)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.曲順設定入力)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.総曲数表示)
        Me.Controls.Add(Me.出力NSFファイル名作成ボタン)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.出力NSFファイル名)
        Me.Controls.Add(Me.ListView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "曲順変更設定"
        Me.Text = "ＮＳＦ曲順変更設定画面 (V1.0)"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents 出力NSFファイル名 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 出力NSFファイル名作成ボタン As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 総曲数表示 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents 設定位置ボタン４ As System.Windows.Forms.RadioButton
    Friend WithEvents 設定位置ボタン３ As System.Windows.Forms.RadioButton
    Friend WithEvents 設定位置ボタン２ As System.Windows.Forms.RadioButton
    Friend WithEvents 設定位置ボタン１ As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 曲順設定入力 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents 入力NSFファイル名 As System.Windows.Forms.Label
    Friend WithEvents 曲名表示入力 As System.Windows.Forms.TextBox
    Friend WithEvents コピーライト表示入力 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents 一括設定ボタン As System.Windows.Forms.Button
    Friend WithEvents アーティスト表示入力 As System.Windows.Forms.TextBox
End Class
