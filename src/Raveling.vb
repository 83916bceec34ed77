''' <summary>
''' An extent distress with its fixed name, not rigid; all behaviour is inherited.
''' </summary>
Public Class Raveling
    Inherits DistressExtentBase

    Sub New()
        MyBase.New("Raveling", False)
    End Sub

End Class
