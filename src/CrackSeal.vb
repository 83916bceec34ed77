''' <summary>
''' Measures crack sealing in feet for each severity and reports it as a share of the total crack
''' length rather than of the segment. Increment caps each severity at the length passed in. The
''' percent is 0 when nothing is recorded and otherwise runs from 1 to 100.
''' </summary>
Public Class CrackSeal
    Inherits DistressMeasureBase

    Sub New()
        MyBase.New("Crack_Seal", False)
    End Sub

    Public Overrides Function PercentOfSegment(ByVal TotalLengthOfCracks As Decimal, ByVal sev As Severity) As Integer
        If (TotalLengthOfCracks > 0) Then
            ' Example: 3 ft sealed out of 400 ft of cracks gives 0.75, which the next branch
            ' raises to 1. The Decimal result is converted to Integer on return, rounding to the
            ' nearest value with ties to even.
            Dim CalculatedPercent As Decimal = (Me.Measure(sev) / TotalLengthOfCracks) * 100
            If CalculatedPercent < 1 Then
                Return Math.Ceiling(CalculatedPercent)
            ElseIf CalculatedPercent > 100 Then
                Return 100
            Else
                Return CalculatedPercent
            End If
        Else
            Return 0
        End If

    End Function

    Public Overrides Sub Increment(ByVal TotalLengthOfCracks As Integer, ByVal value As Integer, ByVal sev As Severity)

        Select Case sev
            Case Severity.Low
                ' Caps the severity at the given total. With 80 already recorded, a limit of 100
                ' and a value of 30, the ratio is 1.1, so value becomes 20 and LowValue ends at
                ' 100. Negative values pass through unchanged.
                If (((LowValue + value) / TotalLengthOfCracks) > 1) Then
                    value = TotalLengthOfCracks - LowValue
                End If
                LowValue += value
            Case Severity.Medium
                If (((MediumValue + value) / TotalLengthOfCracks) > 1) Then
                    value = TotalLengthOfCracks - MediumValue
                End If
                MediumValue += value
            Case Severity.Hi
                If (((HighValue + value) / TotalLengthOfCracks) > 1) Then
                    value = TotalLengthOfCracks - HighValue
                End If
                HighValue += value

        End Select
        ' The adjusted value is the one recorded, so Undo subtracts exactly what was added.
        _increments.Push(New IncrementInfo(value, sev))
        RaiseMeasureChanged(Me)
    End Sub
End Class
