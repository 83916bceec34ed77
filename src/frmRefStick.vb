''' <summary>
''' Shows a compass-style diagram of the roads that meet at one reference point. The constructor
''' docks an RPCompass control over the form, loads the point's roads as a DataTable, and calls
''' drawMap. drawMap clears the compass, copies each road's caption onto the arms named by its ahead
''' and back directions, and then invalidates the control. RPCompass keeps one caption and its
''' measured size per direction, and its OnPaint draws an arm and a label for each non-empty caption
''' around a centre whose horizontal position depends on the West caption's width. If filling the
''' captions throws, a message label is laid over the diagram.
''' </summary>
Public Class frmRefStick

    ''' <summary>
    ''' Diagram control, docked to fill the form and filled in by drawMap.
    ''' </summary>
    Private visRefPoint As RPCompass
    ''' <summary>
    ''' Roads at the reference point; drawMap reads RoadNumber, RoadName, DirectionAhead and
    ''' DirectionBack from each row.
    ''' </summary>
    Dim RefPts As DataTable

    Public Sub New(ByVal ReferencePointNodeID As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        visRefPoint = New RPCompass
        visRefPoint.Dock = DockStyle.Fill
        Me.Controls.Add(visRefPoint)

        ' retrieve reference point's roads
        RefPts = RoadsAndReferencePoints.GetReferencePointRoads(ReferencePointNodeID)

        ' Captions are filled once, at construction, from the table just loaded.
        drawMap()

    End Sub

    Private Sub drawMap()
        Dim aheadDirection, backDirection, rcap As String
        Dim row As DataRow

        aheadDirection = "" : backDirection = "" : rcap = ""
        ' Resets every caption to empty, which hides all arms and also makes the caption getters
        ' usable, because the caption fields start as Nothing.
        visRefPoint.clearCompass()

        Try
            If RefPts.Rows.Count > 0 Then
                For Each row In RefPts.Rows
                    ' skip deleted roads
                    If Not row.RowState = DataRowState.Deleted Then
                        ' The road number is zero-padded to five digits, e.g. RoadNumber 42 with
                        ' RoadName "Main St" gives "00042 - Main St".
                        rcap = String.Format("{0} - {1}", Format(row("RoadNumber"), "00000"), row("RoadName"))
                        aheadDirection = row("DirectionAhead").ToString
                        backDirection = row("DirectionBack").ToString
                        ' Only the codes N, NE, E, SE, S, SW, W and NW are placed; any other
                        ' value, including empty, is ignored. A direction keeps the first road
                        ' assigned to it, so later rows with the same direction are not shown
                        ' there.
                        Select Case aheadDirection
                            Case "N"
                                If visRefPoint.CaptionNorth = "" Then visRefPoint.CaptionNorth = rcap
                            Case "NE"
                                If visRefPoint.CaptionNE = "" Then visRefPoint.CaptionNE = rcap
                            Case "E"
                                If visRefPoint.CaptionEast = "" Then visRefPoint.CaptionEast = rcap
                            Case "SE"
                                If visRefPoint.CaptionSE = "" Then visRefPoint.CaptionSE = rcap
                            Case "S"
                                If visRefPoint.CaptionSouth = "" Then visRefPoint.CaptionSouth = rcap
                            Case "SW"
                                If visRefPoint.CaptionSW = "" Then visRefPoint.CaptionSW = rcap
                            Case "W"
                                If visRefPoint.CaptionWest = "" Then visRefPoint.CaptionWest = rcap
                            Case "NW"
                                If visRefPoint.CaptionNW = "" Then visRefPoint.CaptionNW = rcap
                        End Select

                        ' The same road is also placed on its back direction, so a through road
                        ' usually takes two opposite arms, e.g. ahead E and back W.
                        Select Case backDirection
                            Case "N"
                                If visRefPoint.CaptionNorth = "" Then visRefPoint.CaptionNorth = rcap
                            Case "NE"
                                If visRefPoint.CaptionNE = "" Then visRefPoint.CaptionNE = rcap
                            Case "E"
                                If visRefPoint.CaptionEast = "" Then visRefPoint.CaptionEast = rcap
                            Case "SE"
                                If visRefPoint.CaptionSE = "" Then visRefPoint.CaptionSE = rcap
                            Case "S"
                                If visRefPoint.CaptionSouth = "" Then visRefPoint.CaptionSouth = rcap
                            Case "SW"
                                If visRefPoint.CaptionSW = "" Then visRefPoint.CaptionSW = rcap
                            Case "W"
                                If visRefPoint.CaptionWest = "" Then visRefPoint.CaptionWest = rcap
                            Case "NW"
                                If visRefPoint.CaptionNW = "" Then visRefPoint.CaptionNW = rcap
                        End Select
                    End If
                Next
            End If

        Catch ex As Exception
            ' On failure a bold message label is docked over the whole form; any captions set
            ' before the error stay in the compass beneath it.
            Dim lbl As New Label
            lbl.Text = "Error drawing reference point diagram."
            lbl.Font = New Font(lbl.Font.FontFamily.Name, 12, FontStyle.Bold)
            lbl.Dock = DockStyle.Fill
            Me.Controls.Add(lbl)
            lbl.BringToFront()
        End Try

        ' Forces OnPaint to redraw with the new captions.
        visRefPoint.Invalidate()
    End Sub

End Class

''' <summary>
''' Owner-drawn control that paints up to eight arms from a common centre, one for each non-empty
''' caption.
''' </summary>
Public Class RPCompass
    Inherits UserControl
    ''' <summary>
    ''' Caption text for each direction; an empty string means that arm is not drawn.
    ''' </summary>
    Private _Ntext As String
    Private _NEtext As String
    Private _Etext As String
    Private _SEtext As String
    Private _Stext As String
    Private _SWtext As String
    Private _Wtext As String
    Private _NWtext As String
    ''' <summary>
    ''' Text sizes measured with the control's Font whenever a caption is set; OnPaint uses the
    ''' North, South and West widths to place things.
    ''' </summary>
    Private _Nlen As SizeF
    Private _NElen As SizeF
    Private _Elen As SizeF
    Private _SElen As SizeF
    Private _Slen As SizeF
    Private _SWlen As SizeF
    Private _Wlen As SizeF
    Private _NWlen As SizeF

    Private components As System.ComponentModel.IContainer
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Releases the designer component container if one exists, then disposes the base control.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        '
        'RPCompass
        '
        Name = "RPCompass"
        Size = New System.Drawing.Size(200, 200)
    End Sub
    ''' <summary>
    ''' Clears only the text; the measured sizes keep their previous values until the matching
    ''' caption is set again.
    ''' </summary>
    Public Sub clearCompass()
        _Ntext = ""
        _NEtext = ""
        _Etext = ""
        _SEtext = ""
        _Stext = ""
        _SWtext = ""
        _Wtext = ""
        _NWtext = ""
    End Sub

    ''' <summary>
    ''' Each getter calls ToString on its field, so reading a caption before clearCompass or its
    ''' setter has run fails with a null reference. Each setter stores the text and measures it at
    ''' once, so painting needs no measuring.
    ''' </summary>
    Public Property CaptionNorth() As String
        Get
            Return _Ntext.ToString()
        End Get
        Set(ByVal Value As String)
            _Ntext = Value
            _Nlen = CreateGraphics.MeasureString(Value, Font)
        End Set
    End Property
    Public Property CaptionNE() As String
        Get
            Return _NEtext.ToString()
        End Get
        Set(ByVal Value As String)
            _NEtext = Value
            _NElen = CreateGraphics.MeasureString(Value, Font)
        End Set
    End Property
    Public Property CaptionEast() As String
        Get
            Return _Etext.ToString()
        End Get
        Set(ByVal Value As String)
            _Etext = Value
            _Elen = CreateGraphics.MeasureString(Value, Font)
        End Set
    End Property
    Public Property CaptionSE() As String
        Get
            Return _SEtext.ToString()
        End Get
        Set(ByVal Value As String)
            _SEtext = Value
            _SElen = CreateGraphics.MeasureString(Value, Font)
        End Set
    End Property
    Public Property CaptionSouth() As String
        Get
            Return _Stext.ToString()
        End Get
        Set(ByVal Value As String)
            _Stext = Value
            _Slen = CreateGraphics.MeasureString(Value, Font)
        End Set
    End Property
    Public Property CaptionSW() As String
        Get
            Return _SWtext.ToString()
        End Get
        Set(ByVal Value As String)
            _SWtext = Value
            _SWlen = CreateGraphics.MeasureString(Value, Font)
        End Set
    End Property
    Public Property CaptionWest() As String
        Get
            Return _Wtext.ToString()
        End Get
        Set(ByVal Value As String)
            _Wtext = Value
            _Wlen = CreateGraphics.MeasureString(Value, Font)
        End Set
    End Property
    Public Property CaptionNW() As String
        Get
            Return _NWtext.ToString()
        End Get
        Set(ByVal Value As String)
            _NWtext = Value
            _NWlen = CreateGraphics.MeasureString(Value, Font)
        End Set
    End Property
    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        Dim g As System.Drawing.Graphics = pe.Graphics
        Dim RefPointPen As Pen = New Pen(Color.Blue, 2)
        Dim b As Brush = New SolidBrush(ForeColor)
        RefPointPen.EndCap = Drawing2D.LineCap.Round
        Dim vertAxis As Integer
        ' The centre x is the West caption width plus 62 px. The West label starts at x 10 and its
        ' arm ends 50 px left of the centre, which leaves a 2 px gap. For example, a West width of
        ' 80 puts the centre at x 142 and the West arm from x 92 to 142.
        vertAxis = CInt(_Wlen.Width + 62)
        ' begin drawing lines 

        If Not _Ntext = "" Then
            ' Arms radiate from (vertAxis, 100). Straight arms are 50 px long, and diagonal arms
            ' are offset 38 px on each axis. The North and South labels are centred on the axis
            ' using half their measured width.
            g.DrawLine(RefPointPen, vertAxis, 100, vertAxis, 50)
            g.DrawString(_Ntext, Font, b, vertAxis - _Nlen.Width / 2, 35)
        End If

        If Not _NEtext = "" Then
            g.DrawLine(RefPointPen, vertAxis, 100, vertAxis + 38, 62)
            g.DrawString(_NEtext, Font, b, vertAxis + 40, 52)
        End If

        If Not _Etext = "" Then
            g.DrawLine(RefPointPen, vertAxis, 100, vertAxis + 50, 100)
            g.DrawString(_Etext, Font, b, vertAxis + 55, 94)
        End If

        If Not _SEtext = "" Then
            g.DrawLine(RefPointPen, vertAxis, 100, vertAxis + 38, 138)
            g.DrawString(_SEtext, Font, b, vertAxis + 40, 140)
        End If

        If Not _Stext = "" Then
            g.DrawLine(RefPointPen, vertAxis, 100, vertAxis, 150)
            g.DrawString(_Stext, Font, b, vertAxis - _Slen.Width / 2, 152)

        End If

        If Not _SWtext = "" Then
            g.DrawLine(RefPointPen, vertAxis, 100, vertAxis - 38, 138)
            ' The two western diagonal labels start a fixed 73 px left of the centre, not at a
            ' measured offset.
            g.DrawString(_SWtext, Font, b, vertAxis - 73, 138)
        End If

        If Not _Wtext = "" Then
            g.DrawLine(RefPointPen, vertAxis, 100, vertAxis - 50, 100)
            g.DrawString(_Wtext, Font, b, 10, 94)
        End If

        If Not _NWtext = "" Then
            g.DrawLine(RefPointPen, vertAxis, 100, vertAxis - 38, 62)
            g.DrawString(_NWtext, Font, b, vertAxis - 73, 52)
        End If
        ' The 8 px centre dot is painted last so it covers the inner ends of all the arms.
        g.FillEllipse(Brushes.YellowGreen, vertAxis - 4, 96, 8, 8)
        ' The pen and brush are created for each paint and released here.
        RefPointPen.Dispose()
        b.Dispose()
    End Sub


End Class
