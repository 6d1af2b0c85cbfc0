' The page's doctor dictionary: answers the text typed in the Doctor box with the matching doctors, as JSON.
Public Class DoctorDictionary
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal Context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim Data As DataTable = New DoctorBLL().GetDoctors(If(Context.Request.QueryString("term"), ""))
        Context.Response.ContentType = "application/json"
        Context.Response.Write(New Script.Serialization.JavaScriptSerializer().Serialize(
            Data.Rows.Cast(Of DataRow)().Select(Function(r) New With {.code = r("doc_code"), .name = r("doc_name")})))
    End Sub
End Class
