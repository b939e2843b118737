Imports Mono.Data.Sqlite
Imports MicroFour.StrataFrame.Business

' The tests share the one connection string and the forms' message loop, so they run one by one.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module TestDatabase

    ''' <summary>
    ''' Points the business objects at a new temporary database made from the shipped script.
    ''' </summary>
    Sub Create()
        BusinessLayer.ConnectionString = "Data Source=" & IO.Path.GetTempFileName()
        Execute(IO.File.ReadAllText("LookUpControlSample.sql"))
    End Sub

    Sub Execute(ByVal sql As String)
        Using conn As New SqliteConnection(BusinessLayer.ConnectionString), cmd As New SqliteCommand(sql, conn)
            conn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Module
