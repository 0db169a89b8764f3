Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 重複チェック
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(重複チェック))
        Me.ListView3 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.このファイルを削除するToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.チェックマーク分のファイルを全て削除する = New System.Windows.Forms.Button
        Me.経過時間表示 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.チェック中止ボタン = New System.Windows.Forms.Button
        Me.チェック中表示 = New System.Windows.Forms.Label
        Me.重複全件数表示 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.チェック全件数表示 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.重複チェック開始ボタン = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView3
        '
        Me.ListView3.AllowDrop = True
        Me.ListView3.CheckBoxes = True
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader5, Me.ColumnHeader8, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader4, Me.ColumnHeader2, Me.ColumnHeader9})
        Me.ListView3.FullRowSelect = True
        Me.ListView3.GridLines = True
        Me.ListView3.Location = New System.Drawing.Point(698, 29)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(13, 16)
        Me.ListView3.TabIndex = 3
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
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
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "CRC"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "バイトサイズ"
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "重複"
        '
        'ListView1
        '
        Me.ListView1.AllowDrop = True
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(736, 633)
        Me.ListView1.TabIndex = 4
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "No."
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "ファイル名"
        Me.ColumnHeader11.Width = 140
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "拡張子"
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "タイトル名/長さ"
        Me.ColumnHeader13.Width = 180
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "最終更新日時"
        Me.ColumnHeader14.Width = 120
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "ファイルサイズ"
        Me.ColumnHeader15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader15.Width = 90
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "CRC"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.このファイルを削除するToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(209, 26)
        '
        'このファイルを削除するToolStripMenuItem
        '
        Me.このファイルを削除するToolStripMenuItem.Name = "このファイルを削除するToolStripMenuItem"
        Me.このファイルを削除するToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.このファイルを削除するToolStripMenuItem.Text = "このファイルを削除する"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.Controls.Add(Me.チェックマーク分のファイルを全て削除する)
        Me.Panel1.Controls.Add(Me.経過時間表示)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.チェック中止ボタン)
        Me.Panel1.Controls.Add(Me.チェック中表示)
        Me.Panel1.Controls.Add(Me.重複全件数表示)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.チェック全件数表示)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.重複チェック開始ボタン)
        Me.Panel1.Controls.Add(Me.ListView3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(735, 711)
        Me.Panel1.TabIndex = 5
        '
        'チェックマーク分のファイルを全て削除する
        '
        Me.チェックマーク分のファイルを全て削除する.BackColor = System.Drawing.Color.Gold
        Me.チェックマーク分のファイルを全て削除する.Location = New System.Drawing.Point(302, 15)
        Me.チェックマーク分のファイルを全て削除する.Name = "チェックマーク分のファイルを全て削除する"
        Me.チェックマーク分のファイルを全て削除する.Size = New System.Drawing.Size(218, 25)
        Me.チェックマーク分のファイルを全て削除する.TabIndex = 12
        Me.チェックマーク分のファイルを全て削除する.Text = "チェックマーク分のファイルを全て削除する"
        Me.チェックマーク分のファイルを全て削除する.UseVisualStyleBackColor = False
        '
        '経過時間表示
        '
        Me.経過時間表示.BackColor = System.Drawing.Color.SkyBlue
        Me.経過時間表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.経過時間表示.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.経過時間表示.Location = New System.Drawing.Point(154, 57)
        Me.経過時間表示.Name = "経過時間表示"
        Me.経過時間表示.Size = New System.Drawing.Size(65, 20)
        Me.経過時間表示.TabIndex = 11
        Me.経過時間表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(96, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "経過時間"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(229, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(315, 12)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "重複ファイル一覧表(連続している同一色が重複を表します)"
        '
        'チェック中止ボタン
        '
        Me.チェック中止ボタン.Location = New System.Drawing.Point(124, 15)
        Me.チェック中止ボタン.Name = "チェック中止ボタン"
        Me.チェック中止ボタン.Size = New System.Drawing.Size(71, 26)
        Me.チェック中止ボタン.TabIndex = 5
        Me.チェック中止ボタン.Text = "チェック中止"
        Me.チェック中止ボタン.UseVisualStyleBackColor = True
        '
        'チェック中表示
        '
        Me.チェック中表示.AutoSize = True
        Me.チェック中表示.BackColor = System.Drawing.Color.Yellow
        Me.チェック中表示.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.チェック中表示.Location = New System.Drawing.Point(25, 58)
        Me.チェック中表示.Name = "チェック中表示"
        Me.チェック中表示.Size = New System.Drawing.Size(67, 15)
        Me.チェック中表示.TabIndex = 8
        Me.チェック中表示.Text = "チェック中"
        Me.チェック中表示.Visible = False
        '
        '重複全件数表示
        '
        Me.重複全件数表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重複全件数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重複全件数表示.Location = New System.Drawing.Point(621, 57)
        Me.重複全件数表示.Name = "重複全件数表示"
        Me.重複全件数表示.Size = New System.Drawing.Size(58, 15)
        Me.重複全件数表示.TabIndex = 7
        Me.重複全件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(550, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "重複全件数"
        '
        'チェック全件数表示
        '
        Me.チェック全件数表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.チェック全件数表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.チェック全件数表示.Location = New System.Drawing.Point(621, 26)
        Me.チェック全件数表示.Name = "チェック全件数表示"
        Me.チェック全件数表示.Size = New System.Drawing.Size(58, 15)
        Me.チェック全件数表示.TabIndex = 6
        Me.チェック全件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(543, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 12)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "チェック全件数"
        '
        '重複チェック開始ボタン
        '
        Me.重複チェック開始ボタン.BackColor = System.Drawing.SystemColors.Window
        Me.重複チェック開始ボタン.Location = New System.Drawing.Point(8, 11)
        Me.重複チェック開始ボタン.Name = "重複チェック開始ボタン"
        Me.重複チェック開始ボタン.Size = New System.Drawing.Size(110, 34)
        Me.重複チェック開始ボタン.TabIndex = 4
        Me.重複チェック開始ボタン.Text = "重複チェック開始"
        Me.重複チェック開始ボタン.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.ListView1)
        Me.Panel2.Location = New System.Drawing.Point(-1, 81)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(736, 633)
        Me.Panel2.TabIndex = 6
        '
        '重複チェック
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(735, 711)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "重複チェック"
        Me.Text = "重複ファイルチェック"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents 重複チェック開始ボタン As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents チェック全件数表示 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 重複全件数表示 As System.Windows.Forms.Label
    Friend WithEvents チェック中止ボタン As System.Windows.Forms.Button
    Friend WithEvents チェック中表示 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 経過時間表示 As System.Windows.Forms.Label
    Friend WithEvents チェックマーク分のファイルを全て削除する As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents このファイルを削除するToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
