Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.CheckBox_BMP使用 = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox_bitmap7 = New System.Windows.Forms.TextBox()
        Me.TextBox_bitmap6 = New System.Windows.Forms.TextBox()
        Me.TextBox_bitmap5 = New System.Windows.Forms.TextBox()
        Me.TextBox_bitmap4 = New System.Windows.Forms.TextBox()
        Me.TextBox_bitmap3 = New System.Windows.Forms.TextBox()
        Me.TextBox_bitmap2 = New System.Windows.Forms.TextBox()
        Me.TextBox_bitmap1 = New System.Windows.Forms.TextBox()
        Me.Button_書換 = New System.Windows.Forms.Button()
        Me.Button_クリア7 = New System.Windows.Forms.Button()
        Me.Button_クリア3 = New System.Windows.Forms.Button()
        Me.Button_クリア5 = New System.Windows.Forms.Button()
        Me.Button_クリア1 = New System.Windows.Forms.Button()
        Me.Button_クリア6 = New System.Windows.Forms.Button()
        Me.Button_クリア2 = New System.Windows.Forms.Button()
        Me.Button_クリア4 = New System.Windows.Forms.Button()
        Me.Label_SRAMTOTAL = New System.Windows.Forms.Label()
        Me.Label_ROMTOTAL = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label_SRAMSIZE7 = New System.Windows.Forms.Label()
        Me.Label_ROMSIZE7 = New System.Windows.Forms.Label()
        Me.Label_SRAMSIZE6 = New System.Windows.Forms.Label()
        Me.Label_ROMSIZE6 = New System.Windows.Forms.Label()
        Me.Label_SRAMSIZE5 = New System.Windows.Forms.Label()
        Me.Label_ROMSIZE5 = New System.Windows.Forms.Label()
        Me.Label_SRAMSIZE4 = New System.Windows.Forms.Label()
        Me.Label_ROMSIZE4 = New System.Windows.Forms.Label()
        Me.Label_SRAMSIZE3 = New System.Windows.Forms.Label()
        Me.Label_ROMSIZE3 = New System.Windows.Forms.Label()
        Me.Label_SRAMSIZE2 = New System.Windows.Forms.Label()
        Me.Label_ROMSIZE2 = New System.Windows.Forms.Label()
        Me.Label_SRAMSIZE1 = New System.Windows.Forms.Label()
        Me.Label_ROMSIZE1 = New System.Windows.Forms.Label()
        Me.Label_SRAMSIZE0 = New System.Windows.Forms.Label()
        Me.Label_ROMSIZE0 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label_MODE7 = New System.Windows.Forms.Label()
        Me.Label_MODE6 = New System.Windows.Forms.Label()
        Me.Label_MODE5 = New System.Windows.Forms.Label()
        Me.Label_MODE4 = New System.Windows.Forms.Label()
        Me.Label_MODE3 = New System.Windows.Forms.Label()
        Me.Label_MODE2 = New System.Windows.Forms.Label()
        Me.Label_MODE1 = New System.Windows.Forms.Label()
        Me.Label_MODE0 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label_TITLE7 = New System.Windows.Forms.Label()
        Me.Label_TITLE6 = New System.Windows.Forms.Label()
        Me.Label_TITLE5 = New System.Windows.Forms.Label()
        Me.Label_TITLE4 = New System.Windows.Forms.Label()
        Me.Label_TITLE3 = New System.Windows.Forms.Label()
        Me.Label_TITLE2 = New System.Windows.Forms.Label()
        Me.Label_TITLE1 = New System.Windows.Forms.Label()
        Me.Label_TITLE0 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_index7 = New System.Windows.Forms.TextBox()
        Me.TextBox_index6 = New System.Windows.Forms.TextBox()
        Me.TextBox_index5 = New System.Windows.Forms.TextBox()
        Me.TextBox_index4 = New System.Windows.Forms.TextBox()
        Me.TextBox_index3 = New System.Windows.Forms.TextBox()
        Me.TextBox_index2 = New System.Windows.Forms.TextBox()
        Me.TextBox_index1 = New System.Windows.Forms.TextBox()
        Me.TextBox_index0 = New System.Windows.Forms.TextBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.カメレオンＵＳＢ切断 = New System.Windows.Forms.Button()
        Me.カメレオンＵＳＢ接続 = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.オプションToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.セーブ読み書きToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.バックアップToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SFメモリ復元ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.メニュー吸い出しToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ツクール読込書込ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.スーファミToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.デバッグToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.デバイス読込ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.チップ1C00000ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.チップ2E00000ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ブートセクター読込ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.チップ1C00000ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.チップ2E00000ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ブートセクター書込ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.チップ1C00000ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.チップ2E00000ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.チップ書込ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.チップ1C00000ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.チップ2E00000ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.セクター解除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.チップ1C00000ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.チップ2E00000ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.INDEXバンク設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IO24002407読込ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.リニアモード設定ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.メニューセクター保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ROM情報読込ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ROM読込ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.データ保存ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.経過時間表示 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label14 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CheckBox_BMP使用
        '
        Me.CheckBox_BMP使用.AutoSize = True
        Me.CheckBox_BMP使用.Checked = True
        Me.CheckBox_BMP使用.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_BMP使用.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox_BMP使用.Location = New System.Drawing.Point(247, 26)
        Me.CheckBox_BMP使用.Name = "CheckBox_BMP使用"
        Me.CheckBox_BMP使用.Size = New System.Drawing.Size(108, 16)
        Me.CheckBox_BMP使用.TabIndex = 105
        Me.CheckBox_BMP使用.Text = "MENU用タイトル"
        Me.CheckBox_BMP使用.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(245, 48)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(131, 12)
        Me.Label15.TabIndex = 104
        Me.Label15.Text = "BMP 192×12pixel mono"
        '
        'TextBox_bitmap7
        '
        Me.TextBox_bitmap7.AllowDrop = True
        Me.TextBox_bitmap7.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_bitmap7.Location = New System.Drawing.Point(226, 220)
        Me.TextBox_bitmap7.Name = "TextBox_bitmap7"
        Me.TextBox_bitmap7.Size = New System.Drawing.Size(150, 19)
        Me.TextBox_bitmap7.TabIndex = 103
        '
        'TextBox_bitmap6
        '
        Me.TextBox_bitmap6.AllowDrop = True
        Me.TextBox_bitmap6.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_bitmap6.Location = New System.Drawing.Point(226, 195)
        Me.TextBox_bitmap6.Name = "TextBox_bitmap6"
        Me.TextBox_bitmap6.Size = New System.Drawing.Size(150, 19)
        Me.TextBox_bitmap6.TabIndex = 102
        '
        'TextBox_bitmap5
        '
        Me.TextBox_bitmap5.AllowDrop = True
        Me.TextBox_bitmap5.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_bitmap5.Location = New System.Drawing.Point(226, 170)
        Me.TextBox_bitmap5.Name = "TextBox_bitmap5"
        Me.TextBox_bitmap5.Size = New System.Drawing.Size(150, 19)
        Me.TextBox_bitmap5.TabIndex = 101
        '
        'TextBox_bitmap4
        '
        Me.TextBox_bitmap4.AllowDrop = True
        Me.TextBox_bitmap4.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_bitmap4.Location = New System.Drawing.Point(226, 145)
        Me.TextBox_bitmap4.Name = "TextBox_bitmap4"
        Me.TextBox_bitmap4.Size = New System.Drawing.Size(150, 19)
        Me.TextBox_bitmap4.TabIndex = 100
        '
        'TextBox_bitmap3
        '
        Me.TextBox_bitmap3.AllowDrop = True
        Me.TextBox_bitmap3.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_bitmap3.Location = New System.Drawing.Point(226, 120)
        Me.TextBox_bitmap3.Name = "TextBox_bitmap3"
        Me.TextBox_bitmap3.Size = New System.Drawing.Size(150, 19)
        Me.TextBox_bitmap3.TabIndex = 99
        '
        'TextBox_bitmap2
        '
        Me.TextBox_bitmap2.AllowDrop = True
        Me.TextBox_bitmap2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_bitmap2.Location = New System.Drawing.Point(226, 95)
        Me.TextBox_bitmap2.Name = "TextBox_bitmap2"
        Me.TextBox_bitmap2.Size = New System.Drawing.Size(150, 19)
        Me.TextBox_bitmap2.TabIndex = 98
        '
        'TextBox_bitmap1
        '
        Me.TextBox_bitmap1.AllowDrop = True
        Me.TextBox_bitmap1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_bitmap1.Location = New System.Drawing.Point(226, 70)
        Me.TextBox_bitmap1.Name = "TextBox_bitmap1"
        Me.TextBox_bitmap1.Size = New System.Drawing.Size(150, 19)
        Me.TextBox_bitmap1.TabIndex = 97
        '
        'Button_書換
        '
        Me.Button_書換.Enabled = False
        Me.Button_書換.Location = New System.Drawing.Point(70, 247)
        Me.Button_書換.Name = "Button_書換"
        Me.Button_書換.Size = New System.Drawing.Size(352, 23)
        Me.Button_書換.TabIndex = 96
        Me.Button_書換.Text = "SFメモリ書換"
        Me.Button_書換.UseVisualStyleBackColor = True
        '
        'Button_クリア7
        '
        Me.Button_クリア7.Enabled = False
        Me.Button_クリア7.Location = New System.Drawing.Point(382, 218)
        Me.Button_クリア7.Name = "Button_クリア7"
        Me.Button_クリア7.Size = New System.Drawing.Size(40, 23)
        Me.Button_クリア7.TabIndex = 95
        Me.Button_クリア7.Text = "↑"
        Me.Button_クリア7.UseVisualStyleBackColor = True
        '
        'Button_クリア3
        '
        Me.Button_クリア3.Enabled = False
        Me.Button_クリア3.Location = New System.Drawing.Point(382, 118)
        Me.Button_クリア3.Name = "Button_クリア3"
        Me.Button_クリア3.Size = New System.Drawing.Size(40, 23)
        Me.Button_クリア3.TabIndex = 91
        Me.Button_クリア3.Text = "↑"
        Me.Button_クリア3.UseVisualStyleBackColor = True
        '
        'Button_クリア5
        '
        Me.Button_クリア5.Enabled = False
        Me.Button_クリア5.Location = New System.Drawing.Point(382, 168)
        Me.Button_クリア5.Name = "Button_クリア5"
        Me.Button_クリア5.Size = New System.Drawing.Size(40, 23)
        Me.Button_クリア5.TabIndex = 93
        Me.Button_クリア5.Text = "↑"
        Me.Button_クリア5.UseVisualStyleBackColor = True
        '
        'Button_クリア1
        '
        Me.Button_クリア1.Enabled = False
        Me.Button_クリア1.Location = New System.Drawing.Point(382, 68)
        Me.Button_クリア1.Name = "Button_クリア1"
        Me.Button_クリア1.Size = New System.Drawing.Size(40, 23)
        Me.Button_クリア1.TabIndex = 89
        Me.Button_クリア1.Text = "↑"
        Me.Button_クリア1.UseVisualStyleBackColor = True
        '
        'Button_クリア6
        '
        Me.Button_クリア6.Enabled = False
        Me.Button_クリア6.Location = New System.Drawing.Point(382, 193)
        Me.Button_クリア6.Name = "Button_クリア6"
        Me.Button_クリア6.Size = New System.Drawing.Size(40, 23)
        Me.Button_クリア6.TabIndex = 94
        Me.Button_クリア6.Text = "↑"
        Me.Button_クリア6.UseVisualStyleBackColor = True
        '
        'Button_クリア2
        '
        Me.Button_クリア2.Enabled = False
        Me.Button_クリア2.Location = New System.Drawing.Point(382, 93)
        Me.Button_クリア2.Name = "Button_クリア2"
        Me.Button_クリア2.Size = New System.Drawing.Size(40, 23)
        Me.Button_クリア2.TabIndex = 90
        Me.Button_クリア2.Text = "↑"
        Me.Button_クリア2.UseVisualStyleBackColor = True
        '
        'Button_クリア4
        '
        Me.Button_クリア4.Enabled = False
        Me.Button_クリア4.Location = New System.Drawing.Point(382, 143)
        Me.Button_クリア4.Name = "Button_クリア4"
        Me.Button_クリア4.Size = New System.Drawing.Size(40, 23)
        Me.Button_クリア4.TabIndex = 92
        Me.Button_クリア4.Text = "↑"
        Me.Button_クリア4.UseVisualStyleBackColor = True
        '
        'Label_SRAMTOTAL
        '
        Me.Label_SRAMTOTAL.AutoSize = True
        Me.Label_SRAMTOTAL.Location = New System.Drawing.Point(678, 247)
        Me.Label_SRAMTOTAL.Name = "Label_SRAMTOTAL"
        Me.Label_SRAMTOTAL.Size = New System.Drawing.Size(29, 12)
        Me.Label_SRAMTOTAL.TabIndex = 88
        Me.Label_SRAMTOTAL.Text = "-/16"
        '
        'Label_ROMTOTAL
        '
        Me.Label_ROMTOTAL.AutoSize = True
        Me.Label_ROMTOTAL.Location = New System.Drawing.Point(626, 247)
        Me.Label_ROMTOTAL.Name = "Label_ROMTOTAL"
        Me.Label_ROMTOTAL.Size = New System.Drawing.Size(23, 12)
        Me.Label_ROMTOTAL.TabIndex = 87
        Me.Label_ROMTOTAL.Text = "-/8"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(678, 30)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 12)
        Me.Label13.TabIndex = 73
        Me.Label13.Text = "Bブロック"
        '
        'Label_SRAMSIZE7
        '
        Me.Label_SRAMSIZE7.AutoSize = True
        Me.Label_SRAMSIZE7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_SRAMSIZE7.Location = New System.Drawing.Point(678, 223)
        Me.Label_SRAMSIZE7.Name = "Label_SRAMSIZE7"
        Me.Label_SRAMSIZE7.Size = New System.Drawing.Size(11, 12)
        Me.Label_SRAMSIZE7.TabIndex = 74
        Me.Label_SRAMSIZE7.Text = "-"
        '
        'Label_ROMSIZE7
        '
        Me.Label_ROMSIZE7.AutoSize = True
        Me.Label_ROMSIZE7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_ROMSIZE7.Location = New System.Drawing.Point(613, 223)
        Me.Label_ROMSIZE7.Name = "Label_ROMSIZE7"
        Me.Label_ROMSIZE7.Size = New System.Drawing.Size(11, 12)
        Me.Label_ROMSIZE7.TabIndex = 75
        Me.Label_ROMSIZE7.Text = "-"
        '
        'Label_SRAMSIZE6
        '
        Me.Label_SRAMSIZE6.AutoSize = True
        Me.Label_SRAMSIZE6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_SRAMSIZE6.Location = New System.Drawing.Point(678, 198)
        Me.Label_SRAMSIZE6.Name = "Label_SRAMSIZE6"
        Me.Label_SRAMSIZE6.Size = New System.Drawing.Size(11, 12)
        Me.Label_SRAMSIZE6.TabIndex = 76
        Me.Label_SRAMSIZE6.Text = "-"
        '
        'Label_ROMSIZE6
        '
        Me.Label_ROMSIZE6.AutoSize = True
        Me.Label_ROMSIZE6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_ROMSIZE6.Location = New System.Drawing.Point(613, 198)
        Me.Label_ROMSIZE6.Name = "Label_ROMSIZE6"
        Me.Label_ROMSIZE6.Size = New System.Drawing.Size(11, 12)
        Me.Label_ROMSIZE6.TabIndex = 79
        Me.Label_ROMSIZE6.Text = "-"
        '
        'Label_SRAMSIZE5
        '
        Me.Label_SRAMSIZE5.AutoSize = True
        Me.Label_SRAMSIZE5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_SRAMSIZE5.Location = New System.Drawing.Point(678, 173)
        Me.Label_SRAMSIZE5.Name = "Label_SRAMSIZE5"
        Me.Label_SRAMSIZE5.Size = New System.Drawing.Size(11, 12)
        Me.Label_SRAMSIZE5.TabIndex = 77
        Me.Label_SRAMSIZE5.Text = "-"
        '
        'Label_ROMSIZE5
        '
        Me.Label_ROMSIZE5.AutoSize = True
        Me.Label_ROMSIZE5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_ROMSIZE5.Location = New System.Drawing.Point(613, 173)
        Me.Label_ROMSIZE5.Name = "Label_ROMSIZE5"
        Me.Label_ROMSIZE5.Size = New System.Drawing.Size(11, 12)
        Me.Label_ROMSIZE5.TabIndex = 78
        Me.Label_ROMSIZE5.Text = "-"
        '
        'Label_SRAMSIZE4
        '
        Me.Label_SRAMSIZE4.AutoSize = True
        Me.Label_SRAMSIZE4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_SRAMSIZE4.Location = New System.Drawing.Point(678, 148)
        Me.Label_SRAMSIZE4.Name = "Label_SRAMSIZE4"
        Me.Label_SRAMSIZE4.Size = New System.Drawing.Size(11, 12)
        Me.Label_SRAMSIZE4.TabIndex = 86
        Me.Label_SRAMSIZE4.Text = "-"
        '
        'Label_ROMSIZE4
        '
        Me.Label_ROMSIZE4.AutoSize = True
        Me.Label_ROMSIZE4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_ROMSIZE4.Location = New System.Drawing.Point(613, 148)
        Me.Label_ROMSIZE4.Name = "Label_ROMSIZE4"
        Me.Label_ROMSIZE4.Size = New System.Drawing.Size(11, 12)
        Me.Label_ROMSIZE4.TabIndex = 80
        Me.Label_ROMSIZE4.Text = "-"
        '
        'Label_SRAMSIZE3
        '
        Me.Label_SRAMSIZE3.AutoSize = True
        Me.Label_SRAMSIZE3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_SRAMSIZE3.Location = New System.Drawing.Point(678, 123)
        Me.Label_SRAMSIZE3.Name = "Label_SRAMSIZE3"
        Me.Label_SRAMSIZE3.Size = New System.Drawing.Size(11, 12)
        Me.Label_SRAMSIZE3.TabIndex = 81
        Me.Label_SRAMSIZE3.Text = "-"
        '
        'Label_ROMSIZE3
        '
        Me.Label_ROMSIZE3.AutoSize = True
        Me.Label_ROMSIZE3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_ROMSIZE3.Location = New System.Drawing.Point(613, 123)
        Me.Label_ROMSIZE3.Name = "Label_ROMSIZE3"
        Me.Label_ROMSIZE3.Size = New System.Drawing.Size(11, 12)
        Me.Label_ROMSIZE3.TabIndex = 82
        Me.Label_ROMSIZE3.Text = "-"
        '
        'Label_SRAMSIZE2
        '
        Me.Label_SRAMSIZE2.AutoSize = True
        Me.Label_SRAMSIZE2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_SRAMSIZE2.Location = New System.Drawing.Point(678, 98)
        Me.Label_SRAMSIZE2.Name = "Label_SRAMSIZE2"
        Me.Label_SRAMSIZE2.Size = New System.Drawing.Size(11, 12)
        Me.Label_SRAMSIZE2.TabIndex = 83
        Me.Label_SRAMSIZE2.Text = "-"
        '
        'Label_ROMSIZE2
        '
        Me.Label_ROMSIZE2.AutoSize = True
        Me.Label_ROMSIZE2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_ROMSIZE2.Location = New System.Drawing.Point(613, 98)
        Me.Label_ROMSIZE2.Name = "Label_ROMSIZE2"
        Me.Label_ROMSIZE2.Size = New System.Drawing.Size(11, 12)
        Me.Label_ROMSIZE2.TabIndex = 84
        Me.Label_ROMSIZE2.Text = "-"
        '
        'Label_SRAMSIZE1
        '
        Me.Label_SRAMSIZE1.AutoSize = True
        Me.Label_SRAMSIZE1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_SRAMSIZE1.Location = New System.Drawing.Point(678, 73)
        Me.Label_SRAMSIZE1.Name = "Label_SRAMSIZE1"
        Me.Label_SRAMSIZE1.Size = New System.Drawing.Size(11, 12)
        Me.Label_SRAMSIZE1.TabIndex = 85
        Me.Label_SRAMSIZE1.Text = "-"
        '
        'Label_ROMSIZE1
        '
        Me.Label_ROMSIZE1.AutoSize = True
        Me.Label_ROMSIZE1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_ROMSIZE1.Location = New System.Drawing.Point(613, 73)
        Me.Label_ROMSIZE1.Name = "Label_ROMSIZE1"
        Me.Label_ROMSIZE1.Size = New System.Drawing.Size(11, 12)
        Me.Label_ROMSIZE1.TabIndex = 71
        Me.Label_ROMSIZE1.Text = "-"
        '
        'Label_SRAMSIZE0
        '
        Me.Label_SRAMSIZE0.AutoSize = True
        Me.Label_SRAMSIZE0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_SRAMSIZE0.Location = New System.Drawing.Point(678, 48)
        Me.Label_SRAMSIZE0.Name = "Label_SRAMSIZE0"
        Me.Label_SRAMSIZE0.Size = New System.Drawing.Size(11, 12)
        Me.Label_SRAMSIZE0.TabIndex = 72
        Me.Label_SRAMSIZE0.Text = "-"
        '
        'Label_ROMSIZE0
        '
        Me.Label_ROMSIZE0.AutoSize = True
        Me.Label_ROMSIZE0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_ROMSIZE0.Location = New System.Drawing.Point(613, 48)
        Me.Label_ROMSIZE0.Name = "Label_ROMSIZE0"
        Me.Label_ROMSIZE0.Size = New System.Drawing.Size(11, 12)
        Me.Label_ROMSIZE0.TabIndex = 70
        Me.Label_ROMSIZE0.Text = "-"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(613, 30)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 12)
        Me.Label12.TabIndex = 69
        Me.Label12.Text = "Fブロック"
        '
        'Label_MODE7
        '
        Me.Label_MODE7.AutoSize = True
        Me.Label_MODE7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_MODE7.Location = New System.Drawing.Point(566, 223)
        Me.Label_MODE7.Name = "Label_MODE7"
        Me.Label_MODE7.Size = New System.Drawing.Size(29, 12)
        Me.Label_MODE7.TabIndex = 68
        Me.Label_MODE7.Text = "----"
        '
        'Label_MODE6
        '
        Me.Label_MODE6.AutoSize = True
        Me.Label_MODE6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_MODE6.Location = New System.Drawing.Point(566, 198)
        Me.Label_MODE6.Name = "Label_MODE6"
        Me.Label_MODE6.Size = New System.Drawing.Size(29, 12)
        Me.Label_MODE6.TabIndex = 67
        Me.Label_MODE6.Text = "----"
        '
        'Label_MODE5
        '
        Me.Label_MODE5.AutoSize = True
        Me.Label_MODE5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_MODE5.Location = New System.Drawing.Point(566, 173)
        Me.Label_MODE5.Name = "Label_MODE5"
        Me.Label_MODE5.Size = New System.Drawing.Size(29, 12)
        Me.Label_MODE5.TabIndex = 66
        Me.Label_MODE5.Text = "----"
        '
        'Label_MODE4
        '
        Me.Label_MODE4.AutoSize = True
        Me.Label_MODE4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_MODE4.Location = New System.Drawing.Point(566, 148)
        Me.Label_MODE4.Name = "Label_MODE4"
        Me.Label_MODE4.Size = New System.Drawing.Size(29, 12)
        Me.Label_MODE4.TabIndex = 65
        Me.Label_MODE4.Text = "----"
        '
        'Label_MODE3
        '
        Me.Label_MODE3.AutoSize = True
        Me.Label_MODE3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_MODE3.Location = New System.Drawing.Point(566, 123)
        Me.Label_MODE3.Name = "Label_MODE3"
        Me.Label_MODE3.Size = New System.Drawing.Size(29, 12)
        Me.Label_MODE3.TabIndex = 64
        Me.Label_MODE3.Text = "----"
        '
        'Label_MODE2
        '
        Me.Label_MODE2.AutoSize = True
        Me.Label_MODE2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_MODE2.Location = New System.Drawing.Point(566, 98)
        Me.Label_MODE2.Name = "Label_MODE2"
        Me.Label_MODE2.Size = New System.Drawing.Size(29, 12)
        Me.Label_MODE2.TabIndex = 63
        Me.Label_MODE2.Text = "----"
        '
        'Label_MODE1
        '
        Me.Label_MODE1.AutoSize = True
        Me.Label_MODE1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_MODE1.Location = New System.Drawing.Point(566, 73)
        Me.Label_MODE1.Name = "Label_MODE1"
        Me.Label_MODE1.Size = New System.Drawing.Size(29, 12)
        Me.Label_MODE1.TabIndex = 62
        Me.Label_MODE1.Text = "----"
        '
        'Label_MODE0
        '
        Me.Label_MODE0.AutoSize = True
        Me.Label_MODE0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_MODE0.Location = New System.Drawing.Point(566, 48)
        Me.Label_MODE0.Name = "Label_MODE0"
        Me.Label_MODE0.Size = New System.Drawing.Size(29, 12)
        Me.Label_MODE0.TabIndex = 61
        Me.Label_MODE0.Text = "----"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(566, 30)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 12)
        Me.Label11.TabIndex = 60
        Me.Label11.Text = "モード"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(429, 30)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 12)
        Me.Label10.TabIndex = 59
        Me.Label10.Text = "ROMタイトル"
        '
        'Label_TITLE7
        '
        Me.Label_TITLE7.AutoSize = True
        Me.Label_TITLE7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_TITLE7.Location = New System.Drawing.Point(429, 223)
        Me.Label_TITLE7.Name = "Label_TITLE7"
        Me.Label_TITLE7.Size = New System.Drawing.Size(101, 12)
        Me.Label_TITLE7.TabIndex = 51
        Me.Label_TITLE7.Text = "----------------"
        '
        'Label_TITLE6
        '
        Me.Label_TITLE6.AutoSize = True
        Me.Label_TITLE6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_TITLE6.Location = New System.Drawing.Point(429, 198)
        Me.Label_TITLE6.Name = "Label_TITLE6"
        Me.Label_TITLE6.Size = New System.Drawing.Size(101, 12)
        Me.Label_TITLE6.TabIndex = 52
        Me.Label_TITLE6.Text = "----------------"
        '
        'Label_TITLE5
        '
        Me.Label_TITLE5.AutoSize = True
        Me.Label_TITLE5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_TITLE5.Location = New System.Drawing.Point(429, 173)
        Me.Label_TITLE5.Name = "Label_TITLE5"
        Me.Label_TITLE5.Size = New System.Drawing.Size(101, 12)
        Me.Label_TITLE5.TabIndex = 53
        Me.Label_TITLE5.Text = "----------------"
        '
        'Label_TITLE4
        '
        Me.Label_TITLE4.AutoSize = True
        Me.Label_TITLE4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_TITLE4.Location = New System.Drawing.Point(429, 148)
        Me.Label_TITLE4.Name = "Label_TITLE4"
        Me.Label_TITLE4.Size = New System.Drawing.Size(101, 12)
        Me.Label_TITLE4.TabIndex = 57
        Me.Label_TITLE4.Text = "----------------"
        '
        'Label_TITLE3
        '
        Me.Label_TITLE3.AutoSize = True
        Me.Label_TITLE3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_TITLE3.Location = New System.Drawing.Point(429, 123)
        Me.Label_TITLE3.Name = "Label_TITLE3"
        Me.Label_TITLE3.Size = New System.Drawing.Size(101, 12)
        Me.Label_TITLE3.TabIndex = 55
        Me.Label_TITLE3.Text = "----------------"
        '
        'Label_TITLE2
        '
        Me.Label_TITLE2.AutoSize = True
        Me.Label_TITLE2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_TITLE2.Location = New System.Drawing.Point(429, 98)
        Me.Label_TITLE2.Name = "Label_TITLE2"
        Me.Label_TITLE2.Size = New System.Drawing.Size(101, 12)
        Me.Label_TITLE2.TabIndex = 54
        Me.Label_TITLE2.Text = "----------------"
        '
        'Label_TITLE1
        '
        Me.Label_TITLE1.AutoSize = True
        Me.Label_TITLE1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_TITLE1.Location = New System.Drawing.Point(429, 73)
        Me.Label_TITLE1.Name = "Label_TITLE1"
        Me.Label_TITLE1.Size = New System.Drawing.Size(101, 12)
        Me.Label_TITLE1.TabIndex = 58
        Me.Label_TITLE1.Text = "----------------"
        '
        'Label_TITLE0
        '
        Me.Label_TITLE0.AutoSize = True
        Me.Label_TITLE0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_TITLE0.Location = New System.Drawing.Point(429, 48)
        Me.Label_TITLE0.Name = "Label_TITLE0"
        Me.Label_TITLE0.Size = New System.Drawing.Size(101, 12)
        Me.Label_TITLE0.TabIndex = 56
        Me.Label_TITLE0.Text = "----------------"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(53, 223)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(11, 12)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "8"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(53, 198)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(11, 12)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "7"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(53, 173)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(11, 12)
        Me.Label6.TabIndex = 44
        Me.Label6.Text = "6"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(53, 148)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(11, 12)
        Me.Label5.TabIndex = 45
        Me.Label5.Text = "5"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(53, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(11, 12)
        Me.Label4.TabIndex = 50
        Me.Label4.Text = "4"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(53, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(11, 12)
        Me.Label3.TabIndex = 46
        Me.Label3.Text = "3"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(53, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(11, 12)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "2"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(107, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(71, 12)
        Me.Label9.TabIndex = 48
        Me.Label9.Text = "SMCファイル"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 12)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "menu / 1"
        '
        'TextBox_index7
        '
        Me.TextBox_index7.AllowDrop = True
        Me.TextBox_index7.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_index7.Enabled = False
        Me.TextBox_index7.Location = New System.Drawing.Point(70, 220)
        Me.TextBox_index7.Name = "TextBox_index7"
        Me.TextBox_index7.ReadOnly = True
        Me.TextBox_index7.Size = New System.Drawing.Size(150, 19)
        Me.TextBox_index7.TabIndex = 41
        '
        'TextBox_index6
        '
        Me.TextBox_index6.AllowDrop = True
        Me.TextBox_index6.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_index6.Enabled = False
        Me.TextBox_index6.Location = New System.Drawing.Point(70, 195)
        Me.TextBox_index6.Name = "TextBox_index6"
        Me.TextBox_index6.ReadOnly = True
        Me.TextBox_index6.Size = New System.Drawing.Size(150, 19)
        Me.TextBox_index6.TabIndex = 40
        '
        'TextBox_index5
        '
        Me.TextBox_index5.AllowDrop = True
        Me.TextBox_index5.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_index5.Enabled = False
        Me.TextBox_index5.Location = New System.Drawing.Point(70, 170)
        Me.TextBox_index5.Name = "TextBox_index5"
        Me.TextBox_index5.ReadOnly = True
        Me.TextBox_index5.Size = New System.Drawing.Size(150, 19)
        Me.TextBox_index5.TabIndex = 39
        '
        'TextBox_index4
        '
        Me.TextBox_index4.AllowDrop = True
        Me.TextBox_index4.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_index4.Enabled = False
        Me.TextBox_index4.Location = New System.Drawing.Point(70, 145)
        Me.TextBox_index4.Name = "TextBox_index4"
        Me.TextBox_index4.ReadOnly = True
        Me.TextBox_index4.Size = New System.Drawing.Size(150, 19)
        Me.TextBox_index4.TabIndex = 38
        '
        'TextBox_index3
        '
        Me.TextBox_index3.AllowDrop = True
        Me.TextBox_index3.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_index3.Enabled = False
        Me.TextBox_index3.Location = New System.Drawing.Point(70, 120)
        Me.TextBox_index3.Name = "TextBox_index3"
        Me.TextBox_index3.ReadOnly = True
        Me.TextBox_index3.Size = New System.Drawing.Size(150, 19)
        Me.TextBox_index3.TabIndex = 37
        '
        'TextBox_index2
        '
        Me.TextBox_index2.AllowDrop = True
        Me.TextBox_index2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_index2.Enabled = False
        Me.TextBox_index2.Location = New System.Drawing.Point(70, 95)
        Me.TextBox_index2.Name = "TextBox_index2"
        Me.TextBox_index2.ReadOnly = True
        Me.TextBox_index2.Size = New System.Drawing.Size(150, 19)
        Me.TextBox_index2.TabIndex = 36
        '
        'TextBox_index1
        '
        Me.TextBox_index1.AllowDrop = True
        Me.TextBox_index1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_index1.Enabled = False
        Me.TextBox_index1.Location = New System.Drawing.Point(70, 70)
        Me.TextBox_index1.Name = "TextBox_index1"
        Me.TextBox_index1.ReadOnly = True
        Me.TextBox_index1.Size = New System.Drawing.Size(150, 19)
        Me.TextBox_index1.TabIndex = 35
        '
        'TextBox_index0
        '
        Me.TextBox_index0.AllowDrop = True
        Me.TextBox_index0.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_index0.Location = New System.Drawing.Point(70, 45)
        Me.TextBox_index0.Name = "TextBox_index0"
        Me.TextBox_index0.ReadOnly = True
        Me.TextBox_index0.Size = New System.Drawing.Size(150, 19)
        Me.TextBox_index0.TabIndex = 34
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(684, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(69, 23)
        Me.Button1.TabIndex = 108
        Me.Button1.Text = "ログ クリア"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'カメレオンＵＳＢ切断
        '
        Me.カメレオンＵＳＢ切断.Enabled = False
        Me.カメレオンＵＳＢ切断.Location = New System.Drawing.Point(566, 0)
        Me.カメレオンＵＳＢ切断.Name = "カメレオンＵＳＢ切断"
        Me.カメレオンＵＳＢ切断.Size = New System.Drawing.Size(100, 23)
        Me.カメレオンＵＳＢ切断.TabIndex = 107
        Me.カメレオンＵＳＢ切断.Text = "PIC32切断"
        Me.カメレオンＵＳＢ切断.UseVisualStyleBackColor = True
        '
        'カメレオンＵＳＢ接続
        '
        Me.カメレオンＵＳＢ接続.Location = New System.Drawing.Point(460, 0)
        Me.カメレオンＵＳＢ接続.Name = "カメレオンＵＳＢ接続"
        Me.カメレオンＵＳＢ接続.Size = New System.Drawing.Size(100, 23)
        Me.カメレオンＵＳＢ接続.TabIndex = 106
        Me.カメレオンＵＳＢ接続.Text = "PIC32接続"
        Me.カメレオンＵＳＢ接続.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListView1.Location = New System.Drawing.Point(14, 276)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(739, 242)
        Me.ListView1.TabIndex = 109
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "ログ"
        Me.ColumnHeader1.Width = 710
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(14, 524)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(739, 14)
        Me.ProgressBar1.TabIndex = 110
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.オプションToolStripMenuItem, Me.デバッグToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(765, 24)
        Me.MenuStrip1.TabIndex = 112
        Me.MenuStrip1.Text = "オプション"
        '
        'オプションToolStripMenuItem
        '
        Me.オプションToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.セーブ読み書きToolStripMenuItem, Me.バックアップToolStripMenuItem, Me.SFメモリ復元ToolStripMenuItem, Me.メニュー吸い出しToolStripMenuItem, Me.ToolStripSeparator1, Me.ツクール読込書込ToolStripMenuItem, Me.ToolStripSeparator2, Me.スーファミToolStripMenuItem})
        Me.オプションToolStripMenuItem.Enabled = False
        Me.オプションToolStripMenuItem.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.オプションToolStripMenuItem.Name = "オプションToolStripMenuItem"
        Me.オプションToolStripMenuItem.Size = New System.Drawing.Size(77, 20)
        Me.オプションToolStripMenuItem.Text = "オプション"
        '
        'セーブ読み書きToolStripMenuItem
        '
        Me.セーブ読み書きToolStripMenuItem.Image = CType(resources.GetObject("セーブ読み書きToolStripMenuItem.Image"), System.Drawing.Image)
        Me.セーブ読み書きToolStripMenuItem.Name = "セーブ読み書きToolStripMenuItem"
        Me.セーブ読み書きToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.セーブ読み書きToolStripMenuItem.Text = "SFメモリ セーブデータ読込/書込"
        '
        'バックアップToolStripMenuItem
        '
        Me.バックアップToolStripMenuItem.Image = CType(resources.GetObject("バックアップToolStripMenuItem.Image"), System.Drawing.Image)
        Me.バックアップToolStripMenuItem.Name = "バックアップToolStripMenuItem"
        Me.バックアップToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.バックアップToolStripMenuItem.Text = "SFメモリ バックアップ"
        '
        'SFメモリ復元ToolStripMenuItem
        '
        Me.SFメモリ復元ToolStripMenuItem.Image = CType(resources.GetObject("SFメモリ復元ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SFメモリ復元ToolStripMenuItem.Name = "SFメモリ復元ToolStripMenuItem"
        Me.SFメモリ復元ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.SFメモリ復元ToolStripMenuItem.Text = "SFメモリ 復元"
        '
        'メニュー吸い出しToolStripMenuItem
        '
        Me.メニュー吸い出しToolStripMenuItem.Image = CType(resources.GetObject("メニュー吸い出しToolStripMenuItem.Image"), System.Drawing.Image)
        Me.メニュー吸い出しToolStripMenuItem.Name = "メニュー吸い出しToolStripMenuItem"
        Me.メニュー吸い出しToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.メニュー吸い出しToolStripMenuItem.Text = "SFメモリ [MENU PROGRAM] 吸い出し"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(319, 6)
        '
        'ツクール読込書込ToolStripMenuItem
        '
        Me.ツクール読込書込ToolStripMenuItem.Image = CType(resources.GetObject("ツクール読込書込ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ツクール読込書込ToolStripMenuItem.Name = "ツクール読込書込ToolStripMenuItem"
        Me.ツクール読込書込ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.ツクール読込書込ToolStripMenuItem.Text = "衛星放送対応カセット セーブデータ読込/書込"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(319, 6)
        '
        'スーファミToolStripMenuItem
        '
        Me.スーファミToolStripMenuItem.Image = CType(resources.GetObject("スーファミToolStripMenuItem.Image"), System.Drawing.Image)
        Me.スーファミToolStripMenuItem.Name = "スーファミToolStripMenuItem"
        Me.スーファミToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.スーファミToolStripMenuItem.Text = "スーファミターボ　セーブデータ読込/書込"
        '
        'デバッグToolStripMenuItem
        '
        Me.デバッグToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.デバイス読込ToolStripMenuItem1, Me.ブートセクター読込ToolStripMenuItem, Me.ブートセクター書込ToolStripMenuItem, Me.チップ書込ToolStripMenuItem, Me.セクター解除ToolStripMenuItem, Me.INDEXバンク設定ToolStripMenuItem, Me.IO24002407読込ToolStripMenuItem1, Me.リニアモード設定ToolStripMenuItem1, Me.メニューセクター保存ToolStripMenuItem, Me.ROM情報読込ToolStripMenuItem1, Me.ROM読込ToolStripMenuItem1, Me.データ保存ToolStripMenuItem1})
        Me.デバッグToolStripMenuItem.Enabled = False
        Me.デバッグToolStripMenuItem.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.デバッグToolStripMenuItem.Name = "デバッグToolStripMenuItem"
        Me.デバッグToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.デバッグToolStripMenuItem.Text = "デバッグ"
        Me.デバッグToolStripMenuItem.Visible = False
        '
        'デバイス読込ToolStripMenuItem1
        '
        Me.デバイス読込ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.チップ1C00000ToolStripMenuItem2, Me.チップ2E00000ToolStripMenuItem2})
        Me.デバイス読込ToolStripMenuItem1.Name = "デバイス読込ToolStripMenuItem1"
        Me.デバイス読込ToolStripMenuItem1.Size = New System.Drawing.Size(186, 22)
        Me.デバイス読込ToolStripMenuItem1.Text = "デバイス読込"
        '
        'チップ1C00000ToolStripMenuItem2
        '
        Me.チップ1C00000ToolStripMenuItem2.Name = "チップ1C00000ToolStripMenuItem2"
        Me.チップ1C00000ToolStripMenuItem2.Size = New System.Drawing.Size(159, 22)
        Me.チップ1C00000ToolStripMenuItem2.Text = "チップ1($C00000)"
        '
        'チップ2E00000ToolStripMenuItem2
        '
        Me.チップ2E00000ToolStripMenuItem2.Name = "チップ2E00000ToolStripMenuItem2"
        Me.チップ2E00000ToolStripMenuItem2.Size = New System.Drawing.Size(159, 22)
        Me.チップ2E00000ToolStripMenuItem2.Text = "チップ2($E00000)"
        '
        'ブートセクター読込ToolStripMenuItem
        '
        Me.ブートセクター読込ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.チップ1C00000ToolStripMenuItem3, Me.チップ2E00000ToolStripMenuItem3})
        Me.ブートセクター読込ToolStripMenuItem.Name = "ブートセクター読込ToolStripMenuItem"
        Me.ブートセクター読込ToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.ブートセクター読込ToolStripMenuItem.Text = "ブートセクター読込"
        '
        'チップ1C00000ToolStripMenuItem3
        '
        Me.チップ1C00000ToolStripMenuItem3.Name = "チップ1C00000ToolStripMenuItem3"
        Me.チップ1C00000ToolStripMenuItem3.Size = New System.Drawing.Size(159, 22)
        Me.チップ1C00000ToolStripMenuItem3.Text = "チップ1($C00000)"
        '
        'チップ2E00000ToolStripMenuItem3
        '
        Me.チップ2E00000ToolStripMenuItem3.Name = "チップ2E00000ToolStripMenuItem3"
        Me.チップ2E00000ToolStripMenuItem3.Size = New System.Drawing.Size(159, 22)
        Me.チップ2E00000ToolStripMenuItem3.Text = "チップ2($E00000)"
        '
        'ブートセクター書込ToolStripMenuItem
        '
        Me.ブートセクター書込ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.チップ1C00000ToolStripMenuItem4, Me.チップ2E00000ToolStripMenuItem4})
        Me.ブートセクター書込ToolStripMenuItem.Name = "ブートセクター書込ToolStripMenuItem"
        Me.ブートセクター書込ToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.ブートセクター書込ToolStripMenuItem.Text = "ブートセクター書込"
        '
        'チップ1C00000ToolStripMenuItem4
        '
        Me.チップ1C00000ToolStripMenuItem4.Name = "チップ1C00000ToolStripMenuItem4"
        Me.チップ1C00000ToolStripMenuItem4.Size = New System.Drawing.Size(159, 22)
        Me.チップ1C00000ToolStripMenuItem4.Text = "チップ1($C00000)"
        '
        'チップ2E00000ToolStripMenuItem4
        '
        Me.チップ2E00000ToolStripMenuItem4.Name = "チップ2E00000ToolStripMenuItem4"
        Me.チップ2E00000ToolStripMenuItem4.Size = New System.Drawing.Size(159, 22)
        Me.チップ2E00000ToolStripMenuItem4.Text = "チップ2($E00000)"
        '
        'チップ書込ToolStripMenuItem
        '
        Me.チップ書込ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.チップ1C00000ToolStripMenuItem5, Me.チップ2E00000ToolStripMenuItem5})
        Me.チップ書込ToolStripMenuItem.Name = "チップ書込ToolStripMenuItem"
        Me.チップ書込ToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.チップ書込ToolStripMenuItem.Text = "チップ書込"
        '
        'チップ1C00000ToolStripMenuItem5
        '
        Me.チップ1C00000ToolStripMenuItem5.Name = "チップ1C00000ToolStripMenuItem5"
        Me.チップ1C00000ToolStripMenuItem5.Size = New System.Drawing.Size(159, 22)
        Me.チップ1C00000ToolStripMenuItem5.Text = "チップ1($C00000)"
        '
        'チップ2E00000ToolStripMenuItem5
        '
        Me.チップ2E00000ToolStripMenuItem5.Name = "チップ2E00000ToolStripMenuItem5"
        Me.チップ2E00000ToolStripMenuItem5.Size = New System.Drawing.Size(159, 22)
        Me.チップ2E00000ToolStripMenuItem5.Text = "チップ2($E00000)"
        '
        'セクター解除ToolStripMenuItem
        '
        Me.セクター解除ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.チップ1C00000ToolStripMenuItem, Me.チップ2E00000ToolStripMenuItem})
        Me.セクター解除ToolStripMenuItem.Enabled = False
        Me.セクター解除ToolStripMenuItem.Name = "セクター解除ToolStripMenuItem"
        Me.セクター解除ToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.セクター解除ToolStripMenuItem.Text = "セクタープロテクト解除"
        '
        'チップ1C00000ToolStripMenuItem
        '
        Me.チップ1C00000ToolStripMenuItem.Name = "チップ1C00000ToolStripMenuItem"
        Me.チップ1C00000ToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.チップ1C00000ToolStripMenuItem.Text = "チップ1($C00000)"
        '
        'チップ2E00000ToolStripMenuItem
        '
        Me.チップ2E00000ToolStripMenuItem.Name = "チップ2E00000ToolStripMenuItem"
        Me.チップ2E00000ToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.チップ2E00000ToolStripMenuItem.Text = "チップ2($E00000)"
        '
        'INDEXバンク設定ToolStripMenuItem
        '
        Me.INDEXバンク設定ToolStripMenuItem.Name = "INDEXバンク設定ToolStripMenuItem"
        Me.INDEXバンク設定ToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.INDEXバンク設定ToolStripMenuItem.Text = "INDEX バンク設定"
        '
        'IO24002407読込ToolStripMenuItem1
        '
        Me.IO24002407読込ToolStripMenuItem1.Name = "IO24002407読込ToolStripMenuItem1"
        Me.IO24002407読込ToolStripMenuItem1.Size = New System.Drawing.Size(186, 22)
        Me.IO24002407読込ToolStripMenuItem1.Text = "I/O 2400-2407 読込"
        '
        'リニアモード設定ToolStripMenuItem1
        '
        Me.リニアモード設定ToolStripMenuItem1.Name = "リニアモード設定ToolStripMenuItem1"
        Me.リニアモード設定ToolStripMenuItem1.Size = New System.Drawing.Size(186, 22)
        Me.リニアモード設定ToolStripMenuItem1.Text = "リニアモード設定"
        '
        'メニューセクター保存ToolStripMenuItem
        '
        Me.メニューセクター保存ToolStripMenuItem.Name = "メニューセクター保存ToolStripMenuItem"
        Me.メニューセクター保存ToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.メニューセクター保存ToolStripMenuItem.Text = "メニュー/セクター保存"
        '
        'ROM情報読込ToolStripMenuItem1
        '
        Me.ROM情報読込ToolStripMenuItem1.Name = "ROM情報読込ToolStripMenuItem1"
        Me.ROM情報読込ToolStripMenuItem1.Size = New System.Drawing.Size(186, 22)
        Me.ROM情報読込ToolStripMenuItem1.Text = "ROM情報読込"
        '
        'ROM読込ToolStripMenuItem1
        '
        Me.ROM読込ToolStripMenuItem1.Name = "ROM読込ToolStripMenuItem1"
        Me.ROM読込ToolStripMenuItem1.Size = New System.Drawing.Size(186, 22)
        Me.ROM読込ToolStripMenuItem1.Text = "ROM読込"
        '
        'データ保存ToolStripMenuItem1
        '
        Me.データ保存ToolStripMenuItem1.Name = "データ保存ToolStripMenuItem1"
        Me.データ保存ToolStripMenuItem1.Size = New System.Drawing.Size(186, 22)
        Me.データ保存ToolStripMenuItem1.Text = "データ保存"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(426, 253)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(192, 12)
        Me.PictureBox1.TabIndex = 113
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        '経過時間表示
        '
        Me.経過時間表示.BackColor = System.Drawing.Color.Gold
        Me.経過時間表示.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.経過時間表示.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.経過時間表示.Location = New System.Drawing.Point(11, 250)
        Me.経過時間表示.Name = "経過時間表示"
        Me.経過時間表示.Size = New System.Drawing.Size(53, 18)
        Me.経過時間表示.TabIndex = 114
        Me.経過時間表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(3, 221)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 26)
        Me.Label14.TabIndex = 115
        Me.Label14.Text = "経過" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 時間"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(765, 541)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.経過時間表示)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.カメレオンＵＳＢ切断)
        Me.Controls.Add(Me.カメレオンＵＳＢ接続)
        Me.Controls.Add(Me.CheckBox_BMP使用)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TextBox_bitmap7)
        Me.Controls.Add(Me.TextBox_bitmap6)
        Me.Controls.Add(Me.TextBox_bitmap5)
        Me.Controls.Add(Me.TextBox_bitmap4)
        Me.Controls.Add(Me.TextBox_bitmap3)
        Me.Controls.Add(Me.TextBox_bitmap2)
        Me.Controls.Add(Me.TextBox_bitmap1)
        Me.Controls.Add(Me.Button_書換)
        Me.Controls.Add(Me.Button_クリア7)
        Me.Controls.Add(Me.Button_クリア3)
        Me.Controls.Add(Me.Button_クリア5)
        Me.Controls.Add(Me.Button_クリア1)
        Me.Controls.Add(Me.Button_クリア6)
        Me.Controls.Add(Me.Button_クリア2)
        Me.Controls.Add(Me.Button_クリア4)
        Me.Controls.Add(Me.Label_SRAMTOTAL)
        Me.Controls.Add(Me.Label_ROMTOTAL)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label_SRAMSIZE7)
        Me.Controls.Add(Me.Label_ROMSIZE7)
        Me.Controls.Add(Me.Label_SRAMSIZE6)
        Me.Controls.Add(Me.Label_ROMSIZE6)
        Me.Controls.Add(Me.Label_SRAMSIZE5)
        Me.Controls.Add(Me.Label_ROMSIZE5)
        Me.Controls.Add(Me.Label_SRAMSIZE4)
        Me.Controls.Add(Me.Label_ROMSIZE4)
        Me.Controls.Add(Me.Label_SRAMSIZE3)
        Me.Controls.Add(Me.Label_ROMSIZE3)
        Me.Controls.Add(Me.Label_SRAMSIZE2)
        Me.Controls.Add(Me.Label_ROMSIZE2)
        Me.Controls.Add(Me.Label_SRAMSIZE1)
        Me.Controls.Add(Me.Label_ROMSIZE1)
        Me.Controls.Add(Me.Label_SRAMSIZE0)
        Me.Controls.Add(Me.Label_ROMSIZE0)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label_MODE7)
        Me.Controls.Add(Me.Label_MODE6)
        Me.Controls.Add(Me.Label_MODE5)
        Me.Controls.Add(Me.Label_MODE4)
        Me.Controls.Add(Me.Label_MODE3)
        Me.Controls.Add(Me.Label_MODE2)
        Me.Controls.Add(Me.Label_MODE1)
        Me.Controls.Add(Me.Label_MODE0)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label_TITLE7)
        Me.Controls.Add(Me.Label_TITLE6)
        Me.Controls.Add(Me.Label_TITLE5)
        Me.Controls.Add(Me.Label_TITLE4)
        Me.Controls.Add(Me.Label_TITLE3)
        Me.Controls.Add(Me.Label_TITLE2)
        Me.Controls.Add(Me.Label_TITLE1)
        Me.Controls.Add(Me.Label_TITLE0)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox_index7)
        Me.Controls.Add(Me.TextBox_index6)
        Me.Controls.Add(Me.TextBox_index5)
        Me.Controls.Add(Me.TextBox_index4)
        Me.Controls.Add(Me.TextBox_index3)
        Me.Controls.Add(Me.TextBox_index2)
        Me.Controls.Add(Me.TextBox_index1)
        Me.Controls.Add(Me.TextBox_index0)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(781, 1000)
        Me.MinimumSize = New System.Drawing.Size(781, 386)
        Me.Name = "Form1"
        Me.Text = "SFメモリカセット書換"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
