''' <summary>
''' The export dialog that the report viewers' export button opens: choose a file, export the
''' report's document to it as an Excel (SpreadsheetML) workbook, and close.
''' </summary>
Public Class ExportForm

    Private _report As GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' reportType and viewer are what the viewers pass; the document exported is the report's,
    ''' which is the one the viewer shows.
    ''' </summary>
    Public Sub New(ByVal reportType As GrapeCity.ActiveReports.Design.DesignerReportType, ByVal report As GrapeCity.ActiveReports.SectionReport, ByVal viewer As GrapeCity.ActiveReports.Viewer.Win.Viewer)
        InitializeComponent()
        _report = report
        txtFile.Text = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Report.xml")
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        dlgSave.FileName = txtFile.Text
        If dlgSave.ShowDialog(Me) = DialogResult.OK Then
            txtFile.Text = dlgSave.FileName
        End If
    End Sub

    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Try
            Dim xls As New GrapeCity.ActiveReports.Export.Excel.Section.XlsExport
            xls.Export(_report.Document, txtFile.Text)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Error exporting report." & vbNewLine & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
