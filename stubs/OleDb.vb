' Stand-in for the Jet (Access) OLE DB provider, which does not run here: the classes of
' System.Data.OleDb that the forms call, handing the work to SQLite through Mono.Data.Sqlite.
' Data Source's drive C:\ is the folder named by JET_DRIVE_C (the home folder when unset); a
' database that does not exist yet is made from the schema file of the same name (.sql) beside
' the program.
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Inner As SqliteConnection
        Private ReadOnly FileName As String

        Public Sub New(ByVal connectionString As String)
            Dim source As String = connectionString.Substring(connectionString.IndexOf("Data Source=") + 12).Split(";"c)(0)
            Dim drive As String = Environment.GetEnvironmentVariable("JET_DRIVE_C")
            If String.IsNullOrEmpty(drive) Then drive = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
            FileName = Path.Combine(drive, source.Substring(3).Replace("\"c, Path.DirectorySeparatorChar))
            Inner = New SqliteConnection("Data Source=" & FileName)
        End Sub

        Public Sub Open()
            Dim isNew As Boolean = Not File.Exists(FileName)
            If isNew Then Directory.CreateDirectory(Path.GetDirectoryName(FileName))
            Inner.Open()
            If isNew Then
                Dim schema As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Path.GetFileNameWithoutExtension(FileName) & ".sql")
                Using create As New SqliteCommand(File.ReadAllText(schema), Inner)
                    create.ExecuteNonQuery()
                End Using
            End If
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Friend ReadOnly Inner As New SqliteCommand

        Public WriteOnly Property Connection As OleDbConnection
            Set(ByVal value As OleDbConnection)
                Inner.Connection = value.Inner
            End Set
        End Property

        Public WriteOnly Property CommandType As CommandType
            Set(ByVal value As CommandType)
                Inner.CommandType = value
            End Set
        End Property

        Public WriteOnly Property CommandText As String
            Set(ByVal value As String)
                Inner.CommandText = value
            End Set
        End Property

        Public ReadOnly Property Parameters As SqliteParameterCollection
            Get
                Return Inner.Parameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Return Inner.ExecuteNonQuery()
        End Function
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using adapter As New SqliteDataAdapter(SelectCommand.Inner)
                Return adapter.Fill(dataSet, srcTable)
            End Using
        End Function
    End Class

End Namespace
