' Makes the rows that a test needs, in the site's database, under numbers and names of its own.
Public Module Data
    Private ReadOnly Random As New Random()

    Public Function NewDigits(ByVal Count As Integer) As String
        SyncLock Random
            Return Random.Next(CInt(10 ^ (Count - 1)), CInt(10 ^ Count)).ToString()
        End SyncLock
    End Function

    Public Function NewName() As String
        SyncLock Random
            Return New String(Enumerable.Range(0, 8).Select(Function(i) ChrW(AscW("A"c) + Random.Next(26))).ToArray())
        End SyncLock
    End Function

    ' Runs the statements with the values as parameters @p0, @p1 and so on.
    Public Sub Execute(ByVal Sql As String, ParamArray Values() As Object)
        Using Conn As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            Conn.Open()
            Dim Cmd As New NpgsqlCommand(Sql, Conn)
            For i As Integer = 0 To Values.Length - 1
                Cmd.Parameters.AddWithValue("p" & i, Values(i))
            Next
            Cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' A log entry for the patient with the doctor on the consult date; the patient is born on 1 January 1990.
    Public Sub AddLog(ByVal PtNo As String, ByVal PtName As String, ByVal DoCode As String, ByVal ConsultDate As Date)
        Execute("INSERT INTO patient VALUES (@p0, @p1, 'Female', '1990-01-01') ON CONFLICT DO NOTHING;" &
            " INSERT INTO doctor VALUES (@p2, 'DR ' || @p2) ON CONFLICT DO NOTHING;" &
            " INSERT INTO erx_log (dlc_ptno, dlc_docode, dlc_vscslno, dld_vsddate, dlc_msg) VALUES (@p0, @p2, '1', @p3, 'Drug not found')",
            PtNo, PtName, DoCode, ConsultDate.Date)
    End Sub
End Module
