''' <summary>
''' Edge condition length in feet per severity. Increment caps it at the segment length, and it is
''' reported as a percent of the segment from 0 to 100.
''' </summary>
Public Class EdgeCondition
    Inherits DistressMeasureBase

    Sub New()
        MyBase.New("Edge_Condition", False)
    End Sub

    Public Overrides Function PercentOfSegment(ByVal segmentLengthInMiles As Decimal, ByVal sev As Severity) As Integer
        ' Miles become feet by multiplying by 5280: 264 ft on a 0.1 mile segment gives 264 / 528 *
        ' 100 = 50. A zero length makes the Decimal division throw DivideByZeroException.
        Dim CalculatedPercent As Decimal = (Me.Measure(sev) / (segmentLengthInMiles * 5280)) * 100
        If CalculatedPercent < 1 Then
            Return Math.Ceiling(CalculatedPercent)
        ElseIf CalculatedPercent > 100 Then
            Return 100
        Else
            Return CalculatedPercent
        End If
    End Function

    Public Overrides Sub Increment(ByVal SegmentLengthInFeet As Integer, ByVal value As Integer, ByVal sev As Severity)

        Select Case sev
            Case Severity.Low
                ' Caps the severity at the segment length; a smaller or negative value is added
                ' unchanged.
                If (((LowValue + value) / SegmentLengthInFeet) > 1) Then
                    value = SegmentLengthInFeet - LowValue
                End If
                LowValue += value
            Case Severity.Medium
                If (((MediumValue + value) / SegmentLengthInFeet) > 1) Then
                    value = SegmentLengthInFeet - MediumValue
                End If
                MediumValue += value
            Case Severity.Hi
                If (((HighValue + value) / SegmentLengthInFeet) > 1) Then
                    value = SegmentLengthInFeet - HighValue
                End If
                HighValue += value

        End Select
        _increments.Push(New IncrementInfo(value, sev))
        RaiseMeasureChanged(Me)
    End Sub

End Class
