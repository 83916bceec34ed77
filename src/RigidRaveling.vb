' Tracks raveling tallies by severity. Increment updates, records and announces a change, and the
' percentage is simply the tally itself.
Imports VisRate.NET.DistressMeasureBase

Public Class RigidRaveling
        Inherits DistressMeasureBase

        Public Sub New()
            MyBase.New("Raveling", True)
        End Sub


        Public Overrides Function PercentOfSegment(ByVal segmentLengthInMiles As Decimal, ByVal sev As Severity) As Integer
            ' No division, rounding or 0–100 bound is applied, so a tally of 150 is reported as
            ' 150. The segment length is ignored.
            Return Measure(sev)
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
