''' <summary>
''' Loads tone settings from the byte arrays WW02 and WW0A into the AF4 form's controls and adapts
''' the form to two machine modes. AF4setup unpacks flag bits from WW02(100) and reads bytes 22 to
''' 42 of WW0A, holding Forminit True while it fills controls. AF4machinemodeyset shows or hides the
''' full-mode options and trims the call-permit tone list to two entries, rewriting WW02(100) to
''' match.
''' </summary>
Module AF4_Setup
    Public Sub 关闭所有提示音enable(bl As Boolean)
        With AF4
            .CK低电告警音.Enabled = bl
            .CK信道空闲指示提示音.Enabled = bl
            .LB通话允许提示音.Enabled = bl
            .CB通话允许提示音.Enabled = bl
        End With
    End Sub


    Public Function AF4setup() As Boolean
        Dim bytex As Byte
        With AF4
            Forminit = True

            bytex = WW02(100)
            ' The exact value &HCD means all tones are off, so the individual tone controls are
            ' disabled.
            If bytex = &HCD Then
                关闭所有提示音enable(False)
                .CK关闭所有提示音.Checked = True
            Else
                .CK关闭所有提示音.Checked = False
                关闭所有提示音enable(True)
            End If

            ' Any nonzero masked result converts to True: bit &H20 is the low-battery tone and bit
            ' &H10 is the channel-idle tone.
            .CK低电告警音.Checked = (WW02(100) And &H20)
            .CK信道空闲指示提示音.Checked = (WW02(100) And &H10)
            ' Bits 2 and 3 give an index from 0 to 3; for &H2C, &H2C And &HC is 12, and 12 divided
            ' by 4 is 3.
            bytex = CByte((WW02(100) And &HC) / 4)
            ' When WW02(92) is 1, the index is capped at 1 and the stored bits become 01, so &H2C
            ' is rewritten to &H24.
            If WW02(92) = 1 Then
                If bytex > 1 Then
                    WW02(100) = WW02(100) And &HF3
                    WW02(100) = WW02(100) Or &H4
                    bytex = 1
                End If
            End If
            .CB通话允许提示音.SelectedIndex = bytex


            Try
                ' The stored level starts at 1, while the combo index starts at 0.
                bytex = DCheck(WW0A, 22, 1, &HA, 5) '判别回铃音提示音默认量程
                .CB固定提示音音量等级.SelectedIndex = bytex - 1

            Catch ex As Exception
                ' If DCheck throws, level 5 is shown and written back.
                .CB固定提示音音量等级.SelectedIndex = 4
                WW0A(22) = 5
            End Try
            .CK遥毙.Checked = DcheckBL(WW0A, 23, 0, 1)
            .CK激活.Checked = DcheckBL(WW0A, 24, 0, 1)

            .CK错误操作警告.Checked = DcheckBL(WW0A, 25, 0, 1)
            .CK遇忙禁发.Checked = DcheckBL(WW0A, 26, 0, 1)

            .CK通话超时.Checked = DcheckBL(WW0A, 27, 0, 1)
            .CK通话超时预提醒.Checked = DcheckBL(WW0A, 28, 0, 1)
            .CK呼出.Checked = DcheckBL(WW0A, 29, 0, 1)
            .CK单呼.Checked = DcheckBL(WW0A, 30, 0, 1)
            .CK组呼.Checked = DcheckBL(WW0A, 31, 0, 1)
            .CK全呼.Checked = DcheckBL(WW0A, 32, 0, 1)
            .CK低电提醒.Checked = DcheckBL(WW0A, 33, 0, 1)

            .CK空信道.Checked = DcheckBL(WW0A, 34, 0, 1)
            .CK扫描列表为空.Checked = DcheckBL(WW0A, 35, 0, 1)
            .CK联系人列表为空.Checked = DcheckBL(WW0A, 36, 0, 1)

            .CK报警停留.Checked = DcheckBL(WW0A, 37, 0, 1)
            .CK开机.Checked = DcheckBL(WW0A, 38, 0, 1)

            .CK报警提示音.Checked = DcheckBL(WW0A, 39, 0, 1)
            .CK呼叫提示.Checked = DcheckBL(WW0A, 40, 0, 1)
            .CK优先信道提示音.Checked = DcheckBL(WW0A, 41, 0, 1)
            .CK发送失败提示音.Checked = DcheckBL(WW0A, 42, 0, 1)


        End With
        Forminit = False
        Return Runcode
    End Function


    Public Sub AF4machinemodeyset(ByVal BL As Boolean)

        With AF4
            If BL = True Then
                .UGB提示音.Height = 487


            Else
                .UGB提示音.Height = 312
            End If

            .CK遥毙.Visible = BL
            .CK激活.Visible = BL
            .CK单呼.Visible = BL
            .CK组呼.Visible = BL
            .CK全呼.Visible = BL
            .CK联系人列表为空.Visible = BL
            .CK发送失败提示音.Visible = BL
        End With

        If BL Then
            ' A count of two means the reduced list is loaded, and adding two entries restores the
            ' four choices for indices 0 to 3.
            If (AF4.CB通话允许提示音.Items.Count = 2) Then
                AF4.CB通话允许提示音.Items.Add(LangStr(106))
                AF4.CB通话允许提示音.Items.Add(LangStr(107))
            End If
        Else
            With AF4.CB通话允许提示音.Items
                .Clear()
                .Add(LangStr(104))
                .Add(LangStr(105))
            End With

            ' As in AF4setup, the stored bits are forced to index 1 while Forminit is True.
            Forminit = True
            AF4.CB通话允许提示音.SelectedIndex = 1
            WW02(100) = WW02(100) And &HF3
            WW02(100) = WW02(100) Or &H4
            Forminit = False
        End If
    End Sub


End Module
