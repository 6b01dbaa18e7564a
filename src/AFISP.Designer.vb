<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AFISP
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.TextBox1 = New TextBox() With {.Location = New Point(12, 12), .Width = 360}
        Me.Controls.Add(Me.TextBox1)
        Me.Text = "固件升级"
    End Sub
    Friend WithEvents TextBox1 As TextBox
End Class
