<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 用途名編集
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(用途名編集))
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.用途名削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.用途名変更ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.登録ボタン = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.用途名入力 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader17})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(2, 83)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(220, 230)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.TabIndex = 2
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "No."
        Me.ColumnHeader9.Width = 30
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "用途名称"
        Me.ColumnHeader17.Width = 180
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.用途名削除ToolStripMenuItem, Me.用途名変更ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(137, 48)
        '
        '用途名削除ToolStripMenuItem
        '
        Me.用途名削除ToolStripMenuItem.Name = "用途名削除ToolStripMenuItem"
        Me.用途名削除ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.用途名削除ToolStripMenuItem.Text = "用途名削除"
        '
        '用途名変更ToolStripMenuItem
        '
        Me.用途名変更ToolStripMenuItem.Name = "用途名変更ToolStripMenuItem"
        Me.用途名変更ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.用途名変更ToolStripMenuItem.Text = "用途名変更"
        '
        '登録ボタン
        '
        Me.登録ボタン.BackColor = System.Drawing.Color.Gold
        Me.登録ボタン.Location = New System.Drawing.Point(12, 3)
        Me.登録ボタン.Name = "登録ボタン"
        Me.登録ボタン.Size = New System.Drawing.Size(81, 24)
        Me.登録ボタン.TabIndex = 3
        Me.登録ボタン.Text = "登録ボタン"
        Me.登録ボタン.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "用途名称"
        '
        '用途名入力
        '
        Me.用途名入力.BackColor = System.Drawing.Color.Gold
        Me.用途名入力.Location = New System.Drawing.Point(68, 29)
        Me.用途名入力.Name = "用途名入力"
        Me.用途名入力.Size = New System.Drawing.Size(122, 19)
        Me.用途名入力.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "選択は行をクリック下さい"
        '
        '用途名編集
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(226, 312)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.用途名入力)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.登録ボタン)
        Me.Controls.Add(Me.ListView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "用途名編集"
        Me.Text = "用途名編集"
        Me.TopMost = True
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 登録ボタン As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 用途名入力 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 用途名削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 用途名変更ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
