' PDC2420A controller: file round trip, and its device cycle against the stand-in seeded as a PDC2420A.
<Collection("serial")>
Public Class PDC2420ATests
    ''' <summary>
    ''' Register 4000 holds the model code 1042, which the cycle copies into BigConfig_ModelInfo.
    ''' </summary>
    Private Const Model As String = "4000 1042" & vbLf

    ''' <summary>
    ''' Sets up the host controls, a page form in fr and WorkNum 0, so each test's cycle starts from
    ''' the same point however the last test left these shared statics.
    ''' </summary>
    Private Shared Function NewController(Optional d As Device = Nothing) As PDC2420A.PDC2420A
        Host.Connect(d)
        NorleNix.Common.fr = New Form
        PDC2420A.WorkNum = 0
        Return New PDC2420A.PDC2420A("PDC2420A")
    End Function

    ''' <summary>
    ''' The stand-in's registers from..from+count-1. The writes are broadcasts, which get no reply:
    ''' a read through the link first waits until the stand-in has taken them.
    ''' </summary>
    Private Shared Function Registers(d As Device, from As Integer, count As Integer) As UShort()
        Assert.True(NorleNix.Common.ReadWriteData(1, 3, from, count, 2))
        Return Enumerable.Range(from, count).Select(Function(a) d.Register(a)).ToArray()
    End Function

    ''' <summary>
    ''' Snapshots every IndataValue in list order, so the comparisons catch a changed, swapped or
    ''' lost entry.
    ''' </summary>
    Private Shared Function Values() As UShort()
        Return PDC2420A.BigConfig_All.ConfigList.Select(Function(x) x.IndataValue).ToArray()
    End Function

    <Fact> Public Sub SaveThenLoadGivesBackEveryValueAndRefusesAnotherModel()
        Dim c As PDC2420A.PDC2420A = NewController()
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".hgm")
        For i As Integer = 0 To PDC2420A.BigConfig_All.ConfigList.Count - 1
            ' Distinct values per entry, so an entry loaded into the wrong slot shows up.
            PDC2420A.BigConfig_All.ConfigList(i).IndataValue = i * 1000 + 7
        Next
        Dim saved As UShort() = Values()
        Assert.True(c.SaveFile(file))
        ' Resetting to defaults means the values compared next can only have come from the file.
        PDC2420A.SetInitvalue()
        Assert.True(c.LoadFile(file))
        Assert.Equal(saved, Values())

        ' Renaming the stored model from PDC2420A to PDC2420 turns the file into another model's.
        ' LoadFile must then return False and leave the defaults untouched.
        IO.File.WriteAllText(file, IO.File.ReadAllText(file).Replace(">PDC2420A<", ">PDC2420<"))
        PDC2420A.SetInitvalue()
        Assert.False(c.LoadFile(file))
        Assert.Equal(PDC2420A.InitValue_Config_All, Values())
        IO.File.Delete(file)
    End Sub

    <Fact> Public Sub CycleReadsTheMonitorBlock()
        Using d As New Device(Model & "1001 123" & vbLf & "1002 1365" & vbLf & "1016 1")
            Dim c As PDC2420A.PDC2420A = NewController(d)
            ' Ticks until the seeded 1365 reaches RealTimeData(2). Registers 1000 to 1002 fill
            ' entries 0 to 2, and the unseeded 1000 reads 0.
            Cycle(AddressOf c.Main_Cycle, Function() PDC2420A.RealTimeData(2) = 1365)
            Assert.Equal(New UShort() {0, 123, 1365}, PDC2420A.RealTimeData.Take(3).ToArray())
            ' Register 1016, seeded 1, lands at the index named by Monitor.输出过压警告.
            Assert.Equal(1, CInt(PDC2420A.RealTimeData(PDC2420A.Monitor.输出过压警告)))
            Assert.Equal(1042, CInt(PDC2420A.BigConfig_ModelInfo.ConfigList(0).ModValue))
        End Using
    End Sub

    <Fact> Public Sub ReadFillsTheConfigFromTheDevice()
        Dim seed As String = Model
        ' Seeds registers 2000 to 2063 with 500 to 563, one per config entry in order.
        For i As Integer = 0 To 63
            seed &= (2000 + i) & " " & (i + 500) & vbLf
        Next
        Using d As New Device(seed)
            Dim c As PDC2420A.PDC2420A = NewController(d)
            NorleNix.Common.ComCmd.RConfig = True
            Cycle(AddressOf c.Main_Cycle, Function() Not NorleNix.Common.ComCmd.RConfig)
            ' The cycle clears RConfig when the read is done. The list must then equal 500 to 563,
            ' so entry i comes from register 2000 + i.
            Assert.Equal(Enumerable.Range(500, 64).Select(Function(x) CUShort(x)).ToArray(), Values())
        End Using
    End Sub

    <Fact> Public Sub WriteSendsOnlyTheChangedValues()
        ' 浮充电压 on the device (1300) differs from the default (1350): written, it would change.
        Using d As New Device(Model & "2004 1400" & vbLf & "2005 1300")
            Dim c As PDC2420A.PDC2420A = NewController(d)
            NorleNix.Common.ComCmd.RConfig = True
            Cycle(AddressOf c.Main_Cycle, Function() Not NorleNix.Common.ComCmd.RConfig)
            ' Only 均充电压 changes, from the device's 1400 to 1420.
            PDC2420A.BigConfig_All.ConfigList(PDC2420A.Config_All.均充电压).IndataValue = 1420
            NorleNix.Common.ComCmd.WConfig = True
            Cycle(AddressOf c.Main_Cycle, Function() Not NorleNix.Common.ComCmd.WConfig)
            ' Register 2004 takes 1420, and 2005 keeps the device's 1300 rather than the default,
            ' so only the changed entry was sent.
            Assert.Equal(New UShort() {1420, 1300}, Registers(d, 2004, 2))
        End Using
    End Sub

    <Fact> Public Sub CalibrationWriteLandsAtItsAddressSkipping65535()
        Using d As New Device(Model & "3000 7" & vbLf & "3003 9")
            Dim c As PDC2420A.PDC2420A = NewController(d)
            ' Entries equal to 65535 are skipped. Writing from CompanyJZAddr, 3000 keeps 7 and
            ' 3003 keeps 9, while 3001 and 3002 take 1234 and 2345.
            PDC2420A.JZDataBuf = {65535, 1234, 2345, 65535, 65535, 65535}
            NorleNix.Common.ComCmd.WriteJZData = PDC2420A.CompanyJZAddr
            ' WriteJZData holds the start address, and the cycle sets it back to 0 once the write
            ' is done.
            Cycle(AddressOf c.Main_Cycle, Function() NorleNix.Common.ComCmd.WriteJZData = 0)
            Assert.Equal(New UShort() {7, 1234, 2345, 9}, Registers(d, 3000, 4))
        End Using
    End Sub

    ''' <summary>
    ''' The battery page's lists: 充电段数 holds the count (3 or 2), the others an index; opening and
    ''' closing the page must give back every value.
    ''' </summary>
    <Fact> Public Sub BatteryPageKeepsTheConfig()
        Dim c As PDC2420A.PDC2420A = NewController()
        ' The page opens as an MDI child and sets the top label, so both must exist first.
        NorleNix.Common.Frm_MDI = New Form With {.IsMdiContainer = True}
        NorleNix.Common.TopLable = New Label
        Dim tv As New TreeView
        c.LoadTree(tv)
        PDC2420A.BigConfig_All.ConfigList(PDC2420A.Config_All.充电段数).IndataValue = 2
        PDC2420A.BigConfig_All.ConfigList(PDC2420A.Config_All.电池种类).IndataValue = 3
        Dim before As UShort() = Values()
        ' Opening the page loads both values into its lists, and closing it writes them back. A
        ' count written back as an index, or the reverse, would change Values().
        c.TreeViewEvents(New TreeViewEventArgs(tv.Nodes.Find("Battery", True)(0)))
        Assert.IsType(Of PDC2420A.Frm_BACM_Battery)(NorleNix.Common.fr)
        NorleNix.Common.fr.Close()
        Assert.Equal(before, Values())
        NorleNix.Common.Frm_MDI.Dispose()
    End Sub
End Class
