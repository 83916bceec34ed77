''' <summary>
''' RigidSegmentDistresses exposes all distresses of a RigidSegment class
''' </summary>
Public Class RigidSegmentDistresses

    ''' <summary>
    ''' Supplies SegLength for every percent in PSC. It must be set before PSC is read or a
    ''' subscribed distress changes.
    ''' </summary>
    Private _rInfo As clsRoadInfo
    Private _cracking As New Cracking
    Private _jointAndCrackSpalling As New JointAndCrackSpalling
    Private _pumping As New PumpingAndBlowing
    Private _faulting As New Faulting
    Private _patching As New RigidPatching
    Private _raveling As New RigidRaveling
    Private _blowups As New Blowups
    Private _wear As New Wear

    ''' <summary>
    ''' Raised with a freshly computed PSC after each measure change of the six subscribed
    ''' distresses.
    ''' </summary>
    Public Event PSCchanged(ByVal CurrentPSC As Integer)

    Public WriteOnly Property RoadInfo() As clsRoadInfo
        Set(ByVal value As clsRoadInfo)
            _rInfo = value
        End Set
    End Property

    Public ReadOnly Property Wear() As Wear
        Get
            Return _wear
        End Get
    End Property

    Public ReadOnly Property Cracking() As Cracking
        Get
            Return _cracking
        End Get
    End Property

    Public ReadOnly Property JointAndCrackSpalling() As JointAndCrackSpalling
        Get
            Return _jointAndCrackSpalling
        End Get
    End Property

    Public ReadOnly Property PumpingAndBlowing() As PumpingAndBlowing
        Get
            Return _pumping
        End Get
    End Property

    Public ReadOnly Property Faulting() As Faulting
        Get
            Return _faulting
        End Get
    End Property

    Public ReadOnly Property Patching() As RigidPatching
        Get
            Return _patching
        End Get
    End Property

    Public ReadOnly Property Raveling() As RigidRaveling
        Get
            Return _raveling
        End Get
    End Property

    Public ReadOnly Property Blowups() As Blowups
        Get
            Return _blowups
        End Get
    End Property


    ''' <summary>
    ''' Implements the FAA PSC of PCC segments 
    ''' formula found in AC 150/5380-6B
    ''' </summary>
    ''' <value>The PSC.</value>
    Public ReadOnly Property PSC() As Integer
        Get
            ' Each distress percent feeds a power-law weight, except high cracking and high
            ' faulting, which are added at weight 1 with no exponent. Spalling, pumping and
            ' faulting percents are relative to a cracking-adjusted base, so the current cracking
            ' measures are passed into each of them.
            Try

                'Define Weights and causers for Pavement Condition Rating (PCR) for PCC pavement
                'PSC (PCR substitute) AC 150/5380-6B (then subtract from 100 to get a PSC).

                Dim weightedDefects As Double = 0


                'Step 1 if doing this with PCI we would need deduct values and weighted deduct values here but we are not!
                'See 150/5320-6D equations for this.  Instead we will add the weighted distresses here to get an equation in terms of % of defects.


                ' Equations for cracking ( shrinkage related)
                'start comput for low, medium and high separately
                'high cracking
                weightedDefects += Cracking.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Hi)

                ' med crack
                weightedDefects += 0.24 * Math.Pow(Cracking.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Medium), 1.16)

                'low crack
                weightedDefects += 0.0054 * Math.Pow(Cracking.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Low), 1.84)

                'Equations for Joint and Crack Spalling
                'high Joint and Crack Spallig
                weightedDefects += 0.075 * Math.Pow(JointAndCrackSpalling.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Hi, Cracking.Measure(DistressBase.Severity.Low), Cracking.Measure(DistressBase.Severity.Medium), Cracking.Measure(DistressBase.Severity.Hi)), 1.14)

                'med  
                weightedDefects += 0.0061 * Math.Pow(JointAndCrackSpalling.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Medium, Cracking.Measure(DistressBase.Severity.Low), Cracking.Measure(DistressBase.Severity.Medium), Cracking.Measure(DistressBase.Severity.Hi)), 1.27)

                'low  
                weightedDefects += 0.0034 * Math.Pow(JointAndCrackSpalling.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Low, Cracking.Measure(DistressBase.Severity.Low), Cracking.Measure(DistressBase.Severity.Medium), Cracking.Measure(DistressBase.Severity.Hi)), 1.03)


                'Equation for pumping and blowing
                Dim blowingTotal As Double = 0
                'high  
                blowingTotal += PumpingAndBlowing.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Hi, Cracking.Measure(DistressBase.Severity.Low), Cracking.Measure(DistressBase.Severity.Medium), Cracking.Measure(DistressBase.Severity.Hi))

                'med  
                blowingTotal += PumpingAndBlowing.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Medium, Cracking.Measure(DistressBase.Severity.Low), Cracking.Measure(DistressBase.Severity.Medium), Cracking.Measure(DistressBase.Severity.Hi))

                'low  
                blowingTotal += PumpingAndBlowing.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Low, Cracking.Measure(DistressBase.Severity.Low), Cracking.Measure(DistressBase.Severity.Medium), Cracking.Measure(DistressBase.Severity.Hi))
                ' Pumping severities are summed first and weighted once, so they share one
                ' exponent instead of one per severity.
                weightedDefects += 0.0069 * Math.Pow(blowingTotal, 1.45)

                'Equations for faulting

                'high  
                weightedDefects += Faulting.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Hi, Cracking.Measure(DistressBase.Severity.Low), Cracking.Measure(DistressBase.Severity.Medium), Cracking.Measure(DistressBase.Severity.Hi))

                'med  
                weightedDefects += 0.0915 * Math.Pow(Faulting.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Medium, Cracking.Measure(DistressBase.Severity.Low), Cracking.Measure(DistressBase.Severity.Medium), Cracking.Measure(DistressBase.Severity.Hi)), 1.46)

                'low  
                weightedDefects += 0.00115 * Math.Pow(Faulting.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Low, Cracking.Measure(DistressBase.Severity.Low), Cracking.Measure(DistressBase.Severity.Medium), Cracking.Measure(DistressBase.Severity.Hi)), 2.32)


                ' We will ignore blowups, corner breaks, or settlement/faulting for now

                ' Step 5. Compute Equations for Patches

                ' High section
                weightedDefects += 0.103 * Math.Pow(Patching.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Hi), 1.19)

                'med section
                weightedDefects += 0.0079 * Math.Pow(Patching.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Medium), 1.55)

                'low section
                weightedDefects += 0.00194 * Math.Pow(Patching.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Low), 1.57)


                'step 6 compute equations for weathering and raveling
                'high
                weightedDefects += 0.052 * Math.Pow(Raveling.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Hi), 1.29)
                'med
                weightedDefects += 0.0159 * Math.Pow(Raveling.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Medium), 1.18)
                'low
                weightedDefects += 0.0014 * Math.Pow(Raveling.PercentOfSegment(_rInfo.SegLength, DistressBase.Severity.Low), 1.18)

                ' Example: weighted defects of 10 give 18.6 × 10^0.43 ≈ 50.1, so PSC is 100 − 50 =
                ' 50. No defects give 0 and a PSC of 100. Because Value is capped at 100, PSC
                ' stays within 0–100. CInt rounds halves to even.
                Dim Value As Double = 18.6 * Math.Pow(weightedDefects, 0.43)

                'correct to proper numerical range
                If Value > 100 Then Value = 100
                ' return a PSC not a PCI
                Return 100 - CInt(Value)

            Catch ex As Exception
                ' Any failure here, such as missing road info, reaches callers as
                ' InvalidOperationException. Since MeasureChanged reads PSC, an Increment on a
                ' subscribed distress can throw it too.
                Throw New InvalidOperationException("Error Calculating PSC: " + ex.Message, ex)
            End Try


        End Get
    End Property

    ''' <summary>
    ''' Blowups and wear are not subscribed. They take no part in PSC, so changing them raises no
    ''' PSCchanged.
    ''' </summary>
    Public Sub New(ByVal rInfo As clsRoadInfo)
        _rInfo = rInfo

        AddHandler _cracking.MeasureChanged, AddressOf MeasureChanged
        AddHandler _jointAndCrackSpalling.MeasureChanged, AddressOf MeasureChanged
        AddHandler _patching.MeasureChanged, AddressOf MeasureChanged
        AddHandler _pumping.MeasureChanged, AddressOf MeasureChanged
        AddHandler _faulting.MeasureChanged, AddressOf MeasureChanged
        AddHandler _raveling.MeasureChanged, AddressOf MeasureChanged

    End Sub

    Private Sub MeasureChanged(ByVal sender As Object)
        ' PSC is recomputed in full on every change, since no score is cached.
        RaiseEvent PSCchanged(PSC)
    End Sub

    ''' <summary>
    ''' Clears every distress, including blowups and wear. Wear goes back to its Low starting
    ''' severity rather than being emptied.
    ''' </summary>
    Public Sub ResetAll()
        _cracking.ResetAll()
        _jointAndCrackSpalling.ResetAll()
        _pumping.ResetAll()
        _faulting.ResetAll()
        _patching.ResetAll()
        _raveling.ResetAll()
        _blowups.ResetAll()
        _wear.ResetAll()
    End Sub


End Class
