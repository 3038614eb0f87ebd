''' <summary>
''' Drives MoneyNet.aspx over HTTP through the shared SiteFixture client. Each test GETs the page,
''' then may post back by copying the hidden __VIEWSTATE and __EVENTVALIDATION fields out of the
''' last HTML it received. Regexes then read back which radio options came out checked. PostBack,
''' ReadOk, Hidden and CheckedOptions are the helpers that build each request and read each answer.
''' </summary>
Public Class MoneyNetPageTests
    Implements IClassFixture(Of SiteFixture)

    ''' <summary>
    ''' Server IDs of the six radio options, all placed in the CPH_HelpDesk content area.
    ''' </summary>
    Private Shared ReadOnly Options As String() = {"uxManageReceipient", "uxManageReceipientBank", "uxConfirmBeneficiary", "uxMakePayment", "uxTransferHistory", "uxDeleteBeneficiary"}
    Private ReadOnly _site As SiteFixture

    Public Sub New(site As SiteFixture)
        _site = site
    End Sub

    <Fact>
    Public Sub OpensWithMenusThemeAndSixUncheckedOptionsInOneGroup()
        Dim html As String = _site.Client.GetStringAsync(SiteFixture.PageUrl).Result
        Assert.Contains(">Help Desk</a>", html)
        Assert.Contains(">Money Net Transfer</a>", html)
        Assert.Contains("<link href=""App_Themes/bank_theme1/bank_theme1.css""", html)
        Assert.Contains("<legend>Money Net Transfer</legend>", html)
        For Each id As String In Options
            ' A shared name, ctl00$CPH_HelpDesk$A, is what makes the six inputs one group, so a
            ' browser lets only one be checked.
            Assert.Contains("id=""ctl00_CPH_HelpDesk_" & id & """ type=""radio"" name=""ctl00$CPH_HelpDesk$A""", html)
        Next
        Assert.Empty(CheckedOptions(html))
    End Sub

    <Fact>
    Public Sub PickingAnOptionChecksItAndNoOther()
        Dim html As String = _site.Client.GetStringAsync(SiteFixture.PageUrl).Result
        ' Each post back is built from the previous response, so the view state and event
        ' validation it sends stay current.
        html = ReadOk(PostBack(html, "uxMakePayment", "uxMakePayment"))
        Assert.Equal({"uxMakePayment"}, CheckedOptions(html))
        html = ReadOk(PostBack(html, "uxDeleteBeneficiary", "uxDeleteBeneficiary"))
        Assert.Equal({"uxDeleteBeneficiary"}, CheckedOptions(html))
    End Sub

    <Fact>
    Public Sub MarkupInAFormValueIsRefused()
        Dim html As String = _site.Client.GetStringAsync(SiteFixture.PageUrl).Result
        Dim response As HttpResponseMessage = PostBack(html, "uxMakePayment", "<script>")
        ' ASP.NET request validation rejects "<script>" in a form value, so the page answers 500
        ' and names the exception in its body.
        Assert.Equal(HttpStatusCode.InternalServerError, response.StatusCode)
        Assert.Contains("HttpRequestValidationException", response.Content.ReadAsStringAsync().Result)
    End Sub

    ' The post back a browser sends when an option is picked.
    Private Function PostBack(html As String, target As String, groupValue As String) As HttpResponseMessage
        Dim form As New Dictionary(Of String, String) From {
            {"__EVENTTARGET", "ctl00$CPH_HelpDesk$" & target},
            {"__EVENTARGUMENT", ""},
            {"__VIEWSTATE", Hidden(html, "__VIEWSTATE")},
            {"__EVENTVALIDATION", Hidden(html, "__EVENTVALIDATION")},
            {"ctl00$CPH_HelpDesk$A", groupValue}}
        Return _site.Client.PostAsync(SiteFixture.PageUrl, New FormUrlEncodedContent(form)).Result
    End Function

    Private Shared Function ReadOk(response As HttpResponseMessage) As String
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Return response.Content.ReadAsStringAsync().Result
    End Function

    Private Shared Function Hidden(html As String, name As String) As String
        ' On no match, Groups(1).Value is an empty string, so the field is posted empty.
        Return Regex.Match(html, "id=""" & name & """ value=""([^""]*)""").Groups(1).Value
    End Function

    Private Shared Function CheckedOptions(html As String) As String()
        ' [^>]* keeps each match inside one tag, so checked="checked" counts only for the input
        ' whose id precedes it.
        Return Regex.Matches(html, "id=""ctl00_CPH_HelpDesk_(\w+)""[^>]*checked=""checked""").Select(Function(m) m.Groups(1).Value).ToArray()
    End Function
End Class
