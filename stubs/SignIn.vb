' Stand-in for the hospital's sign-in, not the real one: it asks for a user code and a hospital code,
' keeps them in the session where the pages read them, and sends the user back to the page.
Public Class SignIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal Context As HttpContext) Implements IHttpHandler.ProcessRequest
        If Context.Request.HttpMethod = "POST" Then
            Context.Session("UserCode") = Context.Request.Form("UserCode")
            Context.Session("HoCode") = Context.Request.Form("HoCode")
            Context.Response.Redirect(If(Context.Request.QueryString("ReturnUrl"), "~/EMR/ErxLogDetails.aspx"))
        Else
            Context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><form method=""post"">" &
                "User code <input name=""UserCode"" /> Hospital code <input name=""HoCode"" /> " &
                "<button type=""submit"">Sign in</button></form></body></html>")
        End If
    End Sub
End Class
