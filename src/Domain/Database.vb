Namespace Cylaza.Sysatro.CAS.Domain
    Friend Module Database
        ' Runs the query on the database that Web.config names, and returns its rows.
        Public Function Fill(ByVal Cmd As NpgsqlCommand) As DataTable
            Dim Data As New DataTable
            Using Conn As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
                Cmd.Connection = Conn
                Dim Adapter As New NpgsqlDataAdapter(Cmd)
                Adapter.Fill(Data)
            End Using
            Return Data
        End Function
    End Module
End Namespace
