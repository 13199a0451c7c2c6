Imports System.Globalization

''' <summary>
''' One test a job of the pending-incident list, then the rules and error paths they rest on. They
''' run against the started site after the sample data is loaded; each changes its own incident.
''' </summary>
Public Class PendingListTests
    ''' <summary>
    ''' Query for the popup form of the list, which the mapping, save and view-hold tests open; it
    ''' keeps PageStatus=E like the plain list.
    ''' </summary>
    Private Const Popup As String = "?CallFrom=Popup&PageStatus=E"

    ''' <summary>
    ''' Today moved by offset days, in the dd/MM/yyyy form the date boxes take and the row's date
    ''' cell shows; offset -1 gives yesterday and 0 today.
    ''' </summary>
    Private Shared Function Day(ByVal offset As Integer) As String
        Return Date.Today.AddDays(offset).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
    End Function

    <Fact>
    Public Sub ListShowsTheStageForTheSignedInOrNamedHead()
        Dim client As HttpClient = Site.SignedIn("E100")
        ' The stage comes from PageStatus and the head from the session, unless HOD names another,
        ' so the same E100 client sees E200's INC-0003 only through that parameter.
        Assert.Equal({"INC-0001", "INC-0002"}, Site.IncidentNumbers(Site.GetList(client, "?PageStatus=E")))
        Assert.Equal({"INC-0006"}, Site.IncidentNumbers(Site.GetList(client, "?PageStatus=H")))
        Assert.Equal({"INC-0003"}, Site.IncidentNumbers(Site.GetList(client, "?PageStatus=E&HOD=E200")))
    End Sub

    <Fact>
    Public Sub RowShowsTheIncidentsDetails()
        Dim client As HttpClient = Site.SignedIn("E100")
        Dim cells As List(Of String) = Site.Cells(Site.Row(Site.GetList(client, "?PageStatus=E"), "INC-0002"))
        Assert.Equal("2", cells(0))
        Assert.Equal("INC-0002", cells(1))
        ' The date cell must be two days back with a 12-hour time and AM or PM, so the sample data
        ' must date INC-0002 two days before today.
        Assert.Matches("^" & Regex.Escape(Day(-2)) & " \d\d:\d\d:\d\d [AP]M$", cells(2))
        ' Cells three to six hold location, persons involved, the incident types joined by commas
        ' in the description order LoadIncidents sorts by, and the status text.
        Assert.Equal({"Intensive Care Unit", "Patient,Employee", "Equipment Failure,Medication Error", "HOD Correction Pending"}, cells.GetRange(3, 4))
        Assert.Equal("Other", Site.Cells(Site.Row(Site.GetList(client, "?PageStatus=E&HOD=E200"), "INC-0003"))(4))
    End Sub

    <Fact>
    Public Sub NotSignedInLeadsToSignInAndBack()
        ' Redirects are not followed here, so the 302 that CheckSession sends, with the requested
        ' URL encoded into ReturnUrl, can be checked itself.
        Dim response As HttpResponseMessage = Site.NewClient(False).GetAsync(Site.Page & "?PageStatus=E").Result
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        Dim signIn As String = response.Headers.Location.OriginalString
        Assert.StartsWith("/Login.aspx?ReturnUrl=", signIn)
        ' No incident number may appear in the body, showing the list was not rendered before the
        ' redirect.
        Assert.DoesNotContain("INC-", response.Content.ReadAsStringAsync().Result)
        Dim client As HttpClient = Site.NewClient()
        Assert.Contains("name=""UserCode""", client.GetStringAsync(signIn).Result)
        ' With UserCode added, the sign-in keeps it in the session and redirects to ReturnUrl, so
        ' the final page is E100's list.
        Assert.Equal({"INC-0001", "INC-0002"}, Site.IncidentNumbers(client.GetStringAsync(signIn & "&UserCode=E100").Result))
    End Sub

    <Fact>
    Public Sub ShowFiltersByDateRange()
        Dim client As HttpClient = Site.SignedIn("E100")
        Dim html As String = Site.GetList(client, "?PageStatus=E")
        ' The default list shows only INC-0001 and INC-0002, so INC-0008 is dated outside the
        ' default range but within the last thirty days.
        Assert.Equal({"INC-0001", "INC-0002", "INC-0008"}, Site.IncidentNumbers(Site.PostBack(client, "?PageStatus=E", html, "btnShow", "txtReqFrom", Day(-30), "txtReqTo", Day(0))))
        ' GetIncidentReport adds a day to the to-date, so a from and to of yesterday covers all of
        ' yesterday and nothing of today.
        Assert.Equal({"INC-0001"}, Site.IncidentNumbers(Site.PostBack(client, "?PageStatus=E", html, "btnShow", "txtReqFrom", Day(-1), "txtReqTo", Day(-1))))
    End Sub

    <Fact>
    Public Sub ShowWarnsWhenToDateIsBeforeFromDate()
        Dim client As HttpClient = Site.SignedIn("E100")
        Dim html As String = Site.PostBack(client, "?PageStatus=E", Site.GetList(client, "?PageStatus=E"), "btnShow", "txtReqFrom", Day(0), "txtReqTo", Day(-5))
        Assert.Contains("ShowError('Warning','To date must be greater than or equal to from date')", html)
        Assert.Empty(Site.Rows(html))
    End Sub

    <Fact>
    Public Sub PopupListsUnmappedIncidentsWithTheHeads()
        Dim html As String = Site.GetList(Site.SignedIn("E100"), Popup)
        Assert.Contains("var CallFrom = 'Popup';", html)
        Assert.Contains("INC-0005", Site.IncidentNumbers(html))
        Assert.All(Site.IncidentNumbers(html), Sub(number) Assert.Contains(number, {"INC-0004", "INC-0005"}))
        For Each row As String In Site.Rows(html)
            ' Each row's head list must read Select and then the three heads in name order, as
            ' GetHODList sorts by emc_name.
            Dim list As String = Regex.Match(row, "<select [^>]*ddlHOD.*?</select>", RegexOptions.Singleline).Value
            Assert.Equal({"Select", "Dr. Asha Menon", "Dr. Ravi Kumar", "Mary Thomas"}, Regex.Matches(list, ">([^<]+)</option>").Select(Function(m) m.Groups(1).Value))
            ' The list is disabled on INC-0005's row and on no other.
            Assert.Equal(row.Contains("INC-0005"), list.Contains("disabled=""disabled"""))
        Next
    End Sub

    <Fact>
    Public Sub SaveMapsTheChosenHead()
        Dim client As HttpClient = Site.SignedIn("E100")
        Dim html As String = Site.GetList(client, Popup)
        ' PostBack copies only hidden and text inputs, so the row's select is sent by its form
        ' name, which NameIn finds by its $ddlHOD ending.
        Dim saved As String = Site.PostBack(client, Popup, html, "btnSave", Site.NameIn(Site.Row(html, "INC-0004"), "ddlHOD"), "E300")
        Assert.Contains("ShowSuccess();", saved)
        Assert.DoesNotContain("INC-0004", Site.IncidentNumbers(saved))
        ' The saved head shows up through the HOD parameter, as MapHOD wrote it to the incident.
        Assert.Equal({"INC-0004"}, Site.IncidentNumbers(Site.GetList(client, "?PageStatus=E&HOD=E300")))
    End Sub

    <Fact>
    Public Sub SaveWithNoHeadChosenSaysSo()
        Dim client As HttpClient = Site.SignedIn("E100")
        ' With no head chosen no select value is posted, which the page answers with this warning.
        Assert.Contains("ShowError('Warning','No data for save')", Site.PostBack(client, Popup, Site.GetList(client, Popup), "btnSave"))
    End Sub

    <Fact>
    Public Sub CancelIncidentTakesItOffTheList()
        Dim client As HttpClient = Site.SignedIn("E100")
        Assert.Contains("INC-0007", Site.IncidentNumbers(Site.GetList(client, "?PageStatus=C")))
        ' A page method answers JSON with d set to T on success; the cancel flag Y then keeps the
        ' incident out of GetIncidentReport.
        Assert.Equal("{""d"":""T""}", Site.CallMethod(client, "CancelIncident", "{""paramData"":{""IrcSlno"":""7"",""Reason"":""Entered twice""}}"))
        Assert.DoesNotContain("INC-0007", Site.IncidentNumbers(Site.GetList(client, "?PageStatus=C")))
    End Sub

    <Fact>
    Public Sub CancelIncidentFailsWithoutReasonOrForUnknownIncidentOrWhenNotSignedIn()
        Dim client As HttpClient = Site.SignedIn("E100")
        ' F comes for a missing reason, for serial 9999, where the update changes no row and so
        ' not exactly one, and for a client with no session.
        Assert.Equal("{""d"":""F""}", Site.CallMethod(client, "CancelIncident", "{""paramData"":{""IrcSlno"":""1""}}"))
        Assert.Equal("{""d"":""F""}", Site.CallMethod(client, "CancelIncident", "{""paramData"":{""IrcSlno"":""9999"",""Reason"":""No such incident""}}"))
        Assert.Equal("{""d"":""F""}", Site.CallMethod(Site.NewClient(), "CancelIncident", "{""paramData"":{""IrcSlno"":""1"",""Reason"":""Not signed in""}}"))
        ' INC-0001 is still listed, so none of the failed calls cancelled it.
        Assert.Contains("INC-0001", Site.IncidentNumbers(Site.GetList(client, "?PageStatus=E")))
    End Sub

    <Fact>
    Public Sub HoldAndReleaseSwitchTheButton()
        Dim client As HttpClient = Site.SignedIn("E100")
        ' Reads the list again on each call and returns the value of INC-0001's btnHold button.
        Dim holdButton = Function() Site.Attribute(Regex.Match(Site.Row(Site.GetList(client, "?PageStatus=E"), "INC-0001"), "<input [^>]*btnHold[^>]*>").Value, "value")
        Assert.Equal("{""d"":""T""}", Site.CallMethod(client, "HoldIncident", "{""paramData"":{""IrcSlno"":""1"",""Status"":""H""}}"))
        Assert.Equal("UnHold", holdButton())
        Assert.Equal("{""d"":""T""}", Site.CallMethod(client, "HoldIncident", "{""paramData"":{""IrcSlno"":""1"",""Status"":""N""}}"))
        Assert.Equal("Hold", holdButton())
        Assert.Equal("{""d"":""F""}", Site.CallMethod(Site.NewClient(), "HoldIncident", "{""paramData"":{""IrcSlno"":""1"",""Status"":""H""}}"))
        Assert.Equal("Hold", holdButton())
    End Sub

    <Fact>
    Public Sub ViewHoldShowsOnlyHeldIncidents()
        Dim client As HttpClient = Site.SignedIn("E100")
        ' View hold takes GetIncidentReport's hold-only path, which ignores the dates, so only
        ' held incidents are returned.
        Assert.Equal({"INC-0005"}, Site.IncidentNumbers(Site.PostBack(client, Popup, Site.GetList(client, Popup), "btnViewHold")))
    End Sub
End Class
