''' <summary>
''' Keeps running low, medium and high blowup tallies. Increment adds to the matching tally, pushes
''' the amount and severity onto the increment stack, and then raises the change event.
''' PercentOfSegment and ToString read those same tallies back unchanged.
''' </summary>
Public Class Blowups
        Inherits DistressMeasureBase

        Public Sub New()
            MyBase.New("Blowups", True)
        End Sub

        ''' <summary>
        ''' Reports the raw tally for the severity as the percentage. segmentLengthInMiles is not
        ''' used, so a tally of 7 gives 7 whatever the length.
        ''' </summary>
        Public Overrides Function PercentOfSegment(ByVal segmentLengthInMiles As Decimal, ByVal sev As Severity) As Integer
            Select Case sev
                Case Severity.Low
                    Return CInt(LowValue)
                Case Severity.Medium
                    Return CInt(MediumValue)
                Case Severity.Hi
                    Return CInt(HighValue)
            End Select
        End Function

        'Overrides the DistressBase.ToString function.
        Public Overrides Function ToString(ByVal sev As Severity) As String
            Select Case sev
                Case Severity.Low
                    Return LowValue.ToString
                Case Severity.Medium
                    Return MediumValue.ToString
                Case Severity.Hi
                    Return HighValue.ToString
            End Select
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
            ' The push comes after the tally changes and before the event is raised, so handlers
            ' see the new total.
            _increments.Push(New IncrementInfo(value, sev))
            RaiseMeasureChanged(Me)
        End Sub

    End Class
