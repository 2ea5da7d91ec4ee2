Imports System.IO
Imports Npgsql

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts from db/schema.sql and stubs/sample-data.sql, loaded anew into the database
''' that CAS_CONNECTION names (the running site works on the same one).
''' </summary>
Public MustInherit Class DatabaseTest

    Protected Sub New()
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(root, "db", "schema.sql"))
            root = Path.GetDirectoryName(root.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Using conn As New NpgsqlConnection(Environment.GetEnvironmentVariable("CAS_CONNECTION"))
            conn.Open()
            Call New NpgsqlCommand("DROP SCHEMA public CASCADE; CREATE SCHEMA public;", conn).ExecuteNonQuery()
            For Each script As String In {"db/schema.sql", "stubs/sample-data.sql"}
                Call New NpgsqlCommand(File.ReadAllText(Path.Combine(root, script)), conn).ExecuteNonQuery()
            Next
        End Using
    End Sub

    ''' <summary>One value from the test database.</summary>
    Protected Shared Function Value(sql As String) As Object
        Using conn As New NpgsqlConnection(Environment.GetEnvironmentVariable("CAS_CONNECTION"))
            conn.Open()
            Return New NpgsqlCommand(sql, conn).ExecuteScalar()
        End Using
    End Function

    ''' <summary>A stock batch's quantity and loose units, as "qty/loose".</summary>
    Protected Shared Function Stock(batch As String) As String
        Return CStr(Value("SELECT itn_qty || '/' || itn_loose FROM stock WHERE itc_batchno = '" & batch & "'"))
    End Function

End Class
