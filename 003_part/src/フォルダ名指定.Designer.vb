<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class フォルダ名指定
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
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.フォルダー名をリストからToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.登録ボタン = New System.Windows.Forms.Button
        Me.フォルダ名入力 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader17})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(12, 74)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(314, 275)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.TabIndex = 3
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
        Me.ColumnHeader17.Text = "フォルダ名"
        Me.ColumnHeader17.Width = 250
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.フォルダー名をリストからToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(245, 26)
        '
        'フォルダー名をリストからToolStripMenuItem
        '
        Me.フォルダー名をリストからToolStripMenuItem.Name = "フォルダー名をリストからToolStripMenuItem"
        Me.フォルダー名をリストからToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.フォルダー名をリストからToolStripMenuItem.Text = "リストからフォルダー名を削除"
        '
        '登録ボタン
        '
        Me.登録ボタン.BackColor = System.Drawing.Color.Gold
        Me.登録ボタン.Location = New System.Drawing.Point(17, 8)
        Me.登録ボタン.Name = "登録ボタン"
        Me.登録ボタン.Size = New System.Drawing.Size(81, 24)
        Me.登録ボタン.TabIndex = 4
        Me.登録ボタン.Text = "登録ボタン"
        Me.登録ボタン.UseVisualStyleBackColor = False
        '
        'フォルダ名入力
        '
        Me.フォルダ名入力.AllowDrop = True
        Me.フォルダ名入力.BackColor = System.Drawing.Color.Gold
        Me.フォルダ名入力.Location = New System.Drawing.Point(74, 40)
        Me.フォルダ名入力.Name = "フォルダ名入力"
        Me.フォルダ名入力.Size = New System.Drawing.Size(165, 19)
        Me.フォルダ名入力.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "フォルダ名"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Gold
        Me.Button1.Location = New System.Drawing.Point(245, 37)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(52, 24)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "参照"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'フォルダ名指定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(338, 361)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.フォルダ名入力)
        Me.Controls.Add(Me.登録ボタン)
        Me.Controls.Add(Me.ListView1)
        Me.Name = "フォルダ名指定"
        Me.Text = "フォルダ名指定"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 登録ボタン As System.Windows.Forms.Button
    Friend WithEvents フォルダ名入力 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents フォルダー名をリストからToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
