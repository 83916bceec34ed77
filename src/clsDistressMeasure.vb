Public Class Alligator
    Inherits DistressMeasureBase

    Public Sub New()
        MyBase.New("Alligator", False)
    End Sub

    Public Overrides Sub Increment(ByVal SegmentLengthInFeet As Integer, ByVal value As Integer, ByVal sev As DistressBase.Severity)
        ' % Alligator = DR / (N(5280)(2)) * 100%.
        ' {DR = summed direct distress ie: linear feet of input}
        ' N = number   of  parallel  inspection   lanes
        ' On  the  data  collection  sheet, 5280,  is  used   as the  unit  conversion from     miles to feet,  and  2  is   used as the  number  of   parallel inspection lanes(N = 2)

        Select Case sev
            Case DistressBase.Severity.Low
                If (LowValue + value) / (SegmentLengthInFeet * 2) > 1 Then
                    value = (SegmentLengthInFeet * 2) - LowValue
                End If

                LowValue += value
            Case DistressBase.Severity.Medium
                If (MediumValue + value) / (SegmentLengthInFeet * 2) > 1 Then
                    value = (SegmentLengthInFeet * 2) - MediumValue
                End If
                MediumValue += value
            Case DistressBase.Severity.Hi
                If (HighValue + value) / (SegmentLengthInFeet * 2) > 1 Then
                    value = (SegmentLengthInFeet * 2) - HighValue
                End If
                HighValue += value
        End Select
        _increments.Push(New IncrementInfo(value, sev))
        RaiseMeasureChanged(Me)
    End Sub

    Public Overrides Function PercentOfSegment(ByVal segmentLengthInMiles As Decimal, ByVal sev As DistressBase.Severity) As Integer
        Dim temp As Decimal = ((Measure(sev) / (segmentLengthInMiles * 5280 * 2)) * 100)
        If temp < 1 Then
            Return Math.Ceiling(temp)
        ElseIf temp > 100 Then
            Return 100
        Else
            Return CInt(temp)
        End If
    End Function

End Class

Public Class BlockCracking
    Inherits DistressMeasureBase

    Public Sub New()
        MyBase.New("Block_Cracking", False)
    End Sub
    ''' <summary>
    ''' Returns 100 if a certain severity of block cracking is present within a segment, 0 if not.
    ''' </summary>
    ''' <returns>100 if there is any block cracking present, 0 if not.</returns>
    Public Overrides Function PercentOfSegment(ByVal segmentLengthInMiles As Decimal, ByVal sev As DistressBase.Severity) As Integer
        If Measure(sev) > 0 Then
            Return 100
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Replaces the current measure with the segment length in feet.
    ''' </summary>
    ''' <param name="segmentLengthInFeet">The current segment length in feet.</param>
    Public Sub AdjustMeasure(ByVal segmentLengthInFeet As Integer, ByVal sev As DistressBase.Severity)
        If Measure(sev) > 0 Then
            Reset(sev)
            Increment(segmentLengthInFeet, segmentLengthInFeet, sev)
        End If
    End Sub

    ''' <summary>
    ''' Increments the current measure by the number specified in 'value' parameter.
    ''' </summary>
    Public Overrides Sub Increment(ByVal SegmentLengthInFeet As Integer, ByVal value As Integer, ByVal sev As DistressBase.Severity)
        Select Case sev
            Case DistressBase.Severity.Low
                LowValue += value
            Case DistressBase.Severity.Medium
                MediumValue += value
            Case DistressBase.Severity.Hi
                HighValue += value
        End Select
        _increments.Push(New IncrementInfo(value, sev))
        RaiseMeasureChanged(Me)
    End Sub

End Class

Public Class CorrigationAndWaves
    Inherits DistressMeasureBase

    Public Sub New()
        MyBase.New("Corrigation_and_Waves", False)
    End Sub

    Public Overrides Function PercentOfSegment(ByVal segmentLengthInMiles As Decimal, ByVal sev As DistressBase.Severity) As Integer
        '% CorrigationAndWaves = [CR / (N(5280))] * 100%
        '  {CR = summed direct distress ie: linear feet of input}
        'Where,
        '  N = number    of parallel    inspection    lanes
        'On the data collection sheet, 5280 is used as the unit conversion from miles to feet.

        Dim temp As Decimal = ((Measure(sev) / (segmentLengthInMiles * 5280)) * 100)
        If temp < 1 Then
            Return Math.Ceiling(temp)
        ElseIf temp > 100 Then
            Return 100
        Else
            Return CInt(temp)
        End If
    End Function

    ''' <summary>
    ''' Increments the current measure by the number specified in 'value' parameter.
    ''' </summary>
    Public Overrides Sub Increment(ByVal SegmentLengthInFeet As Integer, ByVal value As Integer, ByVal sev As DistressBase.Severity)
        Select Case sev
            Case DistressBase.Severity.Low
                If (LowValue + value) / SegmentLengthInFeet > 1 Then
                    value = SegmentLengthInFeet - LowValue
                End If
                LowValue += value
            Case DistressBase.Severity.Medium
                If (MediumValue + value) / SegmentLengthInFeet > 1 Then
                    value = SegmentLengthInFeet - MediumValue
                End If
                MediumValue += value
            Case DistressBase.Severity.Hi
                If (HighValue + value) / SegmentLengthInFeet > 1 Then
                    value = SegmentLengthInFeet - HighValue
                End If
                HighValue += value
        End Select
        _increments.Push(New IncrementInfo(value, sev))
        RaiseMeasureChanged(Me)
    End Sub

End Class
