''' <summary>
''' The local database jobs, through the program's classes on a database made from the shipped
''' schema (the Jet stand-in in stubs/OleDb hands on to SQLite).
''' </summary>
Public Class DatabaseTests

    Public Sub New()
        TestDatabase.Create()
    End Sub

    <Fact>
    Public Sub PropertiesLoadFromTheShippedSchema()
        Dim props As New clsApplicationProperties()
        Assert.True(props.RoadsExist)
        Assert.Equal(7, props.LaneTypes.Rows.Count)
        Assert.Equal(CByte(Keys.D1), props.T1key)
    End Sub

End Class
