' Stand-in for the style sheet rules of GrapeCity ActiveReports (DDCssLib), because no package
' registry here serves ActiveReports: a named CSS rule that a report's StyleSheet holds.
Namespace Global.DDCssLib

    Public Class StyleSheetRule
        Public ReadOnly Text As String
        Public ReadOnly Name As String
        Public ReadOnly ParentName As String

        Public Sub New(ByVal text As String, ByVal name As String)
            Me.New(text, name, Nothing)
        End Sub

        Public Sub New(ByVal text As String, ByVal name As String, ByVal parentName As String)
            Me.Text = text
            Me.Name = name
            Me.ParentName = parentName
        End Sub
    End Class

End Namespace
