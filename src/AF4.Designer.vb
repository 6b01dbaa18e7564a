<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AF4
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.CK关闭所有提示音 = New CheckBox() With {.Text = "关闭所有提示音", .AutoSize = True}
        Me.CK低电告警音 = New CheckBox() With {.Text = "低电告警音", .AutoSize = True}
        Me.CK信道空闲指示提示音 = New CheckBox() With {.Text = "信道空闲指示提示音", .AutoSize = True}
        Me.CK遥毙 = New CheckBox() With {.Text = "遥毙", .AutoSize = True}
        Me.CK激活 = New CheckBox() With {.Text = "激活", .AutoSize = True}
        Me.CK错误操作警告 = New CheckBox() With {.Text = "错误操作警告", .AutoSize = True}
        Me.CK遇忙禁发 = New CheckBox() With {.Text = "遇忙禁发", .AutoSize = True}
        Me.CK通话超时 = New CheckBox() With {.Text = "通话超时", .AutoSize = True}
        Me.CK通话超时预提醒 = New CheckBox() With {.Text = "通话超时预提醒", .AutoSize = True}
        Me.CK呼出 = New CheckBox() With {.Text = "呼出", .AutoSize = True}
        Me.CK单呼 = New CheckBox() With {.Text = "单呼", .AutoSize = True}
        Me.CK组呼 = New CheckBox() With {.Text = "组呼", .AutoSize = True}
        Me.CK全呼 = New CheckBox() With {.Text = "全呼", .AutoSize = True}
        Me.CK低电提醒 = New CheckBox() With {.Text = "低电提醒", .AutoSize = True}
        Me.CK空信道 = New CheckBox() With {.Text = "空信道", .AutoSize = True}
        Me.CK扫描列表为空 = New CheckBox() With {.Text = "扫描列表为空", .AutoSize = True}
        Me.CK联系人列表为空 = New CheckBox() With {.Text = "联系人列表为空", .AutoSize = True}
        Me.CK报警停留 = New CheckBox() With {.Text = "报警停留", .AutoSize = True}
        Me.CK开机 = New CheckBox() With {.Text = "开机", .AutoSize = True}
        Me.CK报警提示音 = New CheckBox() With {.Text = "报警提示音", .AutoSize = True}
        Me.CK呼叫提示 = New CheckBox() With {.Text = "呼叫提示", .AutoSize = True}
        Me.CK优先信道提示音 = New CheckBox() With {.Text = "优先信道提示音", .AutoSize = True}
        Me.CK发送失败提示音 = New CheckBox() With {.Text = "发送失败提示音", .AutoSize = True}
        Me.LB通话允许提示音 = New Label() With {.Text = "通话允许提示音", .AutoSize = True}
        Me.CB通话允许提示音 = New ComboBox() With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Me.CB固定提示音音量等级 = New ComboBox() With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Me.CB固定提示音音量等级.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.FlowLayoutPanel1 = New FlowLayoutPanel() With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown}
        Me.FlowLayoutPanel1.Controls.AddRange(New Control() {Me.CK关闭所有提示音, Me.CK低电告警音, Me.CK信道空闲指示提示音, Me.LB通话允许提示音, Me.CB通话允许提示音,
            Me.CB固定提示音音量等级, Me.CK遥毙, Me.CK激活, Me.CK错误操作警告, Me.CK遇忙禁发, Me.CK通话超时,
            Me.CK通话超时预提醒, Me.CK呼出, Me.CK单呼, Me.CK组呼, Me.CK全呼, Me.CK低电提醒, Me.CK空信道,
            Me.CK扫描列表为空, Me.CK联系人列表为空, Me.CK报警停留, Me.CK开机, Me.CK报警提示音, Me.CK呼叫提示,
            Me.CK优先信道提示音, Me.CK发送失败提示音})
        Me.UGB提示音 = New GroupBox() With {.Text = "提示音", .Location = New Point(12, 12), .Size = New Size(560, 487)}
        Me.UGB提示音.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.UGB提示音)
        Me.ClientSize = New Size(584, 511)
        Me.Text = "提示音"
    End Sub
    Friend WithEvents CK关闭所有提示音 As CheckBox
    Friend WithEvents CK低电告警音 As CheckBox
    Friend WithEvents CK信道空闲指示提示音 As CheckBox
    Friend WithEvents CK遥毙 As CheckBox
    Friend WithEvents CK激活 As CheckBox
    Friend WithEvents CK错误操作警告 As CheckBox
    Friend WithEvents CK遇忙禁发 As CheckBox
    Friend WithEvents CK通话超时 As CheckBox
    Friend WithEvents CK通话超时预提醒 As CheckBox
    Friend WithEvents CK呼出 As CheckBox
    Friend WithEvents CK单呼 As CheckBox
    Friend WithEvents CK组呼 As CheckBox
    Friend WithEvents CK全呼 As CheckBox
    Friend WithEvents CK低电提醒 As CheckBox
    Friend WithEvents CK空信道 As CheckBox
    Friend WithEvents CK扫描列表为空 As CheckBox
    Friend WithEvents CK联系人列表为空 As CheckBox
    Friend WithEvents CK报警停留 As CheckBox
    Friend WithEvents CK开机 As CheckBox
    Friend WithEvents CK报警提示音 As CheckBox
    Friend WithEvents CK呼叫提示 As CheckBox
    Friend WithEvents CK优先信道提示音 As CheckBox
    Friend WithEvents CK发送失败提示音 As CheckBox
    Friend WithEvents LB通话允许提示音 As Label
    Friend WithEvents CB通话允许提示音 As ComboBox
    Friend WithEvents CB固定提示音音量等级 As ComboBox
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents UGB提示音 As GroupBox
End Class
