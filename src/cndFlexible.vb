Imports System.Data.OleDb

''' <summary>
''' Form that reads non-rigid surface ratings from a local Access database, turns each rating into
''' one row per distress type, binds the rows to a FlexComplete report shown in Viewer1, and adds a
''' toolbar button that opens an export dialog for that report.
''' </summary>
Public Class cndFlexible

#Region " Private Members "
    ''' <summary>
    ''' Chosen in the constructor and used in the load handler both to pick the query and to set the
    ''' report's IsPercentSummary, so the two always agree.
    ''' </summary>
    Private _isPercent As Boolean
    ''' <summary>
    ''' Set in the load handler only after the rows are built. If the query or row expansion fails
    ''' first, it stays Nothing.
    ''' </summary>
    Private report As FlexComplete
#End Region

#Region " Constructor "
    ''' <summary>
    ''' IsPercent is read once at load time. Changing the field afterwards has no effect on a report
    ''' that is already shown.
    ''' </summary>
    Public Sub New(ByVal IsPercent As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        _isPercent = IsPercent
    End Sub
#End Region

#Region " Private Methods "
    ''' <summary>
    ''' True returns the stored percentages. False returns quantities derived from the segment
    ''' length.
    ''' </summary>
    Private Function SelectString(ByVal IsPercent As Boolean) As String
        ' Both query strings keep only rows with rigidratingflag=false and sort by road number,
        ' BMP, EMP and lane. The load loop keeps that order, so the report rows follow it too.
        Dim sSql As String

        ' In quantity mode the a and p columns use twice the length, (EMP-BMP) * 5280 * 2, so BMP
        ' 1.0, EMP 1.5 and a1 = 10 give 0.5 * 10560 * 0.10 = 528. Each cs column is the sum of the
        ' twelve rounded a, l, t and p quantities times its own percentage, rounded again. With
        ' only a1 = 10 set and cs1 = 50 that is round(528 * 0.50) = 264.
        If IsPercent = True Then
            ' Both branches must return every column the load loop reads by name. Column order
            ' does not matter, but a missing or renamed alias fails the whole report.
            sSql = "select " & _
                            "Rater," & _
                            "Comments," & _
                            "psc," & _
                            "ratingid, " & _
                            "roadnumber, " & _
                            "roadname," & _
                            "bmp," & _
                            "emp," & _
                            "daterated," & _
                            "lane," & _
                            "r3,r2,r1," & _
                            "a3,a2,a1," & _
                            "l3,l2,l1," & _
                            "t3,t2,t1," & _
                            "rv3,rv2,rv1," & _
                            "f3,f2,f1," & _
                            "p3,p2,p1," & _
                            "cw3,cw2,cw1," & _
                            "sh3,sh2,sh1," & _
                            "bc3,bc2,bc1," & _
                            "ec3,ec2,ec1," & _
                            "cs3,cs2,cs1 from surfacecondition where rigidratingflag=false" & _
                            " order by roadnumber,bmp,emp,lane"
        Else
            ' Quantity mode multiplies the segment length EMP-BMP by 5280, then by the percentage.
            ' For example, BMP 1.0, EMP 1.5 and l1 = 10 give 0.5 * 5280 * 0.10 = 264.
            sSql = "select " & _
                "Rater," & _
                "Comments," & _
                "psc," & _
                "ratingid, " & _
                "roadnumber, " & _
                "roadname," & _
                "bmp," & _
                "emp," & _
                "daterated," & _
                "lane," & _
                "round((([EMP]-[BMP]) * 5280 * 2) * ([a1]/100)) as [a1]," & _
                "round((([EMP]-[BMP]) * 5280 * 2) * ([a2]/100)) as [a2]," & _
                "round((([EMP]-[BMP]) * 5280 * 2) * ([a3]/100)) as [a3]," & _
                "round((([EMP]-[BMP]) * 5280) * ([l1]/100)) as [l1]," & _
                "round((([EMP]-[BMP]) * 5280) * ([l2]/100)) as [l2]," & _
                "round((([EMP]-[BMP]) * 5280) * ([l3]/100)) as [l3]," & _
                "round((([EMP]-[BMP]) * 5280) * ([t1]/100)) as [t1]," & _
                "round((([EMP]-[BMP]) * 5280) * ([t2]/100)) as [t2]," & _
                "round((([EMP]-[BMP]) * 5280) * ([t3]/100)) as [t3]," & _
                "round((([EMP]-[BMP]) * 5280) * ([r1]/100)) as [r1]," & _
                "round((([EMP]-[BMP]) * 5280) * ([r2]/100)) as [r2]," & _
                "round((([EMP]-[BMP]) * 5280) * ([r3]/100)) as [r3]," & _
                "round((([EMP]-[BMP]) * 5280) * ([cw1]/100)) as [cw1]," & _
                "round((([EMP]-[BMP]) * 5280) * ([cw2]/100)) as [cw2]," & _
                "round((([EMP]-[BMP]) * 5280) * ([cw3]/100)) as [cw3]," & _
                "round((([EMP]-[BMP]) * 5280 * 2) * ([p1]/100)) as [p1]," & _
                "round((([EMP]-[BMP]) * 5280 * 2) * ([p2]/100)) as [p2]," & _
                "round((([EMP]-[BMP]) * 5280 * 2) * ([p3]/100)) as [p3]," & _
                "round((([EMP]-[BMP]) * 5280) * ([sh1]/100)) as [sh1]," & _
                "round((([EMP]-[BMP]) * 5280) * ([sh2]/100)) as [sh2]," & _
                "round((([EMP]-[BMP]) * 5280) * ([sh3]/100)) as [sh3]," & _
                "round((([EMP]-[BMP]) * 5280) * ([bc1]/100)) as [bc1]," & _
                "round((([EMP]-[BMP]) * 5280) * ([bc2]/100)) as [bc2]," & _
                "round((([EMP]-[BMP]) * 5280) * ([bc3]/100)) as [bc3]," & _
                "round((([EMP]-[BMP]) * 5280) * ([ec1]/100)) as [ec1]," & _
                "round((([EMP]-[BMP]) * 5280) * ([ec2]/100)) as [ec2]," & _
                "round((([EMP]-[BMP]) * 5280) * ([ec3]/100)) as [ec3]," & _
                "round((round((([EMP]-[BMP]) * 5280 * 2) * ([a1]/100)) + round((([EMP]-[BMP]) * 5280 * 2) * ([a2]/100)) + " & _
                "round((([EMP]-[BMP]) * 5280 * 2) * ([a3]/100)) + round((([EMP]-[BMP]) * 5280) * ([l1]/100)) + " & _
                "round((([EMP]-[BMP]) * 5280) * ([l2]/100)) + round((([EMP]-[BMP]) * 5280) * ([l3]/100)) + " & _
                "round((([EMP]-[BMP]) * 5280) * ([t1]/100)) + round((([EMP]-[BMP]) * 5280) * ([t2]/100)) + round((([EMP]-[BMP]) * 5280) * ([t3]/100)) + " & _
                "round((([EMP]-[BMP]) * 5280 * 2) * ([p1]/100)) + round((([EMP]-[BMP]) * 5280 * 2) * ([p2]/100)) + " & _
                "round((([EMP]-[BMP]) * 5280 * 2) * ([p3]/100))) * (cs1/100)) as cs1," & _
                "round((round((([EMP]-[BMP]) * 5280 * 2) * ([a1]/100)) + round((([EMP]-[BMP]) * 5280 * 2) * ([a2]/100)) + " & _
                "round((([EMP]-[BMP]) * 5280 * 2) * ([a3]/100)) + round((([EMP]-[BMP]) * 5280) * ([l1]/100)) + " & _
                "round((([EMP]-[BMP]) * 5280) * ([l2]/100)) + round((([EMP]-[BMP]) * 5280) * ([l3]/100)) + " & _
                "round((([EMP]-[BMP]) * 5280) * ([t1]/100)) + round((([EMP]-[BMP]) * 5280) * ([t2]/100)) + round((([EMP]-[BMP]) * 5280) * ([t3]/100)) + " & _
                "round((([EMP]-[BMP]) * 5280 * 2) * ([p1]/100)) + round((([EMP]-[BMP]) * 5280 * 2) * ([p2]/100)) + " & _
                "round((([EMP]-[BMP]) * 5280 * 2) * ([p3]/100))) * (cs2/100)) as cs2," & _
                "round((round((([EMP]-[BMP]) * 5280 * 2) * ([a1]/100)) + round((([EMP]-[BMP]) * 5280 * 2) * ([a2]/100)) + " & _
                "round((([EMP]-[BMP]) * 5280 * 2) * ([a3]/100)) + round((([EMP]-[BMP]) * 5280) * ([l1]/100)) + " & _
                "round((([EMP]-[BMP]) * 5280) * ([l2]/100)) + round((([EMP]-[BMP]) * 5280) * ([l3]/100)) + " & _
                "round((([EMP]-[BMP]) * 5280) * ([t1]/100)) + round((([EMP]-[BMP]) * 5280) * ([t2]/100)) + round((([EMP]-[BMP]) * 5280) * ([t3]/100)) + " & _
                "round((([EMP]-[BMP]) * 5280 * 2) * ([p1]/100)) + round((([EMP]-[BMP]) * 5280 * 2) * ([p2]/100)) + " & _
                "round((([EMP]-[BMP]) * 5280 * 2) * ([p3]/100))) * (cs3/100)) as cs3," & _
                "f1,f2,f3,rv1,rv2,rv3 from surfacecondition where rigidratingflag=false order by roadnumber,bmp,emp,lane"
        End If

        ' In both modes the f and rv columns are selected as stored, so the Flushing and Raveling
        ' rows carry the same values whichever mode is chosen.
        Return sSql
    End Function

#End Region

#Region " Form Events "
    ''' <summary>
    ''' Any failure in the query, the row expansion or the report run shows a single error box and
    ''' leaves the viewer empty.
    ''' </summary>
    Private Sub cndFlexible_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Cmd As OleDbCommand
        Dim Cn As OleDbConnection
        Dim da As OleDbDataAdapter
        Dim dt As DataTable
        Dim dtFinal As DataTable
        Dim col As DataColumn

        Try
            ' The database is an Access file in a VisRate folder under the current user's
            ' application-data folder, opened through the Jet 4.0 OLE DB provider. If the file
            ' cannot be opened, Fill throws and the Catch shows the message.
            Cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\VisRate\VisRate_GISMo.mdb;Persist Security Info=False")
            Cmd = New OleDbCommand
            Cmd.Connection = Cn
            Cmd.CommandText = SelectString(_isPercent)

            Cmd.CommandType = CommandType.Text
            da = New OleDbDataAdapter(Cmd)
            dt = New DataTable
            ' Fill opens the closed connection itself and closes it when done, so no explicit Open
            ' is needed. The columns of dt take the names and aliases from the query text.
            da.Fill(dt)

            ' dtFinal is the long layout the report binds to: one row per rating and distress
            ' type, with the rating's header fields repeated on each row.
            dtFinal = New DataTable
            col = New DataColumn("RatingID", Type.GetType("System.Int32"))
            dtFinal.Columns.Add(col)
            col = New DataColumn("RoadNumber", Type.GetType("System.Int32"))
            dtFinal.Columns.Add(col)
            col = New DataColumn("RoadName", Type.GetType("System.String"))
            dtFinal.Columns.Add(col)
            col = New DataColumn("BMP", Type.GetType("System.Decimal"))
            dtFinal.Columns.Add(col)
            col = New DataColumn("EMP", Type.GetType("System.Decimal"))
            dtFinal.Columns.Add(col)
            col = New DataColumn("DateRated", Type.GetType("System.DateTime"))
            dtFinal.Columns.Add(col)
            col = New DataColumn("Lane", Type.GetType("System.String"))
            dtFinal.Columns.Add(col)
            col = New DataColumn("PSC", Type.GetType("System.Int32"))
            dtFinal.Columns.Add(col)
            col = New DataColumn("DistressType", Type.GetType("System.String"))
            dtFinal.Columns.Add(col)
            ' Low, Med and High are strings so that one layout can hold both raw percentages and
            ' rounded quantities.
            col = New DataColumn("Low", Type.GetType("System.String"))
            dtFinal.Columns.Add(col)
            col = New DataColumn("Med", Type.GetType("System.String"))
            dtFinal.Columns.Add(col)
            col = New DataColumn("High", Type.GetType("System.String"))
            dtFinal.Columns.Add(col)
            col = New DataColumn("Rater", Type.GetType("System.String"))
            dtFinal.Columns.Add(col)
            col = New DataColumn("Comments", Type.GetType("System.String"))
            dtFinal.Columns.Add(col)

            ' A query result of 3 ratings gives 36 rows in dtFinal, in the same order as the query
            ' returned them.
            For Each sel As DataRow In dt.Rows
                Dim iLoop As Integer
                ' Each source rating becomes twelve consecutive rows that share the same header
                ' fields. The case order sets the order of the distress types within each rating.
                For iLoop = 0 To 11
                    Dim r As DataRow = dtFinal.NewRow
                    ' Assigning to a typed column converts the value to that column's type. DBNull
                    ' is kept as DBNull, and a value that cannot be converted raises an exception
                    ' that ends the load in the Catch.
                    r("RatingID") = sel("ratingid")
                    r("RoadNumber") = sel("roadnumber")
                    r("RoadName") = sel("roadname")
                    r("BMP") = sel("bmp")
                    r("EMP") = sel("emp")
                    r("DateRated") = sel("daterated")
                    ' This throws if the lane value is null or shorter than two characters. The
                    ' Catch then shows the error and no report is built.
                    r("Lane") = sel("lane").ToString.Substring(0, 2)
                    ' The query selects this column as psc. The lookup still finds it because
                    ' DataTable column lookup by name falls back to a case-insensitive match.
                    r("PSC") = sel("PSC")
                    r("Rater") = sel("Rater")
                    r("Comments") = sel("Comments")
                    ' Suffix 1 feeds Low, 2 feeds Med and 3 feeds High for every distress type.
                    ' For example, t1, t2 and t3 become the Low, Med and High cells of the
                    ' Transverse row.
                    Select Case iLoop
                        Case 0
                            r("DistressType") = "Transverse"
                            r("Low") = sel("t1")
                            r("Med") = sel("t2")
                            r("High") = sel("t3")
                        Case 1
                            r("DistressType") = "Longitudinal"
                            r("Low") = sel("l1")
                            r("Med") = sel("l2")
                            r("High") = sel("l3")
                        Case 2
                            r("DistressType") = "Alligator"
                            r("Low") = sel("a1")
                            r("Med") = sel("a2")
                            r("High") = sel("a3")
                        Case 3
                            r("DistressType") = "Patching"
                            r("Low") = sel("p1")
                            r("Med") = sel("p2")
                            r("High") = sel("p3")
                        Case 4
                            r("DistressType") = "Rutting"
                            r("Low") = sel("r1")
                            r("Med") = sel("r2")
                            r("High") = sel("r3")
                        Case 5
                            r("DistressType") = "Block Cracking"
                            r("Low") = sel("bc1")
                            r("Med") = sel("bc2")
                            r("High") = sel("bc3")
                        Case 6
                            r("DistressType") = "Corrigation and Waves"
                            r("Low") = sel("cw1")
                            r("Med") = sel("cw2")
                            r("High") = sel("cw3")
                        Case 7
                            r("DistressType") = "Sags and Humps"
                            r("Low") = sel("sh1")
                            r("Med") = sel("sh2")
                            r("High") = sel("sh3")
                        Case 8
                            r("DistressType") = "Crack Seal"
                            ' In quantity mode these are the derived cs sums described above. In
                            ' percent mode they are the stored values.
                            r("Low") = sel("cs1")
                            r("Med") = sel("cs2")
                            r("High") = sel("cs3")
                        Case 9
                            r("DistressType") = "Flushing"
                            r("Low") = sel("f1")
                            r("Med") = sel("f2")
                            r("High") = sel("f3")
                        Case 10
                            r("DistressType") = "Raveling"
                            r("Low") = sel("rv1")
                            r("Med") = sel("rv2")
                            r("High") = sel("rv3")
                        Case 11
                            r("DistressType") = "Edge Condition"
                            r("Low") = sel("ec1")
                            r("Med") = sel("ec2")
                            r("High") = sel("ec3")
                    End Select
                    ' NewRow only creates a row with the table's schema; the row joins dtFinal
                    ' here.
                    dtFinal.Rows.Add(r)
                Next
            Next

            Dim exportIcon As Icon = My.Resources.Export16x16
            Dim btnExport As New System.Windows.Forms.ToolStripButton
            ' ExportDocument takes no parameters. VB's relaxed delegate conversion lets it still
            ' serve as the Click handler.
            AddHandler btnExport.Click, AddressOf ExportDocument
            btnExport.Image = exportIcon.ToBitmap
            ' The button stays disabled until the viewer reports that loading is complete, so an
            ' export cannot start before a document exists.
            btnExport.Enabled = False
            btnExport.DisplayStyle = ToolStripItemDisplayStyle.Image
            btnExport.ToolTipText = "Export Report Document"
            ' ToggleExport finds this button by position 1. Putting another item ahead of it would
            ' toggle the wrong item.
            Me.Viewer1.Toolbar.ToolStrip.Items.Insert(1, btnExport)
            ' The handler is attached after the button is inserted, so when LoadCompleted fires,
            ' index 1 already holds the export button.
            AddHandler Me.Viewer1.LoadCompleted, AddressOf ToggleExport

            ' The report is kept in a field because ExportDocument passes it to the export dialog
            ' later.
            Me.report = New FlexComplete
            ' This flag must match the query mode chosen by SelectString, or the report labels
            ' will not match the values.
            report.IsPercentSummary = _isPercent
            ' False matches the query's rigidratingflag=false filter.
            report.IsRigidReport = False
            ' The data source must be set before Run, since Run reads dtFinal to produce the
            ' pages.
            report.DataSource = dtFinal
            ' The viewer is given the report's document before Run fills it.
            Viewer1.Document = report.Document
            report.Run(True)

        Catch ex As Exception
            ' The exception text is added after a fixed first line, so every kind of failure shows
            ' in one message box.
            MessageBox.Show("Error creating report." & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on success and on failure. It only clears the local references.
            Cmd = Nothing
            Cn = Nothing
            dt = Nothing : dtFinal = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Called when the viewer finishes loading. Export is enabled only while the viewer holds a
    ''' document.
    ''' </summary>
    Private Sub ToggleExport()
        ' The result is False whenever the viewer has no document, so the button is disabled in
        ' that case.
        Me.Viewer1.Toolbar.ToolStrip.Items.Item(1).Enabled = (Me.Viewer1.Document IsNot Nothing)
    End Sub

    Private Sub ExportDocument()
        ' Opens the export dialog modally, with this form as owner. It passes the report built
        ' during load and the viewer showing it, and the Section report type.
        Dim exportForm As New ExportForm(GrapeCity.ActiveReports.Design.DesignerReportType.Section, Me.report, Me.Viewer1)
        exportForm.ShowDialog(Me)
    End Sub
#End Region

End Class
