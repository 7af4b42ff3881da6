Imports System.Configuration
Imports System.IO
Imports Npgsql

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The tests' database: the schema and the stand-in data, laid anew before each test.</summary>
Friend Module TestDb

    Private Function Top() As String
        ' The tests must run somewhere below the folder that holds src/schema.sql. The loop climbs
        ' one parent folder at a time from the test output folder until it finds it.
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(folder, "src", "schema.sql"))
            folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return folder
    End Function

    Friend Sub Reset()
        ' The schema and data scripts are joined into one command, schema first, because the data
        ' script fills the tables that the schema lays.
        Exec(File.ReadAllText(Path.Combine(Top(), "src", "schema.sql")) & File.ReadAllText(Path.Combine(Top(), "stubs", "data.sql")))
    End Sub

    Friend Function Query(sql As String) As DataTable
        ' The connection string named IndentDb comes from the test config. Fill opens and closes
        ' the connection itself.
        Using conn As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("IndentDb").ConnectionString),
              adapter As New NpgsqlDataAdapter(sql, conn)
            Dim table As New DataTable
            adapter.Fill(table)
            Return table
        End Using
    End Function

    Friend Sub Exec(sql As String)
        ' Reuses Query and discards the table, since Fill also executes statements that return no
        ' rows.
        Query(sql)
    End Sub

End Module
