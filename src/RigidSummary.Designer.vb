''' <summary>
'''     Summary description for RigidSummary.
''' </summary>
Partial Public Class RigidSummary
    Inherits GrapeCity.ActiveReports.SectionReport

#Region "ActiveReports Designer generated code"
    Private WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents ghRoad As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents gfRoad As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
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
    Private Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private txtFLEXSEGMENTRATING_ROADNUMBER As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private lblPSCHeader As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private txtPC1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtPC2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtPC3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtJC1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtJC2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtJC3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtPB1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtPB2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtPB3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtCP1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtCP2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtCP3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtBMP As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtEMP As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtLane As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private Line As GrapeCity.ActiveReports.SectionReportModel.Line
    Private TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private lblPSC As GrapeCity.ActiveReports.SectionReportModel.Label
    Private txtFS1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtFS2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtFS3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtrv1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtrv3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtrv2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private ReportInfo1 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo

    ''' <summary>
    '''     Required for ActiveReports Designer support
    ''' </summary>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RigidSummary))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.ghRoad = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.gfRoad = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblDate = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblInfo = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtFLEXSEGMENTRATING_ROADNUMBER = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.lblPSCHeader = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtPC1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPC2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPC3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtJC1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtJC2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtJC3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPB1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPB2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPB3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtCP1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtCP2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtCP3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtBMP = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtEMP = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtLane = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.lblPSC = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtFS1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtFS2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtFS3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtrv1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtrv3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtrv2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportInfo1 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo()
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
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFLEXSEGMENTRATING_ROADNUMBER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPSCHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPC1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPC2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPC3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJC1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJC2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJC3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPB2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPB3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCP1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCP2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCP3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBMP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEMP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLane, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPSC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFS2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFS3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtrv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtrv3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtrv2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(173, Byte), Integer))
        Me.Detail.CanGrow = False
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtPC1, Me.txtPC2, Me.txtPC3, Me.txtJC1, Me.txtJC2, Me.txtJC3, Me.txtPB1, Me.txtPB2, Me.txtPB3, Me.txtCP1, Me.txtCP2, Me.txtCP3, Me.txtBMP, Me.txtEMP, Me.txtLane, Me.Line, Me.TextBox1, Me.lblPSC, Me.txtFS1, Me.txtFS2, Me.txtFS3, Me.txtrv1, Me.txtrv3, Me.txtrv2})
        Me.Detail.Height = 0.2597222!
        Me.Detail.Name = "Detail"
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label20, Me.lblDate, Me.lblInfo})
        Me.ReportHeader.Height = 0.4493056!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'ReportFooter
        '
        Me.ReportFooter.Height = 0.0!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'PageHeader
        '
        Me.PageHeader.Height = 0.0!
        Me.PageHeader.Name = "PageHeader"
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.ReportInfo1})
        Me.PageFooter.Height = 0.2083333!
        Me.PageFooter.Name = "PageFooter"
        '
        'ghRoad
        '
        Me.ghRoad.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.ghRoad.CanGrow = False
        Me.ghRoad.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label, Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Label6, Me.Label7, Me.Label8, Me.Label9, Me.Label10, Me.Label11, Me.Label12, Me.Label13, Me.Label14, Me.Label15, Me.Label16, Me.Label17, Me.Label18, Me.Label19, Me.Line1, Me.Label21, Me.Label22, Me.txtFLEXSEGMENTRATING_ROADNUMBER, Me.TextBox, Me.lblPSCHeader, Me.Label24, Me.Label25, Me.Label26, Me.Label27})
        Me.ghRoad.DataField = "RoadNumber"
        Me.ghRoad.GroupKeepTogether = GrapeCity.ActiveReports.SectionReportModel.GroupKeepTogether.FirstDetail
        Me.ghRoad.Height = 0.8854167!
        Me.ghRoad.Name = "ghRoad"
        '
        'gfRoad
        '
        Me.gfRoad.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line2})
        Me.gfRoad.Height = 0.02083335!
        Me.gfRoad.Name = "gfRoad"
        '
        'Label20
        '
        Me.Label20.Height = 0.25!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 0.0!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "color: Black; font-family: Arial; font-size: 14.25pt; font-weight: bold; text-ali" & _
    "gn: left; ddo-char-set: 0"
        Me.Label20.Text = "RIGID RATINGS SUMMARY"
        Me.Label20.Top = 0.0!
        Me.Label20.Width = 3.125!
        '
        'lblDate
        '
        Me.lblDate.Height = 0.25!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 7.437!
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Style = "color: Black; font-family: Arial; font-size: 14.25pt; font-weight: bold; text-ali" & _
    "gn: right; ddo-char-set: 0"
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
        Me.Label.Height = 0.2!
        Me.Label.HyperLink = Nothing
        Me.Label.Left = 0.0!
        Me.Label.Name = "Label"
        Me.Label.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: left; ddo-char-se" & _
    "t: 0"
        Me.Label.Text = "Road Number"
        Me.Label.Top = 0.0!
        Me.Label.Width = 0.8125!
        '
        'Label1
        '
        Me.Label1.Height = 0.2!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 2.562!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label1.Text = "Cracking"
        Me.Label1.Top = 0.4375!
        Me.Label1.Width = 1.125!
        '
        'Label2
        '
        Me.Label2.Height = 0.2!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 2.562!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label2.Text = "Low"
        Me.Label2.Top = 0.625!
        Me.Label2.Width = 0.375!
        '
        'Label3
        '
        Me.Label3.Height = 0.2!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 2.937!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label3.Text = "Med"
        Me.Label3.Top = 0.625!
        Me.Label3.Width = 0.375!
        '
        'Label4
        '
        Me.Label4.Height = 0.2!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 3.312!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label4.Text = "High"
        Me.Label4.Top = 0.625!
        Me.Label4.Width = 0.375!
        '
        'Label5
        '
        Me.Label5.Height = 0.3120001!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 3.812!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label5.Text = "Joint & Crack Spalling"
        Me.Label5.Top = 0.312!
        Me.Label5.Width = 1.125!
        '
        'Label6
        '
        Me.Label6.Height = 0.2!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 3.812!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label6.Text = "Low"
        Me.Label6.Top = 0.625!
        Me.Label6.Width = 0.375!
        '
        'Label7
        '
        Me.Label7.Height = 0.2!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 4.187!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label7.Text = "Med"
        Me.Label7.Top = 0.625!
        Me.Label7.Width = 0.375!
        '
        'Label8
        '
        Me.Label8.Height = 0.2!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 4.562!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label8.Text = "High"
        Me.Label8.Top = 0.625!
        Me.Label8.Width = 0.375!
        '
        'Label9
        '
        Me.Label9.Height = 0.2!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 5.062!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label9.Text = "Pumping & Blowing"
        Me.Label9.Top = 0.4375!
        Me.Label9.Width = 1.125!
        '
        'Label10
        '
        Me.Label10.Height = 0.2!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 5.062!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label10.Text = "Low"
        Me.Label10.Top = 0.625!
        Me.Label10.Width = 0.375!
        '
        'Label11
        '
        Me.Label11.Height = 0.2!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 5.437!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label11.Text = "Med"
        Me.Label11.Top = 0.625!
        Me.Label11.Width = 0.375!
        '
        'Label12
        '
        Me.Label12.Height = 0.2!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 5.812!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label12.Text = "High"
        Me.Label12.Top = 0.625!
        Me.Label12.Width = 0.375!
        '
        'Label13
        '
        Me.Label13.Height = 0.2!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 6.312!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label13.Text = "Patching"
        Me.Label13.Top = 0.4375!
        Me.Label13.Width = 1.125!
        '
        'Label14
        '
        Me.Label14.Height = 0.2!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 6.312!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label14.Text = "Low"
        Me.Label14.Top = 0.625!
        Me.Label14.Width = 0.375!
        '
        'Label15
        '
        Me.Label15.Height = 0.2!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 6.687!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label15.Text = "Med"
        Me.Label15.Top = 0.625!
        Me.Label15.Width = 0.375!
        '
        'Label16
        '
        Me.Label16.Height = 0.2!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 7.062!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label16.Text = "High"
        Me.Label16.Top = 0.625!
        Me.Label16.Width = 0.375!
        '
        'Label17
        '
        Me.Label17.Height = 0.1875!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 0.6875!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label17.Text = "BMP"
        Me.Label17.Top = 0.625!
        Me.Label17.Width = 0.5!
        '
        'Label18
        '
        Me.Label18.Height = 0.1875!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 1.1875!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label18.Text = "EMP"
        Me.Label18.Top = 0.625!
        Me.Label18.Width = 0.5!
        '
        'Label19
        '
        Me.Label19.Height = 0.2!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 1.75!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label19.Text = "Lane"
        Me.Label19.Top = 0.625!
        Me.Label19.Width = 0.375!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.875!
        Me.Line1.Width = 10.4375!
        Me.Line1.X1 = 0.0!
        Me.Line1.X2 = 10.4375!
        Me.Line1.Y1 = 0.875!
        Me.Line1.Y2 = 0.875!
        '
        'Label21
        '
        Me.Label21.Height = 0.2!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 0.875!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: left; ddo-char-se" & _
    "t: 0"
        Me.Label21.Text = "Road Name"
        Me.Label21.Top = 0.0!
        Me.Label21.Width = 1.75!
        '
        'Label22
        '
        Me.Label22.Height = 0.1875!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 0.0!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: left; ddo-char-se" & _
    "t: 0"
        Me.Label22.Text = "Date"
        Me.Label22.Top = 0.625!
        Me.Label22.Width = 0.6875!
        '
        'txtFLEXSEGMENTRATING_ROADNUMBER
        '
        Me.txtFLEXSEGMENTRATING_ROADNUMBER.DataField = "RoadNumber"
        Me.txtFLEXSEGMENTRATING_ROADNUMBER.Height = 0.1875!
        Me.txtFLEXSEGMENTRATING_ROADNUMBER.Left = 0.0!
        Me.txtFLEXSEGMENTRATING_ROADNUMBER.Name = "txtFLEXSEGMENTRATING_ROADNUMBER"
        Me.txtFLEXSEGMENTRATING_ROADNUMBER.OutputFormat = resources.GetString("txtFLEXSEGMENTRATING_ROADNUMBER.OutputFormat")
        Me.txtFLEXSEGMENTRATING_ROADNUMBER.Style = "font-family: Arial; font-size: 9.75pt; font-weight: normal; text-align: left; dd" & _
    "o-char-set: 0"
        Me.txtFLEXSEGMENTRATING_ROADNUMBER.Text = "RoadNumber"
        Me.txtFLEXSEGMENTRATING_ROADNUMBER.Top = 0.1875!
        Me.txtFLEXSEGMENTRATING_ROADNUMBER.Width = 0.8125!
        '
        'TextBox
        '
        Me.TextBox.DataField = "RoadName"
        Me.TextBox.Height = 0.1875!
        Me.TextBox.Left = 0.875!
        Me.TextBox.Name = "TextBox"
        Me.TextBox.Style = "font-family: Arial; font-size: 9.75pt; font-weight: normal; text-align: left; dd" & _
    "o-char-set: 0"
        Me.TextBox.Text = "RoadName"
        Me.TextBox.Top = 0.1875!
        Me.TextBox.Width = 7.812!
        '
        'lblPSCHeader
        '
        Me.lblPSCHeader.Height = 0.1875!
        Me.lblPSCHeader.HyperLink = Nothing
        Me.lblPSCHeader.Left = 2.187!
        Me.lblPSCHeader.Name = "lblPSCHeader"
        Me.lblPSCHeader.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.lblPSCHeader.Text = "PSC"
        Me.lblPSCHeader.Top = 0.625!
        Me.lblPSCHeader.Width = 0.375!
        '
        'Label24
        '
        Me.Label24.Height = 0.2!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 7.562!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label24.Text = "Faulting Settlement"
        Me.Label24.Top = 0.4375!
        Me.Label24.Width = 1.125!
        '
        'Label25
        '
        Me.Label25.Height = 0.2!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 7.562!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label25.Text = "Low"
        Me.Label25.Top = 0.6250001!
        Me.Label25.Width = 0.375!
        '
        'Label26
        '
        Me.Label26.Height = 0.2!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 7.937!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label26.Text = "Med"
        Me.Label26.Top = 0.6250001!
        Me.Label26.Width = 0.375!
        '
        'Label27
        '
        Me.Label27.Height = 0.2!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 8.312!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "color: Black; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-" & _
    "set: 0"
        Me.Label27.Text = "High"
        Me.Label27.Top = 0.6250001!
        Me.Label27.Width = 0.375!
        '
        'txtPC1
        '
        Me.txtPC1.DataField = "pc1"
        Me.txtPC1.Height = 0.1875!
        Me.txtPC1.Left = 2.562!
        Me.txtPC1.Name = "txtPC1"
        Me.txtPC1.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: center; w" & _
    "hite-space: nowrap; ddo-char-set: 0"
        Me.txtPC1.Text = "PC2"
        Me.txtPC1.Top = 0.0!
        Me.txtPC1.Width = 0.375!
        '
        'txtPC2
        '
        Me.txtPC2.DataField = "pc2"
        Me.txtPC2.Height = 0.1875!
        Me.txtPC2.Left = 2.937!
        Me.txtPC2.Name = "txtPC2"
        Me.txtPC2.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: center; w" & _
    "hite-space: nowrap; ddo-char-set: 0"
        Me.txtPC2.Text = "PC2"
        Me.txtPC2.Top = 0.0!
        Me.txtPC2.Width = 0.375!
        '
        'txtPC3
        '
        Me.txtPC3.DataField = "pc3"
        Me.txtPC3.Height = 0.1875!
        Me.txtPC3.Left = 3.312!
        Me.txtPC3.Name = "txtPC3"
        Me.txtPC3.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: center; w" & _
    "hite-space: nowrap; ddo-char-set: 0"
        Me.txtPC3.Text = "PC3"
        Me.txtPC3.Top = 0.0!
        Me.txtPC3.Width = 0.375!
        '
        'txtJC1
        '
        Me.txtJC1.DataField = "jc1"
        Me.txtJC1.Height = 0.1875!
        Me.txtJC1.Left = 3.812!
        Me.txtJC1.Name = "txtJC1"
        Me.txtJC1.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: center; w" & _
    "hite-space: nowrap; ddo-char-set: 0"
        Me.txtJC1.Text = "jc1"
        Me.txtJC1.Top = 0.0!
        Me.txtJC1.Width = 0.375!
        '
        'txtJC2
        '
        Me.txtJC2.DataField = "jc2"
        Me.txtJC2.Height = 0.1875!
        Me.txtJC2.Left = 4.187!
        Me.txtJC2.Name = "txtJC2"
        Me.txtJC2.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: center; w" & _
    "hite-space: nowrap; ddo-char-set: 0"
        Me.txtJC2.Text = "jc2"
        Me.txtJC2.Top = 0.0!
        Me.txtJC2.Width = 0.375!
        '
        'txtJC3
        '
        Me.txtJC3.DataField = "jc3"
        Me.txtJC3.Height = 0.1875!
        Me.txtJC3.Left = 4.562!
        Me.txtJC3.Name = "txtJC3"
        Me.txtJC3.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: center; w" & _
    "hite-space: nowrap; ddo-char-set: 0"
        Me.txtJC3.Text = "jc3"
        Me.txtJC3.Top = 0.0!
        Me.txtJC3.Width = 0.375!
        '
        'txtPB1
        '
        Me.txtPB1.DataField = "pb1"
        Me.txtPB1.Height = 0.1875!
        Me.txtPB1.Left = 5.062!
        Me.txtPB1.Name = "txtPB1"
        Me.txtPB1.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: center; w" & _
    "hite-space: nowrap; ddo-char-set: 0"
        Me.txtPB1.Text = "pb1"
        Me.txtPB1.Top = 0.0!
        Me.txtPB1.Width = 0.375!
        '
        'txtPB2
        '
        Me.txtPB2.DataField = "pb2"
        Me.txtPB2.Height = 0.1875!
        Me.txtPB2.Left = 5.437!
        Me.txtPB2.Name = "txtPB2"
        Me.txtPB2.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: center; w" & _
    "hite-space: nowrap; ddo-char-set: 0"
        Me.txtPB2.Text = "pb2"
        Me.txtPB2.Top = 0.0!
        Me.txtPB2.Width = 0.375!
        '
        'txtPB3
        '
        Me.txtPB3.DataField = "pb3"
        Me.txtPB3.Height = 0.1875!
        Me.txtPB3.Left = 5.812!
        Me.txtPB3.Name = "txtPB3"
        Me.txtPB3.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: center; w" & _
    "hite-space: nowrap; ddo-char-set: 0"
        Me.txtPB3.Text = "pb3"
        Me.txtPB3.Top = 0.0!
        Me.txtPB3.Width = 0.375!
        '
        'txtCP1
        '
        Me.txtCP1.DataField = "cp1"
        Me.txtCP1.Height = 0.1875!
        Me.txtCP1.Left = 6.312!
        Me.txtCP1.Name = "txtCP1"
        Me.txtCP1.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: center; w" & _
    "hite-space: nowrap; ddo-char-set: 0"
        Me.txtCP1.Text = "cp1"
        Me.txtCP1.Top = 0.0!
        Me.txtCP1.Width = 0.375!
        '
        'txtCP2
        '
        Me.txtCP2.DataField = "cp2"
        Me.txtCP2.Height = 0.1875!
        Me.txtCP2.Left = 6.687!
        Me.txtCP2.Name = "txtCP2"
        Me.txtCP2.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: center; w" & _
    "hite-space: nowrap; ddo-char-set: 0"
        Me.txtCP2.Text = "cp2"
        Me.txtCP2.Top = 0.0!
        Me.txtCP2.Width = 0.375!
        '
        'txtCP3
        '
        Me.txtCP3.DataField = "cp3"
        Me.txtCP3.Height = 0.1875!
        Me.txtCP3.Left = 7.062!
        Me.txtCP3.Name = "txtCP3"
        Me.txtCP3.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: center; w" & _
    "hite-space: nowrap; ddo-char-set: 0"
        Me.txtCP3.Text = "cp3"
        Me.txtCP3.Top = 0.0!
        Me.txtCP3.Width = 0.375!
        '
        'txtBMP
        '
        Me.txtBMP.DataField = "BMP"
        Me.txtBMP.Height = 0.2!
        Me.txtBMP.Left = 0.6875!
        Me.txtBMP.Name = "txtBMP"
        Me.txtBMP.OutputFormat = resources.GetString("txtBMP.OutputFormat")
        Me.txtBMP.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: right; whi" & _
    "te-space: nowrap; ddo-char-set: 0"
        Me.txtBMP.Text = "BMP"
        Me.txtBMP.Top = 0.0!
        Me.txtBMP.Width = 0.5!
        '
        'txtEMP
        '
        Me.txtEMP.DataField = "EMP"
        Me.txtEMP.Height = 0.2!
        Me.txtEMP.Left = 1.1875!
        Me.txtEMP.Name = "txtEMP"
        Me.txtEMP.OutputFormat = resources.GetString("txtEMP.OutputFormat")
        Me.txtEMP.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: right; whi" & _
    "te-space: nowrap; ddo-char-set: 0"
        Me.txtEMP.Text = "EMP"
        Me.txtEMP.Top = 0.0!
        Me.txtEMP.Width = 0.5!
        '
        'txtLane
        '
        Me.txtLane.DataField = "Lane"
        Me.txtLane.Height = 0.2!
        Me.txtLane.Left = 1.75!
        Me.txtLane.Name = "txtLane"
        Me.txtLane.OutputFormat = resources.GetString("txtLane.OutputFormat")
        Me.txtLane.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: center; w" & _
    "hite-space: nowrap; ddo-char-set: 0"
        Me.txtLane.Text = "Lane"
        Me.txtLane.Top = 0.0!
        Me.txtLane.Width = 0.375!
        '
        'Line
        '
        Me.Line.Height = 0.0!
        Me.Line.Left = 0.0!
        Me.Line.LineWeight = 1.0!
        Me.Line.Name = "Line"
        Me.Line.Top = 0.25!
        Me.Line.Width = 10.4375!
        Me.Line.X1 = 0.0!
        Me.Line.X2 = 10.4375!
        Me.Line.Y1 = 0.25!
        Me.Line.Y2 = 0.25!
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "DateRated"
        Me.TextBox1.Height = 0.2!
        Me.TextBox1.Left = 0.0!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = resources.GetString("TextBox1.OutputFormat")
        Me.TextBox1.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; white-space: nowrap; " & _
    "ddo-char-set: 0"
        Me.TextBox1.Text = "Date"
        Me.TextBox1.Top = 0.0!
        Me.TextBox1.Width = 0.6875!
        '
        'lblPSC
        '
        Me.lblPSC.DataField = "PSC"
        Me.lblPSC.Height = 0.1875!
        Me.lblPSC.HyperLink = Nothing
        Me.lblPSC.Left = 2.187!
        Me.lblPSC.Name = "lblPSC"
        Me.lblPSC.Style = "color: Black; font-size: 8.25pt; font-weight: normal; text-align: center; white-sp" & _
    "ace: nowrap; ddo-char-set: 0"
        Me.lblPSC.Text = "PSC"
        Me.lblPSC.Top = 0.0!
        Me.lblPSC.Width = 0.375!
        '
        'txtFS1
        '
        Me.txtFS1.DataField = "fs1"
        Me.txtFS1.Height = 0.1875!
        Me.txtFS1.Left = 7.562!
        Me.txtFS1.Name = "txtFS1"
        Me.txtFS1.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: center; w" & _
    "hite-space: nowrap; ddo-char-set: 0"
        Me.txtFS1.Text = "fs1"
        Me.txtFS1.Top = 0.0!
        Me.txtFS1.Width = 0.375!
        '
        'txtFS2
        '
        Me.txtFS2.DataField = "fs2"
        Me.txtFS2.Height = 0.1875!
        Me.txtFS2.Left = 7.937!
        Me.txtFS2.Name = "txtFS2"
        Me.txtFS2.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: center; w" & _
    "hite-space: nowrap; ddo-char-set: 0"
        Me.txtFS2.Text = "fs2"
        Me.txtFS2.Top = 0.0!
        Me.txtFS2.Width = 0.375!
        '
        'txtFS3
        '
        Me.txtFS3.DataField = "fs3"
        Me.txtFS3.Height = 0.1875!
        Me.txtFS3.Left = 8.312!
        Me.txtFS3.Name = "txtFS3"
        Me.txtFS3.Style = "font-family: Arial; font-size: 8.25pt; font-weight: normal; text-align: center; w" & _
    "hite-space: nowrap; ddo-char-set: 0"
        Me.txtFS3.Text = "fs3"
        Me.txtFS3.Top = 0.0!
        Me.txtFS3.Width = 0.375!
        '
        'txtrv1
        '
        Me.txtrv1.DataField = "rv1"
        Me.txtrv1.Height = 0.2!
        Me.txtrv1.Left = 0.0!
        Me.txtrv1.Name = "txtrv1"
        Me.txtrv1.Text = "rv1"
        Me.txtrv1.Top = 0.375!
        Me.txtrv1.Visible = False
        Me.txtrv1.Width = 0.1875!
        '
        'txtrv3
        '
        Me.txtrv3.DataField = "rv3"
        Me.txtrv3.Height = 0.2!
        Me.txtrv3.Left = 0.4375!
        Me.txtrv3.Name = "txtrv3"
        Me.txtrv3.Text = "rv3"
        Me.txtrv3.Top = 0.375!
        Me.txtrv3.Visible = False
        Me.txtrv3.Width = 0.1875!
        '
        'txtrv2
        '
        Me.txtrv2.DataField = "rv2"
        Me.txtrv2.Height = 0.2!
        Me.txtrv2.Left = 0.1875!
        Me.txtrv2.Name = "txtrv2"
        Me.txtrv2.Text = "rv2"
        Me.txtrv2.Top = 0.375!
        Me.txtrv2.Visible = False
        Me.txtrv2.Width = 0.1875!
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 0.0!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.0!
        Me.Line2.Width = 8.75!
        Me.Line2.X1 = 0.0!
        Me.Line2.X2 = 8.75!
        Me.Line2.Y1 = 0.0!
        Me.Line2.Y2 = 0.0!
        '
        'ReportInfo1
        '
        Me.ReportInfo1.FormatString = "Page {PageNumber} of {PageCount}"
        Me.ReportInfo1.Height = 0.2!
        Me.ReportInfo1.Left = 7.0!
        Me.ReportInfo1.Name = "ReportInfo1"
        Me.ReportInfo1.Style = "text-align: right"
        Me.ReportInfo1.Top = 0.0!
        Me.ReportInfo1.Width = 1.687!
        '
        'RigidSummary
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Left = 1.1!
        Me.PageSettings.Margins.Right = 1.1!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 8.75!
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.ghRoad)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.gfRoad)
        Me.Sections.Add(Me.PageFooter)
        Me.Sections.Add(Me.ReportFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: inherit; font-style: inherit; font-variant: inherit; font-weight: bold; " & _
            "font-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-style: italic; font-variant: inherit; font-weight: bo" & _
            "ld; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: inherit; font-style: inherit; font-variant: inherit; font-weight: bold; " & _
            "font-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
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
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFLEXSEGMENTRATING_ROADNUMBER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPSCHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPC1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPC2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPC3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJC1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJC2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJC3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPB2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPB3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCP1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCP2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCP3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBMP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEMP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLane, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPSC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFS2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFS3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtrv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtrv3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtrv2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

#End Region

End Class
