' Uses the page over HTTP, on the site that `./run.sh test` starts on 127.0.0.1:$PORT, after signing in
' through the sign-in stand-in with the users and lists of src/App_Data/Data.xml.
Public Class InsufficientPermissionsTests
    Private Const PagePath As String = "/error/insufficientpermissions3.aspx"

    Private Shared Async Function SignIn(query As String) As Task(Of HttpClient)
        Dim site As String = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("PORT"), "8080")
        ' With redirects off, the page's own 302 and Location header stay visible to
        ' NoListOrAnUnknownListRedirects, and the handler's default cookie container carries the
        ' session to later requests.
        Dim client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False}) With {.BaseAddress = New Uri(site)}
        ' The sign-in response is ignored; only the session it leaves behind matters.
        Await client.GetAsync("/signin.axd?" & query)
        Return client
    End Function

    ' Posts the page's form back with this choice in the combo, as its onchange postback does.
    Private Shared Async Function Choose(client As HttpClient, page As String, choice As String) As Task(Of String)
        ' If the page has no view state field the regex yields "" and the combo falls back to
        ' selected index 0.
        Dim form As New Dictionary(Of String, String) From {
            {"__VIEWSTATE", Regex.Match(page, "id=""__VIEWSTATE"" value=""([^""]*)""").Groups(1).Value},
            {"__EVENTTARGET", "MainNavActions"}, {"__EVENTARGUMENT", ""}, {"MainNavActions", choice}}
        Dim response As HttpResponseMessage = Await client.PostAsync(PagePath, New FormUrlEncodedContent(form))
        Return Await response.Content.ReadAsStringAsync()
    End Function

    <Fact>
    Public Async Function PageNamesTheListEncodedAndStylesTheHead() As Task
        ' The assertion expects the list name with <, > and & HTML-encoded inside the strong tag.
        Dim page As String = Await (Await SignIn("UserID=alice&PasswordListID=1")).GetStringAsync(PagePath)
        Assert.Contains("<strong>'Finance &lt;Payroll&gt; &amp; Tax'</strong>", page)
        Assert.Matches("<head id=""Head1""><link href=""[./]*App_Themes/stylesheet-8000.css"" rel=""stylesheet"" type=""text/css"" /><title>", page)
        Assert.Contains(".BaseColor { background-color: #2b78c5 !important; }", page)
        Assert.Contains("function openRequestScreen() {", page)
    End Function

    <Theory>
    <InlineData("UserID=alice")>
    <InlineData("UserID=alice&PasswordListID=99")>
    Public Async Function NoListOrAnUnknownListRedirects(query As String) As Task
        ' Without PasswordListID the session holds Nothing, and CStr gives "", which matches no
        ' list; an ID of 99 also matches none, so the name lookup returns "" in both cases.
        Dim response As HttpResponseMessage = Await (Await SignIn(query)).GetAsync(PagePath)
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        Assert.Equal("/passwords/shared/default.aspx", response.Headers.Location.OriginalString)
    End Function

    <Theory>
    <InlineData("alice", "RequestListAccessDiv1", "RequestListAccessDiv2")>
    <InlineData("bob", "RequestListAccessDiv2", "RequestListAccessDiv1")>
    Public Async Function RequestFeatureShowsTheChoiceElseTheAdvice(user As String, shown As String, hidden As String) As Task
        Dim page As String = Await (Await SignIn("PasswordListID=2&UserID=" & user)).GetStringAsync(PagePath)
        Assert.Contains("<div id=""" & shown & """>", page)
        ' DoesNotContain on the bare id means the other div is not rendered at all, not merely
        ' hidden.
        Assert.DoesNotContain(hidden, page)
    End Function

    <Fact>
    Public Async Function PassiveNodeDisablesTheRequestOptions() As Task
        Dim client As HttpClient = Await SignIn("UserID=alice&PasswordListID=2&PassiveNode=True")
        Dim page As String = Await client.GetStringAsync(PagePath)
        For Each access As String In {"ViewAccess", "ModifyAccess", "AdminAccess"}
            Assert.Contains("<option value=""" & access & """ disabled=""disabled"">", page)
        Next
        ' LoadPostData skips disabled items, so ViewAccess matches no item, returns False and no
        ' request script is emitted.
        Assert.DoesNotContain("openRequestScreen();", Await Choose(client, page, "ViewAccess"))
    End Function

    <Fact>
    Public Async Function ChoosingAnAccessLevelOpensTheRequestScreenOnce() As Task
        Dim client As HttpClient = Await SignIn("UserID=alice&PasswordListID=2")
        Dim page As String = Await client.GetStringAsync(PagePath)
        ' "" matches either the item already selected or no enabled item, so no change is raised.
        Assert.DoesNotContain("openRequestScreen();", Await Choose(client, page, ""))
        ' The original page's view state holds index 0, so ModifyAccess counts as a change and the
        ' handler runs.
        Dim chosen As String = Await Choose(client, page, "ModifyAccess")
        Assert.Contains("<option value=""ModifyAccess"" selected=""selected"">", chosen)
        Assert.Matches("(?s)function openRequestScreen\(\).*<script type=""text/javascript"">//<!\[CDATA\[\s*openRequestScreen\(\);", chosen)
        ' Posting the chosen page's view state, which already holds ModifyAccess, makes changed
        ' False, so the script appears only once.
        Assert.DoesNotContain("openRequestScreen();", Await Choose(client, chosen, "ModifyAccess"))
    End Function
End Class
