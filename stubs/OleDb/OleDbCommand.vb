' Stand-in for System.Data.OleDb.OleDbCommand, because Mono has no OleDb and no Jet engine: it
' runs the program's Jet SQL on SQLite (Mono.Data.Sqlite), translating what SQLite reads otherwise,
' and binds parameters by position as Jet does.
Imports System.Data.Common
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbCommand
        Inherits DbCommand

        Private _connection As OleDbConnection
        Private ReadOnly _parameters As New OleDbParameterCollection
        Private _commandText As String
        ''' <summary>
        ''' CommandType is stored but never read, so ToSqlite runs CommandText as SQL whatever its
        ''' value, where OleDbCommand treats StoredProcedure and TableDirect text as a query or
        ''' table name.
        ''' </summary>
        Private _commandType As CommandType = CommandType.Text
        Private _updatedRowSource As UpdateRowSource = UpdateRowSource.None

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            _commandText = cmdText
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            _commandText = cmdText
            _connection = connection
        End Sub

        Public Overrides Property CommandText() As String
            Get
                Return _commandText
            End Get
            Set(ByVal value As String)
                _commandText = value
            End Set
        End Property

        Public Overrides Property CommandType() As CommandType
            Get
                Return _commandType
            End Get
            Set(ByVal value As CommandType)
                _commandType = value
            End Set
        End Property

        Public Shadows Property Connection() As OleDbConnection
            Get
                Return _connection
            End Get
            Set(ByVal value As OleDbConnection)
                _connection = value
            End Set
        End Property

        Protected Overrides Property DbConnection() As DbConnection
            Get
                Return _connection
            End Get
            Set(ByVal value As DbConnection)
                _connection = DirectCast(value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters() As OleDbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection() As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Public Overrides Property UpdatedRowSource() As UpdateRowSource
            Get
                Return _updatedRowSource
            End Get
            Set(ByVal value As UpdateRowSource)
                _updatedRowSource = value
            End Set
        End Property

        ''' <summary>
        ''' CommandTimeout starts at 0 here and nothing reads it, so no timeout applies;
        ''' OleDbCommand starts at 30 seconds.
        ''' </summary>
        Public Overrides Property CommandTimeout() As Integer
        Public Overrides Property DesignTimeVisible() As Boolean
        Protected Overrides Property DbTransaction() As DbTransaction

        ''' <summary>
        ''' Does nothing, unlike OleDbCommand, which tries to cancel the running command.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Does nothing, where OleDbCommand prepares a compiled version of the command on the data
        ''' source.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Try
                Return ToSqlite().ExecuteNonQuery()
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Try
                Return ToSqlite().ExecuteScalar()
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(ExecuteDbDataReader(CommandBehavior.Default))
        End Function

        Public Shadows Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            Return New OleDbDataReader(ExecuteDbDataReader(behavior))
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Try
                Return ToSqlite().ExecuteReader(behavior)
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        ''' <summary>
        ''' The SQLite command for this Jet command: Jet parameters go by position, one for each
        ''' "?" and one for each distinct @name (a repeated name is the same parameter).
        ''' </summary>
        Private Function ToSqlite() As SqliteCommand
            Dim count As Integer
            ' With no Connection set, this stops on _connection.Inner with a
            ' NullReferenceException, where OleDbCommand throws InvalidOperationException.
            Dim cmd As New SqliteCommand(JetToSqlite(_commandText, count), _connection.Inner)
            For i As Integer = 0 To count - 1
                If i >= _parameters.Count Then Throw New OleDbException("No value given for one or more required parameters.")
                Dim p As New SqliteParameter("@p" & i)
                If _parameters(i).DbType <> DbType.Object Then p.DbType = _parameters(i).DbType
                p.Value = If(_parameters(i).Value, DBNull.Value)
                ' Jet takes "True"/"False" text for a Yes/No value; SQLite's binding takes numbers.
                If p.DbType = DbType.Boolean AndAlso TypeOf p.Value Is String Then p.Value = CBool(p.Value)
                cmd.Parameters.Add(p)
            Next
            Return cmd
        End Function

        ''' <summary>
        ''' Jet SQL as SQLite reads it: "&amp;" is "||", "select top N" ends in "limit N",
        ''' isnull(x) is "((x) is null)", cdbl(x) is "cast((x) as real)", mid is substr, and each
        ''' parameter becomes @p0, @p1, ... in Jet's order. Quoted text and [names] are left as
        ''' they are.
        ''' </summary>
        Friend Shared Function JetToSqlite(ByVal jet As String, ByRef parameterCount As Integer) As String
            Dim sql As New StringBuilder
            Dim names As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
            Dim closers As New Stack(Of String)
            Dim limits As New Dictionary(Of Integer, String)
            Dim i As Integer = 0
            parameterCount = 0
            ' OleDbCommand hands its text to the provider unchanged, but here it is rewritten
            ' first: "select top 5 a & b from t where isnull(c) and d = ?" becomes "select a || b
            ' from t where ((c) is null) and d = @p0 limit 5", with the limit added at the end
            ' because top was read at depth 0.
            While i < jet.Length
                Dim c As Char = jet(i)
                If c = "'"c OrElse c = "["c Then
                    Dim last As Char = If(c = "'"c, "'"c, "]"c)
                    Dim j As Integer = jet.IndexOf(last, i + 1)
                    While c = "'"c AndAlso j >= 0 AndAlso j + 1 < jet.Length AndAlso jet(j + 1) = "'"c
                        j = jet.IndexOf(last, j + 2)
                    End While
                    If j < 0 Then j = jet.Length - 1
                    sql.Append(jet, i, j - i + 1)
                    i = j + 1
                ElseIf c = "&"c Then
                    sql.Append("||")
                    i += 1
                ElseIf c = "?"c Then
                    sql.Append("@p" & parameterCount)
                    parameterCount += 1
                    i += 1
                ElseIf c = "@"c OrElse Char.IsLetter(c) OrElse c = "_"c Then
                    Dim j As Integer = i + 1
                    While j < jet.Length AndAlso (Char.IsLetterOrDigit(jet(j)) OrElse jet(j) = "_"c)
                        j += 1
                    End While
                    Dim word As String = jet.Substring(i, j - i)
                    Dim k As Integer = j
                    While k < jet.Length AndAlso Char.IsWhiteSpace(jet(k))
                        k += 1
                    End While
                    Dim isCall As Boolean = k < jet.Length AndAlso jet(k) = "("c
                    i = j
                    If c = "@"c Then
                        If Not names.ContainsKey(word) Then
                            names(word) = parameterCount
                            parameterCount += 1
                        End If
                        sql.Append("@p" & names(word))
                    ElseIf isCall AndAlso word.Equals("isnull", StringComparison.OrdinalIgnoreCase) Then
                        sql.Append("((")
                        closers.Push(") is null)")
                        i = k + 1
                    ElseIf isCall AndAlso word.Equals("cdbl", StringComparison.OrdinalIgnoreCase) Then
                        sql.Append("cast((")
                        closers.Push(") as real)")
                        i = k + 1
                    ElseIf isCall AndAlso word.Equals("mid", StringComparison.OrdinalIgnoreCase) Then
                        sql.Append("substr")
                    ElseIf word.Equals("select", StringComparison.OrdinalIgnoreCase) Then
                        sql.Append(word)
                        Dim top As Match = Regex.Match(jet.Substring(j), "^\s+top\s+(\d+)\b", RegexOptions.IgnoreCase)
                        If top.Success Then
                            limits(closers.Count) = top.Groups(1).Value
                            i = j + top.Length
                        End If
                    Else
                        sql.Append(word)
                    End If
                ElseIf c = "("c Then
                    sql.Append(c)
                    closers.Push(")")
                    i += 1
                ElseIf c = ")"c Then
                    If limits.ContainsKey(closers.Count) Then
                        sql.Append(" limit " & limits(closers.Count))
                        limits.Remove(closers.Count)
                    End If
                    sql.Append(closers.Pop())
                    i += 1
                Else
                    sql.Append(c)
                    i += 1
                End If
            End While
            If limits.ContainsKey(0) Then sql.Append(" limit " & limits(0))
            Return sql.ToString()
        End Function

    End Class

End Namespace
