Imports System.Windows.Forms

''' <summary>Opens the program's windows as it does itself, on a Setting.ini that the test writes.</summary>
Module Harness
    Public ReadOnly Ini As String = Application.StartupPath & "\Setting.ini"

    ''' <summary>Writes Setting.ini (none when no lines are given), resets the globals that SettingINI adds to,
    ''' and shows the main window, whose Load reads the file.</summary>
    Public Function OpenAF(ParamArray lines() As String) As AF
        CloseAll()
        If lines.Length = 0 Then IO.File.Delete(Ini) Else IO.File.WriteAllLines(Ini, lines)
        Modeln = 0 : ModelnameSetting = "" : LangCode = 1 : DebugeVisible = False
        Dim f As AF = Global.Dcps.My.MyProject.Forms.AF
        f.Show()
        Return f
    End Function

    Public Sub CloseAll()
        With Global.Dcps.My.MyProject.Forms
            .AF4 = Nothing : .AF1 = Nothing : .AFISP = Nothing : .AF = Nothing
        End With
        IO.File.Delete(Ini)
    End Sub
End Module
