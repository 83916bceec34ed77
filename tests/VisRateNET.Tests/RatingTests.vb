Imports System.Reflection

''' <summary>
''' Rating a road through the forms as frmMain joins them, then the rules rating rests on.
''' </summary>
Public Class RatingTests
    Implements IDisposable

    ''' <summary>
    ''' One main form per test, shown in the constructor and disposed with the test.
    ''' </summary>
    Private ReadOnly main As frmMain

    Public Sub New()
        ' xUnit makes an instance for each test, so each test gets a new database and main form.
        TestDatabase.Create()
        main = New frmMain()
        main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        main.Dispose()
    End Sub

    ''' <summary>
    ''' File, New Road: fills frmNewRd and presses OK; returns the rating form in the new tab.
    ''' </summary>
    Private Function NewRoad(ByVal number As String, ByVal lane As Integer, ByVal rigid As Boolean) As frmRate
        ' frmNewRd opens modally, so its answer is queued before the menu click and runs from
        ' inside its message loop.
        Answer(Function(f) TypeOf f Is frmNewRd,
               Sub(f)
                   Dim d As frmNewRd = DirectCast(f, frmNewRd)
                   d.txtRoadNumber.Text = number
                   d.txtRoadName.Text = "Main St"
                   d.txtRater.Text = "AB"
                   ' Every road made here runs from 0 to 0.2 in 0.1 segments, which makes two
                   ' segments.
                   d.txtRdBMP.Text = "0"
                   d.txtRdEMP.Text = "0.2"
                   d.txtSegBMP.Text = "0"
                   d.cboLen.Text = "0.1"
                   d.cboLane.SelectedIndex = lane
                   d.radRigid.Checked = rigid
                   d.btnOk.PerformClick()
               End Sub)
        main.mnuNewRoad.PerformClick()
        ' The new tab's only control is the rating form, whose type follows the rigid flag.
        Return DirectCast(main.tcRating.SelectedTab.Controls(0), frmRate)
    End Function

    Private Shared Function Rows(ByVal sql As String) As DataTable
        Dim dt As New DataTable()
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & TestDatabase.Path)
            conn.Open()
            dt.Load(New Mono.Data.Sqlite.SqliteCommand(sql, conn).ExecuteReader())
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Indexes into the lane combo boxes of frmNewRd and frmClosing. The saved lane texts start
    ''' with "NB" and "SB".
    ''' </summary>
    Private Const NB As Integer = 3
    Private Const SB As Integer = 4

    <Fact>
    Public Sub NewFlexibleRoadRatedOverTwoSegmentsWritesTwoRows()
        Dim rate As frmFlex = DirectCast(NewRoad("00042", NB, False), frmFlex)
        Assert.Equal("Rating road 00042: Main St", main.sbpStatus.Text)
        ' Two A1 clicks at 100 ft give 200 of the 1056 ft that a 0.1 mile segment's two inspection
        ' lanes hold. That is 18.9%, stored rounded up as a1 = 19.
        rate.btn100.PerformClick()
        rate.btnA1.PerformClick()
        rate.btnA1.PerformClick()
        Assert.Equal("58", rate.lblPSC.Text)
        ' SAVE / SET NEXT: the next segment is set by hand.
        Answer(Function(f) TypeOf f Is frmSetSeg,
               Sub(f)
                   DirectCast(f, frmSetSeg).txtSegBMP.Text = "0.1"
                   DirectCast(f, frmSetSeg).txtLen.Text = "0.1"
                   DirectCast(f, frmSetSeg).btnOk.PerformClick()
               End Sub)
        rate.btnSet.PerformClick()
        ' Once the next segment is the road's last, the button's text turns to SAVEandQUIT.
        Assert.Equal(frmRate.SAVEandQUIT, rate.btnSet.Text)
        ' The second segment gets one transverse crack, saved as t1 = 1 with PSC 95.
        rate.btnT1.PerformClick()
        ' End of a road with a second direction: No closes the form and its tab.
        Answer(Function(f) TypeOf f Is frmClosing, Sub(f) DirectCast(f, frmClosing).btnNo.PerformClick())
        rate.btnSet.PerformClick()
        Assert.Equal(0, main.tcRating.TabPages.Count)
        Assert.Equal("Ready", main.sbpStatus.Text)
        Dim dt As DataTable = Rows("select BMP, EMP, Lane, PSC, a1, t1 from SurfaceCondition order by RatingID")
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal({0D, 0.1D, 58, 19, 0}, {CDec(dt.Rows(0)("BMP")), CDec(dt.Rows(0)("EMP")), CDec(dt.Rows(0)("PSC")), CDec(dt.Rows(0)("a1")), CDec(dt.Rows(0)("t1"))})
        Assert.Equal({0.1D, 0.2D, 95, 0, 1}, {CDec(dt.Rows(1)("BMP")), CDec(dt.Rows(1)("EMP")), CDec(dt.Rows(1)("PSC")), CDec(dt.Rows(1)("a1")), CDec(dt.Rows(1)("t1"))})
        Assert.Equal("NB - Northbound", dt.Rows(1)("Lane"))
        ' The dialog's settings are the next road's defaults; the hot keys are kept.
        Dim props As New clsApplicationProperties()
        ' LanesRatedIndex keeps 3, the NB index given to the dialog.
        Assert.Equal({"AB", "0.1", "3"}, {props.Rater, props.SegmentLength, CStr(props.LanesRatedIndex)})
        ' 55 is Keys.D7, the shipped low alligator key, left unchanged by the save.
        Assert.Equal(CByte(55), props.A1key)
    End Sub

    <Fact>
    Public Sub ReversedRoadWritesDescendingSegments()
        Dim rate As frmRate = NewRoad("00043", NB, False)
        rate.btnAuto.PerformClick()
        ' Yes rates the other direction with the lanes chosen.
        Answer(Function(f) TypeOf f Is frmClosing,
               Sub(f)
                   DirectCast(f, frmClosing).cboLane.SelectedIndex = SB
                   DirectCast(f, frmClosing).btnYes.PerformClick()
               End Sub)
        rate.btnSet.PerformClick()
        ' Yes restarts at the road's far end, 0.200, for the SB direction.
        Assert.Equal("0.200", rate.lblSegBMP.Text)
        ' A pavement change on the reversed road marks what the reversed check finds: a segment
        ' from 0.05 down 0.1 runs past the road's end, so the length is flagged.
        Dim lenMark As Drawing.Color
        Answer(Function(f) TypeOf f Is frmSetSeg,
               Sub(f)
                   Dim d As frmSetSeg = DirectCast(f, frmSetSeg)
                   d.txtSegBMP.Text = "0.05"
                   d.txtLen.Text = "0.1"
                   d.radRigid.Checked = True
                   ' The Info box opens modally from the OK handler, so it is queued before OK is
                   ' pressed and answered Yes.
                   Answer(Function(m) m.Text = "Info", Sub(m) m.DialogResult = DialogResult.Yes)
                   d.btnOk.PerformClick()
                   ' The colour is read while the dialog is still open. Cancel then closes it, and
                   ' the saved rows show the segment as it was.
                   lenMark = d.txtLen.BackColor
                   d.btnCancel.PerformClick()
               End Sub)
        rate.btnSet.PerformClick()
        Assert.Equal(Drawing.Color.Yellow, lenMark)
        rate.btnAuto.PerformClick()
        Answer(Function(f) f.Text = "Ratings Complete", Sub(f) f.Close())
        ' On the last reversed segment this save ends the road. Its "Ratings Complete" box is
        ' closed, and the tab goes.
        rate.btnSet.PerformClick()
        Assert.Equal(0, main.tcRating.TabPages.Count)
        Dim dt As DataTable = Rows("select BMP, EMP, Lane from SurfaceCondition order by RatingID")
        ' In RatingID order the NB segments ascend, then the SB ones descend from 0.2.
        Assert.Equal({"0.0-0.1 NB", "0.1-0.2 NB", "0.1-0.2 SB", "0.0-0.1 SB"},
                     dt.Rows.Cast(Of DataRow).Select(Function(r) String.Format("{0:0.0}-{1:0.0} {2}", CDec(r("BMP")), CDec(r("EMP")), CStr(r("Lane")).Substring(0, 2))).ToArray())
    End Sub

    <Fact>
    Public Sub SetSegmentRefusesABmpOutsideTheRoadAndChangesPavement()
        ' Both are set inside the dialog handler and read after the modal dialog has returned.
        Dim stillOpen As Boolean
        Dim marked As Drawing.Color
        Dim rate As frmRate = NewRoad("00044", NB, True)
        Assert.IsType(Of frmRigid)(rate)
        Answer(Function(f) TypeOf f Is frmSetSeg,
               Sub(f)
                   Dim d As frmSetSeg = DirectCast(f, frmSetSeg)
                   ' 0.5 lies past the road's end of 0.2, so OK keeps the dialog open and marks
                   ' the box yellow.
                   d.txtSegBMP.Text = "0.5"
                   d.txtLen.Text = "0.1"
                   d.btnOk.PerformClick()
                   stillOpen = d.Visible
                   marked = d.txtSegBMP.BackColor
                   ' Flexible from here on: the rigid form gives way to a flexible one.
                   d.txtSegBMP.Text = "0.1"
                   d.radFlex.Checked = True
                   Answer(Function(m) m.Text = "Info", Sub(m) m.DialogResult = DialogResult.Yes)
                   d.btnOk.PerformClick()
               End Sub)
        rate.btnSet.PerformClick()
        Application.DoEvents()
        Assert.Equal(1, main.tcRating.TabPages.Count)
        Dim flex As frmFlex = DirectCast(main.tcRating.TabPages(0).Controls(0), frmFlex)
        ' The flexible form starts at the BMP from the dialog. The count below shows the rigid
        ' segment from 0 to 0.1 was saved before the switch.
        Assert.Equal(0.1D, flex.RoadInfo.SegBMP)
        Assert.True(flex.Visible)
        Assert.True(stillOpen)
        Assert.Equal(Drawing.Color.Yellow, marked)
        Assert.Equal(1L, TestDatabase.Scalar("select count(*) from SurfaceCondition where RigidRatingFlag = 1 and BMP = 0 and EMP = 0.1"))
    End Sub

    <Fact>
    Public Sub NewRoadFlagsAMissingRoadEmpInsteadOfFailing()
        For Each reversed As Boolean In {False, True}
            ' The dialog is shown directly rather than through the menu. Its road EMP is left
            ' empty.
            Using d As New frmNewRd(New clsApplicationProperties())
                d.Show()
                d.txtRoadNumber.Text = "00046"
                d.txtRater.Text = "AB"
                d.chkReverse.Checked = reversed
                d.txtRdBMP.Text = "0.2"
                d.txtSegBMP.Text = "0.2"
                d.btnOk.PerformClick()
                ' In both directions an empty road EMP is flagged along with the segment BMP, and
                ' no road info is built.
                Assert.Equal({Drawing.Color.Yellow, Drawing.Color.Yellow}, {d.txtRdEMP.BackColor, d.txtSegBMP.BackColor})
                Assert.Null(d.RoadInfo)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub HotKeyAddsToItsDistressOnlyWhileHotKeysAreOn()
        Dim rate As frmFlex = DirectCast(NewRoad("00045", NB, False), frmFlex)
        ' After btn50, the A1 button's text reads "50 FT" once its hot key is pressed.
        rate.btn50.PerformClick()
        ' The shipped properties hold 7 for low alligator; the keypad 7 counts as 7.
        Press(rate, Keys.NumPad7)
        Assert.Equal("50 FT", rate.btnA1.Text)
        ' Transverse (1) adds the cracks per click, 1, as its button does.
        Press(rate, Keys.D1)
        Assert.Equal("1", rate.btnT1.Text)
        ' With hot keys turned off, D7 leaves the A1 text at "50 FT".
        rate.btnHotKeys.PerformClick()
        Assert.Equal(frmRate.HotKeyStates.Off, rate.HotKeyState)
        Press(rate, Keys.D7)
        Assert.Equal("50 FT", rate.btnA1.Text)
        rate.blnsaved = True
    End Sub

    ''' <summary>
    ''' Holding a button raises MouseDown on it; the control's timer then runs until the button is
    ''' released or the rows reach an end.
    ''' </summary>
    Private Shared Sub Hold(ByVal btn As Control, ByVal raters As FlexibleRaters)
        ' OnMouseDown is protected, so it is invoked through reflection as a left press at 5,5.
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(btn, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Dim until As Date = Now.AddSeconds(10)
        ' Pumps messages so the scroll timer's ticks run, until the timer stops itself or 10
        ' seconds pass. Unlike WaitFor, it asserts nothing.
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
            ' Scrolling up ends with the top at the view height minus the content height, the
            ' furthest it can move, and the up button disabled.
            Assert.Equal(raters.pnlScrollingControls.Height - raters.pnlControls.Height, raters.pnlControls.Top)
            Assert.False(raters.btnScrollUp.Enabled)
            Hold(raters.btnScrollDown, raters)
            ' Scrolling down returns the top to 0 and disables the down button.
            Assert.Equal(0, raters.pnlControls.Top)
            Assert.False(raters.btnScrollDown.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub PercentOfSegmentRoundsATraceUpAndCapsAtTheSegment()
        ' A 0.1 mile segment is 528 feet; alligator counts two inspection lanes, 1056 feet.
        Dim a As New Alligator()
        ' 5 ft of the 1056 ft is 0.47%, rounded up to 1.
        a.Increment(528, 5, DistressBase.Severity.Low)
        Assert.Equal(1, a.PercentOfSegment(0.1D, DistressBase.Severity.Low))
        ' 2000 more feet would pass 1056, so the measure is capped there and the percent at 100.
        a.Increment(528, 2000, DistressBase.Severity.Low)
        Assert.Equal(1056, a.Measure(DistressBase.Severity.Low))
        Assert.Equal(100, a.PercentOfSegment(0.1D, DistressBase.Severity.Low))
    End Sub

    <Fact>
    Public Sub UndoTakesBackWhatWasAppliedAndReplaysExtents()
        Dim a As New Alligator()
        a.Increment(528, 5, DistressBase.Severity.Medium)
        a.Increment(528, 2000, DistressBase.Severity.Medium)
        ' Reset is undoable too. The first Undo restores the 1056 from before it, and the second
        ' removes the capped increment, leaving 5.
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
        ' A reset replayed by a later Undo leaves the severity unset, not LOC.
        r.Reset(DistressBase.Severity.Low)
        r.LowExtent = DistressExtentBase.Extent.LAN
        r.Undo()
        Assert.Equal("", r.ToString(DistressBase.Severity.Low))
        ' With no history Undo changes nothing.
        Dim fresh As New Raveling()
        fresh.Undo()
        Assert.Equal("", fresh.ToString(DistressBase.Severity.Low))
        Dim none As New Alligator()
        none.Undo()
        Assert.Equal(0, none.Measure(DistressBase.Severity.Low))

        ' Wear goes back to the severity before the last one and stays at its starting Low.
        Dim w As New Wear()
        w.SetWearSeverity(DistressBase.Severity.Medium)
        w.Undo()
        Assert.Equal("LOW", w.ToString())
        w.Undo()
        Assert.Equal("LOW", w.ToString())
    End Sub

    <Fact>
    Public Sub PscFollowsTheWeightedDistressesAndStopsAtZero()
        Dim road As New clsRoadInfo(42, "Main St", 0D, 1D, 0D, 1D, "NB - Northbound", "AB", New clsApplicationProperties())
        Dim d As New FlexibleSegmentDistresses(road)
        ' 10% medium alligator on a mile: 1056 of 10560 feet.
        d.Alligator.Increment(5280, 1056, DistressBase.Severity.Medium)
        Assert.Equal(60, d.PSC)
        ' A whole mile of high alligator takes the computed value below zero, and the PSC is held
        ' at 0.
        d.Alligator.Increment(5280, 10560, DistressBase.Severity.Hi)
        Assert.Equal(0, d.PSC)
        ' 10% high patching counts at its 0.75 weight: ADV 15.8 x 7.5^0.5 = 43.
        Dim p As New FlexibleSegmentDistresses(road)
        p.Patching.Increment(5280, 1056, DistressBase.Severity.Hi)
        ' 100 minus the deduct of 43 gives 57.
        Assert.Equal(57, p.PSC)
    End Sub

    <Fact>
    Public Sub StepNextBmpShortensTheLastSegmentToTheRoadsEnd()
        Dim road As New clsRoadInfo(42, "Main St", 0D, 0.25D, 0D, 0.1D, "NB - Northbound", "AB", New clsApplicationProperties())
        ' Two steps from 0 in 0.1 steps reach 0.2. Only 0.05 of the 0.25 road is left, so the
        ' length shrinks to fit.
        road.StepNextBMP()
        road.StepNextBMP()
        Assert.Equal({0.2D, 0.05D, 0.25D}, {road.SegBMP, road.SegLength, road.SegEMP})
        ' Reversed, the first segment is a whole one again, and the rating form hears of it.
        Dim changed As Boolean
        AddHandler road.SegmentLengthChanged, Sub() changed = True
        ' Reversing restarts at the road's end, 0.25, with a full 0.1 segment running down to
        ' 0.15, and raises SegmentLengthChanged.
        road.ReverseRoad("SB - Southbound")
        Assert.Equal({0.25D, 0.1D, 0.15D}, {road.SegBMP, road.SegLength, road.SegEMP})
        Assert.True(changed)
        ' The trailing True gives a reversed road from 0.25 down to 0. Two steps reach 0.05, and
        ' that segment is cut to 0.05, ending at 0.
        Dim back As New clsRoadInfo(42, "Main St", 0.25D, 0D, 0.25D, 0.1D, "SB - Southbound", "AB", New clsApplicationProperties(), True)
        back.StepNextBMP()
        back.StepNextBMP()
        Assert.Equal({0.05D, 0.05D, 0D}, {back.SegBMP, back.SegLength, back.SegEMP})
    End Sub

End Class
