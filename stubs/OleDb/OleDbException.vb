' Stand-in for System.Data.OleDb.OleDbException, because Mono has no OleDb: the error the Jet
' stand-in raises for database errors (SQLite's, a missing file, a missing parameter value).
Imports System.Data.Common

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbException
        Inherits DbException

        Friend Sub New(ByVal message As String, Optional ByVal inner As Exception = Nothing)
            MyBase.New(message, inner)
        End Sub

    End Class

End Namespace
