''' <summary>
''' Longitudinal cracking in feet per severity, allowed to reach twice the segment length. Increment
''' caps at that limit, and the percent of segment runs from 0 to 200.
''' </summary>
Public Class Longitudinal
    Inherits DistressMeasureBase

    Sub New()
        MyBase.New("Longitudinal", False)
    End Sub

    Public Overrides Function PercentOfSegment(ByVal segmentLengthInMiles As Decimal, ByVal sev As Severity) As Integer
        ' Example: 792 ft on a 0.1 mile (528 ft) segment gives 150, within the 200 cap. Anything
        ' above 0 and below 1 rounds up to 1.
        Dim CalculatedPercent As Decimal = (Me.Measure(sev) / (segmentLengthInMiles * 5280)) * 100
        If CalculatedPercent < 1 Then
            Return Math.Ceiling(CalculatedPercent)
        ElseIf CalculatedPercent > 200 Then
            Return 200
        Else
            Return CalculatedPercent
        End If
    End Function

    Public Overrides Sub Increment(ByVal SegmentLengthInFeet As Integer, ByVal value As Integer, ByVal sev As Severity)

        Select Case sev
            Case Severity.Low
                ' With a 500 ft segment and 950 recorded, adding 100 gives 1050 / 500 = 2.1, so
                ' value becomes 50 and the total stops at 1000.
                If (((LowValue + value) / SegmentLengthInFeet) > 2) Then
                    value = (SegmentLengthInFeet * 2) - LowValue
                End If
                LowValue += value
            Case Severity.Medium
                If (((MediumValue + value) / SegmentLengthInFeet) > 2) Then
                    value = (SegmentLengthInFeet * 2) - MediumValue
                End If
                MediumValue += value
            Case Severity.Hi
                If (((HighValue + value) / SegmentLengthInFeet) > 2) Then
                    value = (SegmentLengthInFeet * 2) - HighValue
                End If
                HighValue += value

        End Select
        _increments.Push(New IncrementInfo(value, sev))
        RaiseMeasureChanged(Me)
    End Sub

End Class
