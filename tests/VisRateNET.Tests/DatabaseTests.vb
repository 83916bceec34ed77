''' <summary>
''' The local database jobs, through the program's classes on a database made from the shipped
''' schema (the Jet stand-in in stubs/OleDb hands on to SQLite).
''' </summary>
Public Class DatabaseTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test starts on a freshly created
    ''' database.
    ''' </summary>
    Public Sub New()
        TestDatabase.Create()
    End Sub

    ''' <summary>
    ''' Road, segment 1.0 to 1.5, lane and rater are fixed. Id, date, PSC and the rigid flag are
    ''' bound in order to the "?" placeholders.
    ''' </summary>
    Private Shared Sub AddRating(ByVal id As Integer, ByVal rigid As Boolean, ByVal rated As Date, ByVal psc As Integer)
        TestDatabase.Execute("insert into surfacecondition (RatingID, RoadNumber, RoadName, DateRated, BMP, EMP, Lane, Rater, PSC, RigidRatingFlag, t1) values (?, 42, 'Main', ?, 1.0, 1.5, 'NB - Northbound', 'AB', ?, ?, 10)", id, rated, psc, rigid)
    End Sub

    <Fact>
    Public Sub PropertiesSaveAndLoadRoundTrip()
        Dim props As New clsApplicationProperties()
        ' Before any save, T1key already holds the D1 key code as a byte.
        Assert.Equal(CByte(Keys.D1), props.T1key)

        Assert.True(props.SaveProperties("AB", "0.25", 2, 3, 4, False, True, 0, True, "/dev/ttyS0", True,
                                         Keys.D1, Keys.D2, Keys.D3, Keys.D4, Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9, Keys.D0, DBNull.Value, DBNull.Value))

        ' A fresh instance reads from the database, so the checks below test the stored row and
        ' not the saving object.
        Dim loaded As New clsApplicationProperties()
        Assert.Equal(1L, TestDatabase.Scalar("select count(*) from properties"))
        Assert.Equal("AB", loaded.Rater)
        Assert.Equal("0.25", loaded.SegmentLength)
        Assert.Equal(2, loaded.LanesRatedIndex)
        Assert.False(loaded.AutoFillFlag)
        Assert.True(loaded.CoreDistressOnlyFlag)
        Assert.Equal(-1, loaded.AdminUnitLicenseID)
        Assert.Equal("/dev/ttyS0", loaded.SerialPort)
        Assert.Equal(CByte(Keys.D0), loaded.P1key)
        ' P2key was saved as DBNull and reads back as 0.
        Assert.Equal(0, loaded.P2key)
    End Sub

    <Fact>
    Public Sub RoadsExistFollowsTheRoadsTable()
        Dim props As New clsApplicationProperties()
        Assert.True(props.RoadsExist)
        TestDatabase.Execute("drop table roads")
        ' RoadsExist keeps the result of the last check, so the check is rerun after the drop.
        props.DoRoadsExist()
        Assert.False(props.RoadsExist)
    End Sub

    <Fact>
    Public Sub MissingDatabaseFailsAsJetDoes()
        IO.File.Delete(TestDatabase.Path)
        ' The constructor fails with the OleDb exception type, matched by full name, and doesn't
        ' create the file.
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Function() New clsApplicationProperties())
        Assert.Equal("System.Data.OleDb.OleDbException", ex.GetType().FullName)
        Assert.False(IO.File.Exists(TestDatabase.Path))
    End Sub

    <Fact>
    Public Sub FlexibleSaveInsertsTheNextRatingAndMarksTheRoadRated()
        TestDatabase.Execute("insert into roads (RoadNumber, RoadName, BMP, EMP) values (42, 'Main', 0, 3)")
        ' With rating 41 already stored, the save gets RatingID 42, and the in-memory row then
        ' holds 43 for the next save.
        AddRating(41, False, #1/2/2008#, 80)
        Dim data As New clsFlexibleData(New clsApplicationProperties())
        With data.DataSet.Tables(0).Rows(0)
            .Item("RoadNumber") = 42
            .Item("RoadName") = "Main"
            .Item("DateRated") = "3/4/2009"
            .Item("BMP") = 1.5D
            .Item("EMP") = 1.75D
            .Item("Lane") = "NB - Northbound"
            .Item("PSC") = 85
            .Item("t1") = 12
        End With

        data.Save()

        Assert.Equal(42L, TestDatabase.Scalar("select RatingID from surfacecondition where BMP = 1.5 and RigidRatingFlag = 0"))
        Assert.Equal(12.0, TestDatabase.Scalar("select t1 from surfacecondition where RatingID = 42"))
        Assert.Equal(43, data.DataSet.Tables(0).Rows(0)("RatingID"))
        ' Saving also marks the road as rated.
        Assert.Equal(True, TestDatabase.Scalar("select IsRated from roads where RoadNumber = 42"))
    End Sub

    <Fact>
    Public Sub RoadLogLookups()
        TestDatabase.Execute("insert into roads (RoadNumber, RoadName, BMP, EMP) values (42, 'Main', 0, 3), (7, 'Oak', 0, 5)")
        TestDatabase.Execute("insert into referencepoints (ReferencePointNodeID, RoadNumber, Milepost, RoadName) values (100, 42, 1.5, 'Main'), (100, 7, 3.25, 'Oak'), (null, 42, 2, 'Main')")
        TestDatabase.Execute("insert into lastpsc (RoadNumber, FromMilepost, ToMilepost, RatingDate, Lane, PSC, RigidRatingFlag) values (42, 1, 1.5, ?, 'NB', 85, 0)", #1/2/2008#)

        Dim roads As DataTable = RoadsAndReferencePoints.GetRoads()
        ' Road numbers are padded to five digits, in number-name and name-number orders. Road 42
        ' is expected before road 7.
        Assert.Equal({"00042 - Main", "00007 - Oak"}, roads.Rows.Cast(Of DataRow).Select(Function(r) r("NumberName")))
        Assert.Equal("Main - 00042", roads.Rows(0)("NameNumber"))

        Dim points As DataTable = RoadsAndReferencePoints.GetReferencePoints(42)
        ' The point at node 100 keeps its milepost, 1.5, but takes the name of the other road at
        ' that node, Oak. The point with no node keeps its own name. The labels are sorted because
        ' row order isn't asserted.
        Assert.Equal({"1.500 Oak", "2.000 Main"}, points.Rows.Cast(Of DataRow).Select(Function(r) r("RefPoint")).OrderBy(Function(s) s))
        Assert.Equal(1.5, points.Select("RefPoint = '1.500 Oak'")(0)("RefMilepost"))

        Dim pscs As DataTable = RoadsAndReferencePoints.GetPSCs(42)
        ' The description is from-milepost and to-milepost to three places, "Flex" for flag 0, the
        ' PSC and the lane. Only its start is checked.
        Assert.StartsWith("1.000 - 1.500 Flex PSC 85 - NB - ", CStr(pscs.Rows(0)("Desc")))
    End Sub

    <Fact>
    Public Sub EditSegmentDataLoadsOneTypeAndSavesAnEdit()
        AddRating(1, False, #1/2/2008#, 80)
        AddRating(2, False, #3/4/2009#, 70)
        AddRating(3, True, #5/6/2010#, 60)
        Dim flexible As New clsEditSegmentData(False)
        ' False loads the flexible ratings only, newest date first, so rigid rating 3 is left out.
        Assert.Equal({2, 1}, flexible.DataSet.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("RatingID"))))

        ' The Integer overload loads the one rating with that id.
        Dim one As New clsEditSegmentData(1)
        one.DataSet.Tables(0).Rows(0)("PSC") = 95
        one.Save()

        Assert.Equal(95L, TestDatabase.Scalar("select PSC from surfacecondition where RatingID = 1"))
        Assert.Equal(70L, TestDatabase.Scalar("select PSC from surfacecondition where RatingID = 2"))
    End Sub

End Class
