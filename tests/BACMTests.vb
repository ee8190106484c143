' The BACM program's own code: its XML config files, model detection, and reading / writing the
' model's registers through Main_Work against the device stand-in.
<Collection("serial")>
Public Class BACMTests
    Private Shared Sub Connect(d As Device, model As String)
        Host.Connect(d)
        NorleNix.Common.ModName = model
        NorleNix.Common.WorkNum = 0
        BACM.Common.rwCode = True
    End Sub

    ' Reads the model's registers as the Read button does: RConfig, then the work timer's steps.
    Private Shared Sub Read()
        NorleNix.Common.ComCmd.RConfig = True
        Assert.Equal(1, Cycle(AddressOf BACM.Main_Work.Main_Cycle, Function() Not NorleNix.Common.ComCmd.RConfig, 5))   ' 读取配置完成
    End Sub

    ' Writes as the Write button does after its confirmation: WConfig and WorkNum 3. whileWriting is
    ' posted to the test thread's queue, so it runs at the write's first Application.DoEvents.
    Private Shared Function Write(Optional whileWriting As Action = Nothing) As Integer
        NorleNix.Common.ComCmd.WConfig = True
        NorleNix.Common.WorkNum = 3
        Using m As New MsgAnswer, c As New Control
            c.CreateControl()
            If whileWriting IsNot Nothing Then c.BeginInvoke(whileWriting)
            BACM.Main_Work.Main_Cycle()
            Assert.False(NorleNix.Common.ComCmd.WConfig)
            Return m.Count
        End Using
    End Function

    <Fact> Public Sub XmlConfigRoundTripSwitchesModelAndTree()
        Dim main As New BACM.FrmMain
        NorleNix.Common.Frm_MDI = main
        NorleNix.Common.ModName = "BACM2440"
        BACM.Define.IndataConfig(0) = 400 : BACM.Define.IndataConfig(92) = 7
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".hgm")
        Try
            Assert.True(BACM.Common.SaveFile(file))
            NorleNix.Common.ModName = "BACM1206"
            Array.Clear(BACM.Define.IndataConfig, 0, BACM.Define.IndataConfig.Length)
            Assert.True(BACM.Common.LoadFile(file))
        Finally
            IO.File.Delete(file)
        End Try
        Assert.Equal("BACM2440", NorleNix.Common.ModName)
        Assert.Equal(400, CInt(BACM.Define.IndataConfig(0)))
        Assert.Equal(7, CInt(BACM.Define.IndataConfig(92)))
        Assert.True(main.TreeView1.Nodes("模块配置").Nodes.ContainsKey("2440输出口"))
        Assert.True(main.ToolStripStatusLabel1.Available)   ' the role label belongs to BACM2440
    End Sub

    <Fact> Public Sub WrongFilesAreRefused()
        Dim pdc As String = Path.GetTempFileName(), text As String = Path.GetTempFileName()
        IO.File.WriteAllText(pdc, "<Controller><Info><ConName>PDC2420A</ConName></Info></Controller>")
        IO.File.WriteAllText(text, """BACM2420"",200,100")
        NorleNix.Common.ModName = "BACM1206"
        Try
            Assert.False(BACM.Common.LoadFile(pdc))
            Assert.False(BACM.Common.LoadFile(text))
            Assert.False(BACM.Common.SaveFile(text))   ' not *.hgm: Save falls back to Save As
        Finally
            IO.File.Delete(pdc) : IO.File.Delete(text)
        End Try
        Assert.Equal("BACM1206", NorleNix.Common.ModName)
    End Sub

    ' 文件 → 打开配置 of a text config (model name, then values) while 模块设置 is open: the page shows
    ' the file's values at once, and Save writes them, not the page's old ones. Then a PDC config
    ' opened with 模块配置 selected (a node the PDC tree lacks) shows the PDC tree and its first page.
    <Fact> Public Sub OpenedConfigsAreShownOnTheOpenPage()
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".hgm")
        Dim pdc As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".hgm")
        IO.File.WriteAllText(file, """BACM2410"",123,45" & String.Concat(Enumerable.Repeat(",0", 30)) & ",7,2")
        IO.File.WriteAllText(pdc, "<Controller><Info><ConName>PDC2420</ConName><IFWriteContrPassword>0</IFWriteContrPassword></Info></Controller>")
        Host.Connect()
        Using main As New BACM.FrmMain, m As New MsgAnswer With {.FileName = file}
            main.Show()
            main.TreeView1.SelectedNode = main.TreeView1.Nodes("模块配置").Nodes("模块设置")
            main.OpenToolStripMenuItem.PerformClick()
            Dim page As Form = NorleNix.Common.fr
            Assert.Equal("BACM2410", NorleNix.Common.ModName)
            Assert.Equal({123L, 45L, 7L}, {Row(page, "额定输出电流").CValue, Row(page, "充电电流").CValue, Row(page, "通信地址").CValue})
            Assert.Equal(2, Combo(page, "通信波特率").SelectedIndex)
            Assert.True(BACM.Common.SaveFile(file))

            main.TreeView1.SelectedNode = main.TreeView1.Nodes("模块配置")
            Dim boxes As Integer = m.Count
            m.FileName = pdc
            main.OpenToolStripMenuItem.PerformClick()
            IO.File.Delete(pdc)
            Assert.Equal(boxes, m.Count)
            Assert.Equal("Config", main.TreeView1.Nodes(0).Name)
            Assert.IsType(Of PDC2420.Frm_Module)(NorleNix.Common.fr)
            Assert.True(NorleNix.Common.fr.Visible)
        End Using
        Dim saved As New Xml.XmlDocument
        saved.Load(file)
        IO.File.Delete(file)
        Assert.Equal({"123", "45", "7", "2"}, {"N0001", "N0002", "N0033", "N0034"}.Select(Function(n) saved.SelectSingleNode("//" & n).Attributes("Value").Value))
    End Sub

    ' F1 with the tree focused starts the help viewer (MONO_HELP_VIEWER, here a recorder of its
    ' arguments) on the Help_CN.chm beside the program, and the build put that file there.
    <Fact> Public Sub F1OpensTheHelpFile()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim viewer As String = Path.Combine(dir, "viewer"), asked As String = Path.Combine(dir, "asked")
        IO.File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$@"" > " & asked & ".t && mv " & asked & ".t " & asked & vbLf)
        Process.Start("chmod", "+x " & viewer).WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
        Using main As New BACM.FrmMain
            main.Show()
            main.TreeView1.Focus()
            ' The key message as the focused tree receives it; the form's KeyPreview takes it from there.
            Dim key As Message = Message.Create(main.TreeView1.Handle, &H100, New IntPtr(Keys.F1), IntPtr.Zero)
            GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.TreeView1, {key})
            For i As Integer = 1 To 50
                If IO.File.Exists(asked) Then Exit For
                Threading.Thread.Sleep(100)
            Next
        End Using
        Assert.Equal(Path.Combine(Application.StartupPath, "Help_CN.chm"), IO.File.ReadAllText(asked).Trim())
        Assert.True(IO.File.Exists(Path.Combine(Path.GetDirectoryName(GetType(BACM.FrmMain).Assembly.Location), "Help_CN.chm")))
        Directory.Delete(dir, True)
    End Sub

    <Fact> Public Sub ModelIsReadFromTheDevice()
        Using d As New Device("4000 1202" & vbLf & "4002 105" & vbLf & "4003 2024" & vbLf & "4004 6" & vbLf & "4005 1")
            Connect(d, "BACM1206")
            Assert.True(BACM.Common.ReadMoudleInfo())
            Assert.Equal("BACM2420A", NorleNix.Common.MonitorName)
            Assert.Equal("105", NorleNix.Common.MonitorVersion)
            Assert.Equal("2024-6-1", NorleNix.Common.MonitorSofVersionDate)
        End Using
    End Sub

    <Fact> Public Sub NothingRunsWhileRwCodeIsFalse()
        Using d As New Device("4000 1202" & vbLf & "2000 200")
            Connect(d, "BACM2420")
            NorleNix.Common.MonitorName = "BACM1206"
            BACM.Common.rwCode = False
            NorleNix.Common.ComCmd.RConfig = True
            BACM.Define.IndataConfig(0) = 0
            Assert.False(BACM.Common.ReadMoudleInfo())
            BACM.Main_Work.Main_Cycle() : BACM.Main_Work.Main_Cycle() : BACM.Main_Work.Main_Cycle()
            Assert.Equal("BACM1206", NorleNix.Common.MonitorName)
            Assert.Equal(0, CInt(BACM.Define.IndataConfig(0)))
            Assert.True(NorleNix.Common.ComCmd.RConfig)
        End Using
        BACM.Common.rwCode = True
    End Sub

    ' BACM2420A: registers 2000.. into slots 0..53, the load block from 2054 into slots 84..
    <Fact> Public Sub ReadFillsTheModelsBlocks()
        Using d As New Device("2000 200" & vbLf & "2053 53" & vbLf & "2054 1" & vbLf & "2055 1500" & vbLf & "2062 4")
            Connect(d, "BACM2420A")
            BACM.Define.IndataConfig(54) = 999
            Read()
            Assert.Equal(New UShort() {200, 53, 999, 1, 1500, 4},
                         {BACM.Define.IndataConfig(0), BACM.Define.IndataConfig(53), BACM.Define.IndataConfig(54),
                          BACM.Define.IndataConfig(84), BACM.Define.IndataConfig(85), BACM.Define.IndataConfig(92)})
            Assert.Equal(BACM.Define.IndataConfig, BACM.Define.ModConfig)
        End Using
    End Sub

    ' The Write button refuses a BACM2420 config on a BACM2420A, whose name begins with it, but asks
    ' to write a BACM1206 config to a BACM1206-S01.
    <Fact> Public Sub WriteButtonChecksTheDetectedModel()
        Host.Connect()
        Using main As New BACM.FrmMain, m As New MsgAnswer
            main.Show()
            main.WriteToolStripButton.Enabled = True   ' as the work timer does once the device answers
            NorleNix.Common.ModName = "BACM2420" : NorleNix.Common.MonitorName = "BACM2420A"
            main.WriteToolStripButton.PerformClick()
            NorleNix.Common.ModName = "BACM1206" : NorleNix.Common.MonitorName = "BACM1206-S01"
            main.WriteToolStripButton.PerformClick()
            Assert.Equal({BACM.Common.Info(BACM.info_Text.提示), BACM.Common.Info(BACM.info_Text.警告)}, m.Captions)
            Assert.False(NorleNix.Common.ComCmd.WConfig)
        End Using
    End Sub

    <Fact> Public Sub PartialWriteSendsOnlyChangedRegisters()
        Using d As New Device("2000 200" & vbLf & "2001 100")
            Connect(d, "BACM2420")
            Read()
            BACM.Define.IndataConfig(0) = 150
            NorleNix.Common.ReadWriteData(1, 6, 2001, 99, 0)   ' changed on the device since the read
            BACM.Define.PartialFlag = True
            Assert.Equal(1, Write())   ' 模块配置写入完成
            Assert.Equal(150, CInt(d.Register(2000)))
            Assert.Equal(99, CInt(d.Register(2001)))
            BACM.Define.PartialFlag = False
            Write()
            Assert.Equal(100, CInt(d.Register(2001)))
        End Using
    End Sub

    <Fact> Public Sub CancelStopsTheWrite()
        Using d As New Device("2000 200")
            Connect(d, "BACM2420")
            BACM.Define.PartialFlag = False
            BACM.Define.IndataConfig(0) = 9 : BACM.Define.IndataConfig(55) = 9
            ' BtnCancel's handler sets CancelFlag; the write looks at it after each register
            Assert.Equal(0, Write(Sub() NorleNix.Common.CancelFlag = True))
            Assert.Equal(9, CInt(d.Register(2000)))   ' the first register, then it stopped
            Assert.Equal(0, CInt(d.Register(2055)))
            Assert.False(NorleNix.Common.CancelFlag)
        End Using
    End Sub

    <Fact> Public Sub DefaultsFollowTheModel()
        NorleNix.Common.ModName = "BACM2420AP"
        BACM.Initvalue.IndataConfig_Init()
        Assert.Equal("BACM2420AP", BACM.Define._InitValue(0))
        Assert.Equal(New UShort() {200, 1, 1500, 3}, {BACM.Define.InitConfig(0), BACM.Define.InitConfig(2), BACM.Define.InitConfig(85), BACM.Define.InitConfig(90)})
        NorleNix.Common.ModName = "BACM1206"
        BACM.Initvalue.IndataConfig_Init()
        Assert.Equal(New UShort() {60, 0, 0, 0}, {BACM.Define.InitConfig(0), BACM.Define.InitConfig(2), BACM.Define.InitConfig(85), BACM.Define.InitConfig(90)})
    End Sub
End Class
