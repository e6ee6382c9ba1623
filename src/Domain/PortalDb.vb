Namespace Cylaza.Mediware.CAS.Domain
    ' The portal's PostgreSQL database, the connection string "Portal" of web.config. The values
    ' of a statement are its parameters @p0, @p1, ... in order; Nothing is NULL.
    Friend Module PortalDb

        ''' <summary>
        ''' Fills a new DataTable from the query. The connection is opened in Open and closed by the
        ''' Using once the adapter has filled the table, so each call uses a connection of its own.
        ''' </summary>
        Friend Function Table(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim dt As New DataTable
            Using con = Open(), adapter As New NpgsqlDataAdapter(Command(con, sql, values))
                adapter.Fill(dt)
            End Using
            Return dt
        End Function

        ''' <summary>
        ''' Gives the count of rows the statement changed, and callers compare that count with 1 or
        ''' 0.
        ''' </summary>
        Friend Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
            Using con = Open(), cmd = Command(con, sql, values)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Private Function Open() As NpgsqlConnection
            Dim con As New NpgsqlConnection(Configuration.ConfigurationManager.ConnectionStrings("Portal").ConnectionString)
            con.Open()
            Return con
        End Function

        Private Function Command(ByVal con As NpgsqlConnection, ByVal sql As String, ByVal values() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function

    End Module
End Namespace
