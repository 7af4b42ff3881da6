Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>PostgreSQL access for the BLL classes: values go in as parameters @p0, @p1, ...</summary>
    Friend Module Db

        Friend Function Open() As NpgsqlConnection
            ' Opens from the IndentDb connection string; the caller owns the open connection and
            ' must dispose it, as the callers do with Using.
            Dim conn As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("IndentDb").ConnectionString)
            conn.Open()
            Return conn
        End Function

        Private Function Command(conn As NpgsqlConnection, tx As NpgsqlTransaction, sql As String, values() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, conn, tx)
            For i As Integer = 0 To values.Length - 1
                ' The i-th value binds @pi, so the SQL must number its placeholders from @p0 in
                ' argument order, and Nothing goes as NULL: Query(sql, "ST1", Nothing) binds @p0 =
                ' 'ST1' and @p1 = NULL.
                cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function

        Friend Function Query(conn As NpgsqlConnection, tx As NpgsqlTransaction, sql As String, ParamArray values() As Object) As DataTable
            Dim table As New DataTable
            ' The connection is already open, so Fill leaves it open; a Nothing tx runs the
            ' statement outside any transaction.
            Using adapter As New NpgsqlDataAdapter(Command(conn, tx, sql, values))
                adapter.Fill(table)
            End Using
            Return table
        End Function

        Friend Function Query(sql As String, ParamArray values() As Object) As DataTable
            Using conn As NpgsqlConnection = Open()
                ' Opens and closes its own connection for this one statement.
                Return Query(conn, Nothing, sql, values)
            End Using
        End Function

        Friend Function Execute(conn As NpgsqlConnection, tx As NpgsqlTransaction, sql As String, ParamArray values() As Object) As Integer
            ' Returns the affected row count; no rows are read back.
            Return Command(conn, tx, sql, values).ExecuteNonQuery()
        End Function

        ''' <summary>Blank text and Date.MinValue are stored as NULL.</summary>
        Friend Function NullIfBlank(value As Object) As Object
            If TypeOf value Is String AndAlso String.IsNullOrWhiteSpace(CStr(value)) Then Return Nothing
            If TypeOf value Is Date AndAlso CDate(value) = Date.MinValue Then Return Nothing
            ' Any other value, Nothing included, passes through unchanged.
            Return value
        End Function

    End Module

End Namespace
