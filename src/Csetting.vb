' Reads Setting.ini from the program's startup folder and applies it to module globals and form
' controls, then writes it back on request. If the file is missing, SettingINI first writes a
' default file with Setting重建 and then loads it. Each key=value line goes through a Select Case
' that sets the model, language, debug, path, version and COM port state. SettingINI_save rebuilds
' the file from those globals using the shared SetLang buffer. The model menu's click handler
' calls SettingINI_save, so a model picked there is stored as the next ModelDF.
Option Explicit On
Module Csetting
    Public Version As String = "1.0.0.0"
    Public Filepath As String
    Public UpDataLoad As String
    Public TVDebug As Boolean = False
    ''' <summary>
    ''' Rows 0 to 3 by columns 0 to 2000. In this module column 0 gets the title in Chinese (row 0)
    ''' and English (row 1), and column 10 gets the current model name in rows 0 to 2.
    ''' </summary>
    Public LS(3, 2000) As String
    ''' <summary>
    ''' Stays empty unless a Comport value passes the COMn check; SettingINI_save writes it back as
    ''' is.
    ''' </summary>
    Public ComportINI As String = ""
    Public Sub SettingINI()
        '檔案不存在情況下---------
        Dim strpathname As String = Application.StartupPath & "\Setting.ini"
        Dim str1 As String, str2 As String, strR As String
        Dim Axi As Integer, pos As Integer
        Dim strtxt As String

        ' Dir returns an empty string for a missing file, and that compares equal to Nothing.
        ' Defaults are written here so the load below always has a file to read.
        If Dir(strpathname) = Nothing Then
            Setting重建(SetLang, Setnum)
        End If
        Try
            Adim.Runcode = file.FileLoad(strpathname, SetLang, Setnum)
        Catch ex As Exception
            ' A load exception is caught and only clears Adim.Runcode. The loop below still runs
            ' over whatever SetLang and Setnum already hold.
            Adim.Runcode = False
        End Try

        ComportINI = ""
        Dim strline As String
        ' Blank lines and lines without "=" are skipped. Keys and values are compared in
        ' lowercase, while strline keeps the value's original case for display names.
        For Axi = 0 To Setnum - 1
            strR = Trim(SetLang(Axi))
            If strR = "" Then
                Continue For
            End If
            strtxt = strR
            strR = strR.ToLower
            ' Example: "Comport = com3" lowercases to "comport = com3" and pos is 9. That gives
            ' str1 "comport", str2 "com3", and strline "com3" taken from the original text.
            pos = InStr(strR, "=")
            If pos > 0 Then
                str1 = Trim(Mid(strR, 1, pos - 1))
                str2 = Trim(Mid(strR, pos + 1, strR.Length - pos))

                strline = Trim(Mid(strtxt, pos + 1, strR.Length - pos))
                Select Case str1
                    Case "modeldf"
                        '如果沒有了解時..才以到的機型==> 指定==>之後可以指定 大改機型指定
                        If ModelType = 1 Then
                            Modelname = Trim(strline)
                            ModelnameSetting = strline
                            LS(0, 10) = Modelname
                            LS(1, 10) = Modelname
                            LS(2, 10) = Modelname
                            AF.TreeView1.Nodes(0).Text = Modelname
                        End If

                    Case "model"
                        ' Every Model line resets FreqBand to 1, and only lk86 and lk86d raise it
                        ' to 2. When several Model lines are present, the last one decides.
                        FreqBand = 1
                        If ModelType = 1 Then
                            ' In DMR mode, Model lines append to ModelList at index Modeln instead
                            ' of choosing a model type.
                            ModelList(Modeln) = Trim(strline)
                            Modeln = Modeln + 1

                        Else
                            Dim TAFM As String = ""
                            Select Case str2
                                Case "md440"
                                    ModelTXT = 2
                                Case "dm-910"
                                    ModelTXT = 3
                                Case "lk85"
                                    ModelTXT = 41
                                    TAFM = "LK85"
                                Case "lk85d"
                                    ModelTXT = 42
                                    TAFM = "LK85D"
                                Case "lk86"
                                    ModelTXT = 43
                                    TAFM = "LK86"
                                    FreqBand = 2
                                Case "lk86d"
                                    ModelTXT = 44
                                    TAFM = "LK86D"
                                    FreqBand = 2
                                Case "dmr"
                                    ModelTXT = 5
                                Case "rb68d"
                                    ModelTXT = 6
                                ' An unknown model string leaves ModelTXT as it was and sets no
                                ' display name.
                                Case Else
                            End Select
                            If TAFM <> "" Then
                                Modelname = TAFM
                                LS(0, 10) = TAFM
                                LS(1, 10) = TAFM
                                '--------2023-07
                                ZZ_name.别名回存WW(WW01, 16, TAFM)
                            End If

                        End If
                    Case "language"
                        Select Case str2

                            Case "chinese"
                                LangCode = 0
                                Select Case ModelType
                                    Case 9, 19
                                        AF.Toolchinese.Visible = True
                                        AF.ToolEnglish.Visible = True
                                        AF.LEnglish.Visible = True
                                        AF.LChanese.Visible = True
                                End Select
                            Case "korean"
                                LangCode = 2
                            Case "english"
                                LangCode = 1
                                AF.Toolchinese.Visible = False
                                AF.ToolEnglish.Visible = False
                                AF.LEnglish.Visible = False
                                AF.LChanese.Visible = False
                            ' Any unrecognised language falls back to English (code 1).
                            Case Else
                                LangCode = 1
                        End Select
                        LangCheck(LangCode)

                    ' Once a debug key is seen, SettingINI_save writes the debug line back.
                    ' debug=true forces Chinese, so it overrides a Language line that appears
                    ' earlier in the file.
                    Case "debuge", "debug"
                        DebugeVisible = True
                        If str2 = "true" Then
                            TVDebug = True
                            DEbugWrite = "debug=true"
                            AF.Toolchinese.Visible = True
                            AF.ToolEnglish.Visible = True
                            AF.ToolRunMess.Visible = True
                            LangCode = 0
                            LangCheck(LangCode)
                        Else
                            TVDebug = False
                            DEbugWrite = "debug=false"
                            AF.Toolchinese.Visible = False
                            AF.ToolRunMess.Visible = False

                        End If
                    Case "updataload"
                        UpDataLoad = Trim(str2)
                        AFISP.TextBox1.Text = Trim(str2)
                    Case "version"
                        Version = UCase(str2)
                    Case "path"
                        Filepath = str2
                    Case "comport"
                        'COM2
                        If str2.Length > 3 Then
                            If (Mid(str2, 1, 3).ToUpper = "COM") And Val(Mid(str2, 4, str2.Length - 3)) > 0 Then
                                ComportINI = str2.ToUpper
                                Com可用清单(0) = ComportINI

                            End If
                        End If

                End Select

            End If

        Next

        If ModelType = 1 Then
            Dim flag As Boolean = False
            LS(0, 0) = "TSDMR 编程软件"
            LS(1, 0) = "TSDMR Programming Software "
            ' A DMR file with no Model lines gets the two default models, and the file is
            ' rewritten with defaults.
            If Modeln = 0 Then

                ModelList(0) = "TS-605D"
                ModelList(1) = "TS-502D"
                Modeln = 2
                Modelname = ModelList(0)

                Setting重建(SetLang, Setnum)

            End If
            ' An empty ModelDF, or one that does not match any listed model, falls back to the
            ' first model in the list.
            If ModelnameSetting = "" Then
                Modelname = ModelList(0)
            Else

                flag = False
                For Axi = 0 To Modeln - 1
                    If ModelList(Axi) = ModelnameSetting Then
                        flag = True

                        Exit For

                    End If
                Next
                If flag Then
                    Modelname = ModelnameSetting

                Else
                    Modelname = ModelList(0)
                End If

            End If
            AF.ModelMenuitem.Visible = True
            ' Forminit is True only while the menu items are added and their click handlers
            ' attached.
            Forminit = True
            For Axi = 0 To Modeln - 1
                AF.ModelMenuitem.DropDownItems.Add(ModelList(Axi))
                ' The handler is attached by index Axi, so each new item is expected at the same
                ' position in DropDownItems.
                AddHandler AF.ModelMenuitem.DropDownItems(Axi).Click, AddressOf OPENMenuitem_click
            Next
            Forminit = False
            LS(0, 10) = Modelname
            LS(1, 10) = Modelname
            LS(2, 10) = Modelname
        End If

        AF.Text = LangStr(0) & ProgVer & ProgDate
        AF.TreeView1.Nodes.Item(0).Text = LangStr(10)


    End Sub
    Private Sub OPENMenuitem_click(sender As Object, e As EventArgs)
        Modelname = sender.text
        LS(0, 10) = Modelname
        LS(1, 10) = Modelname
        LS(2, 10) = Modelname
        AF.TreeView1.Nodes.Item(0).Text = Modelname
        AF1.TTMcuMode.Text = Modelname
        SetLang(0) = "ModelDF= " & Modelname
        SettingINI_save()
    End Sub
    Public LangCode As Integer, LangCodeOld As Integer, LangFlag As Boolean
    ''' <summary>
    ''' N equal to 1 checks English and 2 checks Korean. Every other value, including 0, checks
    ''' Chinese. N is stored into LangCode unchanged.
    ''' </summary>
    Public Sub LangCheck(ByVal N As Integer)
        With AF
            Select Case N
                Case 1
                    .LChanese.Checked = False
                    .LEnglish.Checked = True
                    .L韩文.Checked = False
                Case 2
                    .L韩文.Checked = True
                    .LEnglish.Checked = False
                    .LChanese.Checked = False
                Case Else
                    .LEnglish.Checked = False
                    .L韩文.Checked = False
                    .LChanese.Checked = True
            End Select
            LangCode = N
        End With
    End Sub
    Public Sub Setting重建(ByRef d() As String, ByRef N As Integer)
        Version = "1.0.0.0"
        d(0) = "ModelDF= "
        d(1) = "Language = English"
        d(2) = "UpDataLoad ="
        d(3) = "Version = " & Version
        d(4) = "Path ="
        d(5) = "Comport ="
        If ModelType = 1 Then
            d(6) = "Model=TS-605D"
            d(7) = "Model=TS-502D"
            N = 8
        Else
            N = 6
        End If

        FileSave11(Application.StartupPath & "\Setting.ini", d, N, False)
    End Sub
    ''' <summary>
    ''' SetLang is the line buffer both for loading and for saving, and Setnum is its line count.
    ''' </summary>
    Public SetLang(1000) As String, SetINI(1000) As String, Setnum As Short
    Public DebugeVisible As Boolean = False, DEbugWrite As String
    Public Sub SettingINI_save()
        Dim Num As UInt32 = 0
        ' Lines are written in a fixed order: ModelDF, Language, optional debug, UpDataLoad,
        ' Version, Path, Comport, then DMR models. Num always indexes the last line filled.
        SetLang(Num) = "ModelDF= " & Modelname
        Num = Num + 1
        ' Any code other than 0 and 2 is written as English.
        Select Case LangCode
            Case 0
                SetLang(Num) = "Language = Chinese"
            Case 1
                SetLang(Num) = "Language = English"
            Case 2
                SetLang(Num) = "Language = Korean"
            Case Else
                SetLang(Num) = "Language = English"
        End Select
        If DebugeVisible = True Then
            Num = Num + 1
            SetLang(Num) = DEbugWrite
        End If
        Num = Num + 1
        SetLang(Num) = "UpDataLoad = " & UpDataLoad
        Num = Num + 1
        SetLang(Num) = "Version = " & Version
        Num = Num + 1
        SetLang(Num) = "Path = " & Filepath
        Num = Num + 1
        SetLang(Num) = "Comport = " & ComportINI
        Setnum = Num + 1
        If ModelType = 1 Then
            '只有DMR機種進入 2016-07-28
            If Modeln < 3 Then
                Modeln = 2
                ModelList(0) = "TS-605D"
                ModelList(1) = "TS-502D"
            Else
                ModelList(0) = "TS-605D"
                ModelList(1) = "TS-502D"
            End If
            '寫入第一機種項目
            Num = Num + 1
            SetLang(Num) = "Model = " & ModelList(0)
            Num = Num + 1
            SetLang(Num) = "Model = " & ModelList(1)
            Try
                For Aj As Integer = 2 To Modeln - 1

                    Num = Num + 1
                    SetLang(Num) = "Model = " & ModelList(Aj)

                Next
            Catch ex As Exception
            End Try

            Setnum = Num + 1
        End If
        ' Writes Num + 1 lines. Example: a non-DMR build without debug ends at Num = 5, so 6
        ' lines. A DMR build with two models ends at Num = 7, so 8 lines.
        FileSave11(Application.StartupPath & "\Setting.ini", SetLang, Num + 1, True)

    End Sub
End Module
