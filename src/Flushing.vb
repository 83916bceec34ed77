''' <summary>
''' An extent distress with its fixed name, not rigid; all behaviour is inherited.
''' </summary>
Public Class Flushing
    Inherits DistressExtentBase

    Sub New()
        MyBase.New("Flushing", False)
    End Sub

End Class
