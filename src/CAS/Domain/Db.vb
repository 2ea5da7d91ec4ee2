Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' The domain layer's database: the environment variable CAS_CONNECTION where it is set,
    ''' else the connection string "CAS" of the application's configuration. Values go in as the
    ''' parameters @p0, @p1 … in the order given.
    ''' </summary>
    Friend Module Db

        Function Connect() As NpgsqlConnection
            Dim conn As New NpgsqlConnection(If(Environment.GetEnvironmentVariable("CAS_CONNECTION"), ConfigurationManager.ConnectionStrings("CAS").ConnectionString))
            conn.Open()
            Return conn
        End Function

        Function Command(conn As NpgsqlConnection, tx As NpgsqlTransaction, sql As String, args() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, conn, tx)
            For i As Integer = 0 To args.Length - 1
                cmd.Parameters.AddWithValue("p" & i, If(args(i), DBNull.Value))
            Next
            Return cmd
        End Function

        Function Table(conn As NpgsqlConnection, tx As NpgsqlTransaction, sql As String, ParamArray args() As Object) As DataTable
            Dim dt As New DataTable()
            Using reader As NpgsqlDataReader = Command(conn, tx, sql, args).ExecuteReader()
                dt.Load(reader)
            End Using
            Return dt
        End Function

        Function Table(sql As String, ParamArray args() As Object) As DataTable
            Using conn As NpgsqlConnection = Connect()
                Return Table(conn, Nothing, sql, args)
            End Using
        End Function

        Function Scalar(sql As String, ParamArray args() As Object) As Object
            Using conn As NpgsqlConnection = Connect()
                Return Command(conn, Nothing, sql, args).ExecuteScalar()
            End Using
        End Function

        Function Execute(conn As NpgsqlConnection, tx As NpgsqlTransaction, sql As String, ParamArray args() As Object) As Integer
            Return Command(conn, tx, sql, args).ExecuteNonQuery()
        End Function

        ''' <summary>A broken rule: the page shows the message as a warning.</summary>
        Function Rule(message As String) As Exception
            Return New Exception(message, New Exception("Validation"))
        End Function

    End Module

End Namespace
