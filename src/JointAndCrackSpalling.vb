''' <summary>
''' Tracks joint and crack spalling tallies by severity. Increment updates a tally, records the step
''' and raises the change event, and the percentage uses the same cracking-weighted base as
''' faulting.
''' </summary>
Public Class JointAndCrackSpalling
        Inherits DistressMeasureBase

        Public Sub New()
            MyBase.New("Joint_And_Crack_Spalling", True)
        End Sub


        ''' <summary>
        ''' Declared Overloads, so this five-argument form sits beside the inherited two-argument
        ''' PercentOfSegment instead of replacing it. Callers must pass the cracking totals to get
        ''' this weighting.
        ''' </summary>
        Public Overloads Function PercentOfSegment(ByVal segmentLengthInMiles As Decimal, ByVal sev As Severity, ByVal CrackingLowTotal As Integer, ByVal CrackingMediumTotal As Integer, ByVal CrackingHighTotal As Integer) As Integer
            Dim tmp As Decimal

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
