Public Class Wear
    Inherits DistressBase

    ''' <summary>
    ''' Every severity that is set, including the starting Low, is pushed here, and Undo reads from
    ''' it.
    ''' </summary>
    Private _extentChanges As New Stack(Of Severity)

    Public Sub New()
        MyBase.New("Wear", True)
        SetWearSeverity(Severity.Low)
    End Sub

    Public Sub SetWearSeverity(ByVal sev As Severity)
        ' LowValue holds the wear severity itself, not a measure.
        Me.LowValue = sev
        _extentChanges.Push(sev)

    End Sub

    'Override so that the wear extent is displayed as a string
    Public Overrides Function ToString(ByVal sev As Severity) As String
        Return ToString()
    End Function

    Public Overloads Function ToString() As String

        ' Returns empty when no severity is stored or when it is not one of the three known
        ' levels.
        If LowValue Is Nothing Then Return ""

        Select Case CType(LowValue, Severity)
            Case Severity.Low
                Return "LOW"
            Case Severity.Medium
                Return "MED"
            Case Severity.Hi
                Return "HIGH"
            Case Else
                Return ""
        End Select
    End Function



    ''' <summary>
    ''' sev is ignored. Low is pushed only when a value was present, and then wear returns to Low.
    ''' </summary>
    Public Overrides Sub Reset(ByVal sev As Severity)

        If Not LowValue Is Nothing Then
            If LowValue.ToString.Length > 0 Then
                _extentChanges.Push(Severity.Low)

            End If
        End If

        Me.LowValue = Severity.Low
    End Sub

    'Overides so that the stack of extent changes can be reset
    Public Overrides Sub ResetAll()
        ' The stack is rebuilt and Low pushed, so afterwards it holds only that one entry.
        Me.LowValue = Nothing
        _extentChanges = Nothing
        _extentChanges = New Stack(Of Severity)
        SetWearSeverity(Severity.Low)

    End Sub

    'Overides the Undo method so it will remove the most recent extent change upon undo
    Public Overrides Sub Undo()

        ' Drops the most recently pushed severity and goes back to the one before it. The starting
        ' Low stays at the bottom, so once only it is left Undo keeps Low.
        If _extentChanges.Count > 1 Then _extentChanges.Pop()

        Me.LowValue = _extentChanges.Peek()

    End Sub


End Class
