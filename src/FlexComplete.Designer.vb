Partial Public Class FlexComplete
    Inherits GrapeCity.ActiveReports.SectionReport


#Region "ActiveReports Designer generated code"
    Private WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader

    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader

    Private WithEvents ghRating As GrapeCity.ActiveReports.SectionReportModel.GroupHeader

    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail

    Private WithEvents gfRating As GrapeCity.ActiveReports.SectionReportModel.GroupFooter

    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter

    Private WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter

    Private Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblInfo As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private txtRoadNumber As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtRoadName As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtBMP As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtEMP As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtLane As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtDate As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtPSC As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private txtRater As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private txtComments As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private txtDistressType As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtLow As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtMed As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtHigh As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private ReportInfo1 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo
    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader
        Me.ghRating = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail
        Me.gfRating = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblDate = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblInfo = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.txtRoadNumber = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtRoadName = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtBMP = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtEMP = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtLane = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtDate = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPSC = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.txtRater = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.txtComments = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.txtDistressType = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtLow = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtMed = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtHigh = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.ReportInfo1 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRoadNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRoadName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBMP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEMP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLane, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPSC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRater, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtComments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDistressType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label20, Me.lblDate, Me.lblInfo})
        Me.ReportHeader.Height = 0.4375!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'PageHeader
        '
        Me.PageHeader.Height = 0.0!
        Me.PageHeader.Name = "PageHeader"
        '
        'ghRating
        '
        Me.ghRating.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.ghRating.CanGrow = False
        Me.ghRating.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label, Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Label6, Me.txtRoadNumber, Me.txtRoadName, Me.txtBMP, Me.txtEMP, Me.txtLane, Me.txtDate, Me.txtPSC, Me.Label7, Me.txtRater, Me.Label8, Me.txtComments, Me.Label9, Me.Label10, Me.Label11, Me.Label12, Me.Line1})
        Me.ghRating.DataField = "RatingID"
        Me.ghRating.GroupKeepTogether = GrapeCity.ActiveReports.SectionReportModel.GroupKeepTogether.All
        Me.ghRating.Height = 0.8125!
        Me.ghRating.Name = "ghRating"
        '
        'Detail
        '
        Me.Detail.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(173, Byte), Integer))
        Me.Detail.CanGrow = False
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtDistressType, Me.txtLow, Me.txtMed, Me.txtHigh})
        Me.Detail.Height = 0.1875!
        Me.Detail.Name = "Detail"
        '
        'gfRating
        '
        Me.gfRating.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line2})
        Me.gfRating.Height = 0.0625!
        Me.gfRating.Name = "gfRating"
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.ReportInfo1})
        Me.PageFooter.Height = 0.21875!
        Me.PageFooter.Name = "PageFooter"
        '
        'ReportFooter
        '
        Me.ReportFooter.Height = 0.0!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Label20
        '
        Me.Label20.Height = 0.25!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 0.0!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "color: Black; font-family: Arial; font-size: 14.25pt; font-weight: bold; text-align: left; ddo-char-set: 0"
        Me.Label20.Text = "FLEXIBLE RATINGS - CONDITION"
        Me.Label20.Top = 0.0!
        Me.Label20.Width = 4.5!
        '
        'lblDate
        '
        Me.lblDate.Height = 0.25!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 6.3125!
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Style = "color: Black; font-family: Arial; font-size: 14.25pt; font-weight: bold; text-align: right; ddo-char-set: 0"
        Me.lblDate.Text = "Date"
        Me.lblDate.Top = 0.0!
        Me.lblDate.Width = 1.1875!
        '
        'lblInfo
        '
        Me.lblInfo.Height = 0.2!
        Me.lblInfo.HyperLink = Nothing
        Me.lblInfo.Left = 0.0!
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Style = "font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.lblInfo.Text = "Distresses displayed in percents"
        Me.lblInfo.Top = 0.25!
        Me.lblInfo.Width = 3.125!
        '
        'Label
        '
        Me.Label.Height = 0.1875!
        Me.Label.HyperLink = Nothing
        Me.Label.Left = 0.0!
        Me.Label.Name = "Label"
        Me.Label.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: left; ddo-char-set: 0"
        Me.Label.Text = "Road Number"
        Me.Label.Top = 0.0!
        Me.Label.Width = 0.8125!
        '
        'Label1
        '
        Me.Label1.Height = 0.1875!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.875!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: left; ddo-char-set: 0"
        Me.Label1.Text = "Road Name"
        Me.Label1.Top = 0.0!
        Me.Label1.Width = 2.9375!
        '
        'Label2
        '
        Me.Label2.Height = 0.1875!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 3.875!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: right; ddo-char-set: 0"
        Me.Label2.Text = "BMP"
        Me.Label2.Top = 0.0!
        Me.Label2.Width = 0.5!
        '
        'Label3
        '
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 4.4375!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: right; ddo-char-set: 0"
        Me.Label3.Text = "EMP"
        Me.Label3.Top = 0.0!
        Me.Label3.Width = 0.5!
        '
        'Label4
        '
        Me.Label4.Height = 0.1875!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 5.0!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.Label4.Text = "Lane"
        Me.Label4.Top = 0.0!
        Me.Label4.Width = 0.375!
        '
        'Label5
        '
        Me.Label5.Height = 0.1875!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 5.4375!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.Label5.Text = "Date"
        Me.Label5.Top = 0.0!
        Me.Label5.Width = 0.75!
        '
        'Label6
        '
        Me.Label6.Height = 0.1875!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 6.25!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.Label6.Text = "PSC"
        Me.Label6.Top = 0.0!
        Me.Label6.Width = 0.375!
        '
        'txtRoadNumber
        '
        Me.txtRoadNumber.DataField = "RoadNumber"
        Me.txtRoadNumber.Height = 0.1875!
        Me.txtRoadNumber.Left = 0.0!
        Me.txtRoadNumber.Name = "txtRoadNumber"
        Me.txtRoadNumber.OutputFormat = "0"
        Me.txtRoadNumber.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: left; white-space: nowrap; ddo-char-set: 0"
        Me.txtRoadNumber.Text = "RoadNumber"
        Me.txtRoadNumber.Top = 0.1875!
        Me.txtRoadNumber.Width = 0.8125!
        '
        'txtRoadName
        '
        Me.txtRoadName.DataField = "RoadName"
        Me.txtRoadName.Height = 0.1875!
        Me.txtRoadName.Left = 0.875!
        Me.txtRoadName.Name = "txtRoadName"
        Me.txtRoadName.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: left; white-space: nowrap; ddo-char-set: 0"
        Me.txtRoadName.Text = "RoadName"
        Me.txtRoadName.Top = 0.1875!
        Me.txtRoadName.Width = 2.9375!
        '
        'txtBMP
        '
        Me.txtBMP.DataField = "BMP"
        Me.txtBMP.Height = 0.1875!
        Me.txtBMP.Left = 3.875!
        Me.txtBMP.Name = "txtBMP"
        Me.txtBMP.OutputFormat = "0.000"
        Me.txtBMP.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: right; white-space: nowrap; ddo-char-set: 0"
        Me.txtBMP.Text = "BMP"
        Me.txtBMP.Top = 0.1875!
        Me.txtBMP.Width = 0.5!
        '
        'txtEMP
        '
        Me.txtEMP.DataField = "EMP"
        Me.txtEMP.Height = 0.1875!
        Me.txtEMP.Left = 4.4375!
        Me.txtEMP.Name = "txtEMP"
        Me.txtEMP.OutputFormat = "0.000"
        Me.txtEMP.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: right; white-space: nowrap; ddo-char-set: 0"
        Me.txtEMP.Text = "EMP"
        Me.txtEMP.Top = 0.1875!
        Me.txtEMP.Width = 0.5!
        '
        'txtLane
        '
        Me.txtLane.DataField = "Lane"
        Me.txtLane.Height = 0.1875!
        Me.txtLane.Left = 5.0!
        Me.txtLane.Name = "txtLane"
        Me.txtLane.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: center; white-space: nowrap; ddo-char-set: 0"
        Me.txtLane.Text = "Lane"
        Me.txtLane.Top = 0.1875!
        Me.txtLane.Width = 0.375!
        '
        'txtDate
        '
        Me.txtDate.DataField = "DateRated"
        Me.txtDate.Height = 0.1875!
        Me.txtDate.Left = 5.4375!
        Me.txtDate.Name = "txtDate"
        Me.txtDate.OutputFormat = "MM/dd/yyyy"
        Me.txtDate.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: center; white-space: nowrap; ddo-char-set: 0"
        Me.txtDate.Text = "Date"
        Me.txtDate.Top = 0.1875!
        Me.txtDate.Width = 0.75!
        '
        'txtPSC
        '
        Me.txtPSC.DataField = "PSC"
        Me.txtPSC.Height = 0.1875!
        Me.txtPSC.Left = 6.25!
        Me.txtPSC.Name = "txtPSC"
        Me.txtPSC.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: center; white-space: nowrap; ddo-char-set: 0"
        Me.txtPSC.Text = "PSC"
        Me.txtPSC.Top = 0.1875!
        Me.txtPSC.Width = 0.375!
        '
        'Label7
        '
        Me.Label7.Height = 0.1875!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0.0!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: left; ddo-char-set: 0"
        Me.Label7.Text = "Rater"
        Me.Label7.Top = 0.375!
        Me.Label7.Width = 0.5!
        '
        'txtRater
        '
        Me.txtRater.DataField = "Rater"
        Me.txtRater.Height = 0.1875!
        Me.txtRater.Left = 0.5!
        Me.txtRater.Name = "txtRater"
        Me.txtRater.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: left; white-space: nowrap; ddo-char-set: 0"
        Me.txtRater.Text = "Rater"
        Me.txtRater.Top = 0.375!
        Me.txtRater.Width = 2.0625!
        '
        'Label8
        '
        Me.Label8.Height = 0.1875!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 2.625!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: left; ddo-char-set: 0"
        Me.Label8.Text = "Comments"
        Me.Label8.Top = 0.375!
        Me.Label8.Width = 0.75!
        '
        'txtComments
        '
        Me.txtComments.DataField = "Comments"
        Me.txtComments.Height = 0.1875!
        Me.txtComments.Left = 3.375!
        Me.txtComments.Name = "txtComments"
        Me.txtComments.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: left; white-space: nowrap; ddo-char-set: 0"
        Me.txtComments.Text = "Comments"
        Me.txtComments.Top = 0.375!
        Me.txtComments.Width = 4.125!
        '
        'Label9
        '
        Me.Label9.Height = 0.1875!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 0.25!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: left; ddo-char-set: 0"
        Me.Label9.Text = "Distress"
        Me.Label9.Top = 0.5625!
        Me.Label9.Width = 2.0!
        '
        'Label10
        '
        Me.Label10.Height = 0.1875!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 2.5!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.Label10.Text = "Low"
        Me.Label10.Top = 0.5625!
        Me.Label10.Width = 0.625!
        '
        'Label11
        '
        Me.Label11.Height = 0.1875!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 3.125!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.Label11.Text = "Med"
        Me.Label11.Top = 0.5625!
        Me.Label11.Width = 0.625!
        '
        'Label12
        '
        Me.Label12.Height = 0.1875!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 3.75!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.Label12.Text = "High"
        Me.Label12.Top = 0.5625!
        Me.Label12.Width = 0.625!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.75!
        Me.Line1.Width = 7.5!
        Me.Line1.X1 = 0.0!
        Me.Line1.X2 = 7.5!
        Me.Line1.Y1 = 0.75!
        Me.Line1.Y2 = 0.75!
        '
        'txtDistressType
        '
        Me.txtDistressType.DataField = "DistressType"
        Me.txtDistressType.Height = 0.1875!
        Me.txtDistressType.Left = 0.25!
        Me.txtDistressType.Name = "txtDistressType"
        Me.txtDistressType.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: left; white-space: nowrap; ddo-char-set: 0"
        Me.txtDistressType.Text = "DistressType"
        Me.txtDistressType.Top = 0.0!
        Me.txtDistressType.Width = 2.0!
        '
        'txtLow
        '
        Me.txtLow.DataField = "Low"
        Me.txtLow.Height = 0.1875!
        Me.txtLow.Left = 2.5!
        Me.txtLow.Name = "txtLow"
        Me.txtLow.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: center; white-space: nowrap; ddo-char-set: 0"
        Me.txtLow.Text = "Low"
        Me.txtLow.Top = 0.0!
        Me.txtLow.Width = 0.625!
        '
        'txtMed
        '
        Me.txtMed.DataField = "Med"
        Me.txtMed.Height = 0.1875!
        Me.txtMed.Left = 3.125!
        Me.txtMed.Name = "txtMed"
        Me.txtMed.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: center; white-space: nowrap; ddo-char-set: 0"
        Me.txtMed.Text = "Med"
        Me.txtMed.Top = 0.0!
        Me.txtMed.Width = 0.625!
        '
        'txtHigh
        '
        Me.txtHigh.DataField = "High"
        Me.txtHigh.Height = 0.1875!
        Me.txtHigh.Left = 3.75!
        Me.txtHigh.Name = "txtHigh"
        Me.txtHigh.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: center; white-space: nowrap; ddo-char-set: 0"
        Me.txtHigh.Text = "High"
        Me.txtHigh.Top = 0.0!
        Me.txtHigh.Width = 0.625!
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 0.0!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.0!
        Me.Line2.Width = 7.5!
        Me.Line2.X1 = 0.0!
        Me.Line2.X2 = 7.5!
        Me.Line2.Y1 = 0.0!
        Me.Line2.Y2 = 0.0!
        '
        'ReportInfo1
        '
        Me.ReportInfo1.FormatString = "Page {PageNumber} of {PageCount}"
        Me.ReportInfo1.Height = 0.2!
        Me.ReportInfo1.Left = 5.25!
        Me.ReportInfo1.Name = "ReportInfo1"
        Me.ReportInfo1.Style = "text-align: right"
        Me.ReportInfo1.Top = 0.0!
        Me.ReportInfo1.Width = 2.25!
        '
        'FlexComplete
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.5!
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.ghRating)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.gfRating)
        Me.Sections.Add(Me.PageFooter)
        Me.Sections.Add(Me.ReportFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; font-variant: inherit; font-weight: normal; font-size: 10pt; font-size-adjust: inherit; font-stretch: inherit; color: Black; background-color: White; text-align: left; vertical-align: top; text-decoration: none; ddo-char-set: 0", "Normal"))
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRoadNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRoadName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBMP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEMP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLane, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPSC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRater, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtComments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDistressType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHigh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

#End Region
End Class
