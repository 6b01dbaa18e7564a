''' <summary>
''' Tone page: load adds two talk-permit choices, picks the digital layout unless WW02(92) is 1,
''' then fills the controls.
''' </summary>
Public Class AF4
    Private Sub AF4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CB通话允许提示音.Items.AddRange({LangStr(104), LangStr(105)})
        AF4machinemodeyset(WW02(92) <> 1)
        AF4setup()
    End Sub

    Private Sub CK关闭所有提示音_CheckedChanged(sender As Object, e As EventArgs) Handles CK关闭所有提示音.CheckedChanged
        If Forminit Then Exit Sub
        关闭所有提示音enable(Not CK关闭所有提示音.Checked)
    End Sub
End Class
