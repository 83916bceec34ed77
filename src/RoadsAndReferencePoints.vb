''' <summary>
''' Reads road, reference point and past rating data from a Jet database in a VisRate folder under
''' the user's application data folder, and returns each result as a DataTable. Every function
''' builds its own command and connection and lets OleDbDataAdapter.Fill open and close that
''' connection. On any error a message box is shown and Nothing is returned instead of a table, so
''' callers must test for Nothing before they read rows.
''' </summary>
Public Class RoadsAndReferencePoints
#Region " Declarations "
    ''' <summary>
    ''' The path is resolved once, when the class is first used, so the database file must sit in
    ''' that folder for the current user.
    ''' </summary>
    Private Shared connectionString As String = String.Format("Provider=Microsoft.Jet.Oledb.4.0;Data Source={0}\VisRate\VisRate_GISMo.mdb", _
    Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))

    Public Enum ByNameOrNumber
        ByName = 0
        ByNumber
    End Enum
#End Region
#Region " Methods "
    Public Shared Function GetRoads() As DataTable
        Dim oleDbSelectCommand As New System.Data.OleDb.OleDbCommand
        Dim Roads As New DataTable("Roads")

        ' NumberName and NameNumber are two display labels with the number padded to five digits,
        ' so road 42 named Main appears as 00042 - Main or Main - 00042.
        oleDbSelectCommand.CommandText = _
            "select RoadNumber, RoadName, BMP, EMP, " & _
            " format(RoadNumber,'00000') & ' - ' & RoadName as NumberName," & _
            " RoadName & ' - ' & format(RoadNumber,'00000') as NameNumber " & _
            "from roads"

        oleDbSelectCommand.CommandType = System.Data.CommandType.Text
        oleDbSelectCommand.Connection = New System.Data.OleDb.OleDbConnection(connectionString)

        Dim oleDbDataAdapter As New OleDb.OleDbDataAdapter(oleDbSelectCommand)

        ' The connection is still closed when it reaches Fill, so Fill opens it and closes it
        ' again afterwards.
        Try
            oleDbDataAdapter.Fill(Roads)
        Catch ex As Exception
            MessageBox.Show("Error getting roads.")
            Roads = Nothing
        End Try

        Return Roads
    End Function
    Public Shared Function GetReferencePoints(ByVal RoadNumber As Integer) As DataTable
        Dim oleDbSelectCommand As New System.Data.OleDb.OleDbCommand
        Dim RefPoints As New DataTable("Roads")

        ' The first half finds the nodes this road shares with other roads and lists the other
        ' roads' rows there, taking the milepost from this road's own row at the same node. The
        ' second half adds this road's points that have no node, giving them ID 0. UNION also
        ' drops rows that are exact duplicates.
        oleDbSelectCommand.CommandText = _
            "select ReferencePointNodeID,cdbl((select milepost from referencepoints where referencepointnodeid = rp.referencepointnodeid and roadnumber = @roadnumber)) as RefMilepost, " & _
            "format((select milepost from referencepoints where referencepointnodeid = rp.referencepointnodeid and roadnumber = @roadnumber),'#0.000') & ' ' & roadName as RefPoint " & _
            "from referencepoints rp where referencepointnodeid in (select referencepointnodeid from referencepoints where roadnumber=@RoadNumber) " & _
            "and RoadNumber <> @RoadNumber " & _
            "union " & _
            "Select 0 as ReferencePointNodeID, Milepost, Format(Milepost, '#0.000')  & ' ' & roadName as RefPoint " & _
            " From ReferencePoints rp " & _
            "Where isNull(rp.ReferencePointNodeID) And RoadNumber = @roadnumber "

        oleDbSelectCommand.CommandType = System.Data.CommandType.Text
        oleDbSelectCommand.Connection = New System.Data.OleDb.OleDbConnection(connectionString)
        oleDbSelectCommand.Parameters.AddWithValue("@RoadNumber", RoadNumber)

        Dim oleDbDataAdapter As New OleDb.OleDbDataAdapter(oleDbSelectCommand)

        Try
            oleDbDataAdapter.Fill(RefPoints)
        Catch ex As Exception
            MessageBox.Show("Error getting reference points.")
            RefPoints = Nothing
        End Try

        Return RefPoints
    End Function
    Public Shared Function GetReferencePointRoads(ByVal ReferencePointNodeID As Integer) As DataTable
        Dim oleDbSelectCommand As New System.Data.OleDb.OleDbCommand
        Dim Roads As New DataTable("Roads")

        ' Returns one row per road that passes through the given node, with that road's milepost
        ' and directions at the node.
        oleDbSelectCommand.CommandText = _
            "select ReferencePointNodeID,RoadNumber,RoadName,Milepost,DirectionAhead,DirectionBack from referencepoints rp where referencepointnodeid = @ReferencePointNodeID "

        oleDbSelectCommand.CommandType = System.Data.CommandType.Text
        oleDbSelectCommand.Connection = New System.Data.OleDb.OleDbConnection(connectionString)
        oleDbSelectCommand.Parameters.AddWithValue("@ReferencePointNodeID", ReferencePointNodeID)

        Dim oleDbDataAdapter As New OleDb.OleDbDataAdapter(oleDbSelectCommand)

        Try
            oleDbDataAdapter.Fill(Roads)
        Catch ex As Exception
            MessageBox.Show("Error getting reference points.")
            Roads = Nothing
        End Try

        Return Roads
    End Function
    Public Shared Function GetPSCs(ByVal RoadNumber As Integer) As DataTable
        Dim oleDbSelectCommand As New System.Data.OleDb.OleDbCommand
        Dim PSCs As New DataTable("PSCs")

        ' Desc joins the milepost range, Rigid or Flex PSC (chosen by RigidRatingFlag), the score,
        ' the lane and the rating date. Rows that share a start milepost list the latest rating
        ' first.
        oleDbSelectCommand.CommandText = _
            "select FromMilepost, " & _
            "format(FromMilepost,'#0.000') & ' - ' & format(ToMilepost,'#0.000') & iif(RigidRatingFlag=True,' Rigid PSC ',' Flex PSC ') & psc & ' - ' & Lane & ' - ' & RatingDate as [Desc] from lastpsc where RoadNumber = @RoadNumber " & _
            "order by FromMilepost,RatingDate desc"

        oleDbSelectCommand.CommandType = System.Data.CommandType.Text
        oleDbSelectCommand.Connection = New System.Data.OleDb.OleDbConnection(connectionString)
        oleDbSelectCommand.Parameters.AddWithValue("@RoadNumber", RoadNumber)

        Dim oleDbDataAdapter As New OleDb.OleDbDataAdapter(oleDbSelectCommand)

        Try
            oleDbDataAdapter.Fill(PSCs)
        Catch ex As Exception
            MessageBox.Show("Error getting previous pscs.")
            PSCs = Nothing
        End Try

        Return PSCs
    End Function
#End Region
End Class
