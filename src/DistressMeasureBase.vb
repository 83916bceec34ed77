''' <summary>
''' Base for distresses measured as a length in feet per severity. Subclasses implement Increment,
''' which caps and adds a delta, pushes it on the shared increment stack and raises MeasureChanged.
''' Reset pushes the negated value in the same way. Undo pops the newest delta and subtracts it, so
''' a reset is undone like any increment.
''' </summary>
Public MustInherit Class DistressMeasureBase
    Inherits DistressBase

    Sub New(ByVal name As String, ByVal isRigid As Boolean)
        MyBase.New(name, isRigid)
        ' Values start as boxed zero Integers, so Measure and the arithmetic never meet Nothing.
        LowValue = 0
        MediumValue = 0
        HighValue = 0

    End Sub

    Protected _increments As New Stack(Of IncrementInfo)

    ''' <summary>
    ''' Returns 0 for a severity outside the three cases, since that is the default for an Integer
    ''' function.
    ''' </summary>
    Public Function Measure(ByVal sev As Severity) As Integer
        Select Case sev
            Case Severity.Low
                Return CType(LowValue, Integer)
            Case Severity.Medium
                Return CType(MediumValue, Integer)
            Case Severity.Hi
                Return CType(HighValue, Integer)
        End Select
    End Function

    Public Overrides Sub ResetAll()
        LowValue = 0
        HighValue = 0
        MediumValue = 0
        _increments = Nothing
        _increments = New Stack(Of IncrementInfo)
        RaiseEvent MeasureChanged(Me)
    End Sub

    Public Event MeasureChanged(ByVal sender As Object)

    Public Overrides Sub Reset(ByVal sev As Severity)
        Dim value As Integer
        Select Case sev
            Case Severity.Low
                ' The negated value is pushed so that Undo can restore it: Low at 120 pushes -120,
                ' and Undo's LowValue -= -120 brings it back to 120.
                value = LowValue * -1
                LowValue = 0
            Case Severity.Medium
                value = MediumValue * -1
                MediumValue = 0
            Case Severity.Hi
                value = HighValue * -1
                HighValue = 0
        End Select
        _increments.Push(New IncrementInfo(value, sev))
        RaiseEvent MeasureChanged(Me)
    End Sub

    Protected Class IncrementInfo
        Private _value As Integer
        Private _severity As Severity

        Public ReadOnly Property Severity() As Severity
            Get
                Return (_severity)
            End Get
        End Property

        Public ReadOnly Property Value() As Integer
            Get
                Return (_value)
            End Get
        End Property

        Public Sub New(ByVal value As Integer, ByVal sev As Severity)
            _value = value
            _severity = sev
        End Sub
    End Class

    Public Overrides Sub Undo()
        ' Does nothing when the stack is empty. Unlike Reset and Increment, this raises no
        ' MeasureChanged.
        If _increments.Count = 0 Then Return
        Dim info As IncrementInfo = _increments.Pop()
        Select Case info.Severity
            Case Severity.Low
                LowValue -= info.Value
            Case Severity.Medium
                MediumValue -= info.Value
            Case Severity.Hi
                HighValue -= info.Value
        End Select
    End Sub

    ''' <summary>
    ''' Subclasses give their own percent; this version shows a message and returns 0.
    ''' </summary>
    Public Overridable Function PercentOfSegment(ByVal segmentLengthInMiles As Decimal, ByVal sev As Severity) As Integer
        MessageBox.Show("not overridden")
    End Function

    ''' <summary>
    ''' Appends the unit, giving text such as 120 FT for the button caption.
    ''' </summary>
    Public Overrides Function ToString(ByVal sev As Severity) As String
        Select Case sev
            Case Severity.Low
                Return LowValue.ToString + " FT"
            Case Severity.Medium
                Return MediumValue.ToString + " FT"
            Case Severity.Hi
                Return HighValue.ToString + " FT"
        End Select
    End Function

    ''' <summary>
    ''' Lets subclasses raise the event, since a Visual Basic event can only be raised in the class
    ''' that declares it.
    ''' </summary>
    Protected Sub RaiseMeasureChanged(ByVal sender As Object)
        RaiseEvent MeasureChanged(sender)
    End Sub

    Public MustOverride Sub Increment(ByVal SegmentLengthInFeet As Integer, ByVal value As Integer, ByVal sev As Severity)

End Class
