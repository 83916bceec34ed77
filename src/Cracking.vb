''' <summary>
''' Tracks cracking tallies by severity and turns one of them into a percentage of 460 times the
''' segment length in miles, rounded and kept within 0 to 100.
''' </summary>
Public Class Cracking
        Inherits DistressMeasureBase

        Public Sub New()
            MyBase.New("Cracking", True)
        End Sub


        Public Overrides Function PercentOfSegment(ByVal segmentLengthInMiles As Decimal, ByVal sev As Severity) As Integer
            Dim tmp As Decimal

            tmp = ((Measure(sev) / (460 * segmentLengthInMiles)) * 100)

            ' Any trace below 1% rounds up. On a 0.5-mile segment the base is 230, so a tally of 1
            ' (0.43%) reports 1 and a tally of 23 gives 10%. A zero length throws on the division.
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
