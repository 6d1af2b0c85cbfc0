Namespace Cylaza.Sysatro.CAS.Domain
    Public Class eRxBLL
        ' The eRx error log, newest entry first. An empty text, or a date left at its default, filters nothing;
        ' both dates are inclusive bounds on the consult date.
        Public Function GetERxLog(ByVal strPtNo As String, ByVal strDoCode As String, ByVal strVscSlno As String, ByVal dtFromDate As Date, ByVal dtToDate As Date, ByVal strPtName As String) As DataTable
            ' The command starts without text: each filter below adds its clause and its parameter
            ' together, and the text is set once all the clauses are in.
            Dim Cmd As New NpgsqlCommand()
            ' The LEFT JOINs keep log rows whose patient or doctor is missing, with nulls in those
            ' columns. Age is the whole years from birth to now. WHERE TRUE lets every filter
            ' start with AND, whichever filters come first.
            Dim strSql As String = "SELECT l.dlc_ptno, l.dlc_docode, l.dlc_vscslno, p.ptc_ptname, p.ptc_sex AS sex," &
                " date_part('year', age(p.ptc_dob))::int AS age, d.doc_name, l.dld_vsddate, l.dld_edtdate, l.dlc_msg" &
                " FROM erx_log l LEFT JOIN patient p ON p.ptc_ptno = l.dlc_ptno LEFT JOIN doctor d ON d.doc_code = l.dlc_docode WHERE TRUE"
            If strPtNo <> "" Then
                strSql &= " AND l.dlc_ptno = @ptno"
                Cmd.Parameters.AddWithValue("ptno", strPtNo)
            End If
            If strDoCode <> "" Then
                strSql &= " AND l.dlc_docode = @docode"
                Cmd.Parameters.AddWithValue("docode", strDoCode)
            End If
            If strVscSlno <> "" Then
                strSql &= " AND l.dlc_vscslno = @vscslno"
                Cmd.Parameters.AddWithValue("vscslno", strVscSlno)
            End If
            ' Date.MinValue is the default of Date, so it stands for no bound. A from-date and a
            ' to-date of 10 March both keep only rows dated 10 March.
            If dtFromDate <> Date.MinValue Then
                strSql &= " AND l.dld_vsddate >= @fromdate"
                Cmd.Parameters.AddWithValue("fromdate", NpgsqlTypes.NpgsqlDbType.Date, dtFromDate)
            End If
            If dtToDate <> Date.MinValue Then
                strSql &= " AND l.dld_vsddate <= @todate"
                Cmd.Parameters.AddWithValue("todate", NpgsqlTypes.NpgsqlDbType.Date, dtToDate)
            End If
            ' With the percent signs on both sides, the name matches anywhere and in any case.
            ' Rows with no patient have a null name, so they drop out once this filter is used.
            If strPtName <> "" Then
                strSql &= " AND p.ptc_ptname ILIKE '%' || @ptname || '%'"
                Cmd.Parameters.AddWithValue("ptname", strPtName)
            End If
            ' The newest entries come first, by edit date rather than consult date.
            Cmd.CommandText = strSql & " ORDER BY l.dld_edtdate DESC"
            Return Database.Fill(Cmd)
        End Function
    End Class
End Namespace
