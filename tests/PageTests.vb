' The page's jobs, tried over HTTP on the site that "bash site.sh test" serves (TEST_URL, TEST_SITE)
' on the tests' own data (data.sql).
Public Class PageTests
    ''' <summary>
    ''' Exercises the page over HTTP with the session cookie kept between requests, so each test
    ''' first signs in through SignedInPage and then reuses that session. Send makes single requests
    ''' without following redirects, which lets tests check a 302 and its Location themselves.
    ''' Postback turns a full page's HTML into an UpdatePanel async request. Rows shrinks the
    ''' supplier list to a short string that is easy to compare. Execute changes the database
    ''' directly, using the connection string from the site's web.config.
    ''' </summary>
    Private ReadOnly PageUrl As String = Environment.GetEnvironmentVariable("TEST_URL")
    ''' <summary>
    ''' Every Send of this instance uses this container, so the session cookie set on the first
    ''' request carries the signed-in user to later ones.
    ''' </summary>
    Private ReadOnly Cookies As New CookieContainer

    <Fact>
    Public Sub SignInIsAskedForThenThePageOpens()
        Dim answer = Send(PageUrl)
        Assert.Equal(HttpStatusCode.Found, answer.Status)
        ' Location may be relative, so it is resolved against PageUrl to get an address that can
        ' be posted to.
        Dim signIn = New Uri(New Uri(PageUrl), answer.Location).ToString()
        Assert.Contains("/SignIn.aspx?ReturnUrl=", signIn)
        Assert.Contains("Enter a user name.", Send(signIn, "UserName=").Body)
        answer = Send(signIn, "UserName=tester")
        ' ReturnUrl held the page's raw URL, which is a path rather than a full address, so the
        ' redirect is compared with PageUrl's path.
        Assert.Equal(New Uri(PageUrl).AbsolutePath, answer.Location)
        Assert.Equal(HttpStatusCode.OK, Send(PageUrl).Status)
    End Sub

    <Fact>
    Public Sub FirstLoadListsEverySupplier()
        Dim html = SignedInPage()
        Assert.Contains("<li data-day=""Mon"">", html)
        Assert.Contains("function supordClick()", html)
        Assert.Contains("<th>Item Order</th>", html)
        ' Each entry is a code followed by two ticks, Supply then Item Order. With no day chosen
        ' every supplier is listed, ordered by name rather than by code.
        Assert.Equal("S01 ++|S03 --|S02 ++", Rows(html))
        Assert.DoesNotContain("No Data Found !", html)
    End Sub

    <Fact>
    Public Sub ADayListsThatDaysSuppliers()
        Dim html = SignedInPage()
        Dim answer = Postback(html, "btndisp", "Mon", "")
        Assert.Equal("S01 +-|S02 -+", Rows(answer))
        ' A delta response carries each startup script as a scriptStartupBlock segment (type, id,
        ' content), so the match checks that the script's content calls supordClick.
        Assert.Matches("\|scriptStartupBlock\|[^|]*\|[^|]*supordClick\(\);", answer)
        Assert.Matches("\|scriptStartupBlock\|[^|]*\|[^|]*DayClick\(\);", answer)
        answer = Postback(html, "btndisp", "Sun", "")
        Assert.Contains("No Data Found !", answer)
        Assert.DoesNotContain("divRpt", answer)
    End Sub

    <Fact>
    Public Sub ASupplierShowsItsDetailsAndManufacturers()
        Dim html = SignedInPage()
        Dim answer = Postback(html, "btnshowdet", "", "S01")
        Assert.Contains("<h2>Alpha Pharma</h2>", answer)
        Assert.Contains("<td> Rank:</td><td> 1</td>", answer)
        Assert.Contains("<td> Address:</td><td> Main Road,North City</td>", answer)
        Assert.Contains("<td> Email:</td><td> alpha@example.com</td>", answer)
        Assert.Contains("<td> Mobile:</td><td> 5550101</td>", answer)
        Assert.Contains("<td> Contact:</td><td> ANNA</td>", answer)
        Assert.Contains("<td>1</td><td> Cipla Ltd</td>", answer)
        Assert.Contains("<td>3</td><td> Sun Pharma</td>", answer)
        Assert.DoesNotContain("<td>2</td>", answer)
        Assert.DoesNotContain("PDCTable", Postback(html, "btnshowdet", "", ""))
    End Sub

    ' A supplier with no manufacturers and empty fields still shows; an unknown code shows nothing.
    <Fact>
    Public Sub DetailsWithoutManufacturersOrOfAnUnknownCode()
        Dim html = SignedInPage()
        Dim answer = Postback(html, "btnshowdet", "", "S03")
        Assert.Contains("<h2>Gamma Drugs</h2>", answer)
        Assert.Contains("<td> Address:</td><td> ,</td>", answer)
        Assert.DoesNotContain("<td>1</td>", answer)
        Assert.DoesNotContain("PDCTable", Postback(html, "btnshowdet", "", "S99"))
    End Sub

    <Fact>
    Public Sub ADatabaseFailureShowsTheErrorAndIsLogged()
        SignedInPage()
        Dim log = Path.Combine(Environment.GetEnvironmentVariable("TEST_SITE"), "App_Data", "ErrorLog.txt")
        ' Keeping the log's current length means the check at the end reads only what this test
        ' appended.
        Dim before = If(File.Exists(log), File.ReadAllText(log).Length, 0)
        Execute("ALTER TABLE supplier RENAME TO supplier_away")
        ' Finally puts the table name back even when the assert fails, so the other tests still
        ' find the supplier table.
        Try
            Assert.Contains("ShowError('Error','42P01: relation \""supplier\"" does not exist');", Send(PageUrl).Body)
        Finally
            Execute("ALTER TABLE supplier_away RENAME TO supplier")
        End Try
        Assert.Contains("Method : fillGrid , Exception: 42P01", File.ReadAllText(log).Substring(before))
    End Sub

    Private Function SignedInPage() As String
        Dim signIn = New Uri(New Uri(PageUrl), Send(PageUrl).Location).ToString()
        Send(signIn, "UserName=tester")
        Return Send(PageUrl).Body
    End Function

    ' An UpdatePanel postback of the button, as the page's script sends it.
    Private Function Postback(html As String, button As String, day As String, code As String) As String
        ' "UpdatePanel1|button" names the panel and the control that triggered the async postback.
        ' __ASYNCPOST together with the delta header in Send asks for a partial delta response
        ' instead of a full page.
        Dim form = "ScriptManager1=" & Uri.EscapeDataString("UpdatePanel1|" & button) & "&__EVENTTARGET=" & button &
            "&__EVENTARGUMENT=&__ASYNCPOST=true&hdnselday=" & day & "&hdncode=" & code
        For Each field In {"__VIEWSTATE", "__EVENTVALIDATION"}
            ' View state and event validation are copied from the given page because ASP.NET needs
            ' them to rebuild the page and accept the posted event.
            form &= "&" & field & "=" & Uri.EscapeDataString(Regex.Match(html, "id=""" & field & """ value=""([^""]*)""").Groups(1).Value)
        Next
        Return Send(PageUrl, form, True).Body
    End Function

    ' The listed suppliers, each as its code and a + or - for the Supply and Item Order ticks.
    Private Function Rows(html As String) As String
        ' Group 1 is the code, and groups 3 and 5 succeed when an img is in the Supply or Item
        ' Order cell. For example, code S01 with an image only in the first cell becomes "S01 +-".
        Return String.Join("|", Regex.Matches(html, "data-supcode=' (\w+)'>[^<]*</td>\s*<td[^>]*>([^<]*(<img)?)[^<]*</td>\s*<td[^>]*>([^<]*(<img)?)").
            Cast(Of Match)().Select(Function(m) m.Groups(1).Value & " " & If(m.Groups(3).Success, "+", "-") & If(m.Groups(5).Success, "+", "-")))
    End Function

    ' One request with the session's cookies, redirects not followed.
    Private Function Send(url As String, Optional form As String = Nothing, Optional delta As Boolean = False) As (Status As HttpStatusCode, Location As String, Body As String)
        Dim request = CType(WebRequest.Create(url), HttpWebRequest)
        request.CookieContainer = Cookies
        request.AllowAutoRedirect = False
        If form IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            If delta Then request.Headers.Add("X-MicrosoftAjax", "Delta=true")
            Dim body = Text.Encoding.UTF8.GetBytes(form)
            Using stream = request.GetRequestStream()
                stream.Write(body, 0, body.Length)
            End Using
        End If
        Using answer = CType(request.GetResponse(), HttpWebResponse), reader As New StreamReader(answer.GetResponseStream())
            Return (answer.StatusCode, answer.Headers("Location"), reader.ReadToEnd())
        End Using
    End Function

    Private Sub Execute(sql As String)
        Dim config = XDocument.Load(Path.Combine(Environment.GetEnvironmentVariable("TEST_SITE"), "web.config"))
        ' First throws if web.config has no add element named PharmacyStore.
        Using connection As New Npgsql.NpgsqlConnection(config.Descendants("add").First(Function(e) e.@name = "PharmacyStore").@connectionString)
            connection.Open()
            Using command As New Npgsql.NpgsqlCommand(sql, connection)
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class
