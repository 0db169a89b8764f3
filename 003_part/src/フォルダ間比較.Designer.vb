<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class フォルダ間比較
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.フォルダ１入力 = New System.Windows.Forms.TextBox
        Me.フォルダ２入力 = New System.Windows.Forms.TextBox
        Me.参照１ = New System.Windows.Forms.Button
        Me.参照２ = New System.Windows.Forms.Button
        Me.比較ボタン = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'フォルダ１入力
        '
        Me.フォルダ１入力.AllowDrop = True
        Me.フォルダ１入力.Location = New System.Drawing.Point(12, 12)
        Me.フォルダ１入力.Name = "フォルダ１入力"
        Me.フォルダ１入力.Size = New System.Drawing.Size(480, 19)
        '
        'フォルダ２入力
        '
        Me.フォルダ２入力.AllowDrop = True
        Me.フォルダ２入力.Location = New System.Drawing.Point(12, 40)
        Me.フォルダ２入力.Name = "フォルダ２入力"
        Me.フォルダ２入力.Size = New System.Drawing.Size(480, 19)
        '
        '参照１
        '
        Me.参照１.Location = New System.Drawing.Point(500, 10)
        Me.参照１.Name = "参照１"
        Me.参照１.Size = New System.Drawing.Size(60, 23)
        Me.参照１.Text = "参照"
        '
        '参照２
        '
        Me.参照２.Location = New System.Drawing.Point(500, 38)
        Me.参照２.Name = "参照２"
        Me.参照２.Size = New System.Drawing.Size(60, 23)
        Me.参照２.Text = "参照"
        '
        '比較ボタン
        '
        Me.比較ボタン.BackColor = System.Drawing.Color.Yellow
        Me.比較ボタン.Location = New System.Drawing.Point(570, 10)
        Me.比較ボタン.Name = "比較ボタン"
        Me.比較ボタン.Size = New System.Drawing.Size(90, 51)
        Me.比較ボタン.Text = "比較"
        Me.比較ボタン.UseVisualStyleBackColor = False
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(12, 70)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(648, 380)
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ColumnHeader1.Text = "ファイル名"
        Me.ColumnHeader1.Width = 480
        Me.ColumnHeader2.Text = "比較結果"
        Me.ColumnHeader2.Width = 140
        '
        'フォルダ間比較
        '
        Me.ClientSize = New System.Drawing.Size(672, 462)
        Me.Controls.Add(Me.フォルダ１入力)
        Me.Controls.Add(Me.フォルダ２入力)
        Me.Controls.Add(Me.参照１)
        Me.Controls.Add(Me.参照２)
        Me.Controls.Add(Me.比較ボタン)
        Me.Controls.Add(Me.ListView1)
        Me.Name = "フォルダ間比較"
        Me.Text = "フォルダ間比較"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents フォルダ１入力 As System.Windows.Forms.TextBox
    Friend WithEvents フォルダ２入力 As System.Windows.Forms.TextBox
    Friend WithEvents 参照１ As System.Windows.Forms.Button
    Friend WithEvents 参照２ As System.Windows.Forms.Button
    Friend WithEvents 比較ボタン As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
End Class
