' Lists the eRx log rows returned by GetERxLog for the values in Txtptno, hdndocode and TxtPtname
' and a date range, and binds them to the rptErx repeater. On first load the range defaults to the
' last ten days and the list loads at once. Search first converts the Txtptno value, then runs the
' same query. Clear empties the repeater and blanks the inputs in the browser with a script. Dates
' travel as dd/MM/yyyy strings and are parsed back before each query.
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Web
Imports System.Web.UI
Partial Public Class EMR_ErxLogDetails
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Private Function LoadERxLog() As Boolean
        Dim Data As DataTable
        Dim objERx As New eRxBLL
        Dim objGenF As New GenFunction
        Dim dtFromDate As Date
        ' A blank field leaves the date at its default value, and that value is what reaches
        ' GetERxLog.
        If txtFromDate.Value.Trim <> "" Then
            objGenF.ConvertToDate(txtFromDate.Value, dtFromDate, "dd/MM/yyyy")
        End If
        Dim dtTodate As Date
        If TxtToDate.Value.Trim <> "" Then
            objGenF.ConvertToDate(TxtToDate.Value, dtTodate, "dd/MM/yyyy")
        End If
        Data = objERx.GetERxLog(Txtptno.Value, hdndocode.Value, "", dtFromDate, dtTodate, TxtPtname.Value)
        rptErx.DataSource = Data
        rptErx.DataBind()
        Return True
    End Function

    Protected Sub EMR_ErxLogDetails_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objGenF As New GenFunction
        If Not IsPostBack Then
            Dim dtFromDate As Date = Today.AddDays(-10)
            Dim dtTodate As Date = Today
            txtFromDate.Value = objGenF.GetDateString(dtFromDate, "dd/MM/yyyy")
            TxtToDate.Value = objGenF.GetDateString(dtTodate, "dd/MM/yyyy")
            ' This runs after the default dates are set but before the first query.
            objGenF.CheckSession()
            LoadERxLog()
        End If
    End Sub
    Protected Sub btnClear_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.ServerClick
        ' An empty string has no items to enumerate, so the repeater renders no rows.
        rptErx.DataSource = ""
        rptErx.DataBind()
        RunScript("$('#Txtptno').val('');$('#hdndocode').val('');$('#hdnPdCode').val('');$('#TxtPtname').val('');$('#txtDoctor').val('');$('#txtFromDate').val('');$('#TxtToDate').val('');")
    End Sub

    Private Sub RunScript(ByVal Script As String)
        ' The key is the current time to the second. A second script registered with the same key
        ' in one request is ignored.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss"), Script, True)
    End Sub
    Protected Sub btnSearch_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.ServerClick
        Dim Data As DataTable
        Dim objERx As New eRxBLL
        Dim objGenF As New GenFunction

        If Txtptno.Value.Trim.Length > 0 Then
            Dim BLL As New PatientBLL
            Txtptno.Value = BLL.PatientNumberConvert(Txtptno.Value.Trim)
            ' This writes the converted number back to the browser's field, encoded as a
            ' JavaScript string.
            RunScript("$('#Txtptno').val('" & HttpUtility.JavaScriptStringEncode(Txtptno.Value) & "')")
        End If
        Dim dtFromDate As Date
        Dim dtTodate As Date
        If txtFromDate.Value.Trim <> "" Then
            objGenF.ConvertToDate(txtFromDate.Value, dtFromDate, "dd/MM/yyyy")
        End If
        If TxtToDate.Value.Trim <> "" Then
            objGenF.ConvertToDate(TxtToDate.Value, dtTodate, "dd/MM/yyyy")
        End If
        Data = objERx.GetERxLog(Txtptno.Value, hdndocode.Value, "", dtFromDate, dtTodate, TxtPtname.Value)
        rptErx.DataSource = Data
        rptErx.DataBind()
    End Sub


End Class
