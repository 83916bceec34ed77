''' <summary>
''' Lets a rater record flexible-pavement distresses for one road segment, write them into the first
''' row of a data table and save it. The first constructor fills settings from RoadInfo, builds
''' flexDistresses and binds 30 buttons to it, one per distress and severity. Buttons, hotkeys and
''' the raveling and flushing combos all change flexDistresses; its PSCchanged event refreshes the
''' PSC label and the crack seal base. Any change clears blnsaved, and WriteToDB sets it again only
''' after a successful save. A segment length change re-scales the rutting and block cracking
''' buttons, whose increment is the whole segment.
''' </summary>
Public Class frmFlex

    ''' <summary>
    ''' Holds every recorded amount for the segment; buttons, hotkeys, combos and WriteToDB all read
    ''' and change this one object.
    ''' </summary>
    Private flexDistresses As VisRate.NET.FlexibleSegmentDistresses
    ''' <summary>
    ''' Number of transverse cracks added per click or hotkey, kept apart from Me.Increment so
    ''' SyncButtonIncrement never overwrites it.
    ''' </summary>
    Private _transInc As Integer = 1
    ''' <summary>
    ''' The overlay opened by lnkTransverse; a new one is made on each click and closed and disposed
    ''' by its OK button.
    ''' </summary>
    Private transverseMultiplierForm As Form

    ''' <summary>
    ''' Order matters: nudInc, _transInc and Me.Increment must be set before BindDistressButtons
    ''' reads them, and flexDistresses must exist before the buttons bind to it and before its
    ''' PSCchanged event can be handled.
    ''' </summary>
    Public Sub New(ByVal RoadInfo As clsRoadInfo)
        MyBase.New(RoadInfo)
        InitializeComponent()
        ' get the detailed info for the distresses for the core automation
        chkCore.Checked = RoadInfo.Data.ApplicationProperties.CoreDistressOnlyFlag
        ' chkCore is set before its CheckedChanged handler is attached, so this assignment does
        ' not run SetVisible; the last line of the constructor does that once instead.
        nudInc.Value = RoadInfo.Data.ApplicationProperties.DistressLength
        _transInc = RoadInfo.Data.ApplicationProperties.NumberOfCracks
        Me.Increment = RoadInfo.Data.ApplicationProperties.DistressLength
        'chk CHECKED change event
        AddHandler chkCore.CheckedChanged, AddressOf chkCore_CheckedChanged
        ' add handlers to the distress panel mouse enter
        AddMouseEnterHandler(fpnlDistresses)
        AddMouseLeaveHandler(fpnlDistresses)
        ' Created before BindDistressButtons, which passes each of its distress objects to a
        ' button.
        flexDistresses = New VisRate.NET.FlexibleSegmentDistresses(RoadInfo)
        BindDistressButtons()
        AddHandler flexDistresses.PSCchanged, AddressOf PSCchanged
        AddHandler RoadInfo.SegmentLengthChanged, AddressOf RoadInfo_SegmentLengthChanged
        LoadCombo(cboR1)
        LoadCombo(cboR2)
        LoadCombo(cboR3)
        LoadCombo(cboF1)
        LoadCombo(cboF2)
        LoadCombo(cboF3)
        ' Runs after the combos are loaded, so the button captions show what flexDistresses holds
        ' when the form opens.
        SyncButtonText()
        SetVisible(Not chkCore.Checked)
    End Sub

    ''' <summary>
    ''' Only InitializeComponent runs here, so flexDistresses and the bound buttons stay unset and
    ''' any method touching distress data needs the RoadInfo constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Each Bind gets a base length, the distress object, a severity, a per-click increment and a
    ''' flag; the last statement also fills distressBoundButtons, which AddResetAllHandler and
    ''' SyncButtonIncrement walk.
    ''' </summary>
    Private Sub BindDistressButtons()
        ' create the distress button objects
        With flexDistresses
            btnA1.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .Alligator, _
                    DistressBase.Severity.Low, Me.Increment, False)
            btnA2.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .Alligator, _
                    DistressBase.Severity.Medium, Me.Increment, False)
            btnA3.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .Alligator, _
                    DistressBase.Severity.Hi, Me.Increment, False)
            ' Block cracking and rutting use the segment length itself as the increment, so one
            ' click covers the whole segment; for a 2640-foot segment each click adds 2640. They
            ' are the only Bind calls with True as the last argument.
            btnBC1.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .BlockCracking, _
                    DistressBase.Severity.Low, CInt(RoadInfo.SegLengthInFeet), True)
            btnBC2.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .BlockCracking, _
                    DistressBase.Severity.Medium, CInt(RoadInfo.SegLengthInFeet), True)
            btnBC3.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .BlockCracking, _
                    DistressBase.Severity.Hi, CInt(RoadInfo.SegLengthInFeet), True)
            ' Crack seal is measured against the total crack length rather than the segment
            ' length, so its base is refreshed in PSCchanged and ResetStorage whenever that total
            ' can change.
            btnCS1.Bind( _
                    .TotalCrackLength, .CrackSeal, _
                    DistressBase.Severity.Low, Me.Increment, False)
            btnCS2.Bind( _
                    .TotalCrackLength, .CrackSeal, _
                    DistressBase.Severity.Medium, Me.Increment, False)
            btnCS3.Bind( _
                    .TotalCrackLength, .CrackSeal, _
                    DistressBase.Severity.Hi, Me.Increment, False)
            btnCW1.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .CorrigationAndWaves, _
                    DistressBase.Severity.Low, Me.Increment, False)
            btnCW2.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .CorrigationAndWaves, _
                    DistressBase.Severity.Medium, Me.Increment, False)
            btnCW3.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .CorrigationAndWaves, _
                    DistressBase.Severity.Hi, Me.Increment, False)
            btnEC1.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .EdgeCondition, _
                    DistressBase.Severity.Low, Me.Increment, False)
            btnEC2.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .EdgeCondition, _
                    DistressBase.Severity.Medium, Me.Increment, False)
            btnEC3.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .EdgeCondition, _
                    DistressBase.Severity.Hi, Me.Increment, False)
            btnL1.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .Longitudinal, _
                    DistressBase.Severity.Low, Me.Increment, False)
            btnL2.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .Longitudinal, _
                    DistressBase.Severity.Medium, Me.Increment, False)
            btnL3.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .Longitudinal, _
                    DistressBase.Severity.Hi, Me.Increment, False)
            btnP1.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .Patching, _
                    DistressBase.Severity.Low, Me.Increment, False)
            btnP2.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .Patching, _
                    DistressBase.Severity.Medium, Me.Increment, False)
            btnP3.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .Patching, _
                    DistressBase.Severity.Hi, Me.Increment, False)
            btnR1.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .Rutting, _
                    DistressBase.Severity.Low, CInt(RoadInfo.SegLengthInFeet), True)
            btnR2.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .Rutting, _
                    DistressBase.Severity.Medium, CInt(RoadInfo.SegLengthInFeet), True)
            btnR3.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .Rutting, _
                    DistressBase.Severity.Hi, CInt(RoadInfo.SegLengthInFeet), True)
            btnSH1.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .SagsAndHumps, _
                    DistressBase.Severity.Low, Me.Increment, False)
            btnSH2.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .SagsAndHumps, _
                    DistressBase.Severity.Medium, Me.Increment, False)
            btnSH3.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .SagsAndHumps, _
                    DistressBase.Severity.Hi, Me.Increment, False)
            ' Transverse buttons add _transInc cracks per click, which the overlay from
            ' lnkTransverse can change later.
            btnT1.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .Transverse, _
                    DistressBase.Severity.Low, _transInc, False)
            btnT2.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .Transverse, _
                    DistressBase.Severity.Medium, _transInc, False)
            btnT3.Bind( _
                    Math.Round(RoadInfo.SegLengthInFeet), .Transverse, _
                    DistressBase.Severity.Hi, _transInc, False)
        End With

        ' A new list is built on each call, and the handlers for every button in it are attached
        ' once through AddResetAllHandler.
        distressBoundButtons = New System.Collections.Generic.List(Of DistressBoundButton)
        With distressBoundButtons
            .Add(btnA1)
            .Add(btnA2)
            .Add(btnA3)
            .Add(btnT1)
            .Add(btnT2)
            .Add(btnT3)
            .Add(btnL1)
            .Add(btnL2)
            .Add(btnL3)
            .Add(btnP1)
            .Add(btnP2)
            .Add(btnP3)
            .Add(btnBC1)
            .Add(btnBC2)
            .Add(btnBC3)
            .Add(btnR1)
            .Add(btnR2)
            .Add(btnR3)
            .Add(btnEC1)
            .Add(btnEC2)
            .Add(btnEC3)
            .Add(btnCW1)
            .Add(btnCW2)
            .Add(btnCW3)
            .Add(btnCS1)
            .Add(btnCS2)
            .Add(btnCS3)
            .Add(btnSH1)
            .Add(btnSH2)
            .Add(btnSH3)
        End With

        ' add reset all handler
        AddResetAllHandler()

    End Sub

    ''' <summary>
    ''' Each button's ResetAll event clears the whole form, and hovering any button shows its
    ''' percentage in lblTotal.
    ''' </summary>
    Private Sub AddResetAllHandler()
        For Each ctl As DistressBoundButton In distressBoundButtons
            AddHandler ctl.ResetAll, AddressOf ResetAll
            AddHandler ctl.MouseHover, AddressOf DistressBoundButton_MouseHover
            ' A click adds to the segment's data, so closing must ask before it is lost.
            AddHandler ctl.Click, Sub() blnsaved = False
        Next

    End Sub

    ''' <summary>
    ''' Fills the caption and total labels for the hovered button, e.g. "Crack Seal - Med:" and the
    ''' medium crack seal percentage.
    ''' </summary>
    Private Sub DistressBoundButton_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctl As DistressBoundButton = CType(sender, DistressBoundButton)

        ' Underscores in distress names become spaces, so "Crack_Seal" shows as "Crack Seal".
        lblTotalCaption.Text = ctl.Distress.Name.Replace("_", " ") & " - "
        Select Case ctl.Severity
            Case Is = DistressBase.Severity.Low
                lblTotalCaption.Text &= "Low:"
            Case Is = DistressBase.Severity.Medium
                lblTotalCaption.Text &= "Med:"
            Case Is = DistressBase.Severity.Hi
                lblTotalCaption.Text &= "High:"
        End Select

        ' Crack seal is a percentage of the total crack length, matching how WriteToDB stores cs1
        ' to cs3; every other distress uses the segment length.
        Select Case ctl.Distress.Name
            Case Is = "Crack_Seal"
                lblTotal.Text = ctl.Distress.PercentOfSegment( _
                    CType(flexDistresses.TotalCrackLength, Decimal), _
                    ctl.Severity).ToString & "%"
            Case Else
                lblTotal.Text = ctl.Distress.PercentOfSegment( _
                RoadInfo.SegLength, ctl.Severity).ToString & "%"
        End Select

    End Sub

    ''' <summary>
    ''' Walks the control tree depth first; the top panel itself gets no handler, but every control
    ''' under it does.
    ''' </summary>
    Private Sub AddMouseEnterHandler(ByVal ctrl As Control)
        If Not ctrl.Name = "fpnlDistresses" Then
            AddHandler ctrl.MouseEnter, _
                New System.EventHandler(AddressOf DistressPanel_MouseEnter)
        End If
        'to recursively process children
        For Each c As Control In ctrl.Controls
            AddMouseEnterHandler(c)
        Next
    End Sub

    ''' <summary>
    ''' Mirrors AddMouseEnterHandler so every control that lights up on enter is restored on leave.
    ''' </summary>
    Private Sub AddMouseLeaveHandler(ByVal ctrl As Control)
        If Not ctrl.Name = "fpnlDistresses" Then
            AddHandler ctrl.MouseLeave, _
                New System.EventHandler(AddressOf DistressPanel_MouseLeave)
        End If
        'to recursively process children
        For Each c As Control In ctrl.Controls
            AddMouseLeaveHandler(c)
        Next
    End Sub

    ''' <summary>
    ''' GetType Is tests the exact type, so only a plain Panel lights itself; any other control,
    ''' such as a button, lights its parent instead.
    ''' </summary>
    Private Sub DistressPanel_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        If sender.GetType Is GetType(Panel) Then
            CType(sender, Control).BackColor = Color.White
        Else
            CType(sender, Control).Parent.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Restores the colour set by DistressPanel_MouseEnter, using the same exact-type test.
    ''' </summary>
    Private Sub DistressPanel_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        If sender.GetType Is GetType(Panel) Then
            CType(sender, Control).BackColor = SystemColors.Control
        Else
            CType(sender, Control).Parent.BackColor = SystemColors.Control
        End If
    End Sub

    ''' <summary>
    ''' Clears all data and marks the form unsaved so closing asks before losing the reset state.
    ''' </summary>
    Friend Overrides Sub ResetAll()
        ResetStorage()
        blnsaved = False
    End Sub

    ''' <summary>
    ''' Clears flexDistresses, then refreshes button captions and base lengths; the crack seal bases
    ''' are set again because the total crack length has just been cleared.
    ''' </summary>
    Friend Overrides Sub ResetStorage()
        flexDistresses.ResetAll()
        SyncButtonText()
        SyncButtonSegmentLength()
        btnCS1.SegmentLengthInFeet = flexDistresses.TotalCrackLength
        btnCS2.SegmentLengthInFeet = flexDistresses.TotalCrackLength
        btnCS3.SegmentLengthInFeet = flexDistresses.TotalCrackLength
        'reset all suff related to raveling storage
        RemoveHandler cboR1.SelectedIndexChanged, AddressOf cboR1_SelectedIndexChanged
        RemoveHandler cboR2.SelectedIndexChanged, AddressOf cboR2_SelectedIndexChanged
        RemoveHandler cboR3.SelectedIndexChanged, AddressOf cboR3_SelectedIndexChanged
        RemoveHandler cboF1.SelectedIndexChanged, AddressOf cboF1_SelectedIndexChanged
        RemoveHandler cboF2.SelectedIndexChanged, AddressOf cboF2_SelectedIndexChanged
        RemoveHandler cboF3.SelectedIndexChanged, AddressOf cboF3_SelectedIndexChanged
        cboR1.SelectedIndex = -1
        cboR2.SelectedIndex = -1
        cboR3.SelectedIndex = -1
        cboF1.SelectedIndex = -1
        cboF2.SelectedIndex = -1
        cboF3.SelectedIndex = -1
        AddHandler cboR1.SelectedIndexChanged, AddressOf cboR1_SelectedIndexChanged
        AddHandler cboR2.SelectedIndexChanged, AddressOf cboR2_SelectedIndexChanged
        AddHandler cboR3.SelectedIndexChanged, AddressOf cboR3_SelectedIndexChanged
        AddHandler cboF1.SelectedIndexChanged, AddressOf cboF1_SelectedIndexChanged
        AddHandler cboF2.SelectedIndexChanged, AddressOf cboF2_SelectedIndexChanged
        AddHandler cboF3.SelectedIndexChanged, AddressOf cboF3_SelectedIndexChanged

        txtComment.Text = ""
    End Sub

    ''' <summary>
    ''' The order of these items matters: the SelectedIndexChanged handlers cast SelectedIndex
    ''' straight to Extent, so item i must match Extent value i.
    ''' </summary>
    Private Sub LoadCombo(ByVal cbo As System.Windows.Forms.ComboBox)
        cbo.Text = ""
        cbo.Items.Clear()
        cbo.Items.Add(DistressExtentBase.Extent.LOC.ToString)
        cbo.Items.Add(DistressExtentBase.Extent.WHL.ToString)
        cbo.Items.Add(DistressExtentBase.Extent.LAN.ToString)
    End Sub

    ''' <summary>
    ''' Marks the form as loaded once the Load event fires.
    ''' </summary>
    Private Sub frmFlex_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blnloaded = True
    End Sub

    ''' <summary>
    ''' Writes into the first row of the first table, then saves; blnsaved becomes True only if Save
    ''' returns without an exception.
    ''' </summary>
    Friend Overrides Sub WriteToDB()
        Try
            Dim dcmBmp As Decimal
            Dim dcmEmp As Decimal
            ' For a reversed segment the measure runs backward from SegBMP: SegBMP 10.5 and
            ' SegLength 0.5 store BMP 10.0 and EMP 10.5; otherwise BMP 10.5 and EMP 11.0.
            If RoadInfo.IsReversed Then
                dcmBmp = RoadInfo.SegBMP - RoadInfo.SegLength
                dcmEmp = RoadInfo.SegBMP
            Else
                dcmBmp = RoadInfo.SegBMP
                dcmEmp = RoadInfo.SegBMP + RoadInfo.SegLength 'most common approach
            End If

            With RoadInfo.Data.DataSet.Tables(0).Rows(0)
                ' A new RatingID is taken from GetNextID on every call, so saving twice writes two
                ' different IDs.
                .Item("RatingID") = RoadInfo.Data.GetNextID()
                .Item("RoadNumber") = RoadInfo.RoadNumber
                .Item("RoadName") = RoadInfo.RoadName
                .Item("DateRated") = dtpDate.Text
                .Item("BMP") = dcmBmp
                .Item("EMP") = dcmEmp
                .Item("Lane") = RoadInfo.Lanes
                ' An empty comment is stored as a database null rather than an empty string.
                .Item("Comments") = IIf(txtComment.Text = "", DBNull.Value, txtComment.Text)
                .Item("Rater") = RoadInfo.Rater
                ' The PSC comes from the label text that PSCchanged sets; text that is not a
                ' number throws InvalidCastException, which the Catch below reports.
                .Item("PSC") = CInt(lblPSC.Text)
                .Item("t1") = flexDistresses.Transverse.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Low)
                .Item("t2") = flexDistresses.Transverse.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Medium)
                .Item("t3") = flexDistresses.Transverse.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Hi)
                .Item("l1") = flexDistresses.Longitudinal.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Low)
                .Item("l2") = flexDistresses.Longitudinal.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Medium)
                .Item("l3") = flexDistresses.Longitudinal.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Hi)
                .Item("a1") = flexDistresses.Alligator.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Low)
                .Item("a2") = flexDistresses.Alligator.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Medium)
                .Item("a3") = flexDistresses.Alligator.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Hi)
                .Item("p1") = flexDistresses.Patching.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Low)
                .Item("p2") = flexDistresses.Patching.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Medium)
                .Item("p3") = flexDistresses.Patching.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Hi)
                ' Raveling and flushing are stored as the text their ToString gives for each
                ' severity, not as percentages.
                .Item("rv1") = flexDistresses.Raveling.ToString(DistressBase.Severity.Low)
                .Item("rv2") = flexDistresses.Raveling.ToString(DistressBase.Severity.Medium)
                .Item("rv3") = flexDistresses.Raveling.ToString(DistressBase.Severity.Hi)
                .Item("f1") = flexDistresses.Flushing.ToString(DistressBase.Severity.Low)
                .Item("f2") = flexDistresses.Flushing.ToString(DistressBase.Severity.Medium)
                .Item("f3") = flexDistresses.Flushing.ToString(DistressBase.Severity.Hi)
                .Item("cw1") = flexDistresses.CorrigationAndWaves.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Low)
                .Item("cw2") = flexDistresses.CorrigationAndWaves.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Medium)
                .Item("cw3") = flexDistresses.CorrigationAndWaves.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Hi)
                .Item("sh1") = flexDistresses.SagsAndHumps.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Low)
                .Item("sh2") = flexDistresses.SagsAndHumps.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Medium)
                .Item("sh3") = flexDistresses.SagsAndHumps.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Hi)
                .Item("ec1") = flexDistresses.EdgeCondition.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Low)
                .Item("ec2") = flexDistresses.EdgeCondition.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Medium)
                .Item("ec3") = flexDistresses.EdgeCondition.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Hi)
                ' Crack seal percentages use the total crack length as the base, the same one the
                ' hover label shows.
                .Item("cs1") = flexDistresses.CrackSeal.PercentOfSegment(CType(flexDistresses.TotalCrackLength, Decimal), DistressBase.Severity.Low)
                .Item("cs2") = flexDistresses.CrackSeal.PercentOfSegment(CType(flexDistresses.TotalCrackLength, Decimal), DistressBase.Severity.Medium)
                .Item("cs3") = flexDistresses.CrackSeal.PercentOfSegment(CType(flexDistresses.TotalCrackLength, Decimal), DistressBase.Severity.Hi)
                .Item("bc1") = flexDistresses.BlockCracking.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Low)
                .Item("bc2") = flexDistresses.BlockCracking.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Medium)
                .Item("bc3") = flexDistresses.BlockCracking.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Hi)
                .Item("r1") = flexDistresses.Rutting.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Low)
                .Item("r2") = flexDistresses.Rutting.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Medium)
                .Item("r3") = flexDistresses.Rutting.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Hi)

            End With
            RoadInfo.Data.Save()
            blnsaved = True
        Catch objException As System.Data.OleDb.OleDbException
            MessageBox.Show(objException.Message)
        Catch badCast As InvalidCastException
            MessageBox.Show(badCast.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Controls tagged "core" are never touched, so they stay shown in core-only mode; every other
    ''' control in the distress panel follows value.
    ''' </summary>
    Private Sub SetVisible(ByVal value As Boolean)
        For Each c As Control In fpnlDistresses.Controls
            ' An untagged control has a Tag of Nothing, which compares as not equal to "core", so
            ' it is hidden or shown too.
            If c.Tag <> "core" Then
                c.Visible = value
            End If
        Next
    End Sub

    ''' <summary>
    ''' Checking "core only" hides the controls that are not tagged core; unchecking shows them
    ''' again.
    ''' </summary>
    Private Sub chkCore_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        SetVisible(Not chkCore.Checked)
    End Sub

    ''' <summary>
    ''' Raised by flexDistresses; besides showing the new PSC it updates the crack seal base, since
    ''' the total crack length may have changed with it.
    ''' </summary>
    Private Sub PSCchanged(ByVal PSC As Integer)
        lblPSC.Text = PSC.ToString
        btnCS1.SegmentLengthInFeet = flexDistresses.TotalCrackLength
        btnCS2.SegmentLengthInFeet = flexDistresses.TotalCrackLength
        btnCS3.SegmentLengthInFeet = flexDistresses.TotalCrackLength
    End Sub

    ''' <summary>
    ''' Opens a borderless, nearly opaque overlay the size of this form over its client area, with a
    ''' label, a 1 to 100 counter and an OK button centred on it.
    ''' </summary>
    Private Sub lnkTransverse_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTransverse.LinkClicked
        Try

            transverseMultiplierForm = New Form

            With transverseMultiplierForm
                .BackColor = Color.Black
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Opacity = 0.95
                ' 5 and 32 pixels are taken from this form's width and height before sizing the
                ' overlay.
                .Size = New Point(Me.Size.Width - 5, Me.Size.Height - 32)
                .StartPosition = FormStartPosition.Manual
                .TopMost = True
                .ShowInTaskbar = False
                .Location = Me.PointToScreen(New Point(0, 0))

                Dim btn As New Button
                btn.Text = "OK"
                btn.BackColor = SystemColors.Control
                .Controls.Add(btn)
                ' The OK button sits at the vertical centre, the counter just above it and the
                ' label above that with a 10-pixel gap.
                btn.Location = New Point((.Width / 2 - btn.Width / 2), .Height / 2)
                AddHandler btn.Click, AddressOf TransverseButton_Click

                Dim nud As New NumericUpDown
                nud.Maximum = 100
                nud.Minimum = 1
                ' _transInc must lie between 1 and 100, or setting Value throws and the Catch
                ' below shows the message.
                nud.Value = _transInc
                nud.Width = 50
                .Controls.Add(nud)
                nud.Location = New Point((.Width / 2 - nud.Width / 2), .Height / 2 - nud.Height)
                AddHandler nud.ValueChanged, AddressOf TransverseIncrementChanged

                Dim lbl As New Label
                lbl.Text = "Adjust the number of transverse cracks recorded" & vbCrLf & "with each button click by changing the value below."
                lbl.Font = Label11.Font
                Using g As Graphics = lbl.CreateGraphics
                    lbl.Width = CType(g.MeasureString(lbl.Text, lbl.Font).Width, Integer)
                    ' The label is twice as tall as its measured text, leaving room around the two
                    ' lines.
                    lbl.Height = CType(g.MeasureString(lbl.Text, lbl.Font).Height, Integer) * 2
                End Using
                lbl.TextAlign = ContentAlignment.MiddleCenter
                lbl.ForeColor = Color.White
                .Controls.Add(lbl)
                lbl.Location = New Point((.Width / 2 - lbl.Width / 2), .Height / 2 - nud.Height - lbl.Height - 10)

                ' ShowDialog blocks until TransverseButton_Click closes the overlay; counter
                ' changes take effect at once through TransverseIncrementChanged.
                .ShowDialog()
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Updates the count and the three transverse buttons on every counter change, so the hotkeys
    ''' and buttons use the new count before OK is pressed.
    ''' </summary>
    Private Sub TransverseIncrementChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        _transInc = CType(CType(sender, NumericUpDown).Value, Integer)
        btnT1.IncrementValue = _transInc
        btnT2.IncrementValue = _transInc
        btnT3.IncrementValue = _transInc

    End Sub

    ''' <summary>
    ''' Closes and disposes the current overlay, which ends its ShowDialog call.
    ''' </summary>
    Private Sub TransverseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        transverseMultiplierForm.Close()
        transverseMultiplierForm.Dispose()
    End Sub

    ''' <summary>
    ''' Handles Transverse, Longitudinal, Patching and Alligator, each at three severities, adding
    ''' to the distress and refreshing the matching button's caption; any other name changes no
    ''' data.
    ''' </summary>
    Friend Overrides Sub ProcessHotKeyCommand(ByVal distress As String, ByVal sev As DistressBase.Severity)
        Select Case distress
            ' A transverse key adds the number of cracks a transverse button adds.
            Case "Transverse"
                Select Case sev
                    Case Is = DistressBase.Severity.Low
                        flexDistresses.Transverse.Increment(CInt(Math.Round(RoadInfo.SegLengthInFeet)), _transInc, DistressBase.Severity.Low)
                        btnT1.SynchButtonText()
                    Case Is = DistressBase.Severity.Medium
                        flexDistresses.Transverse.Increment(CInt(Math.Round(RoadInfo.SegLengthInFeet)), _transInc, DistressBase.Severity.Medium)
                        btnT2.SynchButtonText()
                    Case Is = DistressBase.Severity.Hi
                        flexDistresses.Transverse.Increment(CInt(Math.Round(RoadInfo.SegLengthInFeet)), _transInc, DistressBase.Severity.Hi)
                        btnT3.SynchButtonText()
                End Select
            ' Longitudinal, patching and alligator keys add nudInc.Value feet, while transverse
            ' keys add _transInc cracks.
            Case Is = "Longitudinal"
                Select Case sev
                    Case Is = DistressBase.Severity.Low
                        flexDistresses.Longitudinal.Increment(CInt(Math.Round(RoadInfo.SegLengthInFeet)), nudInc.Value, DistressBase.Severity.Low)
                        btnL1.SynchButtonText()
                    Case Is = DistressBase.Severity.Medium
                        flexDistresses.Longitudinal.Increment(CInt(Math.Round(RoadInfo.SegLengthInFeet)), nudInc.Value, DistressBase.Severity.Medium)
                        btnL2.SynchButtonText()
                    Case Is = DistressBase.Severity.Hi
                        flexDistresses.Longitudinal.Increment(CInt(Math.Round(RoadInfo.SegLengthInFeet)), nudInc.Value, DistressBase.Severity.Hi)
                        btnL3.SynchButtonText()
                End Select
            Case Is = "Patching"
                Select Case sev
                    Case Is = DistressBase.Severity.Low
                        flexDistresses.Patching.Increment(CInt(Math.Round(RoadInfo.SegLengthInFeet)), nudInc.Value, DistressBase.Severity.Low)
                        btnP1.SynchButtonText()
                    Case Is = DistressBase.Severity.Medium
                        flexDistresses.Patching.Increment(CInt(Math.Round(RoadInfo.SegLengthInFeet)), nudInc.Value, DistressBase.Severity.Medium)
                        btnP2.SynchButtonText()
                    Case Is = DistressBase.Severity.Hi
                        flexDistresses.Patching.Increment(CInt(Math.Round(RoadInfo.SegLengthInFeet)), nudInc.Value, DistressBase.Severity.Hi)
                        btnP3.SynchButtonText()
                End Select
            Case Is = "Alligator"
                Select Case sev
                    Case Is = DistressBase.Severity.Low
                        flexDistresses.Alligator.Increment(CInt(Math.Round(RoadInfo.SegLengthInFeet)), nudInc.Value, DistressBase.Severity.Low)
                        btnA1.SynchButtonText()
                    Case Is = DistressBase.Severity.Medium
                        flexDistresses.Alligator.Increment(CInt(Math.Round(RoadInfo.SegLengthInFeet)), nudInc.Value, DistressBase.Severity.Medium)
                        btnA2.SynchButtonText()
                    Case Is = DistressBase.Severity.Hi
                        flexDistresses.Alligator.Increment(CInt(Math.Round(RoadInfo.SegLengthInFeet)), nudInc.Value, DistressBase.Severity.Hi)
                        btnA3.SynchButtonText()
                End Select
        End Select

        ' Runs for every call, including an unmatched name, so those still beep and mark the form
        ' unsaved.
        Beep()
        blnsaved = False

    End Sub

    ''' <summary>
    ''' Pushes Me.Increment to every button except transverse, rutting and block cracking, which
    ''' keep their own increments.
    ''' </summary>
    Friend Overrides Sub SyncButtonIncrement()
        For Each b As DistressBoundButton In distressBoundButtons
            ' Buttons are matched by control name, so renaming any of these nine buttons would let
            ' this loop overwrite its increment.
            If Not b.Name = "btnT1" AndAlso Not b.Name = "btnT2" AndAlso _
                Not b.Name = "btnT3" AndAlso Not b.Name = "btnR1" AndAlso _
                Not b.Name = "btnR2" AndAlso Not b.Name = "btnR3" AndAlso _
                Not b.Name = "btnBC1" AndAlso Not b.Name = "btnBC2" AndAlso _
                Not b.Name = "btnBC3" Then
                b.IncrementValue = Me.Increment
            End If
        Next

    End Sub

    ''' <summary>
    ''' Called through RoadInfo's SegmentLengthChanged event; rutting and block cracking use the
    ''' whole segment as their increment, so both the increment and the recorded measure follow the
    ''' new length.
    ''' </summary>
    Public Sub RoadInfo_SegmentLengthChanged()

        btnR1.IncrementValue = CInt(RoadInfo.SegLengthInFeet)
        btnR2.IncrementValue = CInt(RoadInfo.SegLengthInFeet)
        btnR3.IncrementValue = CInt(RoadInfo.SegLengthInFeet)
        btnBC1.IncrementValue = CInt(RoadInfo.SegLengthInFeet)
        btnBC2.IncrementValue = CInt(RoadInfo.SegLengthInFeet)
        btnBC3.IncrementValue = CInt(RoadInfo.SegLengthInFeet)
        ' Each severity of rutting and block cracking is rescaled to the new length in feet before
        ' the captions are refreshed.
        Me.flexDistresses.Rutting.AdjustMeasure(CInt(RoadInfo.SegLengthInFeet), DistressBase.Severity.Low)
        Me.flexDistresses.Rutting.AdjustMeasure(CInt(RoadInfo.SegLengthInFeet), DistressBase.Severity.Medium)
        Me.flexDistresses.Rutting.AdjustMeasure(CInt(RoadInfo.SegLengthInFeet), DistressBase.Severity.Hi)
        Me.flexDistresses.BlockCracking.AdjustMeasure(CInt(RoadInfo.SegLengthInFeet), DistressBase.Severity.Low)
        Me.flexDistresses.BlockCracking.AdjustMeasure(CInt(RoadInfo.SegLengthInFeet), DistressBase.Severity.Medium)
        Me.flexDistresses.BlockCracking.AdjustMeasure(CInt(RoadInfo.SegLengthInFeet), DistressBase.Severity.Hi)
        btnR1.SynchButtonText()
        btnR2.SynchButtonText()
        btnR3.SynchButtonText()
        btnBC1.SynchButtonText()
        btnBC2.SynchButtonText()
        btnBC3.SynchButtonText()

    End Sub

    ''' <summary>
    ''' Stores the chosen extent for low raveling; a cleared combo (index -1) falls back to LOC.
    ''' </summary>
    Private Sub cboR1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboR1.SelectedIndexChanged
        blnsaved = False
        If cboR1.SelectedIndex > -1 Then
            flexDistresses.Raveling.LowExtent = CType(cboR1.SelectedIndex, DistressExtentBase.Extent)
        Else
            flexDistresses.Raveling.LowExtent = DistressExtentBase.Extent.LOC
        End If
    End Sub
    ''' <summary>
    ''' As cboR1, for medium raveling.
    ''' </summary>
    Private Sub cboR2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboR2.SelectedIndexChanged
        blnsaved = False
        If cboR2.SelectedIndex > -1 Then
            flexDistresses.Raveling.MediumExtent = CType(cboR2.SelectedIndex, DistressExtentBase.Extent)
        Else
            flexDistresses.Raveling.MediumExtent = DistressExtentBase.Extent.LOC
        End If
    End Sub
    ''' <summary>
    ''' As cboR1, for high raveling.
    ''' </summary>
    Private Sub cboR3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboR3.SelectedIndexChanged
        blnsaved = False
        If cboR3.SelectedIndex > -1 Then
            flexDistresses.Raveling.HighExtent = CType(cboR3.SelectedIndex, DistressExtentBase.Extent)
        Else
            flexDistresses.Raveling.HighExtent = DistressExtentBase.Extent.LOC
        End If
    End Sub

    ''' <summary>
    ''' As cboR1, for low flushing.
    ''' </summary>
    Private Sub cboF1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboF1.SelectedIndexChanged
        blnsaved = False
        If cboF1.SelectedIndex > -1 Then
            flexDistresses.Flushing.LowExtent = CType(cboF1.SelectedIndex, DistressExtentBase.Extent)
        Else
            flexDistresses.Flushing.LowExtent = DistressExtentBase.Extent.LOC
        End If
    End Sub
    ''' <summary>
    ''' As cboR1, for medium flushing.
    ''' </summary>
    Private Sub cboF2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboF2.SelectedIndexChanged
        blnsaved = False
        If cboF2.SelectedIndex > -1 Then
            flexDistresses.Flushing.MediumExtent = CType(cboF2.SelectedIndex, DistressExtentBase.Extent)
        Else
            flexDistresses.Flushing.MediumExtent = DistressExtentBase.Extent.LOC
        End If
    End Sub
    ''' <summary>
    ''' As cboR1, for high flushing.
    ''' </summary>
    Private Sub cboF3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboF3.SelectedIndexChanged
        blnsaved = False
        If cboF3.SelectedIndex > -1 Then
            flexDistresses.Flushing.HighExtent = CType(cboF3.SelectedIndex, DistressExtentBase.Extent)
        Else
            flexDistresses.Flushing.HighExtent = DistressExtentBase.Extent.LOC
        End If
    End Sub

    ''' <summary>
    ''' Unlike ResetAll, this calls ResetStorage alone and leaves blnsaved unchanged.
    ''' </summary>
    Private Sub cmnuResetAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuResetAll.Click
        'resets all
        ResetStorage()
    End Sub

    ''' <summary>
    ''' Resets one severity of raveling or flushing, chosen by the combo that opened the context
    ''' menu.
    ''' </summary>
    Private Sub cmnuReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuReset.Click
        ' The menu item's owner is taken to be the ContextMenuStrip, and SourceControl is the
        ' control that was right-clicked.
        Dim ctlName As String = CType(CType(sender, ToolStripMenuItem).Owner, ContextMenuStrip).SourceControl.Name
        Select Case ctlName
            Case Is = "cboR1"
                flexDistresses.Raveling.Reset(DistressBase.Severity.Low)
                ' The handler is detached so clearing the combo does not fire it, mark the form
                ' unsaved and set the extent back to LOC.
                RemoveHandler cboR1.SelectedIndexChanged, AddressOf cboR1_SelectedIndexChanged
                cboR1.SelectedIndex = -1
                AddHandler cboR1.SelectedIndexChanged, AddressOf cboR1_SelectedIndexChanged
            Case Is = "cboR2"
                flexDistresses.Raveling.Reset(DistressBase.Severity.Medium)
                RemoveHandler cboR2.SelectedIndexChanged, AddressOf cboR2_SelectedIndexChanged
                cboR2.SelectedIndex = -1
                AddHandler cboR2.SelectedIndexChanged, AddressOf cboR2_SelectedIndexChanged
            Case Is = "cboR3"
                flexDistresses.Raveling.Reset(DistressBase.Severity.Hi)
                RemoveHandler cboR3.SelectedIndexChanged, AddressOf cboR3_SelectedIndexChanged
                cboR3.SelectedIndex = -1
                AddHandler cboR3.SelectedIndexChanged, AddressOf cboR3_SelectedIndexChanged
            Case Is = "cboF1"
                flexDistresses.Flushing.Reset(DistressBase.Severity.Low)
                RemoveHandler cboF1.SelectedIndexChanged, AddressOf cboF1_SelectedIndexChanged
                cboF1.SelectedIndex = -1
                AddHandler cboF1.SelectedIndexChanged, AddressOf cboF1_SelectedIndexChanged
            Case Is = "cboF2"
                flexDistresses.Flushing.Reset(DistressBase.Severity.Medium)
                RemoveHandler cboF2.SelectedIndexChanged, AddressOf cboF2_SelectedIndexChanged
                cboF2.SelectedIndex = -1
                AddHandler cboF2.SelectedIndexChanged, AddressOf cboF2_SelectedIndexChanged
            Case Is = "cboF3"
                flexDistresses.Flushing.Reset(DistressBase.Severity.Hi)
                RemoveHandler cboF3.SelectedIndexChanged, AddressOf cboF3_SelectedIndexChanged
                cboF3.SelectedIndex = -1
                AddHandler cboF3.SelectedIndexChanged, AddressOf cboF3_SelectedIndexChanged
            ' A menu opened over any other control does nothing.
            Case Else
                Exit Sub
        End Select
    End Sub

End Class
