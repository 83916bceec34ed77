' Uploads locally stored surface-condition ratings from an Access database in the user's
' application data folder to the VisRate service. Unsent rows are read first and their text codes
' are converted to numbers. Each row is stamped with an import number built from an upload key,
' which GetUploadKey reads from the Properties table and SetUploadKey creates only when none
' exists. The rows are then sent in batches, and each rating's outcome is collected in an
' in-memory log. That log is written back only after every batch has been sent, so a rating that
' failed or was never confirmed stays unsent and is picked up again next time. GetAllRatingRecords
' reads every rating without any conversion.
Imports System.Data.OleDb
Imports System.ServiceModel
Imports System.Environment

Public Class UploadData
    ''' <summary>
    ''' This event is raised once after each batch. Since it is Shared, handlers attach to the
    ''' class, not to an instance.
    ''' </summary>
    Public Shared Event RecordsProcessed(ByVal recordsProcessed As Integer, ByVal totalRecords As Integer)
    Public Shared Event ProcessingError(ByVal err As String)

    ''' <summary>
    ''' Sends every rating whose synchFinished is False in batches, then writes each rating's
    ''' outcome back to the local database. Exceptions are reported in a message box and are not
    ''' rethrown. Returns True once every outcome is written, False when a handler caught a failure.
    ''' </summary>
    Public Shared Function UploadSurfaceConditions(ByVal adminID As Integer, ByVal userID As String, ByVal password As String) As Boolean
        Dim endpoint As System.ServiceModel.EndpointAddress
        Dim client As VisRateServiceClient

        endpoint = New System.ServiceModel.EndpointAddress("http://www.apps.example/wcf_gismo/service.svc")
        ' The client is built only from the named endpoint configuration. The Finally block is
        ' what closes or aborts it on every path.
        client = New VisRateServiceClient("BasicHttpBinding_IVisRateService")
        Try
            ' An existing key is reused, so repeated uploads give the same ratings the same import
            ' numbers. GetUploadKey returns Nothing both for a null key and for any read error.
            ' SetUploadKey rethrows its failures, and they land in the generic handler below.
            Dim uploadKey = GetUploadKey()
            If uploadKey Is Nothing Then
                uploadKey = SetUploadKey()
            End If
            ' Only the encrypted credentials are sent to the service. The plain userID is still
            ' used later inside ImportNumber.
            Dim encUserID = Crypto.EncryptString128Bit(userID, "YOUR_ENCRYPTION_KEY")
            Dim encPassword = Crypto.EncryptString128Bit(password, "YOUR_ENCRYPTION_KEY")
            ' Only ratings not yet confirmed are read, so ratings that failed earlier are sent
            ' again.
            Dim oleCMD As New OleDbCommand("SELECT SurfaceCondition.RatingID, SurfaceCondition.RoadNumber, SurfaceCondition.RoadName, SurfaceCondition.BMP, SurfaceCondition.EMP, SurfaceCondition.DateRated, lane, SurfaceCondition.RigidRatingFlag, SurfaceCondition.Comments, SurfaceCondition.Rater, SurfaceCondition.PSC, SurfaceCondition.r3, SurfaceCondition.r2, SurfaceCondition.r1, SurfaceCondition.a3, SurfaceCondition.a2, SurfaceCondition.a1, SurfaceCondition.l3, SurfaceCondition.l2, SurfaceCondition.l1, SurfaceCondition.t3, SurfaceCondition.t2, SurfaceCondition.t1, SurfaceCondition.rv3, SurfaceCondition.rv2, SurfaceCondition.rv1, SurfaceCondition.f3, SurfaceCondition.f2, SurfaceCondition.f1, SurfaceCondition.p3, SurfaceCondition.p2, SurfaceCondition.p1, SurfaceCondition.cw3, SurfaceCondition.cw2, SurfaceCondition.cw1, SurfaceCondition.sh3, SurfaceCondition.sh2, SurfaceCondition.sh1, SurfaceCondition.bc3, SurfaceCondition.bc2, SurfaceCondition.bc1, SurfaceCondition.ec3, SurfaceCondition.ec2, SurfaceCondition.ec1, SurfaceCondition.cs3, SurfaceCondition.cs2, SurfaceCondition.cs1, SurfaceCondition.pc3, SurfaceCondition.pc2, SurfaceCondition.pc1, SurfaceCondition.jc3, SurfaceCondition.jc2, SurfaceCondition.jc1, SurfaceCondition.pb3, SurfaceCondition.pb2, SurfaceCondition.pb1, SurfaceCondition.fs3, SurfaceCondition.fs2, SurfaceCondition.fs1, SurfaceCondition.cp3, SurfaceCondition.cp2, SurfaceCondition.cp1, SurfaceCondition.rrv3, SurfaceCondition.rrv2, SurfaceCondition.rrv1, SurfaceCondition.bu, SurfaceCondition.w FROM SurfaceCondition WHERE synchFinished=False")
            oleCMD.Connection = New OleDbConnection("Provider=Microsoft.Jet.Oledb.4.0;Data Source=" & GetFolderPath(SpecialFolder.ApplicationData) & "\VisRate\VisRate_GISMo.mdb")
            oleCMD.CommandType = CommandType.Text
            Dim oleDA As New OleDbDataAdapter(oleCMD)
            Dim dt As New DataTable("ratings")
            oleDA.Fill(dt)
            Dim laneTypes As New DataTable
            ' The same adapter and connection are reused with new text to load the laneType lookup
            ' table.
            oleDA.SelectCommand.CommandText = "select * from laneType"
            oleDA.Fill(laneTypes)
            ' These columns are added without a type, so they hold strings. They stay DBNull
            ' unless one of the steps below sets them.
            dt.Columns.Add("w1")
            dt.Columns.Add("w2")
            dt.Columns.Add("w3")
            dt.Columns.Add("ImportNumber")
            For Each dr As DataRow In dt.Rows
                ' Rating w becomes a one-hot flag, matched case-insensitively. For example, "Med"
                ' sets w2 to 1 and leaves w1 and w3 null. Any other text sets none of the three,
                ' and the original w column is sent unchanged.
                If dr("w") IsNot DBNull.Value Then
                    Select Case dr("w").ToString.ToLower
                        Case "low"
                            dr("w1") = 1
                        Case "med"
                            dr("w2") = 1
                        Case "high"
                            dr("w3") = 1
                    End Select
                End If

                ' f1 to f3 and rv1 to rv3 are each overwritten in place: loc becomes 1, whl
                ' becomes 2, lan becomes 3, and any other non-null text becomes DBNull. For
                ' example, "WHL" is lowered to "whl" and stored as 2.
                If dr("f1") IsNot DBNull.Value Then
                    Select Case dr("f1").ToString.ToLower
                        Case "loc"
                            dr("f1") = 1
                        Case "whl"
                            dr("f1") = 2
                        Case "lan"
                            dr("f1") = 3
                        Case Else
                            dr("f1") = DBNull.Value
                    End Select
                End If
                If dr("f2") IsNot DBNull.Value Then
                    Select Case dr("f2").ToString.ToLower
                        Case "loc"
                            dr("f2") = 1
                        Case "whl"
                            dr("f2") = 2
                        Case "lan"
                            dr("f2") = 3
                        Case Else
                            dr("f2") = DBNull.Value
                    End Select
                End If
                If dr("f3") IsNot DBNull.Value Then
                    Select Case dr("f3").ToString.ToLower
                        Case "loc"
                            dr("f3") = 1
                        Case "whl"
                            dr("f3") = 2
                        Case "lan"
                            dr("f3") = 3
                        Case Else
                            dr("f3") = DBNull.Value
                    End Select
                End If
                If dr("rv1") IsNot DBNull.Value Then
                    Select Case dr("rv1").ToString.ToLower
                        Case "loc"
                            dr("rv1") = 1
                        Case "whl"
                            dr("rv1") = 2
                        Case "lan"
                            dr("rv1") = 3
                        Case Else
                            dr("rv1") = DBNull.Value
                    End Select
                End If
                If dr("rv2") IsNot DBNull.Value Then
                    Select Case dr("rv2").ToString.ToLower
                        Case "loc"
                            dr("rv2") = 1
                        Case "whl"
                            dr("rv2") = 2
                        Case "lan"
                            dr("rv2") = 3
                        Case Else
                            dr("rv2") = DBNull.Value
                    End Select
                End If
                If dr("rv3") IsNot DBNull.Value Then
                    Select Case dr("rv3").ToString.ToLower
                        Case "loc"
                            dr("rv3") = 1
                        Case "whl"
                            dr("rv3") = 2
                        Case "lan"
                            dr("rv3") = 3
                        Case Else
                            dr("rv3") = DBNull.Value
                    End Select
                End If
                'look up lane type id by lane code
                For Each laneRow As DataRow In laneTypes.Rows
                    ' Matches on the first two characters of the stored lane; a shorter or null lane
                    ' is compared whole. When nothing matches, the lane text is kept.
                    If laneRow("LaneCode") = Left(dr("lane").ToString, 2) Then
                        ' Exit For keeps the first matching lane type, so if laneType repeats a
                        ' code, the earlier row wins.
                        dr("lane") = laneRow("LaneTypeID")
                        Exit For
                    End If
                Next
                ' CInt turns True or -1 into -1, so a set flag becomes 1 and a clear one stays 0.
                ' A null flag makes CInt throw, which ends the whole upload in the generic
                ' handler.
                dr("RigidRatingFlag") = CInt(dr("RigidRatingFlag")) * -1
                ' For example, key K, user u and RatingID 42 give "K-u-42". The number is unique
                ' per rating for as long as the key is unchanged.
                dr("ImportNumber") = String.Format("{0}-{1}-{2}", uploadKey, userID, dr("RatingID"))
            Next
            ' Clone copies the schema, including the added columns and the "ratings" name, but no
            ' rows. Each batch therefore has the same shape as the full table.
            Dim dtCopy = dt.Clone

            ' The inner For runs from prevPage to prevPage + pageSize inclusive and leaves
            ' prevPage one past its end. Starting at 0, it takes indexes 0 to 25 and exits with
            ' prevPage at 26, where the next batch begins, so no row is repeated or skipped.
            Dim pageSize = 25

            Dim prevPage = 0
            ' RatingID is the primary key, so Rows.Find can locate each rating's entry. A
            ' duplicate RatingID in the batch would make Rows.Add throw.
            Dim processedLog As New DataTable
            With processedLog.Columns
                .Add("RatingID")
                .Add("synchFinished")
                .Add("synchError")
            End With
            processedLog.PrimaryKey = New DataColumn() {processedLog.Columns("RatingID")}
            While prevPage < dt.Rows.Count
                dtCopy.Rows.Clear()
                For prevPage = prevPage To prevPage + pageSize
                    ' This guard stops the last batch from indexing past the final row.
                    If prevPage < dt.Rows.Count Then
                        dtCopy.ImportRow(dt.Rows(prevPage))
                        Dim newProcessedLogEntry = processedLog.NewRow
                        newProcessedLogEntry("RatingID") = dt.Rows(prevPage)("RatingID")
                        newProcessedLogEntry("synchFinished") = False
                        newProcessedLogEntry("synchError") = DBNull.Value
                        processedLog.Rows.Add(newProcessedLogEntry)
                    End If
                Next
                ' Each batch is one service call. An empty array means the whole batch was
                ' accepted. A Nothing result makes Length throw, which sends the upload to the
                ' generic handler.
                Dim procErr = client.UploadSurfaceCondition(adminID, encUserID, encPassword, dtCopy)
                If procErr.Length < 1 Then
                    For Each dr As DataRow In dtCopy.Rows
                        processedLog.Rows.Find(dr("RatingID"))("synchFinished") = True
                    Next
                    ' The jump skips the per-row scan but still reaches the progress event.
                    GoTo NoError
                End If
                ' For each row, the error list is scanned in order and the first relevant entry
                ' wins. A pre-processing entry fails every row with its message. Any other entry
                ' fails only the row whose RatingID text equals its ID. Rows with no entry count
                ' as finished.
                For Each dr As DataRow In dtCopy.Rows
                    Dim foundError = False
                    For i = 0 To procErr.Length - 1
                        If procErr(i).IsPreProcessingError Then
                            processedLog.Rows.Find(dr("RatingID"))("synchFinished") = False
                            processedLog.Rows.Find(dr("RatingID"))("synchError") = procErr(i).PreProcessingErrorMessage
                            foundError = True
                            Exit For
                        Else
                            If procErr(i).ID = dr("RatingID").ToString Then
                                processedLog.Rows.Find(dr("RatingID"))("synchFinished") = False
                                processedLog.Rows.Find(dr("RatingID"))("synchError") = procErr(i).ErrorMessage
                                foundError = True
                                Exit For
                            End If
                        End If
                    Next
                    If Not foundError Then
                        processedLog.Rows.Find(dr("RatingID"))("synchFinished") = True
                    End If
                Next
NoError:
                ' With 30 rows, the first batch reports (26, 30). The second leaves prevPage at
                ' 52, which Math.Min caps, so it reports (30, 30).
                RaiseEvent RecordsProcessed(Math.Min(prevPage, dt.Rows.Count), dt.Rows.Count)
            End While
            ' Added rows would need an InsertCommand, which is not set here. Accepting and then
            ' marking every row Modified makes the adapter run the UpdateCommand for each rating
            ' instead.
            processedLog.AcceptChanges()
            For Each dr As DataRow In processedLog.Rows
                dr.SetModified()
            Next

            ' OleDb with Jet binds parameters by position, not by name, so the three Add calls
            ' must stay in the same order as the placeholders in this SQL.
            Dim oleUpdate As OleDbCommand = New OleDbCommand("update surfacecondition set synchFinished=@finished,synchError=@error where RatingID=@id", _
               New OleDbConnection("Provider=Microsoft.Jet.Oledb.4.0;Data Source=" & GetFolderPath(SpecialFolder.ApplicationData) & "\VisRate\VisRate_GISMo.mdb"))
            oleUpdate.Parameters.Add("@finished", OleDbType.Boolean)
            oleUpdate.Parameters("@finished").SourceColumn = "synchFinished"
            oleUpdate.Parameters.Add("@error", OleDbType.VarChar, 255)
            oleUpdate.Parameters("@error").SourceColumn = "synchError"
            oleUpdate.Parameters.Add("@id", OleDbType.Integer)
            oleUpdate.Parameters("@id").SourceColumn = "RatingID"

            Dim daUpdate As New OleDbDataAdapter
            daUpdate.UpdateCommand = oleUpdate
            ' The adapter opens and closes the connection itself. Rows set to True drop out of the
            ' next select, while failed rows keep False and store the server's message.
            daUpdate.Update(processedLog)
            Return True

        Catch ex As System.ServiceModel.CommunicationException
            ' No local row is updated when any batch throws, even if earlier batches were already
            ' accepted. Those ratings are sent again later with the same ImportNumber.
            MessageBox.Show("Error Communicating with Server")
        Catch ex As System.TimeoutException
            MessageBox.Show("Timeout occurred connecting to Server")
        Catch ex As Exception
            MessageBox.Show("Error")
        Finally
            ' A channel faulted by a failed call cannot be closed, only aborted.
            If client.State = CommunicationState.Faulted Then client.Abort() Else client.Close()
        End Try
    End Function
    ''' <summary>
    ''' The key is the current date as MMddyy followed by the time as HH:mm:ss. For example, at
    ''' 14:05:09 it ends in "14:05:09". With no WHERE clause, every Properties row gets
    ''' UploadStarted and the new key.
    ''' </summary>
    Private Shared Function SetUploadKey()
        Dim _uploadKey As Object
        _uploadKey = Format(Now, "MMddyy") & Format(Now, "HH:mm:ss")
        Dim oleCMD As New OleDbCommand("update properties set UploadStarted=True,UploadKey=@key", _
               New OleDbConnection("Provider=Microsoft.Jet.Oledb.4.0;Data Source=" & GetFolderPath(SpecialFolder.ApplicationData) & "\VisRate\VisRate_GISMo.mdb"))

        ' The name given here is not used for matching; the single value simply fills the only
        ' placeholder.
        oleCMD.Parameters.AddWithValue("@key", _uploadKey)

        Try
            ' Close in the Finally block runs even when Open fails. Closing a connection that was
            ' never opened does nothing.
            oleCMD.Connection.Open()
            oleCMD.ExecuteNonQuery()
        Catch ex As Exception
            _uploadKey = Nothing
            Throw ex
        Finally
            oleCMD.Connection.Close()
        End Try
        Return _uploadKey
    End Function
    ''' <summary>
    ''' When Properties has several rows, the last row read decides the result. A null key, no rows
    ''' or any error all give Nothing, which makes the uploader create a new key.
    ''' </summary>
    Public Shared Function GetUploadKey()
        Dim results As Object = Nothing
        Dim oleCMD As New OleDbCommand("select UploadKey from Properties", _
               New OleDbConnection("Provider=Microsoft.Jet.Oledb.4.0;Data Source=" & GetFolderPath(SpecialFolder.ApplicationData) & "\VisRate\VisRate_GISMo.mdb"))
        Try
            oleCMD.Connection.Open()
            Dim oleRead As OleDbDataReader = oleCMD.ExecuteReader()
            While oleRead.Read
                If oleRead("UploadKey") Is DBNull.Value Then
                    results = Nothing
                Else
                    results = oleRead("UploadKey")
                End If
            End While
        Catch ex As Exception
            results = Nothing
        Finally
            oleCMD.Connection.Close()
        End Try

        Return results
    End Function
    ''' <summary>
    ''' This reads the same columns as the upload, but without the synchFinished filter and with no
    ''' code conversion. Fill places them in a table named "Table" inside the "SurfaceConditions"
    ''' DataSet.
    ''' </summary>
    Public Shared Function GetAllRatingRecords() As DataSet
        Dim SurfaceConditions As New DataSet("SurfaceConditions")
        Dim oleCMD As New OleDbCommand("SELECT SurfaceCondition.RatingID, SurfaceCondition.RoadNumber, SurfaceCondition.RoadName, SurfaceCondition.BMP, SurfaceCondition.EMP, SurfaceCondition.DateRated, lane, SurfaceCondition.RigidRatingFlag, SurfaceCondition.Comments, SurfaceCondition.Rater, SurfaceCondition.PSC, SurfaceCondition.r3, SurfaceCondition.r2, SurfaceCondition.r1, SurfaceCondition.a3, SurfaceCondition.a2, SurfaceCondition.a1, SurfaceCondition.l3, SurfaceCondition.l2, SurfaceCondition.l1, SurfaceCondition.t3, SurfaceCondition.t2, SurfaceCondition.t1, SurfaceCondition.rv3, SurfaceCondition.rv2, SurfaceCondition.rv1, SurfaceCondition.f3, SurfaceCondition.f2, SurfaceCondition.f1, SurfaceCondition.p3, SurfaceCondition.p2, SurfaceCondition.p1, SurfaceCondition.cw3, SurfaceCondition.cw2, SurfaceCondition.cw1, SurfaceCondition.sh3, SurfaceCondition.sh2, SurfaceCondition.sh1, SurfaceCondition.bc3, SurfaceCondition.bc2, SurfaceCondition.bc1, SurfaceCondition.ec3, SurfaceCondition.ec2, SurfaceCondition.ec1, SurfaceCondition.cs3, SurfaceCondition.cs2, SurfaceCondition.cs1, SurfaceCondition.pc3, SurfaceCondition.pc2, SurfaceCondition.pc1, SurfaceCondition.jc3, SurfaceCondition.jc2, SurfaceCondition.jc1, SurfaceCondition.pb3, SurfaceCondition.pb2, SurfaceCondition.pb1, SurfaceCondition.fs3, SurfaceCondition.fs2, SurfaceCondition.fs1, SurfaceCondition.cp3, SurfaceCondition.cp2, SurfaceCondition.cp1, SurfaceCondition.rrv3, SurfaceCondition.rrv2, SurfaceCondition.rrv1, SurfaceCondition.bu, SurfaceCondition.w FROM SurfaceCondition")
        oleCMD.Connection = New OleDbConnection("Provider=Microsoft.Jet.Oledb.4.0;Data Source=" & GetFolderPath(SpecialFolder.ApplicationData) & "\VisRate\VisRate_GISMo.mdb")
        oleCMD.CommandType = CommandType.Text
        Dim oleDA As New OleDbDataAdapter(oleCMD)
        oleDA.Fill(SurfaceConditions)
        Return SurfaceConditions

    End Function

End Class
