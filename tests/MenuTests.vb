'The side menu and the toolbar
Public Class MenuTests

    <Fact>
    Public Sub SideMenuHoldsTheUsersItemsOfThatHospitalInGroupOrder()
        Dim html As String = Site.SignIn("U1", "1").GetPage()
        Dim menu As String = Site.Element(html, "menuContainer", "</section>")
        ' Line breaks are turned into spaces because "." in the pattern does not match a new line.
        ' Groups follow group order (Billing, then Admission, then Reports), each URL gains
        ' Nsubmenuid, Submenuid and Module, and an item with a report code goes through
        ' ExtUrl.aspx with its Code.
        Assert.Matches("for='ac-2'>Billing</label>.*<div id='20' data-url='../IP/Bill.aspx\?Nsubmenuid=20&Submenuid=2&Module=IP' class='SMenu '>IP Bill</div>" &
                       ".*for='ac-1'>Admission</label>.*<div id='10' data-url='../IP/Admission.aspx\?Nsubmenuid=10&Submenuid=1&Module=IP' class='SMenu '>Admit Patient</div>" &
                       "\s+<div id='11' data-url='../IP/Transfer.aspx\?Mode=T&Nsubmenuid=11&Submenuid=1&Module=IP' class='SMenu '>Bed Transfer</div>" &
                       ".*for='ac-3'>Reports</label>.*<div id='30' data-url='../Reports/ExtUrl.aspx\?Nsubmenuid=30&Code=5&Submenuid=3&Module=IP' class='SMenu ExtUrl'>Census Report</div>\s+</article>\s+</div>\s+$",
                       menu.Replace(vbCrLf, " ").Replace(vbLf, " "))
        ' These are items of another hospital, another module and the top menu type, in that
        ' order.
        Assert.DoesNotContain("Other Hospital Menu", menu)
        Assert.DoesNotContain("OP Registration", menu)
        Assert.DoesNotContain("Discharge Summary", menu)
    End Sub

    <Fact>
    Public Sub UserWithoutRightsIsToldSo()
        Dim html As String = Site.SignIn("U2", "1").GetPage()
        Assert.Contains("There is no menu available for you. You have no rights !</div>", Site.Element(html, "menuContainer", "</section>"))
        ' With no items, the toolbar div stays empty but keeps AutoHide.
        Assert.Matches("^id=""ToolBar1"" class=""ToolBar AutoHide"">\s+$", Site.Element(html, "ToolBar1", "</div>"))
    End Sub

    <Fact>
    Public Sub FlaggedItemsBecomeToolbarButtons()
        Dim toolBar As String = Site.Element(Site.SignIn("U1", "1").GetPage(), "ToolBar1", "</div>")
        Assert.Contains("class=""ToolBar AutoHide""", toolBar)
        ' Ampersands in the button href are HTML-encoded as &amp;.
        Assert.Contains("<a class=""ToolButton"" id=""10"" href=""../IP/Admission.aspx?Nsubmenuid=10&amp;Submenuid=1&amp;Module=IP"" title=""Admit Patient"">Admit Patient</a>", toolBar)
        ' Only the item flagged as a tool button becomes a button, so exactly one match must be
        ' found.
        Assert.Single(Text.RegularExpressions.Regex.Matches(toolBar, "class=""ToolButton"""))
    End Sub

End Class
