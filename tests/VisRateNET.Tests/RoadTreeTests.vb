''' <summary>
''' The road network tree on the main window and the reference point diagram it opens.
''' </summary>
Public Class RoadTreeTests

    Public Sub New()
        TestDatabase.Create()
        ' Road 42 runs from milepost 0 to 3, and road 7 from 0 to 5.
        TestDatabase.Execute("insert into roads (RoadNumber, RoadName, BMP, EMP) values (42, 'Main', 0, 3), (7, 'Oak', 0, 5)")
        ' Node 100 joins Main at 1.5 (north and south) and Oak at 3.25 (east and west); the third
        ' point has no node.
        TestDatabase.Execute("insert into referencepoints (ReferencePointNodeID, RoadNumber, Milepost, RoadName, DirectionAhead, DirectionBack) values (100, 42, 1.5, 'Main', 'N', 'S'), (100, 7, 3.25, 'Oak', 'E', 'W'), (null, 42, 2, 'Main', null, null)")
        TestDatabase.Execute("insert into lastpsc (RoadNumber, FromMilepost, ToMilepost, RatingDate, Lane, PSC, RigidRatingFlag) values (42, 1, 1.5, ?, 'NB', 85, 0)", #1/2/2008#)
    End Sub

    <Fact>
    Public Sub TreeListsRoadsWithTheirReferencePointsAndPSCs()
        Using f As New frmMain()
            Dim tv As TreeView = CType(f.Controls.Find("tvRoads", True)(0), TreeView)
            ' The roads are sorted by number, which is padded to five digits, with mileposts shown
            ' to three decimals.
            Assert.Equal({"00007 - Oak from MP 0.000 to MP 5.000", "00042 - Main from MP 0.000 to MP 3.000"}, tv.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))

            Dim main As RoadNode = CType(tv.Nodes(1), RoadNode)
            Assert.Equal(42, main.RoadNumber)
            Dim children As RoadNode() = main.Nodes.Cast(Of RoadNode).ToArray()
            ' The reference points are sorted by milepost; the point at node 100 is captioned with
            ' the other road there, Oak.
            Assert.Equal({"1.500 Oak", "2.000 Main"}, children.Take(2).Select(Function(n) n.Text))
            ' The null node ID reads as 0.
            Assert.Equal({100, 0}, children.Take(2).Select(Function(n) n.ReferencePointNodeID))
            Assert.Equal(1.5D, children(0).BMP)
            ' The PSC from lastpsc follows the two reference points.
            Assert.Equal(RoadNode.Type.SurfaceCondition, children(2).NodeType)
            Assert.StartsWith("1.000 - 1.500 Flex PSC 85 - NB - ", children(2).Text)

            ' Choosing by-name re-sorts the roads with the name first.
            CType(f.Controls.Find("rbByName", True)(0), RadioButton).Checked = True
            Assert.Equal({"Main - 00042 from MP 0.000 to MP 3.000", "Oak - 00007 from MP 0.000 to MP 5.000"}, tv.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        End Using
    End Sub

    <Fact>
    Public Sub FindRoadMatchesANumberTypedWithOrWithoutItsZeros()
        Using f As New frmFindRoad()
            f.Show()
            f.txtSearch.ForeColor = Drawing.Color.Black
            For Each typed As String In {"42", "0004"}
                f.txtSearch.Text = typed
                ' Both "42" and "0004" find only 00042, so the padded number is matched from its
                ' start and road 00007 never matches.
                Assert.Equal({"00042 - Main"}, f.lstRoads.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("roadByNum"))))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub RefStickCaptionsTheRoadsMeetingAtTheNode()
        Using f As New frmRefStick(100)
            Dim compass As RPCompass = f.Controls.OfType(Of RPCompass)().Single()
            Assert.Equal("00042 - Main", compass.CaptionNorth)
            Assert.Equal("00042 - Main", compass.CaptionSouth)
            Assert.Equal("00007 - Oak", compass.CaptionEast)
            Assert.Equal("00007 - Oak", compass.CaptionWest)
            ' A direction that no road uses gets an empty caption.
            Assert.Equal("", compass.CaptionNE)
        End Using
    End Sub

End Class
