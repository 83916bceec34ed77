''' <summary>
''' Records a categorical extent (LOC, WHL or LAN) per severity instead of a length, with Nothing
''' meaning not recorded. Each property set, and each reset of a recorded value, pushes an entry
''' onto one history stack shared by all severities. Undo pops the newest entry and rebuilds only
''' that severity's value from the entries that remain. ResetAll clears both the values and the
''' history.
''' </summary>
Public Class DistressExtentBase
    Inherits DistressBase

    Sub New(ByVal name As String, ByVal isRigid As Boolean)
        MyBase.New(name, isRigid)
    End Sub



    ''' <summary>
    ''' History of extent changes for all severities, newest on top. Each entry holds the value a
    ''' severity took, or Nothing for a reset.
    ''' </summary>
    Private _extentChanges As New Stack(Of ExtentChangedInfo)

    Public Enum Extent
        LOC
        WHL
        LAN
    End Enum

    Public Property LowExtent() As Extent
        Get
            ' Returning Nothing from an Extent property yields its default, LOC, so an unset
            ' severity reads as LOC here. ToString(sev) returns an empty string for unset, which
            ' tells the two apart.
            If LowValue Is Nothing Then
                Return Nothing
            Else
                Return CType(LowValue, Extent)
            End If
        End Get
        Set(ByVal Value As Extent)
            LowValue = Value
            ' Every assignment is recorded, even one that repeats the current value, so each needs
            ' its own Undo.
            _extentChanges.Push(New ExtentChangedInfo(Value, Severity.Low))
        End Set
    End Property

    Public Property MediumExtent() As Extent
        Get
            If MediumValue Is Nothing Then
                Return Nothing
            Else
                Return CType(MediumValue, Extent)
            End If
        End Get
        Set(ByVal Value As Extent)
            MediumValue = Value
            _extentChanges.Push(New ExtentChangedInfo(Value, Severity.Medium))
        End Set
    End Property

    Public Property HighExtent() As Extent
        Get
            If HighValue Is Nothing Then
                Return Nothing
            Else
                Return CType(HighValue, Extent)
            End If
        End Get
        Set(ByVal Value As Extent)
            HighValue = Value
            _extentChanges.Push(New ExtentChangedInfo(Value, Severity.Hi))
        End Set
    End Property

    ''' <summary>
    ''' An empty string means the severity has no extent recorded; otherwise the result is the enum
    ''' name, such as WHL.
    ''' </summary>
    Public Overrides Function ToString(ByVal sev As Severity) As String
        Select Case sev
            Case Severity.Low
                If LowValue Is Nothing Then
                    Return ""
                Else
                    Return CType(LowValue, Extent).ToString()
                End If
            Case Severity.Medium
                If MediumValue Is Nothing Then
                    Return ""
                Else
                    Return CType(MediumValue, Extent).ToString()
                End If
            Case Severity.Hi
                If HighValue Is Nothing Then
                    Return ""
                Else
                    Return CType(HighValue, Extent).ToString()
                End If
            Case Else : Return ""
        End Select
    End Function

    Public Overrides Sub Reset(ByVal sev As Severity)
        Select Case sev
            Case Severity.Low
                ' A reset is recorded only when a value was set, so resetting an empty severity
                ' leaves nothing for Undo to pop.
                If (LowValue IsNot Nothing) Then
                    If LowValue.ToString.Length > 0 Then
                        _extentChanges.Push(New ExtentChangedInfo(Nothing, Severity.Low))
                    End If
                End If
                LowValue = Nothing

            Case Severity.Medium
                If (MediumValue IsNot Nothing) Then
                    If MediumValue.ToString.Length > 0 Then
                        _extentChanges.Push(New ExtentChangedInfo(Nothing, Severity.Medium))
                    End If
                End If
                MediumValue = Nothing

            Case Severity.Hi
                If (HighValue IsNot Nothing) Then
                    If HighValue.ToString.Length > 0 Then
                        _extentChanges.Push(New ExtentChangedInfo(Nothing, Severity.Hi))
                    End If
                End If
                HighValue = Nothing
        End Select
    End Sub



    Public Overrides Sub ResetAll()
        LowValue = Nothing
        MediumValue = Nothing
        HighValue = Nothing
        ' The history is discarded, so ResetAll cannot be undone. An Undo right after it does
        ' nothing.
        _extentChanges = Nothing
        _extentChanges = New Stack(Of ExtentChangedInfo)

    End Sub

    ''' <summary>
    ''' One history entry: the severity that changed and the value it took, Nothing for a reset.
    ''' </summary>
    Private Class ExtentChangedInfo
        Private _value As Object
        Private _severity As Severity

        Public ReadOnly Property Severity() As Severity
            Get
                Return (_severity)
            End Get
        End Property

        Public ReadOnly Property Value() As Object
            Get
                Return (_value)
            End Get
        End Property

        Public Sub New(ByVal value As Object, ByVal sev As Severity)
            _value = value
            _severity = sev
        End Sub
    End Class

    Public Overrides Sub Undo()
        ' With no history there is nothing to undo.
        If _extentChanges.Count = 0 Then Return
        ' Undo works by replay rather than by storing the prior value: the popped entry is dropped
        ' and the severity is recomputed from the entries left.
        Dim info As ExtentChangedInfo = _extentChanges.Pop()
        Select Case info.Severity
            Case Severity.Low
                ' Stays Nothing if no earlier entry for this severity remains.
                LowValue = Nothing
                ' Stack.ToArray lists newest first, so reversing gives oldest first and the loop
                ' ends on the most recent remaining entry. Example: set Low to LOC, then to WHL,
                ' then Reset. Undo pops the reset, and the replay leaves WHL.
                Dim reversed As ExtentChangedInfo() = _extentChanges.ToArray()
                Array.Reverse(reversed)
                For i As Integer = 0 To reversed.Length - 1
                    If reversed(i).Severity = Severity.Low Then
                        LowValue = reversed(i).Value
                    End If
                Next
            Case Severity.Medium
                MediumValue = Nothing
                Dim reversed As ExtentChangedInfo() = _extentChanges.ToArray()
                Array.Reverse(reversed)
                For i As Integer = 0 To reversed.Length - 1
                    If reversed(i).Severity = Severity.Medium Then
                        MediumValue = reversed(i).Value
                    End If
                Next
            Case Severity.Hi
                HighValue = Nothing
                Dim reversed As ExtentChangedInfo() = _extentChanges.ToArray()
                Array.Reverse(reversed)
                For i As Integer = 0 To reversed.Length - 1
                    If reversed(i).Severity = Severity.Hi Then
                        HighValue = reversed(i).Value
                    End If
                Next
        End Select
    End Sub
End Class
