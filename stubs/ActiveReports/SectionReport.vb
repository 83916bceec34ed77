' Stand-in for GrapeCity ActiveReports' SectionReport, because no package registry here serves
' ActiveReports. Run reads the rows of DataSource (a DataTable or a Data.OleDBDataSource), starts a
' group whenever a GroupHeader's DataField value changes, fills each section's bound controls,
' raises the section's BeforePrint and lays the sections out on the pages of Document.

Namespace Global.GrapeCity.ActiveReports

    Public Class Margins
        Public Left As Single = 1
        Public Right As Single = 1
    End Class

    Public Class PageSettings
        Public ReadOnly Margins As New Margins
        Public Orientation As Global.GrapeCity.ActiveReports.Document.Section.PageOrientation
        Public PaperHeight As Single = 11
        Public PaperWidth As Single = 8.5
    End Class

    Public Class SectionReport
        Implements System.ComponentModel.ISupportInitialize

        ' Top and bottom page margins, in inches.
        Private Const VerticalMargin As Single = 1

        Public MasterReport As Boolean
        Public PrintWidth As Single = 6.5
        Public DataSource As Object
        Public ReadOnly PageSettings As New PageSettings
        Public ReadOnly Sections As New List(Of SectionReportModel.Section)
        Public ReadOnly StyleSheet As New List(Of DDCssLib.StyleSheetRule)
        Public ReadOnly Document As New Global.GrapeCity.ActiveReports.Document.SectionDocument

        ' Layout state while Run works: the current page, the next free position on it, where its
        ' body starts (under the page header) and where its page footer starts.
        Private _page As Global.GrapeCity.ActiveReports.Document.DocumentPage
        Private _y As Single
        Private _pageTop As Single
        Private _bottom As Single

        Public Sub Run(ByVal syncDocument As Boolean)
            Dim table As DataTable = If(TypeOf DataSource Is DataTable, CType(DataSource, DataTable), CType(DataSource, Data.OleDBDataSource).Fill())
            Dim rows As List(Of DataRow) = table.Rows.Cast(Of DataRow).ToList()
            Dim headers As List(Of SectionReportModel.GroupHeader) = Sections.OfType(Of SectionReportModel.GroupHeader).ToList()
            ' Group footers stand innermost first; footers(g) closes headers(g).
            Dim footers As List(Of SectionReportModel.GroupFooter) = Sections.OfType(Of SectionReportModel.GroupFooter).Reverse().ToList()
            Dim first As DataRow = rows.FirstOrDefault()
            Dim last As DataRow = rows.LastOrDefault()
            Dim landscape As Boolean = PageSettings.Orientation = Global.GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
            Dim footer As SectionReportModel.Section = Sections.OfType(Of SectionReportModel.PageFooter).FirstOrDefault()

            _bottom = If(landscape, PageSettings.PaperWidth, PageSettings.PaperHeight) - 2 * VerticalMargin - If(footer Is Nothing, 0, footer.Height)
            Document.Pages.Clear()
            NewPage(first)
            Print(Sections.OfType(Of SectionReportModel.ReportHeader).FirstOrDefault(), first)
            For i As Integer = 0 To rows.Count - 1
                ' The outermost group whose value changed, and every group inside it, starts anew.
                Dim level As Integer = headers.Count
                For g As Integer = 0 To headers.Count - 1
                    If i = 0 OrElse Not Object.Equals(rows(i - 1)(headers(g).DataField), rows(i)(headers(g).DataField)) Then
                        level = g
                        Exit For
                    End If
                Next
                If i > 0 Then
                    For g As Integer = headers.Count - 1 To level Step -1
                        If g < footers.Count Then Print(footers(g), rows(i - 1))
                    Next
                End If
                For g As Integer = level To headers.Count - 1
                    KeepTogether(headers(g), rows, i)
                    Print(headers(g), rows(i))
                Next
                Print(Sections.OfType(Of SectionReportModel.Detail).FirstOrDefault(), rows(i))
            Next
            If rows.Count > 0 Then
                For g As Integer = Math.Min(headers.Count, footers.Count) - 1 To 0 Step -1
                    Print(footers(g), last)
                Next
            End If
            Print(Sections.OfType(Of SectionReportModel.ReportFooter).FirstOrDefault(), last)
            EndPage(last)

            For Each page As Global.GrapeCity.ActiveReports.Document.DocumentPage In Document.Pages
                For Each item As Global.GrapeCity.ActiveReports.Document.PageItem In page.Items
                    item.Text = item.Text.Replace("{PageCount}", Document.Pages.Count.ToString())
                Next
            Next
            Document.OnLoaded()
        End Sub

        ''' <summary>
        ''' Starts a new page before a group header when what GroupKeepTogether keeps with it does
        ''' not fit on this page but does on an empty one.
        ''' </summary>
        Private Sub KeepTogether(ByVal header As SectionReportModel.GroupHeader, ByVal rows As List(Of DataRow), ByVal i As Integer)
            Dim detail As SectionReportModel.Section = Sections.OfType(Of SectionReportModel.Detail).FirstOrDefault()
            Dim need As Single = header.Height
            If header.GroupKeepTogether = SectionReportModel.GroupKeepTogether.FirstDetail AndAlso detail IsNot Nothing Then
                need += detail.Height
            ElseIf header.GroupKeepTogether = SectionReportModel.GroupKeepTogether.All AndAlso detail IsNot Nothing Then
                Dim n As Integer = 1
                While i + n < rows.Count AndAlso Object.Equals(rows(i + n)(header.DataField), rows(i)(header.DataField))
                    n += 1
                End While
                need += n * detail.Height
            End If
            If _y + need > _bottom AndAlso _y > _pageTop AndAlso _pageTop + need <= _bottom Then
                EndPage(rows(i))
                NewPage(rows(i))
            End If
        End Sub

        ''' <summary>Fills the section from row and places it, on a new page when it does not fit.</summary>
        Private Sub Print(ByVal section As SectionReportModel.Section, ByVal row As DataRow)
            If section Is Nothing Then Return
            section.Fill(row)
            If _y + section.Height > _bottom AndAlso _y > _pageTop Then
                EndPage(row)
                NewPage(row)
            End If
            Place(section)
        End Sub

        Private Sub NewPage(ByVal row As DataRow)
            _page = New Global.GrapeCity.ActiveReports.Document.DocumentPage With {.Width = PrintWidth}
            Document.Pages.Add(_page)
            _y = 0
            Dim header As SectionReportModel.Section = Sections.OfType(Of SectionReportModel.PageHeader).FirstOrDefault()
            If header IsNot Nothing Then
                header.Fill(row)
                Place(header)
            End If
            _pageTop = _y
        End Sub

        Private Sub EndPage(ByVal row As DataRow)
            Dim footer As SectionReportModel.Section = Sections.OfType(Of SectionReportModel.PageFooter).FirstOrDefault()
            If footer IsNot Nothing Then
                footer.Fill(row)
                _y = _bottom
                Place(footer)
            End If
        End Sub

        ''' <summary>Puts the section's visible controls on the current page at the current position.</summary>
        Private Sub Place(ByVal section As SectionReportModel.Section)
            For Each c As SectionReportModel.ARControl In section.Controls
                If Not c.Visible Then Continue For
                Dim item As New Global.GrapeCity.ActiveReports.Document.PageItem With {.Left = c.Left, .Top = _y + c.Top, .Width = c.Width, .Text = c.Text, .IsLine = TypeOf c Is SectionReportModel.Line}
                If TypeOf c Is SectionReportModel.ReportInfo Then item.Text = CType(c, SectionReportModel.ReportInfo).FormatString.Replace("{PageNumber}", Document.Pages.Count.ToString())
                Dim style As String = If(c.Style, "").Replace(" ", "")
                If style.Contains("text-align:center") Then
                    item.Align = HorizontalAlignment.Center
                ElseIf style.Contains("text-align:right") Then
                    item.Align = HorizontalAlignment.Right
                End If
                _page.Items.Add(item)
            Next
            _y += section.Height
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
