''' <summary>
''' Main window: load fills the shared language texts before reading Setting.ini, language items
''' save the choice and retitle the window, and double-clicking a tree node opens the page named by
''' that node.
''' </summary>
Public Class AF
    Private Sub AF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LangInit()
        SettingINI()
    End Sub

    Private Sub Lang_Click(sender As Object, e As EventArgs) Handles LChanese.Click, LEnglish.Click, L韩文.Click, Toolchinese.Click, ToolEnglish.Click
        ' English items give code 1, the Korean item 2, and both Chinese items 0.
        LangCheck(If(sender Is LEnglish Or sender Is ToolEnglish, 1, If(sender Is L韩文, 2, 0)))
        SettingINI_save()
        Me.Text = LangStr(0) & ProgVer & ProgDate
    End Sub

    Private Sub TreeView1_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        Select Case e.Node.Name
            Case "AF1"
                AF1.Show()
            Case "AF4"
                AF4.Show()
            Case "AFISP"
                AFISP.Show()
        End Select
    End Sub
End Class
