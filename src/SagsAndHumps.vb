' Tracks sags and humps as lengths in feet per severity. Increment caps each tally at the segment
' length, and PercentOfSegment reports it as a percentage of that length converted to feet.
Imports VisRate.NET.DistressMeasureBase

''' <summary>
''' Sags and humps only have measure types
''' </summary>
Public Class SagsAndHumps
        Inherits DistressMeasureBase

        Public Sub New()
            MyBase.New("Sags_And_Humps", False)
        End Sub


        Public Overrides Function PercentOfSegment(ByVal segmentLengthInMiles As Decimal, ByVal sev As Severity) As Integer
            Dim tmp As Decimal

            ' Miles times 5280 gives feet, so 66 feet on a 0.25-mile segment (1320 feet) is 5%.
            ' The same 1 and 100 bounds then apply.
            tmp = ((Measure(sev) / (segmentLengthInMiles * 5280)) * 100)

            If tmp < 1 Then Return CInt(Math.Ceiling(tmp))
            If tmp > 100 Then Return 100
            Return CInt(tmp)
        End Function

        Public Overrides Sub Increment(ByVal SegmentLengthInFeet As Integer, ByVal value As Integer, ByVal sev As Severity)
            Select Case sev
                Case Severity.Low

                    ' Shrinks the step so the total stops at the segment length. At 500 feet with
                    ' 450 already logged, adding 80 becomes 50, and the pushed increment records
                    ' the clamped 50.
                    If (LowValue + value) / SegmentLengthInFeet > 1 Then
                        value = SegmentLengthInFeet - LowValue
                    End If
                    LowValue += value

                Case Severity.Medium

                    If (MediumValue + value) / SegmentLengthInFeet > 1 Then
                        value = SegmentLengthInFeet - MediumValue
                    End If
                    MediumValue += value

                Case Severity.Hi

                    If (HighValue + value) / SegmentLengthInFeet > 1 Then
                        value = SegmentLengthInFeet - HighValue
                    End If
                    HighValue += value
            End Select
            _increments.Push(New IncrementInfo(value, sev))
            RaiseMeasureChanged(Me)
        End Sub

    End Class
