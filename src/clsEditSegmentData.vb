' Loads stored SurfaceCondition ratings for editing and writes the changes back. One constructor
' loads a single rating by RatingID; the other loads every rating with a given rigid flag, newest
' date first. Both build an adapter whose update and delete commands come from a command builder,
' then fill a new DataSet. Save pushes the changed and deleted rows through that adapter.
Option Explicit On
Imports System.Data.OleDb

Public Class clsEditSegmentData


#Region " TableIndex enum "

    Public Enum TableIndex As Int32
        SurfaceConditions
    End Enum

#End Region

#Region " Member Variables "

    Private _segData As DataSet
    Private _daSegment As OleDbDataAdapter

#End Region

#Region " Member Functions "

    Public ReadOnly Property DataSet() As DataSet
        Get
            Return _segData
        End Get
    End Property

    ''' <summary>
    ''' The overload follows the argument type: a Boolean selects all ratings with that rigid flag,
    ''' and an Integer selects one rating.
    ''' </summary>
    Public Sub New(ByVal IsRigid As Boolean)
        InitDataAdapter(IsRigid)
        InitDataSet()
    End Sub

    Public Sub New(ByVal RatingID As Integer)
        InitDataAdapter(RatingID)
        InitDataSet()
    End Sub

    Private Sub InitDataAdapter(ByVal RatingID As Integer)
        Dim cmd As OleDbCommand
        Dim conn As OleDbConnection
        Dim cb As OleDbCommandBuilder

        Try
            _daSegment = New OleDbDataAdapter
            cmd = New OleDbCommand
            conn = New OleDbConnection("Provider=Microsoft.Jet.Oledb.4.0;Data Source=" & System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\VisRate\VisRate_GISMo.mdb")
            cmd.Connection = conn
            ' The ID is concatenated as a number, so an ID with no match gives an empty table
            ' rather than an error.
            cmd.CommandText = "select RatingID, RoadNumber, RoadName, DateRated, BMP, EMP,lane,Comments,Rater,RigidRatingFlag,PSC,[t1],[t2],[t3],[l1],[l2],[l3],[a1],[a2],[a3],[p1],[p2],[p3],[rv1],[rv2],[rv3],[f1],[f2],[f3],[cw1],[cw2],[cw3],[sh1],[sh2],[sh3],[ec1],[ec2],[ec3],[cs1],[cs2],[cs3],[bc1],[bc2],[bc3],[r1],[r2],[r3],[pc1],[pc2],[pc3],[jc1],[jc2],[jc3],[pb1],[pb2],[pb3],[fs1],[fs2],[fs3],[cp1],[cp2],[cp3],[rrv1],[rrv2],[rrv3],[w],[bu] from SurfaceCondition where RatingID=" & RatingID
            cmd.CommandType = CommandType.Text
            _daSegment.SelectCommand = cmd

            cb = New OleDbCommandBuilder(_daSegment)
            ' The command builder derives these commands from the select, which must include a
            ' primary or unique key column for them to be generated.
            _daSegment.UpdateCommand = cb.GetUpdateCommand
            _daSegment.DeleteCommand = cb.GetDeleteCommand
        Catch ex As OleDbException
            MessageBox.Show(ex.Message)
            Throw ex
        Catch ex As Exception
            Throw ex
        Finally
            cmd = Nothing
            conn = Nothing
            cb = Nothing
        End Try
    End Sub

    Private Sub InitDataAdapter(ByVal IsRigid As Boolean)
        Dim cmd As OleDbCommand
        Dim conn As OleDbConnection
        Dim cb As OleDbCommandBuilder

        Try
            _daSegment = New OleDbDataAdapter
            cmd = New OleDbCommand
            conn = New OleDbConnection("Provider=Microsoft.Jet.Oledb.4.0;Data Source=" & System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\VisRate\VisRate_GISMo.mdb")
            cmd.Connection = conn
            ' The Boolean is written into the SQL as True or False. Unlike in the single-rating
            ' query, RigidRatingFlag is used here as a filter and is not selected.
            cmd.CommandText = "select RatingID, RoadNumber, RoadName, DateRated, BMP, EMP,lane,Comments,Rater,PSC,[t1],[t2],[t3],[l1],[l2],[l3],[a1],[a2],[a3],[p1],[p2],[p3],[rv1],[rv2],[rv3],[f1],[f2],[f3],[cw1],[cw2],[cw3],[sh1],[sh2],[sh3],[ec1],[ec2],[ec3],[cs1],[cs2],[cs3],[bc1],[bc2],[bc3],[r1],[r2],[r3],[pc1],[pc2],[pc3],[jc1],[jc2],[jc3],[pb1],[pb2],[pb3],[fs1],[fs2],[fs3],[cp1],[cp2],[cp3],[rrv1],[rrv2],[rrv3],[w],[bu] from SurfaceCondition where rigidratingflag=" & IsRigid & " order by daterated desc,roadnumber,lane,bmp,emp"
            cmd.CommandType = CommandType.Text
            _daSegment.SelectCommand = cmd

            cb = New OleDbCommandBuilder(_daSegment)
            _daSegment.UpdateCommand = cb.GetUpdateCommand
            _daSegment.DeleteCommand = cb.GetDeleteCommand
        Catch ex As OleDbException
            MessageBox.Show(ex.Message)
            Throw ex
        Catch ex As Exception
            Throw ex
        Finally
            cmd = Nothing
            conn = Nothing
            cb = Nothing
        End Try
    End Sub

    Private Sub InitDataSet()
        ' Replaces any previous DataSet with a newly filled one, so each call reflects the
        ' database at that moment.
        If Not _segData Is Nothing Then
            _segData.Dispose()
        End If
        _segData = New DataSet
        Try
            _daSegment.Fill(_segData)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub Save()
        Try
            ' Only update and delete commands are configured, so this persists edits and deletions
            ' to the loaded rows.
            _daSegment.Update(_segData)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

End Class
