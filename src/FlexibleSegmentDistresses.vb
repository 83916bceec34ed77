''' <summary>
''' Holds the twelve distress records for one flexible pavement segment and turns four of them
''' (alligator, patching, longitudinal, transverse) into a crack length total and a 0 to 100
''' condition score. Each distress object lives as long as the instance, and callers change measures
''' on the objects themselves. When any of those four raises MeasureChanged, the score is recomputed
''' and sent out through PSCchanged. PSC divides by the segment length from the road info, so that
''' info must be set through the constructor or RoadInfo first.
''' </summary>
Public Class FlexibleSegmentDistresses
#Region " Private Variables "
    ''' <summary>
    ''' Supplies SegLength to every percent-of-segment call in PSC.
    ''' </summary>
    Private _rInfo As clsRoadInfo

    ''' <summary>
    ''' Each distress is built once here and never replaced, so the handlers attached in the
    ''' constructor stay valid for the life of the instance.
    ''' </summary>
    Private _alligator As New Alligator
    Private _blockCracking As New BlockCracking
    Private _corrigationAndWaves As New CorrigationAndWaves
    Private _crackSeal As New CrackSeal
    Private _edgeCondition As New EdgeCondition
    Private _flushing As New Flushing
    Private _longitudinal As New Longitudinal
    Private _patching As New Patching
    Private _raveling As New Raveling
    Private _rutting As New Rutting
    Private _sagsAndHumps As New SagsAndHumps
    Private _transverse As New Transverse
#End Region
#Region " Events "
    ''' <summary>
    ''' Raised only from MeasureChanged, so only the four distresses wired in the constructor cause
    ''' it.
    ''' </summary>
    Public Event PSCchanged(ByVal CurrentPSC As Integer)
#End Region

#Region " Properties "
    ''' <summary>
    ''' Replacing the road info does not raise PSCchanged; the new segment length takes effect on
    ''' the next PSC read.
    ''' </summary>
    Public WriteOnly Property RoadInfo() As clsRoadInfo
        Set(ByVal Value As clsRoadInfo)
            _rInfo = Value
        End Set
    End Property
    Public ReadOnly Property Alligator() As Alligator
        Get
            Return _alligator
        End Get
    End Property
    Public ReadOnly Property Patching() As Patching
        Get
            Return _patching
        End Get
    End Property
    Public ReadOnly Property Longitudinal() As Longitudinal
        Get
            Return _longitudinal
        End Get
    End Property
    Public ReadOnly Property Transverse() As Transverse
        Get
            Return _transverse
        End Get
    End Property
    Public ReadOnly Property BlockCracking() As BlockCracking
        Get
            Return _blockCracking
        End Get
    End Property
    Public ReadOnly Property CorrigationAndWaves() As CorrigationAndWaves
        Get
            Return _corrigationAndWaves
        End Get
    End Property
    Public ReadOnly Property CrackSeal() As CrackSeal
        Get
            Return _crackSeal
        End Get
    End Property
    Public ReadOnly Property EdgeCondition() As EdgeCondition
        Get
            Return _edgeCondition
        End Get
    End Property
    Public ReadOnly Property Flushing() As Flushing
        Get
            Return _flushing
        End Get
    End Property
    Public ReadOnly Property Raveling() As Raveling
        Get
            Return _raveling
        End Get
    End Property
    Public ReadOnly Property Rutting() As Rutting
        Get
            Return _rutting
        End Get
    End Property
    Public ReadOnly Property SagsAndHumps() As SagsAndHumps
        Get
            Return _sagsAndHumps
        End Get
    End Property

    ''' <summary>
    ''' Adds the low, medium and high measures of the same four distresses that drive PSC; the other
    ''' eight are left out.
    ''' </summary>
    Public ReadOnly Property TotalCrackLength() As Integer
        Get
            Return Me.Alligator.Measure(DistressBase.Severity.Low) + Me.Alligator.Measure(DistressBase.Severity.Medium) + Me.Alligator.Measure(DistressBase.Severity.Hi) + _
            Me.Patching.Measure(DistressBase.Severity.Low) + Me.Patching.Measure(DistressBase.Severity.Medium) + Me.Patching.Measure(DistressBase.Severity.Hi) + _
            Me.Longitudinal.Measure(DistressBase.Severity.Low) + Me.Longitudinal.Measure(DistressBase.Severity.Medium) + Me.Longitudinal.Measure(DistressBase.Severity.Hi) + _
            Me.Transverse.Measure(DistressBase.Severity.Low) + Me.Transverse.Measure(DistressBase.Severity.Medium) + Me.Transverse.Measure(DistressBase.Severity.Hi)
        End Get
    End Property
    ''' <summary>
    ''' Builds a combined value CDV from each distress's percent of segment and turns it into a
    ''' deduct ADV = 15.8 × √CDV, capped at 100. The score is 100 minus the rounded deduct. High
    ''' severity counts linearly, while medium and low are raised to the powers 1.15 and 1.35 and
    ''' scaled by 0.445 and 0.13. For example, 4 percent high alligator alone gives CDV 4 and ADV
    ''' 31.6, which rounds to 32 for a PSC of 68.
    ''' </summary>
    Public ReadOnly Property PSC() As Integer
        Get
            Try
                Dim CDV As Double = 0
                CDV += Me.Alligator.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Hi)
                CDV += 0.445 * Math.Pow(Me.Alligator.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Medium), 1.15)
                CDV += 0.13 * Math.Pow(Me.Alligator.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Low), 1.35)

                ' Patching, longitudinal and transverse scale their percent by 0.75, 0.1 and 0.8.
                ' For medium and low that factor sits inside the power, so 10 percent medium
                ' patching adds 0.445 × 7.5^1.15, not 0.75 times the alligator term.
                CDV += 0.75 * Me.Patching.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Hi)
                CDV += 0.445 * Math.Pow(0.75 * Me.Patching.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Medium), 1.15)
                CDV += 0.13 * Math.Pow(0.75 * Me.Patching.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Low), 1.35)

                CDV += 0.1 * Me.Longitudinal.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Hi)
                CDV += 0.445 * Math.Pow(0.1 * Me.Longitudinal.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Medium), 1.15)
                CDV += 0.13 * Math.Pow(0.1 * Me.Longitudinal.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Low), 1.35)

                CDV += 0.8 * Me.Transverse.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Hi)
                CDV += 0.445 * Math.Pow(0.8 * Me.Transverse.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Medium), 1.15)
                CDV += 0.13 * Math.Pow(0.8 * Me.Transverse.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Low), 1.35)

                Dim ADV As Double = 15.8 * Math.Pow(CDV, 0.5)
                ' The cap applies once CDV passes about 40 (100 / 15.8, squared), so the result
                ' stays at or above 0. CInt rounds half to even, so 32.5 becomes 32.
                If ADV > 100 Then ADV = 100

                Return 100 - CInt(ADV)
            Catch ex As Exception
                ' Any failure, such as road info that was never set, is rethrown with the original
                ' as the inner exception. Because MeasureChanged reads PSC, the error surfaces in
                ' the code that changed the measure.
                Throw New InvalidOperationException("Error Calculating PSC: " & ex.Message, ex)
            End Try
        End Get
    End Property
#End Region
#Region " Methods "
    Public Sub New(ByVal rInfo As clsRoadInfo)
        _rInfo = rInfo

        ' Only these four trigger a new score, the same four used by PSC and TotalCrackLength.
        AddHandler _alligator.MeasureChanged, AddressOf MeasureChanged
        AddHandler _longitudinal.MeasureChanged, AddressOf MeasureChanged
        AddHandler _patching.MeasureChanged, AddressOf MeasureChanged
        AddHandler _transverse.MeasureChanged, AddressOf MeasureChanged
    End Sub

    Private Sub MeasureChanged(ByVal sender As Object)
        RaiseEvent PSCchanged(Me.PSC)
    End Sub
    ''' <summary>
    ''' Whether this fires PSCchanged depends on each distress's own ResetAll raising
    ''' MeasureChanged.
    ''' </summary>
    Public Sub ResetAll()
        _alligator.ResetAll()
        _blockCracking.ResetAll()
        _corrigationAndWaves.ResetAll()
        _crackSeal.ResetAll()
        _edgeCondition.ResetAll()
        _flushing.ResetAll()
        _longitudinal.ResetAll()
        _patching.ResetAll()
        _raveling.ResetAll()
        _rutting.ResetAll()
        _sagsAndHumps.ResetAll()
        _transverse.ResetAll()
    End Sub

#End Region

End Class
