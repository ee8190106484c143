<Collection("serial")>
Public Class LinkTests
    <Fact> Public Sub ReadThenWriteIsSeenByLaterRead()
        Using d As New Device("2000 11" & vbLf & "2001 22")
            Connect(d)
            ' Function 3 reads two registers starting at 2000, so InData gets the seeded 11 and
            ' 22.
            Assert.True(Common.ReadWriteData(1, 3, 2000, 2, 0))
            Assert.Equal(New UShort() {11, 22}, Common.InData)
            Assert.False(Common.ComData_Err)
            ' Function 6 writes the single value 333 into register 2001.
            Assert.True(Common.ReadWriteData(1, 6, 2001, 333, 0))
            Assert.True(Common.ReadWriteData(1, 3, 2001, 1, 0))
            Assert.Equal(333, CInt(Common.InData(0)))
        End Using
    End Sub

    <Fact> Public Sub BroadcastWriteIsAppliedWithoutReply()
        Using d As New Device("2032 10")
            Connect(d)
            ' Address 0 is a broadcast: the call still returns True although no reply comes, and
            ' the later read shows the 7 was applied.
            Assert.True(Common.ReadWriteData(0, 6, 2032, 7, 0))
            Assert.True(Common.ReadWriteData(1, 3, 2032, 1, 0))
            Assert.Equal(7, CInt(Common.InData(0)))
        End Using
    End Sub

    <Fact> Public Sub ShiftBaudRateReopensAfterTheDeviceWentAway()
        Using d As New Device("2000 1")
            Connect(d)
        End Using
        ' Disposing the device leaves the open port with no answer, so the read fails.
        Assert.False(Common.ReadWriteData(1, 3, 2000, 1, 0))
        Using d As New Device("2000 2")
            ' The new device may sit on another port, so PortName must change before ShiftBaudRate
            ' reopens the link.
            Common.PortName = d.Port
            Common.ShiftBaudRate()
            Assert.True(Common.ReadWriteData(1, 3, 2000, 1, 0))
            Assert.Equal(2, CInt(Common.InData(0)))
        End Using
    End Sub

    <Fact> Public Sub NoAnswerTimesOut()
        Using d As New Device("2000 1")
            Connect(d)
            Common.ComData_Err = False
            ' Only address 1 is answered, so this read waits out the timeout and returns False.
            ' ComData_Err was cleared just before, so the assert shows that this read set it.
            Assert.False(Common.ReadWriteData(9, 3, 2000, 1, 0))
            Assert.True(Common.ComData_Err)
        End Using
    End Sub
End Class
