<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.TextBox1 = New TextBox()
        Me.TextBox1.Location = New Point(380, 72)
        Me.TextBox1.Size = New Size(120, 19)
        Me.TextBox1.TabIndex = 0
        ' NUD_OBJ(j) is NumericUpDown(j+1): the cells run row by row inside the frame that
        ' Form1_Paint draws, and the tab order follows them after TextBox1.
        Dim Cells(48) As NumericUpDown
        For j As Integer = 0 To 48
            Dim Cell As New NumericUpDown()
            Cell.Location = New Point(28 + (j Mod 7) * 47, 60 + (j \ 7) * 37)
            Cell.Size = New Size(42, 19)
            Cell.Minimum = If(j = 24, 0, 1)
            Cell.Maximum = 99
            Cell.TabIndex = j + 1
            Cells(j) = Cell
        Next
        Me.NumericUpDown1 = Cells(0) : Me.NumericUpDown2 = Cells(1) : Me.NumericUpDown3 = Cells(2)
        Me.NumericUpDown4 = Cells(3) : Me.NumericUpDown5 = Cells(4) : Me.NumericUpDown6 = Cells(5)
        Me.NumericUpDown7 = Cells(6) : Me.NumericUpDown8 = Cells(7) : Me.NumericUpDown9 = Cells(8)
        Me.NumericUpDown10 = Cells(9) : Me.NumericUpDown11 = Cells(10) : Me.NumericUpDown12 = Cells(11)
        Me.NumericUpDown13 = Cells(12) : Me.NumericUpDown14 = Cells(13) : Me.NumericUpDown15 = Cells(14)
        Me.NumericUpDown16 = Cells(15) : Me.NumericUpDown17 = Cells(16) : Me.NumericUpDown18 = Cells(17)
        Me.NumericUpDown19 = Cells(18) : Me.NumericUpDown20 = Cells(19) : Me.NumericUpDown21 = Cells(20)
        Me.NumericUpDown22 = Cells(21) : Me.NumericUpDown23 = Cells(22) : Me.NumericUpDown24 = Cells(23)
        Me.NumericUpDown25 = Cells(24) : Me.NumericUpDown26 = Cells(25) : Me.NumericUpDown27 = Cells(26)
        Me.NumericUpDown28 = Cells(27) : Me.NumericUpDown29 = Cells(28) : Me.NumericUpDown30 = Cells(29)
        Me.NumericUpDown31 = Cells(30) : Me.NumericUpDown32 = Cells(31) : Me.NumericUpDown33 = Cells(32)
        Me.NumericUpDown34 = Cells(33) : Me.NumericUpDown35 = Cells(34) : Me.NumericUpDown36 = Cells(35)
        Me.NumericUpDown37 = Cells(36) : Me.NumericUpDown38 = Cells(37) : Me.NumericUpDown39 = Cells(38)
        Me.NumericUpDown40 = Cells(39) : Me.NumericUpDown41 = Cells(40) : Me.NumericUpDown42 = Cells(41)
        Me.NumericUpDown43 = Cells(42) : Me.NumericUpDown44 = Cells(43) : Me.NumericUpDown45 = Cells(44)
        Me.NumericUpDown46 = Cells(45) : Me.NumericUpDown47 = Cells(46) : Me.NumericUpDown48 = Cells(47)
        Me.NumericUpDown49 = Cells(48)
        Me.Label2 = New Label()
        Me.Label2.Location = New Point(380, 52)
        Me.Label2.AutoSize = True
        Me.Label2.Text = "カード番号"
        Me.ComboBox1 = New ComboBox()
        Me.ComboBox1.Location = New Point(380, 104)
        Me.ComboBox1.Size = New Size(120, 20)
        Me.TextBox2 = New TextBox()
        Me.TextBox2.Location = New Point(380, 300)
        Me.TextBox2.Size = New Size(120, 19)
        Me.Button1 = New Button() With {.Location = New Point(380, 140), .Size = New Size(120, 26), .Text = "追加・上書き"}
        Me.Button2 = New Button() With {.Location = New Point(380, 176), .Size = New Size(120, 26), .Text = "表示をクリア"}
        Me.Button3 = New Button() With {.Location = New Point(380, 212), .Size = New Size(120, 26), .Text = "カードを削除"}
        Me.Button4 = New Button() With {.Location = New Point(380, 248), .Size = New Size(120, 26), .Text = "上書き保存"}
        Me.新規作成ToolStripMenuItem = New ToolStripMenuItem("新規作成(&N)")
        Me.保存ToolStripMenuItem = New ToolStripMenuItem("上書き保存(&S)")
        Me.カードを削除ToolStripMenuItem1 = New ToolStripMenuItem("カードを削除(&D)")
        Me.終了ToolStripMenuItem = New ToolStripMenuItem("終了(&X)")
        Me.ファイルFToolStripMenuItem = New ToolStripMenuItem("ファイル(&F)")
        Me.ファイルFToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.新規作成ToolStripMenuItem, Me.保存ToolStripMenuItem, Me.カードを削除ToolStripMenuItem1, Me.終了ToolStripMenuItem})
        Me.表示をクリアToolStripMenuItem1 = New ToolStripMenuItem("表示をクリア(&C)")
        Me.表示VToolStripMenuItem = New ToolStripMenuItem("表示(&V)")
        Me.表示VToolStripMenuItem.DropDownItems.Add(Me.表示をクリアToolStripMenuItem1)
        Me.MenuStrip1 = New MenuStrip()
        Me.MenuStrip1.Items.AddRange(New ToolStripItem() {Me.ファイルFToolStripMenuItem, Me.表示VToolStripMenuItem})
        Me.ClientSize = New Size(520, 340)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.AddRange(Cells)
        Me.Controls.AddRange(New Control() {Me.Label2, Me.ComboBox1, Me.TextBox2, Me.Button1, Me.Button2, Me.Button3, Me.Button4, Me.MenuStrip1})
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Text = "BNG7X7CDE - Ver_0.1.1"
    End Sub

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
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ファイルFToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 新規作成ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 保存ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 終了ToolStripMenuItem As ToolStripMenuItem
End Class
