'The session check and sign-in, and the error log
Public Class SessionTests

    <Fact>
    Public Sub PageWithoutSessionGoesToSignInAndOpensAfterIt()
        Dim browser As New Site
        ' Site's client does not follow redirects, so the 302 and its Location can be checked.
        Dim first As HttpResponseMessage = browser.Client.GetAsync("/IP/Default.aspx").Result
        Assert.Equal(HttpStatusCode.Found, first.StatusCode)
        Dim signIn As String = first.Headers.Location.OriginalString
        ' The return address is the raw URL encoded by HttpUtility.UrlEncode, which writes
        ' lower-case hex.
        Assert.Equal("/SignIn.ashx?ReturnUrl=%2fIP%2fDefault.aspx", signIn)

        ' Posting to the same URL keeps ReturnUrl, so sign-in sends the browser back to the page
        ' first asked for.
        Dim back As HttpResponseMessage = browser.Post(signIn, "UserCode", "U1", "UserName", "jsmith", "UserRealName", "", "Designation", "", "HoCode", "1", "DoCode", "")
        Assert.Equal("/IP/Default.aspx", back.Headers.Location.OriginalString)
        Dim html As String = browser.GetPage()
        Assert.Contains("<form method=""post"" action=""Default.aspx"" id=""form1"">", html)
        Assert.Contains("id=""lblHospital""", html)
        Assert.Contains("id=""FooterDiv""", html)
    End Sub

    <Fact>
    Public Sub EmptyUserCodeIsRefused()
        Dim browser As New Site
        ' A user code of one space trims to empty, so the form comes back with the message at
        ' status OK.
        Dim response As HttpResponseMessage = browser.Post("/SignIn.ashx?ReturnUrl=%2fIP%2fDefault.aspx", "UserCode", " ", "HoCode", "1")
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Assert.Contains("Enter a user code.", response.Content.ReadAsStringAsync().Result)
        ' Nothing was stored in the session, so the page still redirects to sign-in.
        Assert.Equal(HttpStatusCode.Found, browser.Client.GetAsync("/IP/Default.aspx").Result.StatusCode)
    End Sub

    <Fact>
    Public Sub MenuFailureIsLoggedAndThePageStillOpens()
        ' The log is read from disk under the site root, so the test must run where the site's
        ' files are.
        Dim log As String = IO.Path.Combine(If(Environment.GetEnvironmentVariable("SITE_ROOT"), "../../../../src"), "App_Data/Logs", Date.Today.ToString("yyyyMMdd") & ".log")
        ' Only text written after the current length is checked, so earlier entries from the same
        ' day do not count.
        Dim before As Long = If(IO.File.Exists(log), New IO.FileInfo(log).Length, 0)

        ' User ERR with Test=LoadMenu is expected to make the menu load throw an
        ' InvalidCastException, which the page logs while still rendering.
        Dim html As String = Site.SignIn("ERR", "1").GetPage("/IP/Default.aspx?Test=LoadMenu")

        Assert.Contains("id=""FooterDiv""", html)
        Dim entry As String = IO.File.ReadAllText(log).Substring(CInt(before))
        Assert.Contains("Method : LoadMenu , Exception: ", entry)
        Assert.Contains("Exception Path : /IP/Default.aspx?Test=LoadMenu", entry)
        Assert.Contains("System.InvalidCastException", entry)
    End Sub

End Class
