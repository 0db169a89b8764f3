<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class メイン
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(メイン))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ライブラリ管理実行ボタン = New System.Windows.Forms.Button()
        Me.ライブラリ名表示 = New System.Windows.Forms.Label()
        Me.ショートカットの登録ボタン = New System.Windows.Forms.Button()
        Me.最後に選んだファイル実行ボタン = New System.Windows.Forms.Button()
        Me.履歴表示ボタン = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.お気に入りデータ件数表示 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.タイトル名の変更ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行の削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Process1 = New System.Diagnostics.Process()
        Me.Process2 = New System.Diagnostics.Process()
        Me.FSW = New System.IO.FileSystemWatcher()
        Me.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.FSW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.ライブラリ管理実行ボタン)
        Me.Panel1.Controls.Add(Me.ライブラリ名表示)
        Me.Panel1.Controls.Add(Me.ショートカットの登録ボタン)
        Me.Panel1.Controls.Add(Me.最後に選んだファイル実行ボタン)
        Me.Panel1.Controls.Add(Me.履歴表示ボタン)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.お気に入りデータ件数表示)
        Me.Panel1.Location = New System.Drawing.Point(-3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(707, 66)
        Me.Panel1.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.SpringGreen
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(403, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(167, 55)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "お気に入りの追加はファイル" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "エクスプローラか" & _
    "らの" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ドラッグ&ドロップ又は" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「ライ" & _
    "ブラリ管理」から行います。"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ライブラリ管理実行ボタン
        '
        Me.ライブラリ管理実行ボタン.BackColor = System.Drawing.Color.Gold
        Me.ライブラリ管理実行ボタン.Location = New System.Drawing.Point(576, 29)
        Me.ライブラリ管理実行ボタン.Name = "ライブラリ管理実行ボタン"
        Me.ライブラリ管理実行ボタン.Size = New System.Drawing.Size(119, 27)
        Me.ライブラリ管理実行ボタン.TabIndex = 33
        Me.ライブラリ管理実行ボタン.Text = "「ライブラリ管理実行」"
        Me.ライブラリ管理実行ボタン.UseVisualStyleBackColor = False
        '
        'ライブラリ名表示
        '
        Me.ライブラリ名表示.BackColor = System.Drawing.Color.SkyBlue
        Me.ライブラリ名表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ライブラリ名表示.Location = New System.Drawing.Point(89, 41)
        Me.ライブラリ名表示.Name = "ライブラリ名表示"
        Me.ライブラリ名表示.Size = New System.Drawing.Size(108, 16)
        Me.ライブラリ名表示.TabIndex = 32
        Me.ライブラリ名表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ショートカットの登録ボタン
        '
        Me.ショートカットの登録ボタン.BackColor = System.Drawing.Color.Gold
        Me.ショートカットの登録ボタン.Location = New System.Drawing.Point(576, 6)
        Me.ショートカットの登録ボタン.Name = "ショートカットの登録ボタン"
        Me.ショートカットの登録ボタン.Size = New System.Drawing.Size(119, 27)
        Me.ショートカットの登録ボタン.TabIndex = 31
        Me.ショートカットの登録ボタン.Text = "ショートカットの登録"
        Me.ショートカットの登録ボタン.UseVisualStyleBackColor = False
        '
        '最後に選んだファイル実行ボタン
        '
        Me.最後に選んだファイル実行ボタン.BackColor = System.Drawing.Color.Gold
        Me.最後に選んだファイル実行ボタン.Location = New System.Drawing.Point(222, 6)
        Me.最後に選んだファイル実行ボタン.Name = "最後に選んだファイル実行ボタン"
        Me.最後に選んだファイル実行ボタン.Size = New System.Drawing.Size(166, 27)
        Me.最後に選んだファイル実行ボタン.TabIndex = 30
        Me.最後に選んだファイル実行ボタン.Text = "最後に選んだファイルを再実行"
        Me.最後に選んだファイル実行ボタン.UseVisualStyleBackColor = False
        '
        '履歴表示ボタン
        '
        Me.履歴表示ボタン.BackColor = System.Drawing.Color.Gold
        Me.履歴表示ボタン.Location = New System.Drawing.Point(148, 7)
        Me.履歴表示ボタン.Name = "履歴表示ボタン"
        Me.履歴表示ボタン.Size = New System.Drawing.Size(68, 29)
        Me.履歴表示ボタン.TabIndex = 29
        Me.履歴表示ボタン.Text = "履歴表示"
        Me.履歴表示ボタン.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(222, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 12)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "お気に入りリスト"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 12)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "ライブラリ名"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.SpringGreen
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 26)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "行クリックにより指定した" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ＥＸＥが実行されます"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(310, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "件数"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'お気に入りデータ件数表示
        '
        Me.お気に入りデータ件数表示.BackColor = System.Drawing.Color.SkyBlue
        Me.お気に入りデータ件数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.お気に入りデータ件数表示.Location = New System.Drawing.Point(351, 39)
        Me.お気に入りデータ件数表示.Name = "お気に入りデータ件数表示"
        Me.お気に入りデータ件数表示.Size = New System.Drawing.Size(37, 18)
        Me.お気に入りデータ件数表示.TabIndex = 0
        Me.お気に入りデータ件数表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(-3, 65)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListView1)
        Me.SplitContainer1.Size = New System.Drawing.Size(707, 446)
        Me.SplitContainer1.SplitterDistance = 112
        Me.SplitContainer1.TabIndex = 1
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TreeView1.BackColor = System.Drawing.Color.Khaki
        Me.TreeView1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TreeView1.Location = New System.Drawing.Point(3, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(107, 440)
        Me.TreeView1.TabIndex = 0
        '
        'ListView1
        '
        Me.ListView1.AllowDrop = True
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader5, Me.ColumnHeader8, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader2, Me.ColumnHeader4})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(-7, 0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(603, 440)
        Me.ListView1.TabIndex = 4
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "No."
        Me.ColumnHeader1.Width = 30
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "ファイル名"
        Me.ColumnHeader3.Width = 110
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "拡張子"
        Me.ColumnHeader5.Width = 40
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
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "CRC"
        Me.ColumnHeader2.Width = 40
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Width = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.タイトル名の変更ToolStripMenuItem, Me.行の削除ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(173, 48)
        '
        'タイトル名の変更ToolStripMenuItem
        '
        Me.タイトル名の変更ToolStripMenuItem.Name = "タイトル名の変更ToolStripMenuItem"
        Me.タイトル名の変更ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.タイトル名の変更ToolStripMenuItem.Text = "タイトル名の変更"
        '
        '行の削除ToolStripMenuItem
        '
        Me.行の削除ToolStripMenuItem.Name = "行の削除ToolStripMenuItem"
        Me.行の削除ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.行の削除ToolStripMenuItem.Text = "行の削除"
        '
        'Process1
        '
        Me.Process1.StartInfo.Domain = ""
        Me.Process1.StartInfo.LoadUserProfile = False
        Me.Process1.StartInfo.Password = Nothing
        Me.Process1.StartInfo.StandardErrorEncoding = Nothing
        Me.Process1.StartInfo.StandardOutputEncoding = Nothing
        Me.Process1.StartInfo.UserName = ""
        Me.Process1.SynchronizingObject = Me
        '
        'Process2
        '
        Me.Process2.StartInfo.Domain = ""
        Me.Process2.StartInfo.LoadUserProfile = False
        Me.Process2.StartInfo.Password = Nothing
        Me.Process2.StartInfo.StandardErrorEncoding = Nothing
        Me.Process2.StartInfo.StandardOutputEncoding = Nothing
        Me.Process2.StartInfo.UserName = ""
        Me.Process2.SynchronizingObject = Me
        '
        'FSW
        '
        Me.FSW.EnableRaisingEvents = True
        Me.FSW.SynchronizingObject = Me
        '
        'メイン
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(704, 497)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "メイン"
        Me.Text = "お気に入り実行 ( V1.01)"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.FSW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents お気に入りデータ件数表示 As System.Windows.Forms.Label
    Friend WithEvents Process1 As System.Diagnostics.Process
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents タイトル名の変更ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 行の削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 最後に選んだファイル実行ボタン As System.Windows.Forms.Button
    Friend WithEvents 履歴表示ボタン As System.Windows.Forms.Button
    Friend WithEvents ショートカットの登録ボタン As System.Windows.Forms.Button
    Friend WithEvents ライブラリ名表示 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ライブラリ管理実行ボタン As System.Windows.Forms.Button
    Friend WithEvents Process2 As System.Diagnostics.Process
    Friend WithEvents FSW As System.IO.FileSystemWatcher
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
