<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

'A browser's session with the running site (SITE_URL), and the test database
Public Class Site
    ''' <summary>
    ''' Falls back to a local address when SITE_URL is not set.
    ''' </summary>
    Public Shared ReadOnly BaseUrl As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")
    ''' <summary>
    ''' Each Site has its own cookie container, so every instance is a separate browser session;
    ''' redirects are not followed, so tests see the 302 itself.
    ''' </summary>
    Public ReadOnly Client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer, .AllowAutoRedirect = False}) With {.BaseAddress = New Uri(BaseUrl)}

    Public Shared Function SignIn(userCode As String, hoCode As String, Optional realName As String = "john smith") As Site
        Dim browser As New Site
        ' Without ReturnUrl, sign-in redirects to the IP home page, and the redirect is not
        ' followed.
        browser.Post("/SignIn.ashx", "UserCode", userCode, "UserName", "jsmith", "UserRealName", realName, "Designation", "staff nurse", "HoCode", hoCode, "DoCode", "D7")
        Return browser
    End Function

    Public Function Post(path As String, ParamArray fields() As String) As HttpResponseMessage
        Dim form As New Dictionary(Of String, String)
        ' fields must come as name and value pairs; a repeated name keeps its last value.
        For i As Integer = 0 To fields.Length - 1 Step 2
            form(fields(i)) = fields(i + 1)
        Next
        Return Client.PostAsync(path, New FormUrlEncodedContent(form)).Result
    End Function

    Public Function GetPage(Optional path As String = "/IP/Default.aspx") As String
        Dim response As HttpResponseMessage = Client.GetAsync(path).Result
        ' Any status other than 200 fails the test, so a redirect to sign-in shows up as a failure
        ' here.
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Return response.Content.ReadAsStringAsync().Result
    End Function

    'The markup from the start of the element with this id to the first closing tag given
    Public Shared Function Element(html As String, id As String, closing As String) As String
        Dim start As Integer = html.IndexOf("id=""" & id & """")
        Assert.True(start >= 0, id & " not found")
        ' The result runs from the id attribute up to, but not including, the closing tag; if that
        ' tag is missing, IndexOf returns -1 and Substring throws.
        Return html.Substring(start, html.IndexOf(closing, start) - start)
    End Function

    Public Shared Sub Execute(sql As String)
        ' Opens its own connection to the test database, apart from the site, to change rows a
        ' test depends on.
        Using con As New Npgsql.NpgsqlConnection("Host=127.0.0.1;Database=iphome;Username=iphome;Password=iphome"), cmd As New Npgsql.NpgsqlCommand(sql, con)
            con.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class
