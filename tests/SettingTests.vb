Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Tests share globals and Setting.ini, so the assembly runs them one at a time; each test builds
''' the file with OpenAF and checks what the main window's load did.
''' </summary>
Public Class SettingTests
    Implements IDisposable

    ''' <summary>
    ''' The exact file the program writes when it rewrites Setting.ini at load, in this order.
    ''' </summary>
    Private Shared ReadOnly Defaults As String() = {"ModelDF= ", "Language = English", "UpDataLoad =", "Version = 1.0.0.0",
        "Path =", "Comport =", "Model=TS-605D", "Model=TS-502D"}

    ''' <summary>
    ''' Drops the cached forms and deletes the file, so no window or file carries into the next
    ''' test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    <Fact>
    Public Sub Start_writes_a_missing_Setting_ini_and_opens_the_main_window()
        Dim f = OpenAF()
        Assert.True(f.Visible)
        Assert.Equal(Defaults, IO.File.ReadAllLines(Ini))
        Assert.Equal(LS(1, 0) & ProgVer & ProgDate, f.Text)
        Assert.Equal("TS-605D", f.TreeView1.Nodes(0).Text)
        Assert.Equal(2, f.ModelMenuitem.DropDownItems.Count)
    End Sub

    <Fact>
    Public Sub Load_applies_each_key()
        ' Mixed-case values show that the load lowercases the update file and path and uppercases
        ' the version and port.
        Dim f = OpenAF("ModelDF= TS-502D", "Language = English", "UpDataLoad = D:\Fw\A.bin", "Version = v2.0b",
                       "Path = C:\Data", "Comport = com2", "Model=TS-605D", "Model=TS-502D")
        Assert.Equal("TS-502D", f.TreeView1.Nodes(0).Text)
        Assert.True(f.LEnglish.Checked)
        Assert.False(f.LChanese.Available)
        Assert.Equal("d:\fw\a.bin", Global.Dcps.My.MyProject.Forms.AFISP.TextBox1.Text)
        Assert.Equal("V2.0B", Version)
        Assert.Equal("c:\data", Filepath)
        Assert.Equal("COM2", Com可用清单(0))
        Assert.Equal(LS(1, 0) & ProgVer & ProgDate, f.Text)
    End Sub

    <Fact>
    Public Sub No_Model_line_gives_the_built_in_models_and_a_rewritten_file()
        ' With no Model line the built-in pair is used and the file is rewritten to Defaults, so
        ' Chinese and COM3 are not kept.
        Dim f = OpenAF("Language = Chinese", "Comport = COM3")
        Assert.Equal("TS-502D", f.ModelMenuitem.DropDownItems(1).Text)
        Assert.Equal("TS-605D", f.TreeView1.Nodes(0).Text)
        Assert.Equal(Defaults, IO.File.ReadAllLines(Ini))
    End Sub

    <Fact>
    Public Sub Choosing_a_model_shows_it_and_saves_ModelDF_with_every_model()
        Dim f = OpenAF("Language = Chinese", "Model=TS-605D", "Model=TS-502D", "Model=TS-9")
        ' Index 2 is the third model, TS-9.
        f.ModelMenuitem.DropDownItems(2).PerformClick()
        Assert.Equal("TS-9", f.TreeView1.Nodes(0).Text)
        Assert.Equal("TS-9", Global.Dcps.My.MyProject.Forms.AF1.TTMcuMode.Text)
        Dim lines = IO.File.ReadAllLines(Ini)
        Assert.Equal("ModelDF= TS-9", lines(0))
        ' After the six header lines, every model is written back in file order as Model = name.
        Assert.Equal({"Model = TS-605D", "Model = TS-502D", "Model = TS-9"}, lines.Skip(6))
    End Sub

    <Fact>
    Public Sub Language_item_moves_the_check_and_saves_the_language()
        Dim f = OpenAF("Language = Chinese", "Model=TS-605D", "Model=TS-502D")
        Assert.True(f.LChanese.Checked)
        ' PerformClick runs Lang_Click, so each click also saves the file and resets the title.
        f.LEnglish.PerformClick()
        Assert.False(f.LChanese.Checked)
        Assert.True(f.LEnglish.Checked)
        Assert.Equal("Language = English", IO.File.ReadAllLines(Ini)(1))
        Assert.Equal(LS(1, 0) & ProgVer & ProgDate, f.Text)
        f.LChanese.PerformClick()
        Assert.Equal("Language = Chinese", IO.File.ReadAllLines(Ini)(1))
        f.L韩文.PerformClick()
        Assert.True(f.L韩文.Checked)
        Assert.Equal("Language = Korean", IO.File.ReadAllLines(Ini)(1))
    End Sub

    <Fact>
    Public Sub Load_ignores_COM0_and_a_ModelDF_not_in_the_list()
        ' COM0 leaves ComportINI empty, and a ModelDF absent from the list falls back to the first
        ' model.
        Dim f = OpenAF("ModelDF= TS-999", "Comport = COM0", "Model=TS-605D", "Model=TS-502D")
        Assert.Equal("", ComportINI)
        Assert.Equal("TS-605D", f.TreeView1.Nodes(0).Text)
    End Sub

    <Fact>
    Public Sub Debug_true_shows_the_debug_items_and_forces_Chinese()
        ' Debug = True outranks the English line: the title uses the Chinese string LS(0, 0).
        Dim f = OpenAF("Language = English", "Debug = True", "Model=TS-605D", "Model=TS-502D")
        Assert.True(f.Toolchinese.Available And f.ToolEnglish.Available And f.ToolRunMess.Available)
        Assert.True(f.LChanese.Checked)
        Assert.Equal(LS(0, 0) & ProgVer & ProgDate, f.Text)
    End Sub

    <Fact>
    Public Sub Build_other_than_DMR_maps_the_Model_line_and_stores_the_name()
        ' ModelType 3 takes the non-DMR path, and Finally restores 1 for later tests.
        ModelType = 3
        WW01(20) = &HFF
        Try
            Dim f = OpenAF("Model = lk86")
            Assert.Equal(43, ModelTXT)
            Assert.Equal(2, FreqBand)
            Assert.Equal("LK86", f.TreeView1.Nodes(0).Text)
            ' LK86 lands as ASCII 76, 75, 56, 54 at 16 to 19, and the 0xFF set at 20 is replaced
            ' by the ending 0.
            Assert.Equal(New Byte() {76, 75, 56, 54, 0}, WW01.Skip(16).Take(5))
        Finally
            ModelType = 1
        End Try
    End Sub
End Class
