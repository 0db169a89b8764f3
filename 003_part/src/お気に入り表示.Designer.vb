<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class お気に入り表示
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(お気に入り表示))
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.タイトルの変更ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.お気に入りデータ件数表示 = New System.Windows.Forms.Label()
        Me.チェック分をリストから削除 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ライブラリ名表示 = New System.Windows.Forms.Label()
        Me.ショットカット作成ボタン = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader5, Me.ColumnHeader8, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader2})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(-3, 54)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(753, 395)
        Me.ListView1.TabIndex = 3
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "No."
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "ファイル名"
        Me.ColumnHeader3.Width = 183
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "拡張子"
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "タイトル名/長さ"
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "最終更新日時"
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "ファイルサイズ"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "CRC"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.タイトルの変更ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(161, 26)
        '
        'タイトルの変更ToolStripMenuItem
        '
        Me.タイトルの変更ToolStripMenuItem.Name = "タイトルの変更ToolStripMenuItem"
        Me.タイトルの変更ToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.タイトルの変更ToolStripMenuItem.Text = "タイトルの変更"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(597, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "お気に入り件数"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'お気に入りデータ件数表示
        '
        Me.お気に入りデータ件数表示.BackColor = System.Drawing.Color.GreenYellow
        Me.お気に入りデータ件数表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.お気に入りデータ件数表示.Location = New System.Drawing.Point(683, 29)
        Me.お気に入りデータ件数表示.Name = "お気に入りデータ件数表示"
        Me.お気に入りデータ件数表示.Size = New System.Drawing.Size(52, 19)
        Me.お気に入りデータ件数表示.TabIndex = 5
        Me.お気に入りデータ件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'チェック分をリストから削除
        '
        Me.チェック分をリストから削除.Location = New System.Drawing.Point(320, 9)
        Me.チェック分をリストから削除.Name = "チェック分をリストから削除"
        Me.チェック分をリストから削除.Size = New System.Drawing.Size(201, 20)
        Me.チェック分をリストから削除.TabIndex = 24
        Me.チェック分をリストから削除.Text = "チェック分をお気に入りリストから削除"
        Me.チェック分をリストから削除.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(168, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 24)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "行クリックにより指定した" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ＥＸＥが実行されます"
        '
        'ライブラリ名表示
        '
        Me.ライブラリ名表示.BackColor = System.Drawing.Color.Khaki
        Me.ライブラリ名表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ライブラリ名表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ライブラリ名表示.Location = New System.Drawing.Point(10, 2)
        Me.ライブラリ名表示.Name = "ライブラリ名表示"
        Me.ライブラリ名表示.Size = New System.Drawing.Size(152, 49)
        Me.ライブラリ名表示.TabIndex = 26
        Me.ライブラリ名表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ショットカット作成ボタン
        '
        Me.ショットカット作成ボタン.Location = New System.Drawing.Point(628, 6)
        Me.ショットカット作成ボタン.Name = "ショットカット作成ボタン"
        Me.ショットカット作成ボタン.Size = New System.Drawing.Size(107, 20)
        Me.ショットカット作成ボタン.TabIndex = 27
        Me.ショットカット作成ボタン.Text = "ショットカット作成"
        Me.ショットカット作成ボタン.UseVisualStyleBackColor = True
        '
        'お気に入り表示
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(747, 449)
        Me.Controls.Add(Me.ショットカット作成ボタン)
        Me.Controls.Add(Me.ライブラリ名表示)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.チェック分をリストから削除)
        Me.Controls.Add(Me.お気に入りデータ件数表示)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "お気に入り表示"
        Me.Text = "お気に入り表示"
        Me.ContextMenuStrip1.ResumeLayout(False)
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents お気に入りデータ件数表示 As System.Windows.Forms.Label
    Friend WithEvents チェック分をリストから削除 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ライブラリ名表示 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents タイトルの変更ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ショットカット作成ボタン As System.Windows.Forms.Button
End Class
