Namespace Cylaza.Mediware.CAS.Core
    ' Database helper for the "EMR" connection; SQL refers to the values as @p0, @p1, ... in argument order.
    Public Class ClassDbFunctions
        Public Shared Function OpenConnection() As NpgsqlConnection
            Dim Conn As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("EMR").ConnectionString)
            Conn.Open()
            Return Conn
        End Function

        Private Shared Function CreateCommand(Sql As String, Conn As NpgsqlConnection, Tran As NpgsqlTransaction, Values() As Object) As NpgsqlCommand
            Dim Cmd As New NpgsqlCommand(Sql, Conn, Tran)
            For i As Integer = 0 To Values.Length - 1
                Cmd.Parameters.Add(New NpgsqlParameter("p" & i, If(Values(i), DBNull.Value)))
            Next
            Return Cmd
        End Function

        Public Shared Function GetDataTable(Sql As String, ParamArray Values() As Object) As DataTable
            Dim Dt As New DataTable
            ' The connection and the adapter are disposed when Fill returns or throws, so each
            ' call opens and releases its own connection.
            Using Conn As NpgsqlConnection = OpenConnection(), Da As New NpgsqlDataAdapter(CreateCommand(Sql, Conn, Nothing, Values))
                Da.Fill(Dt)
            End Using
            Return Dt
        End Function

        ' Returns the number of rows affected.
        Public Shared Function ExecuteNonQuery(Sql As String, ParamArray Values() As Object) As Integer
            Using Conn As NpgsqlConnection = OpenConnection(), Cmd As NpgsqlCommand = CreateCommand(Sql, Conn, Nothing, Values)
                Return Cmd.ExecuteNonQuery()
            End Using
        End Function

        ' Runs a statement inside an open transaction; returns the first column of the first row (Nothing when none).
        Public Shared Function ExecuteScalar(Conn As NpgsqlConnection, Tran As NpgsqlTransaction, Sql As String, ParamArray Values() As Object) As Object
            ' This does not open, commit or close Conn. The caller owns the connection and the
            ' transaction, as EMRItemBLL.Save does.
            Using Cmd As NpgsqlCommand = CreateCommand(Sql, Conn, Tran, Values)
                Return Cmd.ExecuteScalar()
            End Using
        End Function

        ''' <summary>
        ''' Null or empty text returns False without parsing. Otherwise the text must match Format
        ''' exactly under the invariant culture, and an impossible day such as 31 February also
        ''' returns False.
        ''' </summary>
        Public Function ConvertToDate(Text As String, ByRef Result As Date, Format As String) As Boolean
            Return Not String.IsNullOrEmpty(Text) AndAlso Date.TryParseExact(Text, Format, CultureInfo.InvariantCulture, DateTimeStyles.None, Result)
        End Function
    End Class
End Namespace
