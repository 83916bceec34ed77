' Tracks faulting tallies by severity. It reports one of them as a percentage of a base built from
' the segment length and the three cracking totals, so more cracking lowers the percentage.
Imports VisRate.NET.DistressMeasureBase
Imports VisRate.NET.DistressBase

Public Class Faulting
        Inherits DistressMeasureBase

        Public Sub New()
            MyBase.New("Faulting", True)
        End Sub


        Public Overloads Function PercentOfSegment(ByVal segmentLengthInMiles As Decimal, ByVal sev As Severity, ByVal CrackingLowTotal As Integer, ByVal CrackingMediumTotal As Integer, ByVal CrackingHighTotal As Integer) As Integer
            Dim tmp As Decimal

            ' The base is 0.25·460·miles plus the low total, plus 0.25 times the medium total,
            ' plus 4 times the high cracking total. For 1 mile with cracking 10, 20 and 5 that is
            ' 115+10+5+20 = 150, so a measure of 30 gives 20%.
            tmp = ((Measure(sev) / ((((0.25D * (460 * segmentLengthInMiles)) + CrackingLowTotal) + (0.25D * CrackingMediumTotal)) + (4D * CrackingHighTotal))) * 100)

            If tmp < 1 Then Return CInt(Math.Ceiling(tmp))
            If tmp > 100 Then Return 100
            Return CInt(tmp)
        End Function

        Public Overrides Sub Increment(ByVal SegmentLengthInFeet As Integer, ByVal value As Integer, ByVal sev As Severity)
            Select Case sev
                Case Severity.Low
                    LowValue += value
                Case Severity.Medium
                    MediumValue += value
                Case Severity.Hi
                    HighValue += value
            End Select
            _increments.Push(New IncrementInfo(value, sev))
            RaiseMeasureChanged(Me)
        End Sub

    End Class
