' Runs the rating screen for a rigid pavement segment. Distress buttons, raveling spinners and
' wear radio buttons all feed one RigidSegmentDistresses store, and the store reports the PSC
' value back through its PSCchanged event. The constructor creates the store, binds the buttons to
' it and hooks its event. Load attaches the control handlers afterwards, so the values set during
' construction do not count as edits. WriteToDB copies the store's figures into the first row of
' the first table, saves, and then clears everything for the next segment. The blnsaved flag is
' shared by all handlers: any edit sets it False and a successful write sets it True.
Option Strict On


Public Class frmRigid
    Inherits VisRate.NET.frmRate

    Private _lanecount As Integer
    Public Property LaneCount() As Integer
        Get
            Return _lanecount
        End Get
        Set(ByVal value As Integer)
            _lanecount = value
        End Set
    End Property
    Private props As clsApplicationProperties
    ''' <summary>
    ''' Holds every distress measure for the segment. It must exist before BindDistressButtons runs,
    ''' because each button is bound to one of its distress objects.
    ''' </summary>
    Private rigidDistresses As RigidSegmentDistresses

    ''' <summary>
    ''' Binds each button to the rounded segment length, a distress object, a severity and a step
    ''' size. Blowups has only a Low button, and it steps by 1 instead of the shared Increment. Call
    ''' this once only: each call rebuilds the list and adds the handlers again, so a second call
    ''' would make them fire twice.
    ''' </summary>
    Private Sub BindDistressButtons()
        With rigidDistresses

            ' CInt rounds the length to the nearest whole foot, sending halves to the even number:
            ' 1320.5 becomes 1320 and 1321.5 becomes 1322.
            btnC1.Bind(CInt(RoadInfo.SegLengthInFeet), .Cracking, DistressBase.Severity.Low, Increment, False)
            btnC2.Bind(CInt(RoadInfo.SegLengthInFeet), .Cracking, DistressBase.Severity.Medium, Increment, False)
            btnC3.Bind(CInt(RoadInfo.SegLengthInFeet), .Cracking, DistressBase.Severity.Hi, Increment, False)

            btnJC1.Bind(CInt(RoadInfo.SegLengthInFeet), .JointAndCrackSpalling, DistressBase.Severity.Low, Increment, False)
            btnJC2.Bind(CInt(RoadInfo.SegLengthInFeet), .JointAndCrackSpalling, DistressBase.Severity.Medium, Increment, False)
            btnJC3.Bind(CInt(RoadInfo.SegLengthInFeet), .JointAndCrackSpalling, DistressBase.Severity.Hi, Increment, False)

            btnPB1.Bind(CInt(RoadInfo.SegLengthInFeet), .PumpingAndBlowing, DistressBase.Severity.Low, Increment, False)
            btnPB2.Bind(CInt(RoadInfo.SegLengthInFeet), .PumpingAndBlowing, DistressBase.Severity.Medium, Increment, False)
            btnPB3.Bind(CInt(RoadInfo.SegLengthInFeet), .PumpingAndBlowing, DistressBase.Severity.Hi, Increment, False)

            btnFS1.Bind(CInt(RoadInfo.SegLengthInFeet), .Faulting, DistressBase.Severity.Low, Increment, False)
            btnFS2.Bind(CInt(RoadInfo.SegLengthInFeet), .Faulting, DistressBase.Severity.Medium, Increment, False)
            btnFS3.Bind(CInt(RoadInfo.SegLengthInFeet), .Faulting, DistressBase.Severity.Hi, Increment, False)

            btnP1.Bind(CInt(RoadInfo.SegLengthInFeet), .Patching, DistressBase.Severity.Low, Increment, False)
            btnP2.Bind(CInt(RoadInfo.SegLengthInFeet), .Patching, DistressBase.Severity.Medium, Increment, False)
            btnP3.Bind(CInt(RoadInfo.SegLengthInFeet), .Patching, DistressBase.Severity.Hi, Increment, False)

            btnBU.Bind(CInt(RoadInfo.SegLengthInFeet), .Blowups, DistressBase.Severity.Low, 1, False)
        End With

        ' Other members loop over this list, including the handler wiring and SyncButtonIncrement.
        ' A button left out of it gets no reset, hover or unsaved-flag handling.
        distressBoundButtons = New List(Of DistressBoundButton)
        distressBoundButtons.Add(btnC1)
        distressBoundButtons.Add(btnC2)
        distressBoundButtons.Add(btnC3)
        distressBoundButtons.Add(btnJC1)
        distressBoundButtons.Add(btnJC2)
        distressBoundButtons.Add(btnJC3)
        distressBoundButtons.Add(btnPB1)
        distressBoundButtons.Add(btnPB2)
        distressBoundButtons.Add(btnPB3)
        distressBoundButtons.Add(btnP1)
        distressBoundButtons.Add(btnP2)
        distressBoundButtons.Add(btnP3)
        distressBoundButtons.Add(btnFS1)
        distressBoundButtons.Add(btnFS2)
        distressBoundButtons.Add(btnFS3)
        distressBoundButtons.Add(btnBU)

        AddResetAllHandler()

    End Sub

    ''' <summary>
    ''' Gives each bound button three handlers: a reset of the whole form, a hover readout of its
    ''' percentage, and a click handler that marks the form unsaved.
    ''' </summary>
    Private Sub AddResetAllHandler()
        For Each but As DistressBoundButton In distressBoundButtons
            AddHandler but.ResetAll, AddressOf ResetAll
            AddHandler but.MouseHover, AddressOf DistressBoundButton_MouseHover
            AddHandler but.Click, Sub() blnsaved = False
        Next
    End Sub

    ''' <summary>
    ''' Shows the hovered button's distress and severity in the caption label and its percent of
    ''' segment in the total label. For example, a Medium spalling button gives the caption "Joint
    ''' And Crack Spalling - Med:".
    ''' </summary>
    Private Sub DistressBoundButton_MouseHover(ByVal sender As Object, ByVal e As EventArgs)
        Dim but As DistressBoundButton = DirectCast(sender, DistressBoundButton)
        Me.lblTotalCaption.Text = but.Distress.Name.Replace("_", " ") & " - "
        Select Case but.Severity
            Case DistressBase.Severity.Low
                Me.lblTotalCaption.Text &= "Low:"
            Case DistressBase.Severity.Medium
                Me.lblTotalCaption.Text &= "Med:"
            Case DistressBase.Severity.Hi
                Me.lblTotalCaption.Text &= "High:"
        End Select
        ' Dispatch is by the exact Distress.Name string. Pumping, faulting and spalling also need
        ' the cracking measure at all three severities, passed in the same order as in WriteToDB.
        ' Any name that does not match falls through to the two-argument percentage.
        Select Case but.Distress.Name
            Case "Pumping_and_Blowing"
                Dim d As PumpingAndBlowing = DirectCast(but.Distress, PumpingAndBlowing)
                Me.lblTotal.Text = d.PercentOfSegment(RoadInfo.SegLength, but.Severity, Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Low), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Medium), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Hi)).ToString() & "%"
            Case "Faulting"
                Dim d As Faulting = DirectCast(but.Distress, Faulting)
                Me.lblTotal.Text = d.PercentOfSegment(RoadInfo.SegLength, but.Severity, Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Low), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Medium), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Hi)).ToString() & "%"
            Case "Joint_And_Crack_Spalling"
                Dim d As JointAndCrackSpalling = DirectCast(but.Distress, JointAndCrackSpalling)
                Me.lblTotal.Text = d.PercentOfSegment(RoadInfo.SegLength, but.Severity, Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Low), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Medium), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Hi)).ToString() & "%"
            Case Else
                Me.lblTotal.Text = but.Distress.PercentOfSegment(RoadInfo.SegLength, but.Severity).ToString() & "%"
        End Select
    End Sub

    ''' <summary>
    ''' Order matters here. Increment is set before BindDistressButtons because Bind reads it. The
    ''' chkCore handler is attached only after chkCore.Checked is assigned, so SetVisible is called
    ''' once directly rather than through the event. radLow is checked before Load hooks its
    ''' handler, so construction neither sets wear nor clears blnsaved.
    ''' </summary>
    Public Sub New(ByVal RoadInfo As clsRoadInfo)
        MyBase.New(RoadInfo)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.radLow.Checked = True
        Me.Label2.Visible = False
        Me.chkCore.Checked = RoadInfo.Data.ApplicationProperties.CoreDistressOnlyFlag
        ' A NumericUpDown throws ArgumentOutOfRangeException if the stored length falls outside
        ' its Minimum and Maximum.
        Me.nudInc.Value = CDec(RoadInfo.Data.ApplicationProperties.DistressLength)
        Me.Increment = RoadInfo.Data.ApplicationProperties.DistressLength
        Me.rigidDistresses = New RigidSegmentDistresses(RoadInfo)
        BindDistressButtons()
        AddHandler rigidDistresses.PSCchanged, AddressOf PSCchanged
        SetVisible(Not Me.chkCore.Checked)
        Me.SyncButtonText()
        AddHandler Me.chkCore.CheckedChanged, AddressOf chkCore_CheckedChanged

    End Sub


    ''' <summary>
    ''' Clears all data and marks the form unsaved. Every bound button's ResetAll event calls it.
    ''' </summary>
    Friend Overrides Sub ResetAll()
        ResetStorage()
        blnsaved = False
    End Sub

    ''' <summary>
    ''' Empties the store and then refreshes the button text and lengths to match it. Once Load has
    ''' attached the handlers, the radio and spinner assignments below can fire them: that resets
    ''' wear to Low, pushes raveling deltas and clears blnsaved.
    ''' </summary>
    Friend Overrides Sub ResetStorage()

        rigidDistresses.ResetAll()
        SyncButtonText()
        SyncButtonSegmentLength()
        Me.radLow.Checked = True
        Me.nudR1.Value = 0
        Me.nudR2.Value = 0
        Me.nudR3.Value = 0
        Me.txtComment.Text = ""

    End Sub


    ''' <summary>
    ''' The handlers are attached here rather than in the constructor, so the values the designer
    ''' and constructor set are not treated as user edits.
    ''' </summary>
    Private Sub frmRigid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blnloaded = True
        AddHandler radLow.CheckedChanged, AddressOf radLow_CheckedChanged
        AddHandler radMed.CheckedChanged, AddressOf radMed_CheckedChanged
        AddHandler radHigh.CheckedChanged, AddressOf radHigh_CheckedChanged
        AddHandler nudR1.ValueChanged, AddressOf nudR1_ValueChanged
        AddHandler nudR2.ValueChanged, AddressOf nudR2_ValueChanged
        AddHandler nudR3.ValueChanged, AddressOf nudR3_ValueChanged

    End Sub


    ''' <summary>
    ''' CheckedChanged fires on both the radio being cleared and the radio being checked. Only the
    ''' checked one sets the wear severity, but both clear blnsaved.
    ''' </summary>
    Private Sub radLow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If radLow.Checked Then
            Me.rigidDistresses.Wear.SetWearSeverity(DistressBase.Severity.Low)
        End If
        blnsaved = False
    End Sub

    Private Sub radMed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If radMed.Checked Then
            Me.rigidDistresses.Wear.SetWearSeverity(DistressBase.Severity.Medium)
        End If
        blnsaved = False
    End Sub

    Private Sub radHigh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If radHigh.Checked Then
            Me.rigidDistresses.Wear.SetWearSeverity(DistressBase.Severity.Hi)
        End If
        blnsaved = False
    End Sub


    ''' <summary>
    ''' The spinner shows an absolute count, but the store only takes increments, so the delta is
    ''' the new value minus the stored measure. With a measure of 3, setting the spinner to 5 adds 2
    ''' and setting it to 1 adds -2. The same pattern repeats for Medium and High.
    ''' </summary>
    Private Sub nudR1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim inc As Integer = CInt((nudR1.Value - CDec(rigidDistresses.Raveling.Measure(DistressBase.Severity.Low))))
        rigidDistresses.Raveling.Increment(CInt(RoadInfo.SegLengthInFeet), inc, DistressBase.Severity.Low)
        blnsaved = False
    End Sub

    Private Sub nudR2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim inc As Integer = CInt((nudR2.Value - CDec(rigidDistresses.Raveling.Measure(DistressBase.Severity.Medium))))
        rigidDistresses.Raveling.Increment(CInt(RoadInfo.SegLengthInFeet), inc, DistressBase.Severity.Medium)
        blnsaved = False
    End Sub

    Private Sub nudR3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim inc As Integer = CInt((nudR3.Value - CDec(rigidDistresses.Raveling.Measure(DistressBase.Severity.Hi))))
        rigidDistresses.Raveling.Increment(CInt(RoadInfo.SegLengthInFeet), inc, DistressBase.Severity.Hi)
        blnsaved = False
    End Sub

    ''' <summary>
    ''' Writes the rating into the existing first row of the first table and saves it. For a
    ''' reversed segment with SegBMP 10.5 and SegLength 0.25, the mileposts are BMP 10.25 and EMP
    ''' 10.5; otherwise they are BMP 10.5 and EMP 10.75.
    ''' </summary>
    Friend Overrides Sub WriteToDB()
        Dim bmp As Decimal
        Dim emp As Decimal
        If RoadInfo.IsReversed Then
            bmp = RoadInfo.SegBMP - RoadInfo.SegLength
            emp = RoadInfo.SegBMP
        Else
            bmp = RoadInfo.SegBMP
            emp = RoadInfo.SegBMP + RoadInfo.SegLength
        End If

        With RoadInfo.Data.DataSet.Tables(0).Rows(0)
            .Item("RatingID") = .Item("RatingID")

            .Item("RoadNumber") = RoadInfo.RoadNumber
            .Item("RoadName") = RoadInfo.RoadName
            .Item("DateRated") = dtpDate.Text
            .Item("BMP") = bmp
            .Item("EMP") = emp
            .Item("Lane") = RoadInfo.Lanes
            ' An empty comment is stored as a database null rather than an empty string.
            .Item("Comments") = IIf(Me.txtComment.Text = "", DBNull.Value, txtComment.Text)
            .Item("Rater") = RoadInfo.Rater
            .Item("RigidRatingFlag") = True
            ' lblPSC is filled only by the store's PSCchanged event. CInt throws if the label does
            ' not hold a number at this point.
            .Item("PSC") = CInt(Me.lblPSC.Text)
            ' set cracking values
            .Item("pc1") = Me.rigidDistresses.Cracking.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Low)
            ' Cracking and patching are stored as percentages of the segment length. Spalling,
            ' pumping and faulting are also percentages, computed with the three cracking measures
            ' exactly as in the hover readout.
            .Item("pc2") = Me.rigidDistresses.Cracking.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Medium)
            .Item("pc3") = Me.rigidDistresses.Cracking.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Hi)
            ' set Joint and crack spalling values
            .Item("jc1") = Me.rigidDistresses.JointAndCrackSpalling.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Low, Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Low), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Medium), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Hi))
            .Item("jc2") = Me.rigidDistresses.JointAndCrackSpalling.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Medium, Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Low), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Medium), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Hi))
            .Item("jc3") = Me.rigidDistresses.JointAndCrackSpalling.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Hi, Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Low), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Medium), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Hi))
            ' set pumping and blowing vaues
            .Item("pb1") = Me.rigidDistresses.PumpingAndBlowing.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Low, Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Low), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Medium), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Hi))
            .Item("pb2") = Me.rigidDistresses.PumpingAndBlowing.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Medium, Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Low), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Medium), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Hi))
            .Item("pb3") = Me.rigidDistresses.PumpingAndBlowing.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Hi, Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Low), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Medium), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Hi))
            ' set patching values
            .Item("cp1") = Me.rigidDistresses.Patching.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Low)
            .Item("cp2") = Me.rigidDistresses.Patching.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Medium)
            .Item("cp3") = Me.rigidDistresses.Patching.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Hi)
            ' set faulting values
            .Item("fs1") = Me.rigidDistresses.Faulting.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Low, Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Low), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Medium), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Hi))
            .Item("fs2") = Me.rigidDistresses.Faulting.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Medium, Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Low), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Medium), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Hi))
            .Item("fs3") = Me.rigidDistresses.Faulting.PercentOfSegment(RoadInfo.SegLength, DistressBase.Severity.Hi, Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Low), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Medium), Me.rigidDistresses.Cracking.Measure(DistressBase.Severity.Hi))
            ' set raveling values
            .Item("rrv1") = Me.rigidDistresses.Raveling.Measure(DistressBase.Severity.Low)
            ' Raveling is stored as the raw measure, not a percentage. Wear is stored as the text
            ' of the wear object, and blowups as its Low value, the only severity its button uses.
            .Item("rrv2") = Me.rigidDistresses.Raveling.Measure(DistressBase.Severity.Medium)
            .Item("rrv3") = Me.rigidDistresses.Raveling.Measure(DistressBase.Severity.Hi)
            ' set wear value
            .Item("w") = Me.rigidDistresses.Wear.ToString()
            ' set blowups values
            .Item("bu") = Me.rigidDistresses.Blowups.LowValue
        End With
        ' save
        RoadInfo.Data.Save()
        ' ResetStorage runs before blnsaved is set True because its control changes can fire
        ' handlers that clear the flag.
        Me.ResetStorage()
        blnsaved = True

    End Sub

    ''' <summary>
    ''' Hiding these panels in core-only mode only changes the layout. WriteToDB still writes wear,
    ''' raveling and blowups whatever is visible.
    ''' </summary>
    Private Sub SetVisible(ByVal value As Boolean)
        Me.pnlWear.Visible = value
        Me.pnlRaveling.Visible = value
        Me.pnlBlowups.Visible = value

    End Sub

    Private Sub chkCore_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetVisible(Not Me.chkCore.Checked)
    End Sub


    ''' <summary>
    ''' Raised by the store. The label text is what WriteToDB later parses and saves as PSC.
    ''' </summary>
    Private Sub PSCchanged(ByVal PSC As Integer)
        Me.lblPSC.Text = PSC.ToString()
    End Sub

    ''' <summary>
    ''' Copies the step from nudInc to every bound button except blowups, matched by control name,
    ''' so blowups always keeps its step of 1. CInt rounds the spinner value, sending halves to
    ''' even.
    ''' </summary>
    Friend Overrides Sub SyncButtonIncrement()
        For Each cb As DistressBoundButton In distressBoundButtons
            If cb.Name <> "btnBU" Then
                cb.IncrementValue = CInt(Me.nudInc.Value)
            End If
        Next cb
    End Sub

    Friend Overrides Sub ProcessHotKeyCommand(ByVal distress As String, ByVal sev As DistressBase.Severity)

    End Sub


End Class
