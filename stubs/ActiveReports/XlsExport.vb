' Stand-in for GrapeCity ActiveReports' Excel export, because no package registry here serves
' ActiveReports: writes a report document's rows as a SpreadsheetML workbook (XML that Excel and
' LibreOffice open), one worksheet row per row of text on the pages, numbers as numbers.
Namespace Global.GrapeCity.ActiveReports.Export.Excel.Section

    Public Class XlsExport

        ''' <summary>
        ''' The file is SpreadsheetML XML whatever extension filePath has, where ActiveReports'
        ''' XlsExport writes a binary Excel workbook.
        ''' </summary>
        Public Sub Export(ByVal document As Global.GrapeCity.ActiveReports.Document.SectionDocument, ByVal filePath As String)
            Const ss As String = "urn:schemas-microsoft-com:office:spreadsheet"
            ' Each distinct left edge of text on the pages is a worksheet column.
            Dim lefts As List(Of Single) = document.Pages.SelectMany(Function(p) p.Items).Where(Function(i) Not i.IsLine).Select(Function(i) i.Left).Distinct().OrderBy(Function(l) l).ToList()
            Dim settings As New System.Xml.XmlWriterSettings With {.Indent = True}
            Using w As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(filePath, settings)
                w.WriteStartDocument()
                w.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
                w.WriteStartElement("", "Workbook", ss)
                w.WriteAttributeString("xmlns", "ss", Nothing, ss)
                w.WriteStartElement("", "Worksheet", ss)
                w.WriteAttributeString("ss", "Name", ss, "Report")
                w.WriteStartElement("", "Table", ss)
                For Each page As Global.GrapeCity.ActiveReports.Document.DocumentPage In document.Pages
                    For Each row As List(Of Global.GrapeCity.ActiveReports.Document.PageItem) In page.Rows()
                        If row(0).IsLine OrElse row.All(Function(i) i.Text = "") Then Continue For
                        w.WriteStartElement("", "Row", ss)
                        For Each item As Global.GrapeCity.ActiveReports.Document.PageItem In row
                            If item.Text = "" Then Continue For
                            w.WriteStartElement("", "Cell", ss)
                            w.WriteAttributeString("ss", "Index", ss, (lefts.IndexOf(item.Left) + 1).ToString())
                            w.WriteStartElement("", "Data", ss)
                            Dim number As Double
                            Dim isNumber As Boolean = Double.TryParse(item.Text, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.CurrentCulture, number)
                            w.WriteAttributeString("ss", "Type", ss, If(isNumber, "Number", "String"))
                            w.WriteString(If(isNumber, number.ToString(System.Globalization.CultureInfo.InvariantCulture), item.Text))
                            w.WriteEndElement()
                            w.WriteEndElement()
                        Next
                        w.WriteEndElement()
                    Next
                Next
                w.WriteEndDocument()
            End Using
        End Sub

    End Class

End Namespace
