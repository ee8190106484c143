''' <summary>
''' Checks that EditConfig_ keeps CValue, its single TrackBar and its single NumericUpDown in step,
''' whichever of the three is set. With a scale, the TrackBar holds the raw value, while the number
''' box and CView show it divided by CNTScale, with CNumPoint decimals and the unit. Each editor is
''' capped by its own maximum, and CValue keeps the raw number.
''' </summary>
Public Class EditConfigTests
    <Xunit.Fact> Public Sub EditorsKeepInStep()
        Dim c As New NorleNix.EditConfig_ With {.CTrackMin = 1, .CTrackMax = 254, .CNumMin = 1, .CNumMax = 254}
        Dim trk = c.Controls.OfType(Of TrackBar)().Single(), num = c.Controls.OfType(Of NumericUpDown)().Single()
        Dim n As Integer
        ' n counts CValueChange raises across all three edits that follow.
        AddHandler c.CValueChange, Sub(s, e) n += 1
        c.CValue = 100
        Xunit.Assert.Equal(100, trk.Value) : Xunit.Assert.Equal(100D, num.Value)
        trk.Value = 20
        Xunit.Assert.Equal(20L, c.CValue) : Xunit.Assert.Equal(20D, num.Value)
        num.Value = 30
        Xunit.Assert.Equal(30L, c.CValue) : Xunit.Assert.Equal(30, trk.Value)
        ' There is one raise per edit: setting CValue, moving the track and changing the number.
        ' The change mirrored into the other editors adds no further raise.
        Xunit.Assert.Equal(3, n)
    End Sub

    ' Designer order: the value comes before its ranges; the number box and view show it scaled.
    <Xunit.Fact> Public Sub ScaledValueShownWithDecimalsAndUnit()
        Dim c As New NorleNix.EditConfig_ With {.CNTScale = 10, .CNumPoint = 1, .CUnit = "s", .CValue = 1234, .CNumMax = 600, .CTrackMax = 6000}
        Dim trk = c.Controls.OfType(Of TrackBar)().Single(), num = c.Controls.OfType(Of NumericUpDown)().Single()
        ' With CNTScale 10 and CNumPoint 1, the raw 1234 goes to the track unchanged and shows in
        ' the box as 1234 / 10 = 123.4.
        Xunit.Assert.Equal(1234, trk.Value) : Xunit.Assert.Equal(123.4D, num.Value)
        Xunit.Assert.Equal("123.4s", c.CView)
        c.CTrackMax = 1000 : c.CNumMax = 100
        ' Lowering the maxima caps what each editor shows (1000 and 100), but CValue keeps 1234.
        Xunit.Assert.Equal(1234L, c.CValue) : Xunit.Assert.Equal(1000, trk.Value) : Xunit.Assert.Equal(100D, num.Value)
        num.Value = 5.5D
        ' 5.5 in the box times CNTScale 10 gives the raw 55.
        Xunit.Assert.Equal(55L, c.CValue) : Xunit.Assert.Equal("5.5s", c.CView)
    End Sub
End Class
