' Stand-in for System.Data.OleDb.OleDbParameter, OleDbParameterCollection and OleDbType, because
' Mono has no OleDb: the parameters the program adds, which OleDbCommand binds by position.
Imports System.Data.Common

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' The OleDb types the program names.
    ''' </summary>
    Public Enum OleDbType
        [Integer] = 3
        [Boolean] = 11
        VarChar = 200
    End Enum

    Public NotInheritable Class OleDbParameter
        Inherits DbParameter

        Private _dbType As DbType = DbType.Object
        Private _direction As ParameterDirection = ParameterDirection.Input
        Private _sourceVersion As DataRowVersion = DataRowVersion.Current

        Public Overrides Property DbType() As DbType
            Get
                Return _dbType
            End Get
            Set(ByVal value As DbType)
                _dbType = value
            End Set
        End Property

        Public Overrides Sub ResetDbType()
            _dbType = DbType.Object
        End Sub

        Public Overrides Property Direction() As ParameterDirection
            Get
                Return _direction
            End Get
            Set(ByVal value As ParameterDirection)
                _direction = value
            End Set
        End Property

        Public Overrides Property SourceVersion() As DataRowVersion
            Get
                Return _sourceVersion
            End Get
            Set(ByVal value As DataRowVersion)
                _sourceVersion = value
            End Set
        End Property

        Public Overrides Property IsNullable() As Boolean
        ''' <summary>
        ''' When unset, ParameterName and SourceColumn are Nothing in this stub, whereas the public
        ''' class returns an empty string for them.
        ''' </summary>
        Public Overrides Property ParameterName() As String
        Public Overrides Property Size() As Integer
        Public Overrides Property SourceColumn() As String
        Public Overrides Property SourceColumnNullMapping() As Boolean
        Public Overrides Property Value() As Object

    End Class

    Public NotInheritable Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _items As New List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter
            p.ParameterName = parameterName
            p.Value = value
            _items.Add(p)
            Return p
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType) As OleDbParameter
            Return Add(parameterName, oleDbType, 0)
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType, ByVal size As Integer) As OleDbParameter
            Dim p As New OleDbParameter
            p.ParameterName = parameterName
            p.Size = size
            Select Case oleDbType
                Case OleDbType.Integer
                    p.DbType = DbType.Int32
                Case OleDbType.Boolean
                    p.DbType = DbType.Boolean
                Case OleDbType.VarChar
                    p.DbType = DbType.String
            End Select
            _items.Add(p)
            Return p
        End Function

        Default Public Shadows Property Item(ByVal index As Integer) As OleDbParameter
            Get
                Return _items(index)
            End Get
            Set(ByVal value As OleDbParameter)
                _items(index) = value
            End Set
        End Property

        ''' <summary>
        ''' An unknown name makes IndexOf return -1, so List throws ArgumentOutOfRangeException
        ''' here, where the public class throws IndexOutOfRangeException.
        ''' </summary>
        Default Public Shadows Property Item(ByVal parameterName As String) As OleDbParameter
            Get
                Return _items(IndexOf(parameterName))
            End Get
            Set(ByVal value As OleDbParameter)
                _items(IndexOf(parameterName)) = value
            End Set
        End Property

        Public Overrides ReadOnly Property Count() As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot() As Object
            Get
                Return _items
            End Get
        End Property

        ''' <summary>
        ''' This stub does no checks, so Nothing is added and so is a parameter already held by
        ''' another collection, where the public class throws ArgumentNullException or
        ''' ArgumentException.
        ''' </summary>
        Public Overloads Overrides Function Add(ByVal value As Object) As Integer
            _items.Add(DirectCast(value, OleDbParameter))
            Return _items.Count - 1
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each value As Object In values
                Add(value)
            Next
        End Sub

        Public Overrides Sub Clear()
            _items.Clear()
        End Sub

        Public Overloads Overrides Function Contains(ByVal value As Object) As Boolean
            Return _items.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overloads Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            DirectCast(_items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _items.GetEnumerator()
        End Function

        Protected Overloads Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return _items(index)
        End Function

        Protected Overloads Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            Return _items(IndexOf(parameterName))
        End Function

        Public Overloads Overrides Function IndexOf(ByVal value As Object) As Integer
            Return _items.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overloads Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return _items.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            _items.Insert(index, DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            _items.Remove(DirectCast(value, OleDbParameter))
        End Sub

        Public Overloads Overrides Sub RemoveAt(ByVal index As Integer)
            _items.RemoveAt(index)
        End Sub

        Public Overloads Overrides Sub RemoveAt(ByVal parameterName As String)
            _items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overloads Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            _items(index) = DirectCast(value, OleDbParameter)
        End Sub

        Protected Overloads Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            _items(IndexOf(parameterName)) = DirectCast(value, OleDbParameter)
        End Sub

    End Class

End Namespace
