Imports Mono.Data.Sqlite

''' <summary>
''' A fresh program database made from the shipped schema, at the path the program opens
''' (ApplicationData\VisRate\VisRate_GISMo.mdb, backslashes read as "/").
''' </summary>
Public Module TestDatabase

    Public ReadOnly Property Path() As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "/VisRate/VisRate_GISMo.mdb"
        End Get
    End Property

    Public Sub Create()
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Path))
        IO.File.Delete(Path)
        Execute(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schema.sql")))
    End Sub

    ''' <summary>
    ''' Runs SQL on the database; each "?" takes the next value.
    ''' </summary>
    Public Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
        Scalar(sql, values)
    End Sub

    ''' <summary>
    ''' Runs SQL and returns the first column of its first row.
    ''' </summary>
    Public Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using conn As New SqliteConnection("Data Source=" & Path)
            conn.Open()
            Using cmd As New SqliteCommand(sql, conn)
                For Each value As Object In values
                    cmd.Parameters.Add(New SqliteParameter With {.Value = value})
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

End Module
