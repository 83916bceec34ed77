''' <summary>
''' Patching length in feet per severity, measured against twice the segment length. Increment caps
''' at that length, and the percent treats it as 100.
''' </summary>
Public Class Patching
    Inherits DistressMeasureBase

    Sub New()
        MyBase.New("Patching", False)
    End Sub

    Public Overrides Function PercentOfSegment(ByVal segmentLengthInMiles As Decimal, ByVal sev As Severity) As Integer
        ' The base is twice the segment in feet: 264 ft on 0.1 mile gives 264 / 1056 * 100 = 25.
        Dim CalculatedPercent As Decimal = (Me.Measure(sev) / ((segmentLengthInMiles * 5280) * 2)) * 100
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
                ' Caps at twice the segment length, the same base the percent uses, so a fully
                ' recorded severity reports 100.
                If (((LowValue + value) / (SegmentLengthInFeet * 2)) > 1) Then
                    value = (SegmentLengthInFeet * 2) - LowValue
                End If
                LowValue += value
            Case Severity.Medium
                If (((MediumValue + value) / (SegmentLengthInFeet * 2)) > 1) Then
                    value = (SegmentLengthInFeet * 2) - MediumValue
                End If
                MediumValue += value
            Case Severity.Hi
                If (((HighValue + value) / (SegmentLengthInFeet * 2)) > 1) Then
                    value = (SegmentLengthInFeet * 2) - HighValue
                End If
                HighValue += value

        End Select
        _increments.Push(New IncrementInfo(value, sev))
        RaiseMeasureChanged(Me)
    End Sub

End Class
