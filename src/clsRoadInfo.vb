''' <summary>
''' Tracks a road's range from RoadBMP to RoadEMP and a segment on it, moving the segment along the
''' road and clipping its length where it would pass RoadEMP. SegLength returns the clipped length
''' while one is set, and SegEMP and SegLengthInFeet derive from SegLength, so each of the three
''' mutators resets or recomputes the clip and then raises SegmentLengthChanged. The constructor
''' picks clsRigidData or clsFlexibleData from the rigid flag, and nothing changes that choice
''' later.
''' </summary>
Public Class clsRoadInfo
    Event SegmentLengthChanged()
    Private _roadNumber As Integer
    Private _roadName As String
    Private _roadBMP As Decimal
    Private _roadEMP As Decimal
    Private _segBMP As Decimal
    Private _segLength As Decimal
    Private _lanes As String
    Private _isReversed As Boolean
    Private _isRigid As Boolean
    Private _comments As String
    Private _rater As String
    Private _data As clsDataRoot
    Private _useDMI As Boolean
    ''' <summary>
    ''' Clipped length for a final partial segment; 0 means none, and only a positive value
    ''' overrides _segLength.
    ''' </summary>
    Private _adjustedSegLength As Decimal = 0
    Private _serialPort As String
    Private _calRatio As Decimal

    Public Sub New(ByVal RoadNumber As Integer, ByVal RoadName As String, ByVal RoadBMP As Decimal, ByVal RoadEMP As Decimal, _
                  ByVal SegBMP As Decimal, ByVal Length As Decimal, ByVal Lanes As String, ByVal Rater As String, _
                  ByVal ApplicationProperties As clsApplicationProperties, _
                  Optional ByVal IsReversed As Boolean = False, Optional ByVal IsRigid As Boolean = False, _
                  Optional ByVal UseDMI As Boolean = False, Optional ByVal SerialPort As String = "", Optional ByVal CalRatio As Decimal = 0)
        _roadNumber = RoadNumber
        _roadName = RoadName
        _roadBMP = RoadBMP
        _roadEMP = RoadEMP
        _segBMP = SegBMP
        _segLength = Length
        _lanes = Lanes
        _rater = Rater
        _isRigid = IsRigid
        _isReversed = IsReversed
        _useDMI = UseDMI
        _serialPort = SerialPort
        _calRatio = CalRatio

        If Not IsRigid Then
            _data = New clsFlexibleData(ApplicationProperties)
        Else
            _data = New clsRigidData(ApplicationProperties)
        End If

    End Sub

    Public ReadOnly Property Rater() As String
        Get
            Return _rater
        End Get
    End Property

    ''' <summary>
    ''' SegLength is taken as miles: 0.25 gives 1320 feet.
    ''' </summary>
    Public ReadOnly Property SegLengthInFeet() As Decimal
        Get
            Return (5280 * SegLength)
        End Get
    End Property

    Public ReadOnly Property RoadNumber() As Integer
        Get
            Return _roadNumber
        End Get
    End Property

    Public ReadOnly Property RoadName() As String
        Get
            Return _roadName
        End Get
    End Property

    Public ReadOnly Property RoadBMP() As Decimal
        Get
            Return _roadBMP
        End Get
    End Property

    Public ReadOnly Property RoadEMP() As Decimal
        Get
            Return _roadEMP
        End Get
    End Property

    Public ReadOnly Property SegBMP() As Decimal
        Get
            Return _segBMP
        End Get
    End Property

    ''' <summary>
    ''' A reversed road runs toward smaller values, so the end lies below the start: SegBMP 5.0 with
    ''' length 0.5 ends at 4.5.
    ''' </summary>
    Public ReadOnly Property SegEMP() As Decimal
        Get
            If IsReversed Then
                Return SegBMP - SegLength
            Else
                Return SegBMP + SegLength
            End If
        End Get
    End Property

    Public ReadOnly Property SegLength() As Decimal
        Get
            If _adjustedSegLength > 0 Then
                Return _adjustedSegLength
            End If
            Return _segLength
        End Get
    End Property

    Public ReadOnly Property Lanes() As String
        Get
            Return _lanes
        End Get
    End Property

    Public ReadOnly Property IsReversed() As Boolean
        Get
            Return _isReversed
        End Get
    End Property

    Public ReadOnly Property IsRigid() As Boolean
        Get
            Return _isRigid
        End Get
    End Property

    Public ReadOnly Property Data() As clsDataRoot
        Get
            If IsRigid Then
                Return _data
            End If
            Return _data
        End Get
    End Property
    Public Property UseDMI() As Boolean
        Get
            Return _useDMI
        End Get
        Set(ByVal value As Boolean)
            _useDMI = value
        End Set
    End Property
    Public ReadOnly Property SerialPort() As String
        Get
            Return _serialPort
        End Get
    End Property
    Public ReadOnly Property CalibrationRatio() As Decimal
        Get
            Return _calRatio
        End Get
    End Property
    ''' <summary>
    ''' Example (forward, RoadEMP 1.0, length 0.3): from SegBMP 0.6 the segment moves to 0.9; 0.9 +
    ''' 0.3 passes 1.0, so the clip becomes 0.1 and SegEMP lands on 1.0.
    ''' </summary>
    Public Sub StepNextBMP()
        _segBMP = SegEMP
        If IsReversed Then
            ' These checks use the unclipped _segLength, so an earlier clip is cleared only when a
            ' full-length segment fits before RoadEMP again.
            If _segBMP - _segLength >= RoadEMP Then
                _adjustedSegLength = 0
            End If
        Else
            If _segBMP + _segLength <= RoadEMP Then
                _adjustedSegLength = 0
            End If
        End If
        ' SegEMP here already uses the new start; the clip is the distance left to RoadEMP,
        ' measured downward when reversed.
        If Not IsReversed And SegEMP > RoadEMP Then
            _adjustedSegLength = RoadEMP - SegBMP
        ElseIf IsReversed And SegEMP < RoadEMP Then
            _adjustedSegLength = SegBMP - RoadEMP
        End If
        RaiseEvent SegmentLengthChanged()
    End Sub
    ''' <summary>
    ''' Replaces start, length and lanes outright and drops any clip, so SegLength returns
    ''' SegmentLength afterwards.
    ''' </summary>
    Public Sub AdjustSegment(ByVal SegmentBMP As Decimal, ByVal SegmentLength As Decimal, ByVal LanesRated As String)
        _lanes = LanesRated
        _segBMP = SegmentBMP
        _segLength = SegmentLength
        _adjustedSegLength = 0
        RaiseEvent SegmentLengthChanged()
    End Sub
    ''' <summary>
    ''' Flips the direction and swaps the ends, then restarts the segment at the new RoadBMP: a road
    ''' from 2.0 to 5.0 becomes 5.0 to 2.0, with the segment starting at 5.0.
    ''' </summary>
    Public Sub ReverseRoad(ByVal NewLanes As String)
        _isReversed = CBool(IIf(IsReversed, False, True))
        Dim bmp As Decimal = RoadBMP
        _roadBMP = RoadEMP
        _roadEMP = bmp
        _segBMP = RoadBMP
        _lanes = NewLanes
        _adjustedSegLength = 0
        RaiseEvent SegmentLengthChanged()
    End Sub

End Class
