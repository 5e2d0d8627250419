'The nursing stations and the counter
Public Class StationAndCounterTests

    <Fact>
    Public Sub NursingStationsOfTheSignedInHospitalInProperCase()
        Dim stations As String = Site.Element(Site.SignIn("U1", "1").GetPage(), "divNurseStationSel", "</ul>")
        ' Station names are shown in proper case.
        Assert.Contains("<li data-Nscode=N2><a href='#'  >Icu Block<input type='checkbox'", stations)
        Assert.Contains("<li data-Nscode=N1><a href='#'  >Ward One East<input type='checkbox'", stations)
        ' N3 belongs to another hospital, so it is absent.
        Assert.DoesNotContain("N3", stations)
        Assert.Contains("style=""left: 12px;top: 23px;display: none;""", stations)
    End Sub

    <Fact>
    Public Sub HospitalWithoutStationsHidesTheSelector()
        Dim html As String = Site.SignIn("U1", "3").GetPage()
        ' Hospital 3 has no stations, so the page hides the selector with a script instead of
        ' listing options.
        Assert.Contains("$('#divNurseStationSel').hide();", html)
        Assert.DoesNotContain("Select Nursing Station", html)
    End Sub

    <Fact>
    Public Sub ChosenCounterIsKeptAndShown()
        Dim browser As Site = Site.SignIn("U1", "1")
        ' With no counter in the session the empty code equals '', so the page opens the
        ' change-counter dialog.
        Assert.Contains("if(''==''){ changeOutlet();}", browser.GetPage())

        ' C2 is one of hospital 1's counters, so the choice is accepted and stored.
        Assert.Equal(HttpStatusCode.OK, browser.Post("/IP/Counter.ashx", "HoCode", "1", "Counter", "C2").StatusCode)

        Dim html As String = browser.GetPage()
        ' The stored code now makes the condition false, so the dialog stays closed and the
        ' counter's name is shown.
        Assert.Contains("if('C2'==''){ changeOutlet();}", html)
        Assert.EndsWith(">Night Counter", Site.Element(html, "lbloutletName", "</span>"))
    End Sub

    <Fact>
    Public Sub CounterListHoldsOnlyThatHospitalsCountersAndAChoiceMustBeOne()
        Dim browser As Site = Site.SignIn("U1", "1")
        ' The list holds exactly hospital 1's counters, ordered by name, each line ending in a
        ' line feed.
        Assert.Equal("<option value=""C1"">Main Counter</option>" & vbLf & "<option value=""C2"">Night Counter</option>" & vbLf,
                     browser.GetPage("/IP/Counter.ashx?HoCode=1"))

        ' 0 matches no counter and C3 belongs to another hospital, so both are refused with status
        ' 400.
        For Each counter As String In {"0", "C3"}
            Dim refused As HttpResponseMessage = browser.Post("/IP/Counter.ashx", "HoCode", "1", "Counter", counter)
            Assert.Equal(HttpStatusCode.BadRequest, refused.StatusCode)
            Assert.Equal("Please choose a counter.", refused.Content.ReadAsStringAsync().Result)
        Next
        ' The refused choices stored nothing, so the dialog still opens.
        Assert.Contains("if(''==''){ changeOutlet();}", browser.GetPage())
    End Sub

End Class
