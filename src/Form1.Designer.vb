Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumericUpDown37 As NumericUpDown
    Friend WithEvents NumericUpDown38 As NumericUpDown
    Friend WithEvents NumericUpDown39 As NumericUpDown
    Friend WithEvents NumericUpDown40 As NumericUpDown
    Friend WithEvents NumericUpDown41 As NumericUpDown
    Friend WithEvents NumericUpDown42 As NumericUpDown
    Friend WithEvents NumericUpDown43 As NumericUpDown
    Friend WithEvents NumericUpDown44 As NumericUpDown
    Friend WithEvents NumericUpDown45 As NumericUpDown
    Friend WithEvents NumericUpDown46 As NumericUpDown
    Friend WithEvents NumericUpDown47 As NumericUpDown
    Friend WithEvents NumericUpDown48 As NumericUpDown
    Friend WithEvents NumericUpDown49 As NumericUpDown
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents カードを削除ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents Label2 As Label
    Friend WithEvents 表示VToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 表示をクリアToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents TextBox2 As TextBox
End Class
