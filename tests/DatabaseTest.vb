Imports Mono.Data.Sqlite

''' <summary>
''' Gives each test a new, empty drive C:\ for the database stand-in, and reads or changes the
''' database where the program keeps it.
''' </summary>
Public MustInherit Class DatabaseTest
    Protected Sub New()
        Environment.SetEnvironmentVariable("JET_DRIVE_C", IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName()))
    End Sub

    Protected Function Query(ByVal sql As String) As DataTable
        Dim file = IO.Path.Combine(Environment.GetEnvironmentVariable("JET_DRIVE_C"), "试卷分析", "sjfx.MDB")
        Using con As New SqliteConnection("Data Source=" & file), adapter As New SqliteDataAdapter(sql, con)
            Dim table As New DataTable
            adapter.Fill(table)
            Return table
        End Using
    End Function
End Class
