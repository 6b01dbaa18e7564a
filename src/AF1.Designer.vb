<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AF1
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.TTMcuMode = New Label() With {.Location = New Point(12, 12), .AutoSize = True}
        Me.Controls.Add(Me.TTMcuMode)
        Me.Text = "机型信息"
    End Sub
    Friend WithEvents TTMcuMode As Label
End Class
