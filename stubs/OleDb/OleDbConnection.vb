' Stand-in for System.Data.OleDb.OleDbConnection, because Mono has no OleDb and no Jet engine:
' it opens the Jet connection string's Data Source as an SQLite file through Mono.Data.Sqlite.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbConnection
        Inherits DbConnection

        Private _connectionString As String
        Friend Inner As SqliteConnection

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(JetFormat))
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>
        ''' The Jet string as given; its Data Source ("...\VisRate\x.mdb", up to the next ";") is
        ''' the file, with backslashes read as "/".
        ''' </summary>
        Public Overrides Property ConnectionString() As String
            Get
                Return _connectionString
            End Get
            Set(ByVal value As String)
                _connectionString = value
                Inner = New SqliteConnection("Data Source=" & DataSource)
            End Set
        End Property

        Public Overrides ReadOnly Property DataSource() As String
            Get
                Dim start As Integer = _connectionString.IndexOf("Data Source=", StringComparison.OrdinalIgnoreCase) + "Data Source=".Length
                Dim path As String = _connectionString.Substring(start).Split(";"c)(0)
                Return path.Replace("\", "/")
            End Get
        End Property

        ''' <summary>
        ''' Like Jet, a missing file is an error rather than a new, empty database.
        ''' </summary>
        Public Overrides Sub Open()
            If Not IO.File.Exists(DataSource) Then Throw New OleDbException("Could not find file '" & DataSource & "'.")
            Try
                Inner.Open()
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Sub

        Public Overrides Sub Close()
            Inner.Close()
        End Sub

        Public Overrides ReadOnly Property State() As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Overrides ReadOnly Property Database() As String
            Get
                Return Inner.Database
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion() As String
            Get
                Return Inner.ServerVersion
            End Get
        End Property

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Throw New NotSupportedException()
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand(Nothing, Me)
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Inner.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

    ''' <summary>
    ''' Jet's format(value, pattern): VB's Format.
    ''' </summary>
    <SqliteFunction(Name:="format", Arguments:=2, FuncType:=FunctionType.Scalar)> _
    Friend NotInheritable Class JetFormat
        Inherits SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If args(0) Is DBNull.Value Then Return DBNull.Value
            Return Format(args(0), CStr(args(1)))
        End Function

    End Class

End Namespace
