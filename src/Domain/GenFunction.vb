Namespace Cylaza.Sysatro.CAS.Domain
    Public Class GenFunction
        ' Text that does not match the format leaves the date as it was.
        Public Sub ConvertToDate(ByVal strDate As String, ByRef dtDate As Date, ByVal strFormat As String)
            Dim dtParsed As Date
            If Date.TryParseExact(strDate, strFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, dtParsed) Then
                dtDate = dtParsed
            End If
        End Sub

        Public Function GetDateString(ByVal dtDate As Date, ByVal strFormat As String) As String
            Return dtDate.ToString(strFormat, CultureInfo.InvariantCulture)
        End Function

        ' With no signed-in user, sends the visitor to sign in, and from there back to this address.
        Public Sub CheckSession()
            Dim Context As HttpContext = HttpContext.Current
            If Context.Session("UserCode") Is Nothing Then
                Context.Response.Redirect("~/Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(Context.Request.RawUrl))
            End If
        End Sub
    End Class
End Namespace
