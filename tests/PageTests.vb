' One test a job of the page, through the running site.
Public Class PageTests
    ''' <summary>
    ''' Dates are written the way the page's date boxes hold them.
    ''' </summary>
    Private Shared Function Day(ByVal Value As Date) As String
        Return Value.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
    End Function

    <Fact>
    Public Sub OpeningThePageListsTheLastTenDays()
        Dim PtNo As String = "T" & NewDigits(9), OldPtNo As String = "T" & NewDigits(9), Name As String = NewName()
        ' Entries 10 and 11 days back sit on each side of the page's opening from-date, which is
        ' today minus ten days.
        AddLog(PtNo, Name, "D1", Today.AddDays(-10))
        AddLog(OldPtNo, Name, "D1", Today.AddDays(-11))
        Dim Html As String = New Site().Html
        Assert.Matches("id=""txtFromDate""[^>]* value=""" & Day(Today.AddDays(-10)) & """", Html)
        Assert.Matches("id=""TxtToDate""[^>]* value=""" & Day(Today) & """", Html)
        Dim Numbers As List(Of String) = Site.PatientNumbers(Html)
        Assert.Contains(PtNo, Numbers)
        Assert.DoesNotContain(OldPtNo, Numbers)
        ' Each row's first cell holds its serial number, and the numbers must run 1, 2, 3 and so
        ' on in row order.
        Dim SlNos As List(Of String) = Regex.Matches(Html, "<tr class=""tr"">\s*<td>\s*(\d+)").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToList()
        Assert.Equal(Enumerable.Range(1, Numbers.Count).Select(Function(i) i.ToString()), SlNos)
        ' The tempered token keeps the match inside one row up to the cell with PtNo. Singleline
        ' lets the dot cross line breaks.
        Dim Row As String = Regex.Match(Html, "<tr class=""tr"">(?:(?!</tr>).)*>" & PtNo & "<.*?</tr>", RegexOptions.Singleline).Value
        ' The patient is born on 1 January, so on any day of the year the age equals the
        ' difference in years. "DR D1" is the doctor name that AddLog stores.
        For Each Cell As String In {Name, "Female", (Today.Year - 1990).ToString(), "DR D1", Day(Today.AddDays(-10)), "Drug not found"}
            Assert.Contains(">" & Cell & "<", Row)
        Next
        ' The edit-date cell shows seconds and AM or PM.
        Assert.Matches(">\d\d/\d\d/\d{4} \d\d:\d\d:\d\d [AP]M<", Row)
    End Sub

    <Fact>
    Public Sub OpeningThePageSignedOutGoesBySignIn()
        ' With redirects off, each redirect can be checked. The cookie container keeps the session
        ' between requests.
        Dim Client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False, .CookieContainer = New CookieContainer()})
        Dim Response As HttpResponseMessage = Client.GetAsync(Site.Page).Result
        Assert.Equal(HttpStatusCode.Found, Response.StatusCode)
        ' The return address is the page's path, URL-encoded with lower-case hex.
        Assert.Equal("/Login.aspx?ReturnUrl=%2fEMR%2fErxLogDetails.aspx", Response.Headers.Location.OriginalString)
        ' The sign-in form is posted to the redirect target, resolved against the page address.
        Response = Client.PostAsync(New Uri(New Uri(Site.Page), Response.Headers.Location), Site.Form("UserCode", "U7", "HoCode", "H7")).Result
        Assert.Equal("/EMR/ErxLogDetails.aspx", Response.Headers.Location.OriginalString)
        ' The page writes the signed-in user code into its script.
        Assert.Contains("var UserCode = 'U7'", Client.GetStringAsync(Site.Page).Result)
    End Sub

    <Fact>
    Public Sub SearchByPatientNumber()
        ' Typing t1234567 goes through PatientNumberConvert: the letter becomes T, and the digits
        ' are padded to nine, giving T001234567.
        Dim Number As String = NewDigits(7), OtherPtNo As String = "T" & NewDigits(9)
        AddLog("T00" & Number, NewName(), "D1", Today)
        AddLog(OtherPtNo, NewName(), "D1", Today)
        Dim Delta As String = New Site().Click("btnSearch", "Txtptno", "t" & Number)
        ' The delta's script writes the converted number back into the box.
        Assert.Contains("$('#Txtptno').val('T00" & Number & "')", Delta)
        Assert.Equal({"T00" & Number}, Site.PatientNumbers(Delta))
    End Sub

    <Fact>
    Public Sub SearchByPatientName()
        Dim PtNo As String = "T" & NewDigits(9), Name As String = NewName()
        AddLog(PtNo, "ANNA " & Name & " ROY", "D1", Today)
        AddLog("T" & NewDigits(9), NewName(), "D1", Today)
        ' A lower-case piece from inside the name still matches the stored "ANNA ... ROY", because
        ' the search ignores case and matches anywhere.
        Assert.Equal({PtNo}, Site.PatientNumbers(New Site().Click("btnSearch", "TxtPtname", Name.Substring(1, 5).ToLowerInvariant())))
    End Sub

    <Fact>
    Public Sub SearchByDoctor()
        Dim PtNo As String = "T" & NewDigits(9), DoCode As String = "D" & NewDigits(6)
        AddLog(PtNo, NewName(), DoCode, Today)
        AddLog("T" & NewDigits(9), NewName(), "D" & NewDigits(6), Today)
        ' The doctor is searched by the hidden code field, not the visible text box.
        Assert.Equal({PtNo}, Site.PatientNumbers(New Site().Click("btnSearch", "hdndocode", DoCode)))
    End Sub

    <Fact>
    Public Sub SearchByConsultDates()
        Dim Name As String = NewName(), OnDay As String = "T" & NewDigits(9), DayBefore As String = "T" & NewDigits(9)
        AddLog(OnDay, Name, "D1", Today.AddDays(-400))
        AddLog(DayBefore, Name, "D1", Today.AddDays(-401))
        Dim Page As New Site()
        ' With only the from-date set, the row on day -400 is kept and the day before is dropped.
        ' With both dates empty, both rows show.
        Assert.Equal({OnDay}, Site.PatientNumbers(Page.Click("btnSearch", "TxtPtname", Name, "txtFromDate", Day(Today.AddDays(-400)), "TxtToDate", "")))
        ' Both lists are sorted, because the page orders rows by edit date and not by patient
        ' number.
        Assert.Equal({OnDay, DayBefore}.OrderBy(Function(s) s), Site.PatientNumbers(Page.Click("btnSearch", "TxtPtname", Name, "txtFromDate", "", "TxtToDate", "")).OrderBy(Function(s) s))
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheResultsAndTheBoxes()
        AddLog("T" & NewDigits(9), NewName(), "D1", Today)
        Dim Page As New Site()
        ' The page's first view already lists today's entry.
        Assert.NotEmpty(Site.PatientNumbers(Page.Html))
        Dim Delta As String = Page.Click("btnClear")
        Assert.Empty(Site.PatientNumbers(Delta))
        ' Clear sends script that empties every search box and hidden code.
        Assert.Contains("$('#Txtptno').val('');$('#hdndocode').val('');$('#hdnPdCode').val('');$('#TxtPtname').val('');$('#txtDoctor').val('');$('#txtFromDate').val('');$('#TxtToDate').val('');", Delta)
    End Sub

    <Fact>
    Public Sub DoctorDictionaryAnswersMatchingDoctors()
        Dim Code As String = "Q" & NewDigits(6), Name As String = NewName()
        Execute("INSERT INTO doctor VALUES (@p0, @p1)", Code, "DR " & Name)
        Dim Doctor As String = "{""code"":""" & Code & """,""name"":""DR " & Name & """}"
        Dim Client As New HttpClient()
        ' A lower-case start of the code and a lower-case piece of the name must both find the
        ' doctor.
        For Each Term As String In {Code.Substring(0, 4).ToLowerInvariant(), Name.Substring(2, 4).ToLowerInvariant()}
            Assert.Contains(Doctor, Client.GetStringAsync("http://127.0.0.1:8080/EMR/DoctorDictionary.ashx?term=" & Term).Result)
        Next
        ' Without its leading Q, the text is no longer the start of the code, and the name holds
        ' no digits, so the doctor must not appear.
        Assert.DoesNotContain(Doctor, Client.GetStringAsync("http://127.0.0.1:8080/EMR/DoctorDictionary.ashx?term=" & Code.Substring(1)).Result)
    End Sub
End Class
