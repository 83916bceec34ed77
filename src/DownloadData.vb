' Calls a WCF service to check a user, fetch download filters and copy road data into a local Jet
' database. Each function builds a client from the "BasicHttpBinding_IVisRateService"
' configuration, encrypts the user ID and password with Crypto.EncryptString128Bit, makes its
' calls, and then closes or aborts the client in Finally. DownloadRoadLog fetches three DataSets
' and empties the roads, LastPSC and ReferencePoints tables of VisRate_GISMo.mdb in the
' application-data folder. It then inserts the fetched rows through data adapters with generated
' INSERT commands. Failures are shown in message boxes instead of thrown, and they end in a False
' or Nothing result.
Imports System.ServiceModel
Imports System.Data.OleDb

Public Class DownloadData


    ''' <summary>
    ''' Returns True only after all three tables are refilled. Every failure path either returns
    ''' False explicitly or leaves through a Catch, after which the function returns the Boolean
    ''' default, False. The three filters pass unchanged to GetRoadLog.
    ''' </summary>
    Public Shared Function DownloadRoadLog(ByVal adminID As Integer, ByVal userID As String, ByVal password As String, ByVal groupFilter As String, ByVal distFilter As String, ByVal ffcFilter As String) As Boolean

        Dim endpoint As EndpointAddress
        endpoint = New EndpointAddress("http://www.services.example/wcf_gismo/service.svc")

        Dim client As VisRateServiceClient
        client = New VisRateServiceClient("BasicHttpBinding_IVisRateService")


        Try
            Dim encUserid As String = Crypto.EncryptString128Bit(userID, "ENCRYPTION_KEY_PLACEHOLDER")
            Dim encPassword As String = Crypto.EncryptString128Bit(password, "ENCRYPTION_KEY_PLACEHOLDER")

            Dim ds_roads As DataSet

            ' All three service calls finish before any local delete runs, so a communication
            ' error or timeout here leaves the local tables as they were.
            ds_roads = client.GetRoadLog(adminID, encUserid, encPassword, groupFilter, distFilter, ffcFilter)

            Dim ds_lastPSC As DataSet
            ds_lastPSC = client.GetLastPSC(adminID, encUserid, encPassword)

            Dim ds_ReferencePoints As DataSet
            ds_ReferencePoints = client.GetReferencePoints(adminID, encUserid, encPassword)

            ' One command object serves all three deletes: its CommandText is swapped between
            ' them, and its connection is opened and closed around each one.
            Dim oledb_cmd As New OleDbCommand("delete from roads")
            oledb_cmd.Connection = New OleDbConnection("Provider=Microsoft.Jet.Oledb.4.0;Data Source=" & System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\VisRate\VisRate_GISMo.mdb")
            oledb_cmd.Connection = New OleDbConnection("Provider=Microsoft.Jet.Oledb.4.0;Data Source=" & System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\VisRate\VisRate_GISMo.mdb")

            oledb_cmd.CommandType = CommandType.Text

            ' Each delete has its own handler. A failed delete shows a message and ends the
            ' download with False, so nothing is inserted on top of the old rows. Finally closes the
            ' shared connection so the next Open can succeed.
            Try
                oledb_cmd.Connection.Open()
                oledb_cmd.ExecuteNonQuery()
            Catch delExcp As Exception
                MessageBox.Show("Error deleting roads")
                Return False
            Finally
                oledb_cmd.Connection.Close()
            End Try

            ' Try to delete last PSCs
            oledb_cmd.CommandText = "delete from LastPSC"
            Try
                oledb_cmd.Connection.Open()
                oledb_cmd.ExecuteNonQuery()
            Catch delExcp As Exception
                MessageBox.Show("Error deleting last PSCs")
                Return False
            Finally
                oledb_cmd.Connection.Close()
            End Try

            ' Try to delete reference points
            oledb_cmd.CommandText = "delete from ReferencePoints"
            Try
                oledb_cmd.Connection.Open()
                oledb_cmd.ExecuteNonQuery()
            Catch delExcp As Exception
                MessageBox.Show("Error deleting reference points.")
                Return False
            Finally
                oledb_cmd.Connection.Close()
            End Try

            ' A second command, on its own connection, becomes each adapter's select command.
            ' OleDbCommandBuilder generates the INSERT from this column list, and the adapter
            ' opens and closes the connection itself during Update.
            Dim cmd As New OleDbCommand("select roadnumber,roadname,bmp,emp from roads")
            cmd.Connection = New OleDbConnection("Provider=Microsoft.Jet.Oledb.4.0;Data Source=" & System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\VisRate\VisRate_GISMo.mdb")
            cmd.CommandType = CommandType.Text

            Dim da As New OleDbDataAdapter(cmd)
            Dim cb As New OleDbCommandBuilder(da)
            da.InsertCommand = cb.GetInsertCommand()

            ' Insert into roads table
            Dim dt_roads As New DataTable
            ' Columns added by name alone are String columns, so each value travels as text and
            ' the provider converts it on insert. Rows added with Rows.Add are in the Added state,
            ' which is what makes Update send each of them through InsertCommand.
            With dt_roads.Columns
                .Add("RoadNumber")
                .Add("RoadName")
                .Add("BMP")
                .Add("EMP")
            End With

            ' Only the first table of each returned DataSet is read. An empty table inserts
            ' nothing, which leaves the local table empty because its delete has already run.
            For Each dr As DataRow In ds_roads.Tables(0).Rows

                Dim drNew As DataRow = dt_roads.NewRow
                drNew("RoadNumber") = dr("RoadNumber")
                drNew("RoadName") = dr("RoadName")
                drNew("EMP") = dr("EMP")
                drNew("BMP") = dr("BMP")
                dt_roads.Rows.Add(drNew)
            Next

            ' An insert failure goes to the outer generic handler after the deletes have run, so
            ' the local tables can be left empty or partly filled while the function returns
            ' False.
            da.Update(dt_roads)

            ' Insert into lastPSC table
            cmd.CommandText = "select roadnumber,frommilepost,tomilepost,ratingdate,lane,psc,rigidratingflag from lastPSC"
            ' The shared cmd text is changed before the new adapter and builder are made, so the
            ' generated INSERT targets LastPSC and not roads.
            da = New OleDbDataAdapter(cmd)
            cb = New OleDbCommandBuilder(da)
            da.InsertCommand = cb.GetInsertCommand()


            Dim dt_lastPSC As New DataTable
            With dt_lastPSC.Columns
                .Add("RoadNumber")
                .Add("FromMilepost")
                .Add("ToMilepost")
                .Add("RatingDate")
                .Add("Lane")
                .Add("PSC")
                .Add("RigidRatingFlag")
            End With

            For Each dr As DataRow In ds_lastPSC.Tables(0).Rows

                Dim drNew As DataRow = dt_lastPSC.NewRow
                drNew("RoadNumber") = dr("RoadNumber")
                drNew("FromMilepost") = dr("FromMilepost")
                drNew("ToMilepost") = dr("ToMilepost")
                drNew("RatingDate") = dr("RatingDate")
                drNew("Lane") = dr("Lane")
                drNew("PSC") = dr("PSC")
                drNew("RigidRatingFlag") = dr("RigidRatingFlag")
                dt_lastPSC.Rows.Add(drNew)
            Next

            da.Update(dt_lastPSC)

            ' Insert into ReferencePoints table
            cmd.CommandText = "select ReferencePointNodeID,RoadNumber,Milepost,RoadName,DirectionAhead,DirectionBack from ReferencePoints"
            da = New OleDbDataAdapter(cmd)
            cb = New OleDbCommandBuilder(da)
            da.InsertCommand = cb.GetInsertCommand()


            Dim dt_referencePoints As New DataTable
            With dt_referencePoints.Columns
                .Add("ReferencePointNodeID")
                .Add("RoadNumber")
                .Add("Milepost")
                .Add("RoadName")
                .Add("DirectionAhead")
                .Add("DirectionBack")
            End With

            For Each dr As DataRow In ds_ReferencePoints.Tables(0).Rows

                Dim drNew As DataRow = dt_referencePoints.NewRow
                drNew("RoadNumber") = dr("RoadNumber")
                drNew("Milepost") = dr("Milepost")
                drNew("ReferencePointNodeID") = dr("ReferencePointNodeID")
                drNew("RoadName") = dr("RoadName")
                drNew("DirectionAhead") = dr("DirectionAhead")
                drNew("DirectionBack") = dr("DirectionBack")
                dt_referencePoints.Rows.Add(drNew)
            Next

            da.Update(dt_referencePoints)
            Return True

        Catch ex As System.ServiceModel.CommunicationException
            ' CommunicationException and TimeoutException are caught before the general Exception
            ' handler, which would otherwise match them first.
            MessageBox.Show("Error Communicating with Server")
        Catch ex As System.TimeoutException
            MessageBox.Show("Timeout occurred connecting to Server")
        Catch ex As Exception
            MessageBox.Show("An unknown error has occured while communicating with server." & vbCrLf & "Full Error: " & vbCrLf & ex.ToString)
        Finally
            ' A channel faulted by a failed call cannot be closed, only aborted.
            If client.State = CommunicationState.Faulted Then client.Abort() Else client.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns the service's verdict, or False when encryption or the call throws. A False result
    ''' alone therefore does not tell a rejected login from a failure.
    ''' </summary>
    Public Shared Function ValidateUser(ByVal adminID As Integer, ByVal userID As String, ByVal password As String) As Boolean
        Dim endpoint As EndpointAddress
        endpoint = New EndpointAddress("http://www.services.example/wcf_gismo/service.svc")

        Dim client As VisRateServiceClient
        client = New VisRateServiceClient("BasicHttpBinding_IVisRateService")

        Dim res As Boolean = False
        Try
            Dim encUserid As String = Crypto.EncryptString128Bit(userID, "ENCRYPTION_KEY_PLACEHOLDER")
            Dim encPassword As String = Crypto.EncryptString128Bit(password, "ENCRYPTION_KEY_PLACEHOLDER")

            res = client.ValidateUser(adminID, encUserid, encPassword)

        Catch ex As Exception
            MessageBox.Show(String.Format("Error Message: {0}" & vbCrLf & vbCrLf & "Inner Exception:{1}", ex.Message, ex.InnerException), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' A channel faulted by a failed call cannot be closed, only aborted.
            If client.State = CommunicationState.Faulted Then client.Abort() Else client.Close()
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Returns the filter DataSet, or Nothing after the error message has been shown, so callers
    ''' check for Nothing before reading any tables.
    ''' </summary>
    Public Shared Function GetFilters(ByVal adminID As Integer, ByVal userID As String, ByVal password As String) As DataSet
        Dim endpoint As EndpointAddress
        endpoint = New EndpointAddress("http://www.services.example/wcf_gismo/service.svc")

        Dim client As VisRateServiceClient
        client = New VisRateServiceClient("BasicHttpBinding_IVisRateService")

        Dim ds As DataSet = Nothing
        Try
            Dim encUserid As String = Crypto.EncryptString128Bit(userID, "ENCRYPTION_KEY_PLACEHOLDER")
            Dim encPassword As String = Crypto.EncryptString128Bit(password, "ENCRYPTION_KEY_PLACEHOLDER")

            ds = client.GetDownloadFilters(adminID, encUserid, encPassword)

        Catch ex As Exception
            MessageBox.Show(String.Format("An error occurred retrieving the download filters. {0}", ex), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' A channel faulted by a failed call cannot be closed, only aborted.
            If client.State = CommunicationState.Faulted Then client.Abort() Else client.Close()
        End Try
        Return ds
    End Function
End Class
