Partial Class メインメニュー
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents ライブラリ名登録ボタン As System.Windows.Forms.Button
    Friend WithEvents 拡張子名登録ボタン As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ライブラリ作成ボタン As System.Windows.Forms.Button
    Friend WithEvents ライブラリ検索ボタン As System.Windows.Forms.Button
    Friend WithEvents ライブラリー名入力 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 拡張子説明入力 As System.Windows.Forms.TextBox
    Friend WithEvents 拡張子入力 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents お気に入り表示ボタン As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 実行EXEファイル名参照２ As System.Windows.Forms.Button
    Friend WithEvents 実行EXEファイル名参照１ As System.Windows.Forms.Button
    Friend WithEvents 実行EXEファイル名入力２ As System.Windows.Forms.TextBox
    Friend WithEvents 実行EXEファイル名入力１ As System.Windows.Forms.TextBox
    Friend WithEvents 実行EXEファイル名参照３ As System.Windows.Forms.Button
    Friend WithEvents 実行EXEファイル名入力３ As System.Windows.Forms.TextBox
    Friend WithEvents 選択中のライブラリの拡張子リスト As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 選択中のライブラリ名 As System.Windows.Forms.TextBox
    Friend WithEvents コンテキストメニューライブラリ名 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents コンテキストメニュー拡張子 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents リネームToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents リネームToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 削除ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 実行ＥＸＥファイル名設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
