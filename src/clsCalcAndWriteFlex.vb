' Declares a class whose only member is an empty parameterless constructor.
Imports System
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Export.Excel.Section
Imports System.Windows.Forms

Public Class clsCalcAndWriteFlex

    Public Sub New()
    End Sub


End Class
