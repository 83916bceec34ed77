' Stand-in for GrapeCity ActiveReports' Windows viewer, because no package registry here serves
' ActiveReports: a control with a toolbar that shows its Document's pages as text and raises
' LoadCompleted once the document's pages are in.
Namespace Global.GrapeCity.Viewer.Common.Model

    Public Enum ViewType
        Normal
        SinglePage
    End Enum

End Namespace

Namespace Global.GrapeCity.ActiveReports.Design

    Public Enum DesignerReportType
        Section
    End Enum

End Namespace

Namespace Global.GrapeCity.ActiveReports.Viewer.Win

    Public Class ViewerToolbar
        Public ReadOnly ToolStrip As New ToolStrip

        Public Property Font As Font
            Get
                Return ToolStrip.Font
            End Get
            Set(ByVal value As Font)
                ToolStrip.Font = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' These fields and the TableOfContents fields are only stored and nothing in this viewer reads
    ''' them, so setting ViewType, CurrentPage or the page grid changes nothing on screen, unlike
    ''' the ActiveReports viewer, which lays out its pages by them.
    ''' </summary>
    Public Class ReportViewerSettings
        Public CurrentPage As Integer
        Public MultiplePageCols As Integer
        Public MultiplePageRows As Integer
        Public ViewType As Global.GrapeCity.Viewer.Common.Model.ViewType
    End Class

    Public Class TableOfContentsPane
        Public Text As String
        Public Width As Integer
    End Class

    Public Class Viewer
        Inherits UserControl

        Public ReadOnly Toolbar As New ViewerToolbar
        Public ReadOnly ReportViewer As New ReportViewerSettings
        Public ReadOnly TableOfContents As New TableOfContentsPane

        Public Event LoadCompleted As EventHandler

        Private ReadOnly _pageText As New TextBox
        Private ReadOnly _pageCount As New ToolStripLabel
        Private _document As Global.GrapeCity.ActiveReports.Document.SectionDocument

        Public Sub New()
            _pageText.Multiline = True
            _pageText.ReadOnly = True
            _pageText.WordWrap = False
            _pageText.ScrollBars = ScrollBars.Both
            _pageText.BackColor = Color.White
            _pageText.Font = New Font(FontFamily.GenericMonospace, 9)
            _pageText.Dock = DockStyle.Fill
            _pageText.TabStop = False
            Toolbar.ToolStrip.Items.Add(_pageCount)
            Controls.Add(_pageText)
            Controls.Add(Toolbar.ToolStrip)
        End Sub

        Public Property Document As Global.GrapeCity.ActiveReports.Document.SectionDocument
            Get
                Return _document
            End Get
            Set(ByVal value As Global.GrapeCity.ActiveReports.Document.SectionDocument)
                If _document IsNot Nothing Then RemoveHandler _document.Loaded, AddressOf ShowDocument
                _document = value
                If _document IsNot Nothing Then AddHandler _document.Loaded, AddressOf ShowDocument
                ShowDocument(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub ShowDocument(ByVal sender As Object, ByVal e As EventArgs)
            Dim pages As Integer = If(_document Is Nothing, 0, _document.Pages.Count)
            _pageText.Text = If(pages = 0, "", _document.ToText().Replace(vbLf, vbCrLf))
            _pageText.Select(0, 0)
            _pageCount.Text = If(pages = 1, "1 page", pages & " pages")
            If pages > 0 Then RaiseEvent LoadCompleted(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
