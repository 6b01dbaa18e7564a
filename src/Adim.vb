Module Adim
    Public Runcode As Boolean
    ''' <summary>True while code fills controls, so change handlers do nothing.</summary>
    Public Forminit As Boolean
    ''' <summary>The radio data blocks.</summary>
    Public WW01(255) As Byte, WW02(255) As Byte, WW0A(255) As Byte
    Public Modelname As String, ModelnameSetting As String
    Public ModelList(1000) As String, Modeln As Integer
    Public ModelTXT As Integer, FreqBand As Integer
    ''' <summary>The radio family this build serves: 1 is DMR.</summary>
    Public ModelType As Integer = 1
    ''' <summary>COM ports; entry 0 is the one from Setting.ini.</summary>
    Public Com可用清单(255) As String
    Public Const ProgVer As String = "V1.0.0", ProgDate As String = " (2026-08-01)"

    Public Function LangStr(ByVal N As Integer) As String
        Return LS(LangCode, N)
    End Function
    ''' <summary>
    ''' Fills the texts that the three languages share at start: 104 to 107 are the talk-permit tone choices.
    ''' </summary>
    Public Sub LangInit()
        Dim t() As String = {"关闭", "模拟", "数字", "模拟和数字", "Off", "Analog", "Digital", "Analog and digital",
                             "끄기", "아날로그", "디지털", "아날로그 및 디지털"}
        For Axi As Integer = 0 To 11
            LS(Axi \ 4, 104 + Axi Mod 4) = t(Axi)
        Next
    End Sub
    ''' <summary>Returns WW(N), first set to df when it lies outside low..high.</summary>
    Public Function DCheck(ByVal WW() As Byte, ByVal N As Integer, ByVal low As Byte, ByVal high As Byte, ByVal df As Byte) As Byte
        If WW(N) < low Or WW(N) > high Then WW(N) = df
        Return WW(N)
    End Function
    ''' <summary>True when WW(N) is 1; a byte outside low..high is first set to low.</summary>
    Public Function DcheckBL(ByVal WW() As Byte, ByVal N As Integer, ByVal low As Byte, ByVal high As Byte) As Boolean
        If WW(N) < low Or WW(N) > high Then WW(N) = low
        Return WW(N) = 1
    End Function
End Module
