''' <summary>
''' Rutting is reported by presence only: any positive measure counts as the whole segment.
''' AdjustMeasure sets a present severity to exactly the segment length.
''' </summary>
Public Class Rutting
    Inherits DistressMeasureBase

    Sub New()
        MyBase.New("Rutting", False)
    End Sub

    Public Overrides Function PercentOfSegment(ByVal segmentLengthInMiles As Decimal, ByVal sev As Severity) As Integer
        If Me.Measure(sev) > 0 Then
            Return 100
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Reset followed by Increment pushes two entries, so undoing this takes two Undo calls. A
    ''' severity at 0 is left alone.
    ''' </summary>
    Public Sub AdjustMeasure(ByVal segmentLengthInFeet As Integer, ByVal sev As Severity)
        If Me.Measure(sev) > 0 Then
            Me.Reset(sev)
            Me.Increment(segmentLengthInFeet, segmentLengthInFeet, sev)
        End If
    End Sub


    Public Overrides Sub Increment(ByVal SegmentLengthInFeet As Integer, ByVal value As Integer, ByVal sev As Severity)
        ' Adds the value with no cap, unlike the other measures.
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
