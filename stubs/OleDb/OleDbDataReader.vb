' Stand-in for System.Data.OleDb.OleDbDataReader, because Mono has no OleDb: the members the
' program reads, over the SQLite reader that OleDbCommand opens.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbDataReader

        Private ReadOnly _reader As DbDataReader

        Friend Sub New(ByVal reader As DbDataReader)
            _reader = reader
        End Sub

        Public Function Read() As Boolean
            Try
                Return _reader.Read()
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Public Function GetValue(ByVal ordinal As Integer) As Object
            Return _reader.GetValue(ordinal)
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return _reader(name)
            End Get
        End Property

        Public Sub Close()
            _reader.Close()
        End Sub

    End Class

End Namespace
