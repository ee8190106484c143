' BACM pages and dialogs, driven through the forms' own Load / EnabledChanged / FormClosed and buttons.
Partial Public Class BACMTests
    ''' <summary>
    ''' Single throws when no row or more than one row has this CName, so a renamed or duplicated
    ''' row fails the test here rather than at the assertion.
    ''' </summary>
    Private Shared Function Row(f As Form, name As String) As NorleNix.EditConfig_
        Return f.Controls.OfType(Of NorleNix.EditConfig_)().Single(Function(c) c.CName = name)
    End Function

    ' A list row is the label with the name, then its ComboBox.
    Private Shared Function Combo(f As Form, name As String) As ComboBox
        ' The label must have exactly this text, and the list is taken as the control right after
        ' it by index. This only works if the page adds each label just before its list.
        Return f.Controls(f.Controls.IndexOf(f.Controls.OfType(Of Label)().Single(Function(l) l.Text = name)) + 1)
    End Function

    ''' <summary>
    ''' Slots from 84 hold the 2420A load block, so 电池种类 is addressed as 84 plus its index. The
    ''' value 7 in 电池选择 leaves the list with no selection.
    ''' </summary>
    <Fact> Public Sub BatteryPageReadsAndWritesItsSlots()
        NorleNix.Common.Language = NorleNix.Common._Language.简体中文
        NorleNix.Common.ModName = "BACM2420A"
        Dim c() As UShort = BACM.Define.IndataConfig
        c(BACM.Config_Parameter.均充电压) = 1410 : c(84 + BACM.Config_Load_2420A.电池种类) = 1 : c(BACM.Config_Parameter.电池选择) = 7
        Using f As New BACM.Frm_BACM_Battery
            f.Show()
            Assert.Equal(1410L, Row(f, "均充电压").CValue)
            Assert.Equal(1, Combo(f, "电池种类").SelectedIndex)
            Assert.Equal(-1, Combo(f, "电池选择").SelectedIndex)
            c(BACM.Config_Parameter.均充电压) = 1500
            ' Set_fr_From refreshes the form held in NorleNix.Common.fr from the config array, so
            ' fr must point at this page first.
            NorleNix.Common.fr = f
            BACM.Common.Set_fr_From()
            Assert.Equal(1500L, Row(f, "均充电压").CValue)
            Row(f, "均充电压").CValue = 1440
            Combo(f, "电池种类").SelectedIndex = 2
            ' The assertions after the Using block show the edits reach the array once the page is
            ' closed. The untouched 电池选择 slot is not overwritten with -1.
            f.Close()
        End Using
        Assert.Equal(1440, CInt(c(BACM.Config_Parameter.均充电压)))
        Assert.Equal(2, CInt(c(84 + BACM.Config_Load_2420A.电池种类)))
        Assert.Equal(7, CInt(c(BACM.Config_Parameter.电池选择)))   ' no choice made: the slot keeps its value
    End Sub

    ''' <summary>
    ''' MsgAnswer answers any message box the accept button raises, so the click does not block. The
    ''' passed form is disposed here, and the result is the role the click left in OperatePower.
    ''' </summary>
    Private Shared Function Login(f As BACM.InPW, pw As String) As Integer
        Using f
            f.Show()
            f.Controls.OfType(Of TextBox)().Single().Text = pw
            Using New MsgAnswer
                CType(f.AcceptButton, Button).PerformClick()
            End Using
        End Using
        Return BACM.Common.OperatePower
    End Function

    ''' <summary>
    ''' From these cases: the module password gives 4, the operator password gives 1, and an unknown
    ''' password gives 0. The CS technician password gives 2 only while CSTechnicianEnable is set.
    ''' </summary>
    <Fact> Public Sub PasswordsGiveTheirRoleAndUnreadOnesNone()
        BACM.Common.ModPassword = Nothing : BACM.Common.TechnicianPwd = Nothing : BACM.Common.OperatorPwd = Nothing
        Assert.Equal(0, Login(New BACM.InPW, ""))
        BACM.Common.ModPassword = "123456" : BACM.Common.TechnicianPwd = "111111" : BACM.Common.OperatorPwd = "222222"
        Assert.Equal(4, Login(New BACM.InPW, "123456"))
        Assert.Equal(1, Login(New BACM.InPW, "222222"))
        Assert.Equal(0, Login(New BACM.InPW, "999999"))
        BACM.Common.CSModPassword = "654321" : BACM.Common.CSTechnician = "111111" : BACM.Common.CSTechnicianEnable = False
        Assert.Equal(0, Login(New BACM.InPW2, "111111"))
        BACM.Common.CSTechnicianEnable = True
        Assert.Equal(2, Login(New BACM.InPW2, "111111"))
        ' A technician may change only the technician password.
        BACM.Common.IFWriteEngineerPassword = False
        Using s As New BACM.OperateSet
            s.Show()
            Dim box() As TextBox = s.Controls.OfType(Of TextBox)().ToArray()
            Assert.False(box(0).Enabled)
            box(1).Text = "333333"
            CType(s.AcceptButton, Button).PerformClick()
        End Using
        Assert.Equal("333333", BACM.Common.TechnicianPwd)
        Assert.True(BACM.Common.IFWriteTechnicianPassword)
        Assert.False(BACM.Common.IFWriteEngineerPassword)
    End Sub

    ''' <summary>
    ''' Register 3006 is seeded with 7 and 3000 with 1000. This checks that writing one calibration
    ''' value sends back the other words as they were read.
    ''' </summary>
    <Fact> Public Sub CalibrationEditIsWrittenToTheDevice()
        Using d As New Device("3000 1000" & vbLf & "3006 7" & vbLf & "3010 1010")
            Connect(d, "BACM2420")
            Using f As New BACM.Frm_BACM_Adjust
                f.Show()
                BACM.Main_Work.Main_Cycle()     ' start
                BACM.Main_Work.Main_Cycle()     ' monitor and calibration read
                NorleNix.Common.fr = f
                BACM.Common.Set_fr_From()
                Assert.Equal(1010L, Row(f, "输入电压系数").CValue)
                Row(f, "输入电压系数").CValue = 1020
                f.Controls.OfType(Of Button)().Single().PerformClick()
                ' This third cycle performs the write requested by the button click.
                BACM.Main_Work.Main_Cycle()
            End Using
            Assert.Equal(1020, CInt(d.Register(3010)))
            Assert.Equal(7, CInt(d.Register(3006)))     ' reserved word written back as read
            Assert.Equal(1000, CInt(d.Register(3000)))
        End Using
    End Sub
End Class
