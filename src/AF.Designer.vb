<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AF
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.MenuStrip1 = New MenuStrip()
        Me.ModelMenuitem = New ToolStripMenuItem("机型") With {.Visible = False}
        Me.LChanese = New ToolStripMenuItem("中文")
        Me.LEnglish = New ToolStripMenuItem("English")
        Me.L韩文 = New ToolStripMenuItem("한국어")
        Me.Toolchinese = New ToolStripMenuItem("中文") With {.Visible = False}
        Me.ToolEnglish = New ToolStripMenuItem("English") With {.Visible = False}
        Me.ToolRunMess = New ToolStripMenuItem("RunMess") With {.Visible = False}
        Me.MenuStrip1.Items.AddRange(New ToolStripItem() {Me.ModelMenuitem,
            New ToolStripMenuItem("语言 Language", Nothing, Me.LChanese, Me.LEnglish, Me.L韩文),
            Me.Toolchinese, Me.ToolEnglish, Me.ToolRunMess})
        Me.TreeView1 = New TreeView() With {.Dock = DockStyle.Fill}
        Me.TreeView1.Nodes.Add(New TreeNode("", {New TreeNode("机型信息") With {.Name = "AF1"},
            New TreeNode("提示音") With {.Name = "AF4"}, New TreeNode("固件升级") With {.Name = "AFISP"}}))
        Me.TreeView1.ExpandAll()
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.ClientSize = New Size(640, 480)
    End Sub
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ModelMenuitem As ToolStripMenuItem
    Friend WithEvents LChanese As ToolStripMenuItem
    Friend WithEvents LEnglish As ToolStripMenuItem
    Friend WithEvents L韩文 As ToolStripMenuItem
    Friend WithEvents Toolchinese As ToolStripMenuItem
    Friend WithEvents ToolEnglish As ToolStripMenuItem
    Friend WithEvents ToolRunMess As ToolStripMenuItem
    Friend WithEvents TreeView1 As TreeView
End Class
