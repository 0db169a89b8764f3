Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_index7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_index6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_index5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_index4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_index3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_index2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_index1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_index0 As System.Windows.Forms.TextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents カメレオンＵＳＢ切断 As System.Windows.Forms.Button
    Friend WithEvents カメレオンＵＳＢ接続 As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents オプションToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バックアップToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SFメモリ復元ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents セーブ読み書きToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents デバッグToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents デバイス読込ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents チップ1C00000ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents チップ2E00000ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ブートセクター読込ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents チップ1C00000ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents チップ2E00000ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ブートセクター書込ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents チップ1C00000ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents チップ2E00000ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents チップ書込ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents チップ1C00000ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents チップ2E00000ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents INDEXバンク設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IO24002407読込ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents リニアモード設定ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents メニューセクター保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
