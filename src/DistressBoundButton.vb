''' <summary>
''' A button tied to one distress and one severity. Each click adds a fixed increment to that
''' severity, or, when all-or-nothing is set, toggles the severity between zero and the increment.
''' The caption shows the distress's text for that severity. Bind must run before any click or menu
''' use, since it sets the distress and installs the Reset and Reset All context menu.
''' </summary>
Public Class DistressBoundButton
    Inherits Button

    Private _distress As DistressMeasureBase
    Private _severity As DistressBase.Severity
    Private _incValue As Integer
    Private _isAllorNothing As Boolean
    Private _segInFeet As Integer
    Private _context As ContextMenu

    Public Event ResetAll()


    Public ReadOnly Property Distress() As DistressMeasureBase
        Get
            Return _distress
        End Get
    End Property

    Public ReadOnly Property Severity() As DistressBase.Severity
        Get
            Return _severity
        End Get
    End Property

    Public Property IncrementValue() As Integer
        Get
            Return _incValue
        End Get
        Set(ByVal value As Integer)
            _incValue = value
        End Set
    End Property

    Public Property SegmentLengthInFeet() As Integer
        Get
            Return _segInFeet
        End Get
        Set(ByVal value As Integer)
            _segInFeet = value
        End Set
    End Property

    Public Sub Bind(ByVal SegLengthInFeet As Integer, ByVal distress As DistressMeasureBase, ByVal severity As DistressBase.Severity, Optional ByVal incValue As Integer = 0, Optional ByVal IsAllorNothing As Boolean = False)
        _distress = distress
        _severity = severity
        _incValue = incValue
        _isAllorNothing = IsAllorNothing
        _segInFeet = SegLengthInFeet
        _context = New ContextMenu
        Dim ResetItem As New MenuItem("Reset", AddressOf ResetClick)
        Dim ResetAllItem As New MenuItem("Reset All", AddressOf ResetAllClick)
        _context.MenuItems.AddRange(New MenuItem() {ResetItem, ResetAllItem})
        Me.ContextMenu = _context
    End Sub

    Private Sub ResetClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Distress.Reset(Me.Severity)
        Me.Text = Me.Distress.ToString(Me.Severity)
    End Sub

    Private Sub ResetAllClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Clearing every distress is left to whoever handles this event.
        RaiseEvent ResetAll()
    End Sub

    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        MyBase.OnClick(e)
        Beep()
        Dim increment As Integer = Me.IncrementValue
        ' All-or-nothing toggle: with 500 as the increment, the first click adds up to 500, and
        ' the next click sends minus the current measure, bringing it back to 0.
        If Me._isAllorNothing AndAlso Me.Distress.Measure(Me.Severity) > 0 Then
            increment = Me.Distress.Measure(Me.Severity) * -1
        End If
        ' The segment length is passed as the limit the distress caps the severity at.
        Me.Distress.Increment(Me.SegmentLengthInFeet, increment, Me.Severity)
        Me.Text = Me.Distress.ToString(Me.Severity)

    End Sub

    ''' <summary>
    ''' Refreshes the caption after the measure has changed without a click, such as after Undo.
    ''' </summary>
    Public Sub SynchButtonText()
        Me.Text = Me.Distress.ToString(Me.Severity)
    End Sub
End Class
