' Tracks pumping and blowing tallies by severity, recording and announcing each Increment. It
' scores a tally as a percentage of the cracking-weighted base it shares with faulting and
' spalling.
Imports VisRate.NET.DistressMeasureBase

Public Class PumpingAndBlowing
        Inherits DistressMeasureBase

        Public Sub New()
            MyBase.New("Pumping_and_Blowing", True)
        End Sub


        Public Overloads Function PercentOfSegment(ByVal segmentLengthInMiles As Decimal, ByVal sev As Severity, ByVal CrackingLowTotal As Integer, ByVal CrackingMediumTotal As Integer, ByVal CrackingHighTotal As Integer) As Integer
            Dim tmp As Decimal

            tmp = ((Measure(sev) / ((((0.25D * (460 * segmentLengthInMiles)) + CrackingLowTotal) + (0.25D * CrackingMediumTotal)) + (4D * CrackingHighTotal))) * 100)

            ' A value between 0 and 1 rounds up to 1, and one above 100 is held at 100. Otherwise
            ' CInt rounds to the nearest whole number with ties to even, so 2.5 becomes 2 and 3.5
            ' becomes 4.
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
