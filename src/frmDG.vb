''' <summary>
''' Shows a summary report of surface-condition ratings, read from a Jet database through
''' ActiveReports, in a viewer on this form. The report kind passed to the constructor picks both
''' the SQL and the report class. The load handler builds the report and adds an export button to
''' the viewer toolbar at index 1, then binds the data source and runs the report. The button starts
''' disabled until ToggleExport enables it when the viewer's LoadCompleted event fires.
''' ExportDocument then passes the rpt field, set during load, to the export dialog.
''' </summary>
Public Class frmDG

    ''' <summary>
    ''' type holds the report kind; the load handler acts only on "FLEX", "RIGID", "R_FLEX" or
    ''' "R_RIGID".
    ''' </summary>
    Dim i As ImageList, type As String
    Dim rpt As GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Leaves type unset, so the load handler matches none of its four report kinds.
    ''' </summary>
    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' The string is compared exactly against the four report kinds in the load handler.
    ''' </summary>
    Public Sub New(ByVal ReportType As String)

        type = ReportType
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmDG_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ds As New GrapeCity.ActiveReports.Data.OleDBDataSource

        Try

            ' FLEX and RIGID show the stored percentages unchanged, split by RigidRatingFlag.
            ' Mid(lane,1,2) keeps the first two characters of lane.
            If type = "FLEX" Then
                ds.SQL = "SELECT psc,[a1], [a2], [a3], [BMP], [cw1], [cw2], [cw3], DateRated, [ec1], [ec2], [ec3], [EMP], [f1], [f2], [f3], [l1], [l2], [l3], [p1], [p2], [p3], [RatingID],[RoadNumber],[RoadName], [rv1], [rv2], [rv3], [sh1], [sh2], [sh3], [t1], [t2], [t3],Mid(lane,1,2) as [lane] FROM [SurfaceCondition] WHERE RigidRatingFlag = false ORDER BY [DateRated],[RoadNumber],[RoadName],[Lane],[BMP]"
                rpt = New FlexSummary()
                CType(rpt, FlexSummary).IsPercentSummary = True

            ElseIf type = "RIGID" Then
                ds.SQL = "SELECT psc,rv1,rv2,rv3,[pc1], [pc2], [pc3], [BMP], [jc1], [jc2], [jc3], DateRated, [pb1], [pb2], [pb3], [EMP], [fs1], [fs2], [fs3], [cp1], [cp2], [cp3], [RatingID], [RoadNumber],[RoadName],Mid(lane,1,2) as [lane] FROM [SurfaceCondition] WHERE RigidRatingFlag = true ORDER BY [DateRated],[RoadNumber],[RoadName],[Lane],[BMP]"
                rpt = New RigidSummary()
                CType(rpt, RigidSummary).IsPercentSummary = True

            ElseIf type = "R_FLEX" Then

                ' Turns percentages into quantities from segment length in miles times 5280. The a
                ' and p columns also multiply by 2, but l and t do not. For example, BMP 1.0, EMP
                ' 1.5 and a1 10 give 0.5*5280*2*0.10 = 528, while l1 10 gives 264.
                ds.SQL = "SELECT psc,round((([EMP]-[BMP]) * 5280 * 2) * ([a1]/100)) as [a1], round((([EMP]-[BMP]) * 5280 * 2) * ([a2]/100)) as [a2], round((([EMP]-[BMP]) * 5280 * 2) * ([a3]/100)) as [a3], [BMP], DateRated, [EMP], round((([EMP]-[BMP]) * 5280) * ([l1]/100)) as [l1], round((([EMP]-[BMP]) * 5280) * ([l2]/100)) as [l2], round((([EMP]-[BMP]) * 5280) * ([l3]/100)) as [l3], round((([EMP]-[BMP]) * 5280 * 2) * ([p1]/100)) as [p1], round((([EMP]-[BMP]) * 5280 * 2) * ([p2]/100)) as [p2], round((([EMP]-[BMP]) * 5280 * 2) * ([p3]/100)) as [p3], [RatingID], [RoadNumber],[RoadName], round((([EMP]-[BMP]) * 5280) * ([t1]/100)) as [t1], round((([EMP]-[BMP]) * 5280) * ([t2]/100)) as [t2], round((([EMP]-[BMP]) * 5280) * ([t3]/100)) as [t3],Mid(lane,1,2) as [lane] FROM [SurfaceCondition] WHERE RigidRatingFlag = false ORDER BY [DateRated],[RoadNumber],[RoadName],[lane],[BMP]"

                rpt = New FlexSummary()
                CType(rpt, FlexSummary).IsPercentSummary = False

            ElseIf type = "R_RIGID" Then
                ' Let base be (EMP-BMP)*460; pc, cp and rrv are their percentage of base. jc, pb
                ' and fs are their percentage of 2.5*base + base*pc1/100 + 2.5*base*pc2/100 +
                ' 4*base*pc3/100. For example, a one-mile segment with every pc at 0 and jc1 10
                ' gives 0.10*1150 = 115.
                ds.SQL = "SELECT psc,round((([EMP]-[BMP]) * 460) * ([pc1] /  100)) as [pc1],round((([EMP]-[BMP]) * 460) * ([pc2] /  100)) as [pc2],round((([EMP]-[BMP]) * 460) * ([pc3] /  100)) as [pc3],round((jc1/100) * ((2.5 * (([EMP] - [BMP]) * 460)) + ((([EMP] - [BMP]) * 460) * ([pc1] / 100)) + (2.5 * ((([EMP] - [BMP]) * 460) * ([pc2] / 100))) + (4 * ((([EMP] - [BMP]) * 460) * ([pc3] / 100))))) as [jc1],round((jc2/100) * ((2.5 * (([EMP] - [BMP]) * 460)) + ((([EMP] - [BMP]) * 460) * ([pc1] / 100)) + (2.5 * ((([EMP] - [BMP]) * 460) * ([pc2] / 100))) + (4 * ((([EMP] - [BMP]) * 460) * ([pc3] / 100))))) as [jc2],round((jc3/100) * ((2.5 * (([EMP] - [BMP]) * 460)) + ((([EMP] - [BMP]) * 460) * ([pc1] / 100)) + (2.5 * ((([EMP] - [BMP]) * 460) * ([pc2] / 100))) + (4 * ((([EMP] - [BMP]) * 460) * ([pc3] / 100))))) as [jc3],round((pb1/100) * ((2.5 * (([EMP] - [BMP]) * 460)) + ((([EMP] - [BMP]) * 460) * ([pc1] / 100)) + (2.5 * ((([EMP] - [BMP]) * 460) * ([pc2] / 100))) + (4 * ((([EMP] - [BMP]) * 460) * ([pc3] / 100))))) as [pb1],round((pb2/100) * ((2.5 * (([EMP] - [BMP]) * 460)) + ((([EMP] - [BMP]) * 460) * ([pc1] / 100)) + (2.5 * ((([EMP] - [BMP]) * 460) * ([pc2] / 100))) + (4 * ((([EMP] - [BMP]) * 460) * ([pc3] / 100))))) as [pb2],round((pb3/100) * ((2.5 * (([EMP] - [BMP]) * 460)) + ((([EMP] - [BMP]) * 460) * ([pc1] / 100)) + (2.5 * ((([EMP] - [BMP]) * 460) * ([pc2] / 100))) + (4 * ((([EMP] - [BMP]) * 460) * ([pc3] / 100))))) as [pb3],round((fs1/100) * ((2.5 * (([EMP] - [BMP]) * 460)) + ((([EMP] - [BMP]) * 460) * ([pc1] / 100)) + (2.5 * ((([EMP] - [BMP]) * 460) * ([pc2] / 100))) + (4 * ((([EMP] - [BMP]) * 460) * ([pc3] / 100))))) as [fs1],round((fs2/100) * ((2.5 * (([EMP] - [BMP]) * 460)) + ((([EMP] - [BMP]) * 460) * ([pc1] / 100)) + (2.5 * ((([EMP] - [BMP]) * 460) * ([pc2] / 100))) + (4 * ((([EMP] - [BMP]) * 460) * ([pc3] / 100))))) as [fs2],round((fs3/100) * ((2.5 * (([EMP] - [BMP]) * 460)) + ((([EMP] - [BMP]) * 460) * ([pc1] / 100)) + (2.5 * ((([EMP] - [BMP]) * 460) * ([pc2] / 100))) + (4 * ((([EMP] - [BMP]) * 460) * ([pc3] / 100))))) as [fs3],round((([EMP]-[BMP]) * 460) * ([cp1] /  100)) as [cp1],round((([EMP]-[BMP]) * 460) * ([cp2] /  100)) as [cp2],round((([EMP]-[BMP]) * 460) * ([cp3] /  100)) as [cp3],round((([EMP]-[BMP]) * 460) * ([rrv1] /  100)) as [rrv1],round((([EMP]-[BMP]) * 460) * ([rrv2] /  100)) as [rrv2],round((([EMP]-[BMP]) * 460) * ([rrv3] /  100)) as [rrv3],DateRated,[RoadNumber],[RoadName],Mid(lane,1,2) as [lane],[BMP],[EMP],[RatingID] FROM [SurfaceCondition] WHERE RigidRatingFlag = true ORDER BY [DateRated],[RoadNumber],[RoadName],[Lane],[BMP]"

                rpt = New RigidSummary()
                CType(rpt, RigidSummary).IsPercentSummary = False

            End If

            Dim ico As Icon = My.Resources.Export16x16
            Dim btn As New System.Windows.Forms.ToolStripButton
            AddHandler btn.Click, AddressOf Me.ExportDocument
            btn.Image = ico.ToBitmap()
            btn.Enabled = False
            btn.DisplayStyle = ToolStripItemDisplayStyle.Image
            btn.ToolTipText = "Export Report Document"
            ' ToggleExport finds this button by index 1, so it must stay at that position.
            Viewer1.Toolbar.ToolStrip.Items.Insert(1, btn)

            ' The handler takes no parameters, which Visual Basic allows when wiring an event.
            AddHandler Viewer1.LoadCompleted, AddressOf Me.ToggleExport

            ' The database lives in the VisRate folder under the user's application data folder.
            ds.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\VisRate\VisRate_GISMo.mdb;Persist Security Info=False"
            rpt.DataSource = ds
            ' The viewer gets the report's document before Run, so it shows the pages the run
            ' produces.
            Viewer1.Document = rpt.Document
            rpt.Run(True)

        Catch ex As Exception
            ' Setup, connection or query errors end up here. The form stays open without a report.
            MessageBox.Show("Error creating report." & vbNewLine & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub ToggleExport() 'helper function
        ' Item(1) is the export button inserted in the load handler.
        Viewer1.Toolbar.ToolStrip.Items.Item(1).Enabled = (Viewer1.Document IsNot Nothing)
    End Sub

    Private Sub ExportDocument() 'button handler
        ' Hands the export dialog the report built in the load handler, together with the viewer.
        Dim f As New VisRate.NET.ExportForm(GrapeCity.ActiveReports.Design.DesignerReportType.Section, rpt, Viewer1)
        f.ShowDialog(Me)
    End Sub

End Class
