'The hospital header, top menu, user panel, page frame and alerts
Public Class FrameTests

    <Fact>
    Public Sub SingleHospitalShowsItsNameAndAddressWithoutBlankLines()
        Dim html As String = Site.SignIn("U1", "2").GetPage()
        ' Element stops before the closing tag, so the tag is appended again before matching.
        Assert.Contains(">General Hospital</h1>", Site.Element(html, "lblHospital", "</h1>") & "</h1>")
        ' EndsWith checks that the address is the last text before </h2>, so no blank address
        ' lines follow it.
        Assert.EndsWith(">Main Road, City", Site.Element(html, "lblHospitalAddress", "</h2>"))
        Assert.EndsWith(">In-patient care", Site.Element(html, "lblModuleTitle", "</h1>"))
    End Sub

    <Fact>
    Public Sub CentralHospitalShowsTheSignedInHospital()
        ' This changes every hospital_settings row; Finally restores the flag so later tests,
        ' which run one at a time, see a non-central hospital.
        Site.Execute("UPDATE hospital_settings SET central_hospital = true")
        Try
            Dim html As String = Site.SignIn("U1", "2").GetPage()
            Assert.EndsWith(">City Branch", Site.Element(html, "lblHospital", "</h1>"))
            Assert.EndsWith(">5 Lake Road, Madurai", Site.Element(html, "lblHospitalAddress", "</h2>"))
        Finally
            Site.Execute("UPDATE hospital_settings SET central_hospital = false")
        End Try
    End Sub

    <Fact>
    Public Sub TopMenuLinksCarryTheModuleAndCutLongNames()
        Dim topMenu As String = Site.Element(Site.SignIn("U1", "1").GetPage(), "DivTopMenu", "</div>")
        ' Long names are cut short, and items get data-index in menu order, counting from 0.
        Assert.Contains("<li><a href='../IP/Census.aspx?Module=IP'  id='60' data-index='0'>Nursing Station Patient List And Bed C</a></li>", topMenu)
        Assert.Contains("<li><a href='../IP/Discharge.aspx?Type=D&Module=IP'  id='61' data-index='1'>Discharge Summary</a></li>" & vbLf & "</ul>", topMenu)
        ' Admit Patient is a side-menu item, so it must not appear in the top menu.
        Assert.DoesNotContain("Admit Patient", topMenu)
    End Sub

    <Fact>
    Public Sub TopMenuKeepsItsDefaultContentWithoutItems()
        Dim topMenu As String = Site.Element(Site.SignIn("U2", "1").GetPage(), "DivTopMenu", "</div>")
        ' U2 has no rights, so the top menu keeps only its markup default: a Home link carrying
        ' the module.
        Assert.Matches("^id=""DivTopMenu""><ul>\s+<li><a href=""Default.aspx\?Module=IP"">Home</a></li>\s+</ul>\s+$", topMenu)
    End Sub

    <Fact>
    Public Sub PageFrameHoldsTheUserPanelContentAndFooter()
        Dim html As String = Site.SignIn("U1", "1").GetPage()
        Assert.StartsWith("<!DOCTYPE html>", html)
        ' The real name and designation are shown in proper case: john smith becomes John Smith,
        ' and staff nurse becomes Staff Nurse.
        Assert.Matches("<span class=""TextBold"">\s+John Smith</span><br />\s+<span class=""TextNormal"">\s+Staff Nurse</span>", html)
        ' The date is built in the invariant culture, so the page must print it the same way.
        Assert.Contains(Date.Today.ToString("dd dddd, MMM yyyy", Globalization.CultureInfo.InvariantCulture), html)
        Assert.Contains("id=""hdnDocCode"" type=""hidden"" value=""D7""", html)
        Assert.Matches("<meta name=""description"" content=""In-patient home"" />\s+</head>", html)
        Assert.Matches("<div id=""IPHomeContent"">.*</div>\s+<div id=""FooterDiv"" class='Unlicensed'>\s+<p>\s+In-patient module - Copyright 2026\s+</p>", html)
        Assert.Matches("</form>\s+<p>\s+&nbsp;</p>\s+</body>\s+</html>\s+$", html)
    End Sub

    <Fact>
    Public Sub UserPanelFallsBackToTheUserName()
        ' A blank real name falls back to the user name, proper-cased from jsmith to Jsmith.
        Dim html As String = Site.SignIn("U1", "1", realName:=" ").GetPage()
        Assert.Matches("<span class=""TextBold"">\s+Jsmith</span>", html)
    End Sub

    <Fact>
    Public Sub AlertsPingAtTheHospitalsInterval()
        Dim browser As Site = Site.SignIn("U1", "1")
        ' 600000 ms is 10 minutes, the signed-in hospital's interval.
        Assert.Contains("setInterval(function () { $.get('/IP/Counter.ashx', { Module: 'IP' }); }, 600000);", browser.GetPage())
        ' The ping sends no HoCode, so CounterHandler writes nothing but still answers OK.
        Assert.Equal(HttpStatusCode.OK, browser.Client.GetAsync("/IP/Counter.ashx?Module=IP").Result.StatusCode)
    End Sub

End Class
