''' <summary>
''' Root of every distress type. It holds a name and a rigid flag fixed at construction, plus one
''' value per severity, and declares the display, reset and undo operations that subclasses
''' implement per severity.
''' </summary>
Public MustInherit Class DistressBase
    Private _isRigid As Boolean
    Private _name As String

    Public ReadOnly Property IsRigid() As Boolean
        Get
            Return _isRigid
        End Get
    End Property

    Public ReadOnly Property Name() As String
        Get
            Return _name
        End Get
    End Property

    ''' <summary>
    ''' Typed as Object so that measure subclasses can hold Integers and extent subclasses can hold
    ''' an Extent, or Nothing when unset.
    ''' </summary>
    Public Property LowValue As Object

    Public Property MediumValue As Object

    Public Property HighValue As Object

    Sub New(ByVal name As String, ByVal isRigid As Boolean)
        _name = name
        _isRigid = isRigid
    End Sub

    Public MustOverride Function ToString(ByVal sev As Severity) As String

    Public MustOverride Sub Undo()

    Public MustOverride Sub ResetAll()

    Public MustOverride Sub Reset(ByVal sev As Severity)

    Public Enum Severity
        Low
        Medium
        Hi
    End Enum
End Class
