Namespace Cylaza.Mediware.CAS.SqlDataLayer

    ' Runs SQL against the database of the "Mediware" connection string; values go in as @p0, @p1, ...
    Public Class SqlHelper

        ''' <summary>
        ''' Opens a new connection on every call. Each public method closes it through its Using
        ''' block.
        ''' </summary>
        Private Shared Function Connect() As NpgsqlConnection
            Dim con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Mediware").ConnectionString)
            con.Open()
            Return con
        End Function

        Private Shared Function Command(ByVal con As NpgsqlConnection, ByVal sql As String, ByVal values() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function

        ''' <summary>
        ''' The reader is read fully into the table before the connection is closed, so the
        ''' DataTable can still be used afterwards.
        ''' </summary>
        Public Shared Function GetTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Using con As NpgsqlConnection = Connect(), cmd As NpgsqlCommand = Command(con, sql, values)
                Dim dt As New DataTable
                dt.Load(cmd.ExecuteReader())
                Return dt
            End Using
        End Function

        Public Shared Function GetValue(ByVal sql As String, ByVal ParamArray values() As Object) As Object
            Using con As NpgsqlConnection = Connect(), cmd As NpgsqlCommand = Command(con, sql, values)
                ' Returns the first column of the first row. The result is Nothing when there are
                ' no rows and DBNull when the value is NULL.
                Return cmd.ExecuteScalar()
            End Using
        End Function

        ' Runs every statement of sql in one transaction.
        Public Shared Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Boolean
            ' If any statement throws, Commit is skipped and disposing the uncommitted transaction
            ' rolls it back. A log row and its update are therefore kept together or not at all.
            ' On success the method returns True; it never returns False.
            Using con As NpgsqlConnection = Connect(), tran As NpgsqlTransaction = con.BeginTransaction(), cmd As NpgsqlCommand = Command(con, sql, values)
                cmd.Transaction = tran
                cmd.ExecuteNonQuery()
                tran.Commit()
                Return True
            End Using
        End Function

    End Class

End Namespace
