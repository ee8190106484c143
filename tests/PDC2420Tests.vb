' PDC2420 controller against the stand-in seeded as a PDC2420 (model code 1041 at 4000).
<Collection("serial")>
Public Class PDC2420Tests
    ''' <summary>
    ''' Shortcut to config entry i. The later tests show entry i maps to register 2000 + i.
    ''' </summary>
    Private Shared Function Cfg(i As Integer) As PDC2420.Config
        Return PDC2420.BigConfig_All.ConfigList(i)
    End Function

    ' What FrmMain_Load and the serial menu set before a controller runs.
    Private Shared Function NewController(Optional d As Device = Nothing) As PDC2420.PDC2420
        ' Same host setup as the other controller tests, plus the top label and MDI parent that
        ' the pages need.
        Host.Connect(d)
        NorleNix.Common.TopLable = New Label
        NorleNix.Common.Frm_MDI = New Form With {.IsMdiContainer = True}
        NorleNix.Common.fr = New Form
        PDC2420.WorkNum = 0
        Return New PDC2420.PDC2420("PDC2420")
    End Function

    <Fact> Public Sub SaveThenLoadKeepsConfig()
        Dim c = NewController(), file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".hgm")
        Try
            ' Two arbitrary entries are changed, then zeroed after saving, so only the load can
            ' restore 77 and 300.
            Cfg(62).IndataValue = 77 : Cfg(70).IndataValue = 300
            Assert.True(c.SaveFile(file))
            Cfg(62).IndataValue = 0 : Cfg(70).IndataValue = 0
            Assert.True(c.LoadFile(file))
            Assert.Equal(77, CInt(Cfg(62).IndataValue)) : Assert.Equal(300, CInt(Cfg(70).IndataValue))
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact> Public Sub LoadRefusesAnotherModelsFile()
        Dim c = NewController(), file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".hgm")
        Try
            ' The file names PDC2420A as its controller. LoadFile must refuse it, so its N0001
            ' value of 9 never reaches entry 0.
            IO.File.WriteAllText(file, "<Controller><Info><ConName>PDC2420A</ConName><IFWriteContrPassword>0</IFWriteContrPassword></Info>" &
                                       "<Config><All><N0001 Value=""9""/></All></Config></Controller>")
            Assert.False(c.LoadFile(file))
            Assert.Equal(0, CInt(Cfg(0).IndataValue))
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact> Public Sub CycleReadsTheMonitorWords()
        Dim seed As String = "4000 1041"
        ' Seeds monitor registers 1000 to 1021 with 100 to 121.
        For i As Integer = 0 To 21 : seed &= vbLf & (1000 + i) & " " & (100 + i) : Next
        Using d As New Device(seed)
            Dim c = NewController(d)
            ' Stops once the last word, 121, has arrived, with at most 20 ticks.
            Cycle(AddressOf c.Main_Cycle, Function() PDC2420.RealTimeData(21) = 121, 20)
            ' The cycle fills exactly 22 words, one per register from 1000 to 1021.
            Assert.Equal(22, PDC2420.RealTimeData.Length)
            For i As Integer = 0 To 21 : Assert.Equal(100 + i, CInt(PDC2420.RealTimeData(i))) : Next
            Assert.Equal(1041, CInt(PDC2420.BigConfig_ModelInfo.ConfigList(0).ModValue))
        End Using
    End Sub

    <Fact> Public Sub ConfigReadAndWriteGoThroughTheCycle()
        ' Seeds registers 2032, 2062 and 2070, which the read must put into entries 32, 62 and 70.
        Using d As New Device("4000 1041" & vbLf & "2032 5" & vbLf & "2062 90" & vbLf & "2070 40")
            Dim c = NewController(d)
            NorleNix.Common.ComCmd.RConfig = True
            ' The count of answered message boxes must be exactly one, the completion notice, with
            ' no error box.
            Assert.Equal(1, Cycle(AddressOf c.Main_Cycle, Function() Not NorleNix.Common.ComCmd.RConfig, 20))   ' 读取配置完成
            Assert.Equal(5, CInt(Cfg(32).IndataValue)) : Assert.Equal(90, CInt(Cfg(62).IndataValue)) : Assert.Equal(40, CInt(Cfg(70).IndataValue))

            Cfg(59).IndataValue = 130 : Cfg(70).IndataValue = 600
            NorleNix.Common.ComCmd.WConfig = True
            Assert.Equal(1, Cycle(AddressOf c.Main_Cycle, Function() Not NorleNix.Common.ComCmd.WConfig, 20))   ' 模块配置写入完成
            ' The writes are broadcasts; a read through the link comes after the stand-in took them.
            Assert.True(NorleNix.Common.ReadWriteData(1, 3, 2059, 12, 0))
            Assert.Equal(130, CInt(NorleNix.Common.InData(0))) : Assert.Equal(90, CInt(NorleNix.Common.InData(3)))
            Assert.Equal(600, CInt(NorleNix.Common.InData(11)))
        End Using
    End Sub

    ' Frm_Volt opened from the tree: Load reads the config, EnabledChanged reads or writes by
    ' ReadValueFlag, FormClosed writes. Rated current and the under-voltage % are clamped on read.
    <Fact> Public Sub VoltPageKeepsProtectionValues()
        Dim c = NewController(), tv As New TreeView
        ' v(i) is the value of entry 57 + i.
        Dim v() As UShort = {5, 1, 130, 20, 0, 5, 30, 1, 150, 40, 1, 90, 50, 70}   ' 57..70
        For i As Integer = 0 To 13 : Cfg(57 + i).IndataValue = v(i) : Next
        NorleNix.Common.Frm_MDI.Show()                        ' as FrmMain: the page loads once shown in it
        c.LoadTree(tv)
        c.TreeViewEvents(New TreeViewEventArgs(tv.Nodes("Config").Nodes("Volt")))
        Dim page As Form = NorleNix.Common.fr
        Assert.IsType(Of PDC2420.Frm_Volt)(page)
        page.Enabled = False : page.Enabled = True          ' ReadValueFlag False: write back
        ' After the write-back, the clamped entries 57 and 62 come back as 10 instead of 5. All
        ' the other entries stay unchanged.
        v(0) = 10 : v(5) = 10
        For i As Integer = 0 To 13 : Assert.Equal(v(i), Cfg(57 + i).IndataValue) : Next

        ' Entry 62 is set above what the page keeps, and entries 61 and 64 flip from 0 to 1 and
        ' from 1 to 0.
        Cfg(62).IndataValue = 150 : Cfg(61).IndataValue = 1 : Cfg(64).IndataValue = 0
        PDC2420.ReadValueFlag = True
        page.Enabled = False : page.Enabled = True          ' read
        PDC2420.ReadValueFlag = False
        page.Close()                                         ' write
        ' The read clamps entry 62 from 150 to 120. The close then writes that back together with
        ' the flipped 61 and 64.
        v(5) = 120 : v(4) = 1 : v(7) = 0
        For i As Integer = 0 To 13 : Assert.Equal(v(i), Cfg(57 + i).IndataValue) : Next
        ' Closing the MDI parent keeps the page and parent from staying open into the next test.
        NorleNix.Common.Frm_MDI.Close()
    End Sub
End Class
