<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ＭＰ３設定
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.出力ビットレートメニュー = New System.Windows.Forms.ComboBox
        Me.出力最小ビットレートメニュー = New System.Windows.Forms.ComboBox
        Me.出力最大ビットレートメニュー = New System.Windows.Forms.ComboBox
        Me.VBRクオリティメニュー = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.キャンセルボタン = New System.Windows.Forms.Button
        Me.ＯＫボタン = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(17, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(139, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "出力ビットレート"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(60, 187)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 22)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "VBRクオリティ"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(60, 151)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(131, 22)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "出力最大ビットレート"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(60, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(131, 22)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "出力最小ビットレート"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(71, 83)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(111, 16)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "ＶＢＲを使用する"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        '出力ビットレートメニュー
        '
        Me.出力ビットレートメニュー.BackColor = System.Drawing.Color.Gold
        Me.出力ビットレートメニュー.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.出力ビットレートメニュー.FormattingEnabled = True
        Me.出力ビットレートメニュー.Location = New System.Drawing.Point(202, 33)
        Me.出力ビットレートメニュー.Name = "出力ビットレートメニュー"
        Me.出力ビットレートメニュー.Size = New System.Drawing.Size(113, 20)
        Me.出力ビットレートメニュー.TabIndex = 5
        '
        '出力最小ビットレートメニュー
        '
        Me.出力最小ビットレートメニュー.BackColor = System.Drawing.Color.Gold
        Me.出力最小ビットレートメニュー.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.出力最小ビットレートメニュー.FormattingEnabled = True
        Me.出力最小ビットレートメニュー.Location = New System.Drawing.Point(202, 114)
        Me.出力最小ビットレートメニュー.Name = "出力最小ビットレートメニュー"
        Me.出力最小ビットレートメニュー.Size = New System.Drawing.Size(113, 20)
        Me.出力最小ビットレートメニュー.TabIndex = 6
        '
        '出力最大ビットレートメニュー
        '
        Me.出力最大ビットレートメニュー.BackColor = System.Drawing.Color.Gold
        Me.出力最大ビットレートメニュー.FormattingEnabled = True
        Me.出力最大ビットレートメニュー.Location = New System.Drawing.Point(148, 89)
        Me.出力最大ビットレートメニュー.Name = "出力最大ビットレートメニュー"
        Me.出力最大ビットレートメニュー.Size = New System.Drawing.Size(113, 20)
        Me.出力最大ビットレートメニュー.TabIndex = 7
        '
        'VBRクオリティメニュー
        '
        Me.VBRクオリティメニュー.BackColor = System.Drawing.Color.Gold
        Me.VBRクオリティメニュー.FormattingEnabled = True
        Me.VBRクオリティメニュー.Location = New System.Drawing.Point(148, 124)
        Me.VBRクオリティメニュー.Name = "VBRクオリティメニュー"
        Me.VBRクオリティメニュー.Size = New System.Drawing.Size(166, 20)
        Me.VBRクオリティメニュー.TabIndex = 8
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox1.Controls.Add(Me.キャンセルボタン)
        Me.GroupBox1.Controls.Add(Me.ＯＫボタン)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(35, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(374, 261)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ＭＰ３出力設定"
        '
        'キャンセルボタン
        '
        Me.キャンセルボタン.Location = New System.Drawing.Point(202, 224)
        Me.キャンセルボタン.Name = "キャンセルボタン"
        Me.キャンセルボタン.Size = New System.Drawing.Size(78, 21)
        Me.キャンセルボタン.TabIndex = 2
        Me.キャンセルボタン.Text = "キャンセル"
        Me.キャンセルボタン.UseVisualStyleBackColor = True
        '
        'ＯＫボタン
        '
        Me.ＯＫボタン.Location = New System.Drawing.Point(69, 224)
        Me.ＯＫボタン.Name = "ＯＫボタン"
        Me.ＯＫボタン.Size = New System.Drawing.Size(78, 21)
        Me.ＯＫボタン.TabIndex = 1
        Me.ＯＫボタン.Text = "ＯＫ"
        Me.ＯＫボタン.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.VBRクオリティメニュー)
        Me.GroupBox2.Controls.Add(Me.出力最大ビットレートメニュー)
        Me.GroupBox2.Location = New System.Drawing.Point(19, 51)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(330, 160)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ＶＢＲの指定"
        '
        'ＭＰ３設定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(427, 293)
        Me.Controls.Add(Me.出力最小ビットレートメニュー)
        Me.Controls.Add(Me.出力ビットレートメニュー)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ＭＰ３設定"
        Me.Text = "MP3設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents 出力ビットレートメニュー As System.Windows.Forms.ComboBox
    Friend WithEvents 出力最小ビットレートメニュー As System.Windows.Forms.ComboBox
    Friend WithEvents 出力最大ビットレートメニュー As System.Windows.Forms.ComboBox
    Friend WithEvents VBRクオリティメニュー As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents キャンセルボタン As System.Windows.Forms.Button
    Friend WithEvents ＯＫボタン As System.Windows.Forms.Button
End Class
