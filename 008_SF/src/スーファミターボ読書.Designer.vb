<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class スーファミターボ読書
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(スーファミターボ読書))
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Button_情報取得 = New System.Windows.Forms.Button()
        Me.Button_読込 = New System.Windows.Forms.Button()
        Me.Button_書込 = New System.Windows.Forms.Button()
        Me.Label_ST_R_CRC = New System.Windows.Forms.Label()
        Me.CheckBox_保存 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label_ST_W_CRC = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.ListView1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(12, 12)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(340, 65)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "SIDE"
        Me.ColumnHeader1.Width = 38
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "タイトル"
        Me.ColumnHeader2.Width = 120
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "ID"
        Me.ColumnHeader3.Width = 50
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "INDEX"
        Me.ColumnHeader4.Width = 45
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "ROM"
        Me.ColumnHeader5.Width = 40
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "SRAM"
        Me.ColumnHeader6.Width = 40
        '
        'Button_情報取得
        '
        Me.Button_情報取得.Location = New System.Drawing.Point(12, 101)
        Me.Button_情報取得.Name = "Button_情報取得"
        Me.Button_情報取得.Size = New System.Drawing.Size(104, 23)
        Me.Button_情報取得.TabIndex = 1
        Me.Button_情報取得.Text = "ゲーム情報取得"
        Me.Button_情報取得.UseVisualStyleBackColor = True
        '
        'Button_読込
        '
        Me.Button_読込.Enabled = False
        Me.Button_読込.Location = New System.Drawing.Point(148, 101)
        Me.Button_読込.Name = "Button_読込"
        Me.Button_読込.Size = New System.Drawing.Size(96, 23)
        Me.Button_読込.TabIndex = 2
        Me.Button_読込.Text = "読込"
        Me.Button_読込.UseVisualStyleBackColor = True
        '
        'Button_書込
        '
        Me.Button_書込.Enabled = False
        Me.Button_書込.Location = New System.Drawing.Point(250, 101)
        Me.Button_書込.Name = "Button_書込"
        Me.Button_書込.Size = New System.Drawing.Size(102, 23)
        Me.Button_書込.TabIndex = 3
        Me.Button_書込.Text = "書込"
        Me.Button_書込.UseVisualStyleBackColor = True
        '
        'Label_ST_R_CRC
        '
        Me.Label_ST_R_CRC.AutoSize = True
        Me.Label_ST_R_CRC.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_ST_R_CRC.Location = New System.Drawing.Point(187, 86)
        Me.Label_ST_R_CRC.Name = "Label_ST_R_CRC"
        Me.Label_ST_R_CRC.Size = New System.Drawing.Size(53, 12)
        Me.Label_ST_R_CRC.TabIndex = 4
        Me.Label_ST_R_CRC.Text = "--------"
        '
        'CheckBox_保存
        '
        Me.CheckBox_保存.AutoSize = True
        Me.CheckBox_保存.Checked = True
        Me.CheckBox_保存.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_保存.Location = New System.Drawing.Point(148, 131)
        Me.CheckBox_保存.Name = "CheckBox_保存"
        Me.CheckBox_保存.Size = New System.Drawing.Size(48, 16)
        Me.CheckBox_保存.TabIndex = 5
        Me.CheckBox_保存.Text = "保存"
        Me.CheckBox_保存.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(146, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "CRC :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(248, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "CRC :"
        '
        'Label_ST_W_CRC
        '
        Me.Label_ST_W_CRC.AutoSize = True
        Me.Label_ST_W_CRC.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_ST_W_CRC.Location = New System.Drawing.Point(289, 86)
        Me.Label_ST_W_CRC.Name = "Label_ST_W_CRC"
        Me.Label_ST_W_CRC.Size = New System.Drawing.Size(53, 12)
        Me.Label_ST_W_CRC.TabIndex = 7
        Me.Label_ST_W_CRC.Text = "--------"
        '
        'スーファミターボ読書
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(362, 159)
        Me.Controls.Add(Me.Label_ST_W_CRC)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CheckBox_保存)
        Me.Controls.Add(Me.Label_ST_R_CRC)
        Me.Controls.Add(Me.Button_書込)
        Me.Controls.Add(Me.Button_読込)
        Me.Controls.Add(Me.Button_情報取得)
        Me.Controls.Add(Me.ListView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "スーファミターボ読書"
        Me.Text = "スーファミターボ セーブデータ読込/書込"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Button_情報取得 As System.Windows.Forms.Button
    Friend WithEvents Button_読込 As System.Windows.Forms.Button
    Friend WithEvents Button_書込 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label_ST_R_CRC As System.Windows.Forms.Label
    Friend WithEvents CheckBox_保存 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label_ST_W_CRC As System.Windows.Forms.Label
End Class
