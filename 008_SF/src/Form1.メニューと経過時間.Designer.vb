Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ROM情報読込ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ROM読込ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents データ保存ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents メニュー吸い出しToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ツクール読込書込ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents スーファミToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents セクター解除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents チップ1C00000ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents チップ2E00000ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents 経過時間表示 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Label14 As System.Windows.Forms.Label

End Class
