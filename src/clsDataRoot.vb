' Base class for the rating-entry data classes. Each derived class passes a select that matches no
' rows (ratingid = -1), so filling yields an empty SurfaceCondition table with the right columns.
' The constructor builds an insert-capable adapter from that select. InitDataSet then adds one
' blank row stamped with the next RatingID and, when a roads table exists, a second empty table
' shaped like the last-PSC query. Save inserts the row, flags the road as rated, and calls
' InitDataSet again so a fresh row is ready for the next rating.
Option Explicit On
Imports System.Data.OleDb
Imports System.Data.Common

Public MustInherit Class clsDataRoot

#Region "TableIndex enum"

    Public Enum TableIndex As Int32
        SurfaceConditions
        LaneTypes
        PreviousPSC
    End Enum

#End Region

#Region " Member Variables "

    Private _dataSet As DataSet
    Private DataAdapter As OleDbDataAdapter
    Private _appProps As clsApplicationProperties

#End Region

#Region " Member Functions "

    Public ReadOnly Property ApplicationProperties() As clsApplicationProperties
        Get
            Return _appProps
        End Get
    End Property

    Public ReadOnly Property DataSet() As DataSet
        Get
            Return _dataSet
        End Get
    End Property

    Public Sub New(ByVal ApplicationProperties As clsApplicationProperties, ByVal CommandText As String)
        _appProps = ApplicationProperties
        InitDataAdapter(CommandText)
        InitDataSet()
    End Sub

    Private Sub InitDataAdapter(ByVal SelectCommandText As String)
        Dim conn As OleDbConnection
        Dim cmd As OleDbCommand
        Dim cb As OleDbCommandBuilder
        Try
            ' The connection uses the fixed application-data path, not
            ' ApplicationProperties.ConnectionString, so a connection string given to the
            ' properties object does not reach this adapter.
            conn = New OleDbConnection("Provider=Microsoft.Jet.Oledb.4.0;Data Source=" & System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\VisRate\VisRate_GISMo.mdb")
            cmd = New OleDbCommand
            cmd.CommandText = SelectCommandText
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text

            DataAdapter = New OleDbDataAdapter(cmd)
            cb = New OleDbCommandBuilder(DataAdapter)
            ' Only an insert command is set; Save only ever adds the prepared row.
            DataAdapter.InsertCommand = cb.GetInsertCommand

        Catch ex As Exception
            MsgBox(ex.Message)
            Throw ex
        Finally
            conn = Nothing
            cmd = Nothing
            cb = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Returns one more than the largest stored RatingID, or 1 when the table is empty and MAX
    ''' yields null; a largest ID of 41 gives 42. It borrows the adapter's connection and closes it
    ''' afterwards.
    ''' </summary>
    Public Function GetNextID() As Integer
        Dim cmd As OleDbCommand = Nothing
        Dim dr As OleDbDataReader
        Try
            cmd = New OleDbCommand("select max(RatingID) from SurfaceCondition")
            cmd.Connection = Me.DataAdapter.SelectCommand.Connection
            cmd.Connection.Open()

            dr = cmd.ExecuteReader(CommandBehavior.SingleRow)
            While dr.Read
                If Not dr.GetValue(0) Is DBNull.Value Then
                    GetNextID = dr.GetValue(0) + 1
                Else
                    GetNextID = 1
                End If
            End While
            dr.Close()
            Return GetNextID
        Catch ex As Exception
            Throw ex
        Finally
            If Not cmd Is Nothing Then
                cmd.Connection.Close()
            End If
            dr = Nothing
            If Not cmd Is Nothing Then cmd.Dispose()
        End Try
    End Function

    Private Sub InitDataSet()
        Dim dt As DataTable
        Dim RatingID As Integer
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim da As OleDbDataAdapter

        Try
            _dataSet = Nothing
            _dataSet = New DataSet

            DataAdapter.Fill(_dataSet)

            ' This blank row is the one that bound controls edit and that Save inserts.
            _dataSet.Tables(0).Rows.Add(_dataSet.Tables(0).NewRow)

            cmd = New OleDbCommand("select max(RatingID) from SurfaceCondition")
            cmd.Connection = Me.DataAdapter.SelectCommand.Connection
            cmd.Connection.Open()

            dr = cmd.ExecuteReader(CommandBehavior.SingleRow)
            While dr.Read
                If Not dr.GetValue(0) Is DBNull.Value Then
                    RatingID = dr.GetValue(0) + 1
                Else
                    RatingID = 1
                End If
            End While
            dr.Close()
            cmd.Connection.Close()
            ' Uses the same max-plus-one rule as GetNextID, so the new row carries the ID it will
            ' be inserted with.
            _dataSet.Tables(0).Rows(0)("RatingID") = RatingID

            dr = Nothing
            cmd = Nothing

            If ApplicationProperties.RoadsExist Then
                dt = New DataTable

                ' The filter roadnumber = -1 returns no rows, so this adds only the column layout
                ' as the second table.
                cmd = New OleDbCommand("select psc,frommilepost,tomilepost,ratingdate,lane from lastpsc where roadnumber=-1")
                cmd.Connection = Me.DataAdapter.SelectCommand.Connection
                da = New OleDbDataAdapter(cmd)
                da.Fill(dt)
                _dataSet.Tables.Add(dt)
                cmd = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Throw ex
        Finally
            If Not dr Is Nothing Then dr.Close()
            If Not cmd Is Nothing Then cmd.Connection.Close()
            dt = Nothing
            cmd = Nothing
            dr = Nothing
        End Try
    End Sub

    Public Sub Save()
        Dim cmd As New OleDbCommand
        ' Commits any pending edit on the row before its values are read and saved.
        DataSet.Tables(0).Rows(0).EndEdit()
        cmd.CommandText = "UPDATE Roads SET IsRated=1 WHERE RoadNumber=@Road"
        cmd.CommandType = CommandType.Text
        cmd.Connection = New System.Data.OleDb.OleDbConnection(Me.DataAdapter.SelectCommand.Connection.ConnectionString)
        ' The road number is captured here, before InitDataSet replaces the row.
        cmd.Parameters.AddWithValue("@Road", DataSet.Tables(0).Rows(0).Item("RoadNumber"))
        Try
            DataAdapter.Update(Me.DataSet.Tables(0))
            cmd.Connection.Open()
            ' Runs after the insert. If it fails, the rating is already stored and the exception
            ' propagates before InitDataSet, so the current row stays in place.
            cmd.ExecuteNonQuery()
            InitDataSet()
        Catch ex As Exception
            Throw ex
        Finally
            cmd.Connection.Close()
        End Try

    End Sub

#End Region

End Class
