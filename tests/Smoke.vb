Imports Xunit
Public Class Smoke
    <Fact> Public Sub Crc()
        NorleNix.Common.CRCL = &HFF : NorleNix.Common.CRCH = &HFF
        For Each b As Byte In New Byte() {1, 3, 0, 0, 0, 1}
            NorleNix.Common.Calc_CRC(b)
        Next
        Assert.Equal(&H84, CInt(NorleNix.Common.CRCL))
    End Sub
End Class
