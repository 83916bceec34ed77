' Stand-in for GrapeCity ActiveReports' OLE DB data source, because no package registry here
' serves ActiveReports. A report that runs reads its rows through the program's OleDb classes.
Namespace Global.GrapeCity.ActiveReports.Data

    Public Class OleDBDataSource
        Public SQL As String
        Public ConnectionString As String

        ''' <summary>Runs SQL on the database that ConnectionString names.</summary>
        Friend Function Fill() As DataTable
            Dim table As New DataTable
            Dim da As New System.Data.OleDb.OleDbDataAdapter(SQL, New System.Data.OleDb.OleDbConnection(ConnectionString))
            da.Fill(table)
            Return table
        End Function
    End Class

End Namespace
