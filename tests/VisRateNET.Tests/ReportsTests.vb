''' <summary>
''' The reports, each through its form's Load on a database with one flexible and two rigid
''' ratings, read from the text its viewer shows.
''' </summary>
Public Class ReportsTests

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test starts from a fresh database holding
    ''' these three ratings.
    ''' </summary>
    Public Sub New()
        TestDatabase.Create()
        ' The 19 columns match the 19 placeholders, which take the values in order; flexible
        ' ratings fill a1 and a2, and rigid ratings fill pc1 through bu, leaving the other group
        ' null.
        Const Insert As String = "insert into surfacecondition (RatingID, RigidRatingFlag, RoadNumber, RoadName, DateRated, BMP, EMP, Lane, PSC, Rater, Comments, a1, a2, pc1, pc2, pc3, jc1, w, bu) values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        ' A flexible rating from mileposts 1.0 to 1.5 (half a mile), with a1 = 10 and a2 = 0.
        TestDatabase.Execute(Insert, 1, False, 12, "MAIN ST", New DateTime(2024, 5, 1), 1.0, 1.5, "NB", 3, "JOE", "", 10, 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' A rigid rating one mile long, with jc1 = 10 and every other distress 0; w is "1".
        TestDatabase.Execute(Insert, 2, True, 40, "OAK AVE", New DateTime(2024, 5, 2), 0.0, 1.0, "SB", 2, "JOE", "", Nothing, Nothing, 0, 0, 0, 10, "1", 0)
        ' A second rigid rating with w "2" and bu 1, so the rigid reports show two of each row.
        TestDatabase.Execute(Insert, 3, True, 41, "ELM ST", New DateTime(2024, 5, 3), 2.0, 2.5, "SB", 2, "JOE", "", Nothing, Nothing, 0, 0, 0, 0, "2", 1)
    End Sub

    ''' <summary>Shows the form (its Load runs the report) and returns the viewer's text.</summary>
    Private Function ReportText(ByVal f As Form) As String
        f.Show()
        ' DoEvents lets Load and the report run before the text is read.
        Application.DoEvents()
        ' Single fails the test if the viewer holds no TextBox or more than one.
        Return Viewer(f).Controls.OfType(Of TextBox)().Single().Text
    End Function

    Private Function Viewer(ByVal f As Form) As GrapeCity.ActiveReports.Viewer.Win.Viewer
        Return f.Controls.OfType(Of GrapeCity.ActiveReports.Viewer.Win.Viewer)().Single()
    End Function

    ''' <summary>The words of the report line that holds text.</summary>
    Private Function LineWith(ByVal report As String, ByVal text As String) As String()
        ' Single also fails if no line or more than one line contains the text, so each caller
        ' picks a date or label found on only one line.
        Dim line As String = report.Split({vbCrLf}, StringSplitOptions.None).Single(Function(l) l.Contains(text))
        ' Removing empty entries collapses the column padding, so a blank column drops out of the
        ' array instead of appearing as an empty word.
        Return line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    <Fact>
    Public Sub FlexibleSummaryInFeetShowsAlligatorQuantity()
        Using f As New frmDG("R_FLEX")
            Dim report As String = ReportText(f)
            Assert.Contains("MAIN ST", report)
            ' 0.5 mile x 5280 x 2 x 10 %
            Assert.Equal({"05/01/2024", "1.000", "1.500", "NB", "3", "528"}, LineWith(report, "05/01/2024"))
        End Using
    End Sub

    <Fact>
    Public Sub FlexibleSummaryInPercentBlanksZeros()
        Using f As New frmDG("FLEX")
            ' a2 = 0 prints blank; a1 = 10 shows.
            Assert.Equal({"05/01/2024", "1.000", "1.500", "NB", "3", "10"}, LineWith(ReportText(f), "05/01/2024"))
        End Using
    End Sub

    <Fact>
    Public Sub RigidSummaryInFeetShowsJointSpallingQuantity()
        Using f As New frmDG("R_RIGID")
            Dim report As String = ReportText(f)
            Assert.Contains("OAK AVE", report)
            Assert.Contains("ELM ST", report)
            ' One mile x 460 x 2.5 with no cracking, 10 % of it.
            Assert.Equal({"05/02/2024", "0.000", "1.000", "SB", "2", "115"}, LineWith(report, "05/02/2024"))
        End Using
    End Sub

    <Fact>
    Public Sub FlexibleConditionInFeetShowsOneLinePerDistressType()
        ' Sets t1 = 10, which gives 264 feet of transverse cracking over the half mile, and cs1 =
        ' 50; the other new columns are set to 0.
        TestDatabase.Execute("update surfacecondition set a3 = 0, l1 = 0, l2 = 0, l3 = 0, t1 = 10, t2 = 0, t3 = 0, p1 = 0, p2 = 0, p3 = 0, cs1 = 50 where RatingID = 1")
        Using f As New cndFlexible(False)
            Dim report As String = ReportText(f)
            Assert.Contains("Distresses displayed in rounded feet collected", report)
            Assert.Equal({"Alligator", "528"}, LineWith(report, "Alligator"))
            ' Crack seal is a share of all the cracking, 528 feet of alligator and 264 of transverse.
            Assert.Equal({"Crack", "Seal", "396"}, LineWith(report, "Crack Seal"))
            ' With a3, l1 through l3 and the other columns at 0, the Edge Condition line shows
            ' only its label.
            Assert.Equal({"Edge", "Condition"}, LineWith(report, "Edge Condition"))
        End Using
    End Sub

    <Fact>
    Public Sub RigidConditionHasEightRowsPerRating()
        Using f As New cndRigid(True)
            ' Each line is rejoined with single spaces, so multi-word labels such as "Joint &
            ' Crack Spalling" match despite the column padding.
            Dim rows As List(Of String) = ReportText(f).Split({vbCrLf}, StringSplitOptions.None).Select(Function(l) String.Join(" ", l.Split({" "c}, StringSplitOptions.RemoveEmptyEntries))).ToList()
            For Each distress As String In {"Cracking", "Joint & Crack Spalling", "Pumping & Blowing", "Faulting & Settlement", "Patching", "Ravelling", "Wear", "Blow Ups"}
                ' There is one row for each of the two rigid ratings.
                Assert.Equal(2, rows.Where(Function(r) r.StartsWith(distress)).Count())
            Next
            ' The Wear rows carry the w values 1 and 2 of ratings 2 and 3.
            Assert.Equal({"Wear 1", "Wear 2"}, rows.Where(Function(r) r.StartsWith("Wear")))
        End Using
    End Sub

    <Fact>
    Public Sub ExportWritesTheReportRows()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "visrate-export-test.xml")
        ' The old file is removed first, so output left by an earlier run cannot pass the checks.
        IO.File.Delete(file)
        Using f As New frmDG("R_RIGID")
            ReportText(f)
            ' The export button opens ExportForm modally: fill in the file and press Export.
            Answer(Function(dlg) TypeOf dlg Is ExportForm, Sub(dlg)
                                                               dlg.Controls("txtFile").Text = file
                                                               CType(dlg.Controls("btnExport"), Button).PerformClick()
                                                           End Sub)
            Viewer(f).Toolbar.ToolStrip.Items(1).PerformClick()
        End Using
        Dim xml As String = IO.File.ReadAllText(file)
        Assert.Contains("<Data ss:Type=""String"">OAK AVE</Data>", xml)
        ' 115 is the joint spalling quantity that the R_RIGID summary shows.
        Assert.Contains("<Data ss:Type=""Number"">115</Data>", xml)
    End Sub

End Class
