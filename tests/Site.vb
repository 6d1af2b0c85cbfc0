' The running site, used as a browser uses it: signed in through the sign-in stand-in, with the page's async postbacks.
Public Class Site
    Public Const Page As String = "http://127.0.0.1:8080/EMR/ErxLogDetails.aspx"
    Public ReadOnly Client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
    Public ReadOnly Html As String

    ' Opens the page, and signs in where it sends the user to.
    Public Sub New()
        Dim SignIn As HttpResponseMessage = Client.GetAsync(Page).Result
        Html = Client.PostAsync(SignIn.RequestMessage.RequestUri, Form("UserCode", "U1", "HoCode", "H1")).Result.Content.ReadAsStringAsync().Result
    End Sub

    Public Shared Function Form(ParamArray Fields() As String) As FormUrlEncodedContent
        Return New FormUrlEncodedContent(Enumerable.Range(0, Fields.Length \ 2).Select(Function(i) New KeyValuePair(Of String, String)(Fields(2 * i), Fields(2 * i + 1))))
    End Function

    ' Clicks the button with the boxes (name, value, ...) filled in, and returns the panels' delta.
    Public Function Click(ByVal Button As String, ParamArray Boxes() As String) As String
        Dim Fields As New List(Of String) From {"ScriptManager1", "UpdatePanel1|" & Button, "__EVENTTARGET", Button, "__EVENTARGUMENT", "", "__ASYNCPOST", "true"}
        For Each Hidden As String In {"__VIEWSTATE", "__EVENTVALIDATION"}
            Fields.AddRange({Hidden, Regex.Match(Html, "id=""" & Hidden & """ value=""([^""]*)""").Groups(1).Value})
        Next
        Fields.AddRange(Boxes)
        Dim Request As New HttpRequestMessage(HttpMethod.Post, Page) With {.Content = Form(Fields.ToArray())}
        Request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        Return Client.SendAsync(Request).Result.Content.ReadAsStringAsync().Result
    End Function

    ' The patient numbers of the listed rows, in their order.
    Public Shared Function PatientNumbers(ByVal Html As String) As List(Of String)
        Return Regex.Matches(Html, "lblPtno_\d+"">([^<]*)<").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToList()
    End Function
End Class
