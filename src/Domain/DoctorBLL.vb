Namespace Cylaza.Sysatro.CAS.Domain
    Public Class DoctorBLL
        ' The doctors whose code starts with the text or whose name holds it, in any case.
        Public Function GetDoctors(ByVal strText As String) As DataTable
            Dim Cmd As New NpgsqlCommand("SELECT doc_code, doc_name FROM doctor WHERE doc_code ILIKE @text || '%' OR doc_name ILIKE '%' || @text || '%' ORDER BY doc_name")
            Cmd.Parameters.AddWithValue("text", strText)
            Return Database.Fill(Cmd)
        End Function
    End Class
End Namespace
