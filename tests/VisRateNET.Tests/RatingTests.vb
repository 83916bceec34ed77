Imports System.Reflection

''' <summary>
''' Rating a road through the forms as frmMain joins them.
''' </summary>
Public Class RatingTests

    ''' <summary>
    ''' Holding a button raises MouseDown on it; the control's timer then runs until the button is
    ''' released or the rows reach an end.
    ''' </summary>
    Private Shared Sub Hold(ByVal btn As Control, ByVal raters As FlexibleRaters)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(btn, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Dim until As Date = Now.AddSeconds(10)
        While raters.timerScroll.Enabled AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(1)
        End While
    End Sub

    <Fact>
    Public Sub FlexibleRatersScrollStopsAtTheEnds()
        Using host As New Form()
            host.ClientSize = New Drawing.Size(362, 300)
            Dim raters As New FlexibleRaters()
            raters.Dock = DockStyle.Fill
            host.Controls.Add(raters)
            host.Show()
            Application.DoEvents()
            Hold(raters.btnScrollUp, raters)
            Assert.Equal(raters.pnlScrollingControls.Height - raters.pnlControls.Height, raters.pnlControls.Top)
            Assert.False(raters.btnScrollUp.Enabled)
            Hold(raters.btnScrollDown, raters)
            Assert.Equal(0, raters.pnlControls.Top)
            Assert.False(raters.btnScrollDown.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub PercentOfSegmentRoundsATraceUpAndCapsAtTheSegment()
        ' A 0.1 mile segment is 528 feet; alligator counts two inspection lanes, 1056 feet.
        Dim a As New Alligator()
        a.Increment(528, 5, DistressBase.Severity.Low)
        Assert.Equal(1, a.PercentOfSegment(0.1D, DistressBase.Severity.Low))
        a.Increment(528, 2000, DistressBase.Severity.Low)
        Assert.Equal(1056, a.Measure(DistressBase.Severity.Low))
        Assert.Equal(100, a.PercentOfSegment(0.1D, DistressBase.Severity.Low))
    End Sub

    <Fact>
    Public Sub UndoTakesBackWhatWasAppliedAndReplaysExtents()
        Dim a As New Alligator()
        a.Increment(528, 5, DistressBase.Severity.Medium)
        a.Increment(528, 2000, DistressBase.Severity.Medium)
        a.Reset(DistressBase.Severity.Medium)
        a.Undo()
        Assert.Equal(1056, a.Measure(DistressBase.Severity.Medium))
        a.Undo()
        Assert.Equal(5, a.Measure(DistressBase.Severity.Medium))

        Dim r As New Raveling()
        r.LowExtent = DistressExtentBase.Extent.WHL
        r.LowExtent = DistressExtentBase.Extent.LAN
        r.Undo()
        Assert.Equal("WHL", r.ToString(DistressBase.Severity.Low))
        r.Reset(DistressBase.Severity.Low)
        Assert.Equal("", r.ToString(DistressBase.Severity.Low))
        r.Undo()
        Assert.Equal("WHL", r.ToString(DistressBase.Severity.Low))
    End Sub

End Class
