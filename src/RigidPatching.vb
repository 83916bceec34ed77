' Tracks rigid patching tallies by severity and expresses one of them as a percentage of 460 times
' the segment length, with the same base and bounds as cracking.
Imports VisRate.NET.DistressMeasureBase

Public Class RigidPatching
        Inherits DistressMeasureBase

Public Sub New()
    MyBase.New("Patching", True)
End Sub

        Public Overrides Function PercentOfSegment(ByVal segmentLengthInMiles As Decimal, ByVal sev As Severity) As Integer
            Dim tmp As Decimal

            tmp = ((Measure(sev) / (460 * segmentLengthInMiles)) * 100)

            If tmp < 1 Then Return CInt(Math.Ceiling(tmp))
            If tmp > 100 Then Return 100
            Return CInt(tmp)
        End Function

        ''' <summary>
        ''' Adds to the chosen tally and pushes the amount and severity onto the increment stack.
        ''' The change event is raised last so handlers read the new total.
        ''' </summary>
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
