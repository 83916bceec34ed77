' Tracks transverse cracking as lengths in feet per severity. Increment caps each tally at the
' segment length and records the step actually taken. PercentOfSegment divides by the segment
' length in feet, and ToString shows the raw tally.
Imports VisRate.NET.DistressMeasureBase

''' <summary>
''' transverse cracking only has measure types
''' Transverse cracking exhibits low, medium, and high severities
''' </summary>
Public Class Transverse
        Inherits DistressMeasureBase

        Public Sub New()
            MyBase.New("Transverse", False)
        End Sub


        Public Overrides Function PercentOfSegment(ByVal segmentLengthInMiles As Decimal, ByVal sev As Severity) As Integer
            Dim tmp As Decimal

            ' A measure of 264 feet on a 1-mile segment (5280 feet) gives 5%. A measure of 10 feet
            ' gives 0.19%, which rounds up to 1.
            tmp = ((Measure(sev) / (segmentLengthInMiles * 5280)) * 100)

            If tmp < 1 Then Return CInt(Math.Ceiling(tmp))
            If tmp > 100 Then Return 100
            Return CInt(tmp)

        End Function


        ''' <summary>
        ''' Returns the stored tally for the severity as text, not the percentage.
        ''' </summary>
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

                    ' The check runs before adding. If 300 feet of a 400-foot segment is logged
                    ' and 150 arrives, only 100 is added and pushed, leaving the tally at exactly
                    ' 400.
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
