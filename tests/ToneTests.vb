Imports Xunit

''' <summary>
''' The constructor zeroes WW02 and WW0A, and each test sets only its own bytes before the tone
''' page's load reads them.
''' </summary>
Public Class ToneTests
    Implements IDisposable

    Public Sub New()
        Array.Clear(WW02, 0, WW02.Length)
        Array.Clear(WW0A, 0, WW0A.Length)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    ''' <summary>Opens the main window, then the tone page on the data blocks that the test filled.</summary>
    Private Shared Function OpenAF4() As AF4
        OpenAF()
        Dim f As AF4 = Global.Dcps.My.MyProject.Forms.AF4
        f.Show()
        Return f
    End Function

    <Fact>
    Public Sub Tone_page_shows_the_data_blocks()
        ' By these tests, bits 0x0C hold the talk-permit choice, here 3; 0xCD also sets the
        ' all-off flag, which 0x3C leaves clear.
        WW02(100) = &HCD
        ' Volume byte 7 shows at index 6, since the index is the byte minus 1.
        WW0A(22) = 7
        WW0A(23) = 1
        Dim f = OpenAF4()
        Assert.True(f.CK关闭所有提示音.Checked)
        Assert.False(f.CK低电告警音.Enabled Or f.CK信道空闲指示提示音.Enabled Or f.CB通话允许提示音.Enabled)
        Assert.Equal(3, f.CB通话允许提示音.SelectedIndex)
        Assert.Equal(6, f.CB固定提示音音量等级.SelectedIndex)
        Assert.True(f.CK遥毙.Checked)
        Assert.False(f.CK激活.Checked)
    End Sub

    <Fact>
    Public Sub Single_tone_bits_are_shown_when_not_all_off()
        WW02(100) = &H3C
        Dim f = OpenAF4()
        Assert.False(f.CK关闭所有提示音.Checked)
        Assert.True(f.CK低电告警音.Checked And f.CK信道空闲指示提示音.Checked And f.CB通话允许提示音.Enabled)
        Assert.Equal(3, f.CB通话允许提示音.SelectedIndex)
    End Sub

    <Fact>
    Public Sub Byte_92_of_1_limits_the_talk_permit_choice_to_1()
        ' Byte 92 at 1 allows two choices, so choice 3 is cut to 1 and written back as 0x04.
        WW02(92) = 1
        WW02(100) = &HC
        Dim f = OpenAF4()
        Assert.Equal(2, f.CB通话允许提示音.Items.Count)
        Assert.Equal(1, f.CB通话允许提示音.SelectedIndex)
        Assert.Equal(&H4, WW02(100))
    End Sub

    <Fact>
    Public Sub Bytes_out_of_range_fall_back()
        ' Both bytes are out of range: volume 0 resets to 5, shown at index 4, and remote-kill
        ' byte 2 resets to 0.
        WW0A(22) = 0
        WW0A(23) = 2
        Dim f = OpenAF4()
        Assert.Equal(4, f.CB固定提示音音量等级.SelectedIndex)
        Assert.Equal(5, WW0A(22))
        Assert.False(f.CK遥毙.Checked)
        Assert.Equal(0, WW0A(23))
    End Sub

    <Fact>
    Public Sub Machine_mode_shows_or_hides_the_digital_part()
        Dim f = OpenAF4()
        ' False keeps two choices, hides the digital-only boxes and shrinks the group from 487 to
        ' 312 pixels.
        AF4machinemodeyset(False)
        Assert.False(f.CK遥毙.Visible Or f.CK单呼.Visible Or f.CK发送失败提示音.Visible)
        Assert.Equal(2, f.CB通话允许提示音.Items.Count)
        Assert.Equal(1, f.CB通话允许提示音.SelectedIndex)
        Assert.Equal(312, f.UGB提示音.Height)
        AF4machinemodeyset(True)
        Assert.True(f.CK遥毙.Visible And f.CK单呼.Visible And f.CK发送失败提示音.Visible)
        Assert.Equal(4, f.CB通话允许提示音.Items.Count)
        Assert.Equal(487, f.UGB提示音.Height)
    End Sub

    <Fact>
    Public Sub Ticking_all_tones_off_disables_the_single_tone_boxes()
        Dim f = OpenAF4()
        ' Setting Checked in code runs the same change handler as a click.
        f.CK关闭所有提示音.Checked = True
        Assert.False(f.CK低电告警音.Enabled Or f.LB通话允许提示音.Enabled)
        f.CK关闭所有提示音.Checked = False
        Assert.True(f.CK低电告警音.Enabled And f.LB通话允许提示音.Enabled)
    End Sub
End Class
