Imports System.IO
Imports Npgsql

''' <summary>
''' A fresh database for each test: db/schema.sql, then stubs/sample-data.sql, in the database
''' that CAS_CONNECTION names (dropped and made anew through the server's "postgres" database).
''' </summary>
Public MustInherit Class DatabaseTest

    Protected Sub New()
        Dim target As New NpgsqlConnectionStringBuilder(Environment.GetEnvironmentVariable("CAS_CONNECTION"))
        Dim admin As New NpgsqlConnectionStringBuilder(target.ConnectionString) With {.Database = "postgres", .Pooling = False}
        NpgsqlConnection.ClearAllPools()
        Using conn As New NpgsqlConnection(admin.ConnectionString)
            conn.Open()
            Call New NpgsqlCommand("DROP DATABASE IF EXISTS " & target.Database & " WITH (FORCE)", conn).ExecuteNonQuery()
            Call New NpgsqlCommand("CREATE DATABASE " & target.Database, conn).ExecuteNonQuery()
        End Using
        Dim root As String = FindRoot()
        Using conn As New NpgsqlConnection(target.ConnectionString)
            conn.Open()
            For Each script As String In {"db/schema.sql", "stubs/sample-data.sql"}
                Call New NpgsqlCommand(File.ReadAllText(Path.Combine(root, script)), conn).ExecuteNonQuery()
            Next
        End Using
    End Sub

    Private Shared Function FindRoot() As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(dir, "db", "schema.sql"))
            dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return dir
    End Function

    ''' <summary>One value from the test database.</summary>
    Protected Shared Function Value(sql As String) As Object
        Using conn As New NpgsqlConnection(Environment.GetEnvironmentVariable("CAS_CONNECTION"))
            conn.Open()
            Return New NpgsqlCommand(sql, conn).ExecuteScalar()
        End Using
    End Function

End Class
