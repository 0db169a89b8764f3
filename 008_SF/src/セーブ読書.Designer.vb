<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class セーブ読書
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(セーブ読書))
        Me.Button_書込 = New System.Windows.Forms.Button()
        Me.ListView_SFM_MENU = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Button_ROM読込 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_R_CRC = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label_W_CRC = New System.Windows.Forms.Label()
        Me.Button2_読込 = New System.Windows.Forms.Button()
        Me.CheckBox_保存 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Button_書込
        '
        Me.Button_書込.Enabled = False
        Me.Button_書込.Location = New System.Drawing.Point(349, 191)
        Me.Button_書込.Name = "Button_書込"
        Me.Button_書込.Size = New System.Drawing.Size(95, 23)
        Me.Button_書込.TabIndex = 0
        Me.Button_書込.Text = "書込"
        Me.Button_書込.UseVisualStyleBackColor = True
        '
        'ListView_SFM_MENU
        '
        Me.ListView_SFM_MENU.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader1, Me.ColumnHeader5, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListView_SFM_MENU.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListView_SFM_MENU.FullRowSelect = True
        Me.ListView_SFM_MENU.GridLines = True
        Me.ListView_SFM_MENU.HideSelection = False
        Me.ListView_SFM_MENU.Location = New System.Drawing.Point(12, 12)
        Me.ListView_SFM_MENU.MultiSelect = False
        Me.ListView_SFM_MENU.Name = "ListView_SFM_MENU"
        Me.ListView_SFM_MENU.Size = New System.Drawing.Size(432, 158)
        Me.ListView_SFM_MENU.TabIndex = 1
        Me.ListView_SFM_MENU.UseCompatibleStateImageBehavior = False
        Me.ListView_SFM_MENU.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "No"
        Me.ColumnHeader4.Width = 30
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "タイトル"
        Me.ColumnHeader1.Width = 200
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "MODE"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Fブロック"
        Me.ColumnHeader2.Width = 67
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Bブロック"
        Me.ColumnHeader3.Width = 67
        '
        'Button_ROM読込
        '
        Me.Button_ROM読込.Location = New System.Drawing.Point(12, 191)
        Me.Button_ROM読込.Name = "Button_ROM読込"
        Me.Button_ROM読込.Size = New System.Drawing.Size(158, 23)
        Me.Button_ROM読込.TabIndex = 2
        Me.Button_ROM読込.Text = "ゲーム情報取得"
        Me.Button_ROM読込.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(248, 176)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "CRC :"
        '
        'Label_R_CRC
        '
        Me.Label_R_CRC.AutoSize = True
        Me.Label_R_CRC.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_R_CRC.Location = New System.Drawing.Point(281, 176)
        Me.Label_R_CRC.Name = "Label_R_CRC"
        Me.Label_R_CRC.Size = New System.Drawing.Size(53, 12)
        Me.Label_R_CRC.TabIndex = 5
        Me.Label_R_CRC.Text = "--------"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(346, 176)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "CRC :"
        '
        'Label_W_CRC
        '
        Me.Label_W_CRC.AutoSize = True
        Me.Label_W_CRC.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_W_CRC.Location = New System.Drawing.Point(381, 176)
        Me.Label_W_CRC.Name = "Label_W_CRC"
        Me.Label_W_CRC.Size = New System.Drawing.Size(53, 12)
        Me.Label_W_CRC.TabIndex = 5
        Me.Label_W_CRC.Text = "--------"
        '
        'Button2_読込
        '
        Me.Button2_読込.Enabled = False
        Me.Button2_読込.Location = New System.Drawing.Point(248, 191)
        Me.Button2_読込.Name = "Button2_読込"
        Me.Button2_読込.Size = New System.Drawing.Size(95, 23)
        Me.Button2_読込.TabIndex = 9
        Me.Button2_読込.Text = "読込"
        Me.Button2_読込.UseVisualStyleBackColor = True
        '
        'CheckBox_保存
        '
        Me.CheckBox_保存.AutoSize = True
        Me.CheckBox_保存.Checked = True
        Me.CheckBox_保存.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_保存.Location = New System.Drawing.Point(250, 220)
        Me.CheckBox_保存.Name = "CheckBox_保存"
        Me.CheckBox_保存.Size = New System.Drawing.Size(48, 16)
        Me.CheckBox_保存.TabIndex = 10
        Me.CheckBox_保存.Text = "保存"
        Me.CheckBox_保存.UseVisualStyleBackColor = True
        '
        'セーブ読書
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(456, 244)
        Me.Controls.Add(Me.CheckBox_保存)
        Me.Controls.Add(Me.Button2_読込)
        Me.Controls.Add(Me.Label_W_CRC)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label_R_CRC)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button_ROM読込)
        Me.Controls.Add(Me.ListView_SFM_MENU)
        Me.Controls.Add(Me.Button_書込)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "セーブ読書"
        Me.Text = "SFメモリ セーブデータ読込/書込"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_書込 As System.Windows.Forms.Button
    Friend WithEvents ListView_SFM_MENU As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button_ROM読込 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label_R_CRC As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label_W_CRC As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button2_読込 As System.Windows.Forms.Button
    Friend WithEvents CheckBox_保存 As System.Windows.Forms.CheckBox
End Class
