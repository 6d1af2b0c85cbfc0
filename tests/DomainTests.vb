' The rules that the page's jobs rest on.
Public Class DomainTests
    <Fact>
    Public Sub ConvertToDateTakesOnlyTheExactFormat()
        Dim objGenF As New GenFunction
        ' The date starts at a known value, so an unchanged value shows that the text was refused.
        Dim dtDate As Date = #2000-01-02#
        ' The first text names no real day. The second lacks the two-digit day and month that
        ' dd/MM needs.
        For Each strText As String In {"31/02/2026", "5/1/2026"}
            objGenF.ConvertToDate(strText, dtDate, "dd/MM/yyyy")
            Assert.Equal(#2000-01-02#, dtDate)
        Next
        objGenF.ConvertToDate("05/01/2026", dtDate, "dd/MM/yyyy")
        Assert.Equal(#2026-01-05#, dtDate)
    End Sub

    <Theory>
    <InlineData("p123", "P000000123")>
    <InlineData("4567", "0000004567")>
    <InlineData("ab12", "AB00000012")>
    <InlineData("ab12345678", "AB12345678")>
    Public Sub PatientNumberConvertFillsToTenCharacters(ByVal strTyped As String, ByVal strStored As String)
        Assert.Equal(strStored, New PatientBLL().PatientNumberConvert(strTyped))
    End Sub

    <Fact>
    Public Sub GetERxLogDatesAreInclusiveBounds()
        ' The random name belongs to this test's rows only, so filtering by it shuts out the other
        ' rows in the shared database.
        Dim Name As String = NewName(), OnDay As String = "T" & NewDigits(9)
        AddLog(OnDay, Name, "D1", #2020-03-10#)
        AddLog("T" & NewDigits(9), Name, "D1", #2020-03-09#)
        AddLog("T" & NewDigits(9), Name, "D1", #2020-03-11#)
        Dim Data As DataTable = New eRxBLL().GetERxLog("", "", "", #2020-03-10#, #2020-03-10#, Name)
        ' Only the row on the day lies within the bounds. The column lookup ignores case.
        Assert.Equal({OnDay}, Data.Rows.Cast(Of DataRow)().Select(Function(r) r("DLC_PTNO")))
    End Sub
End Class
