''' <summary>What the outpatient master does, each through a signed-in session on rows inserted here.</summary>
Public Class MasterPageTests
    Implements IClassFixture(Of Site)

    ''' <summary>
    ''' xUnit builds one Site for the whole class but a new test-class instance per test, so each
    ''' test gets a fresh Browser with no cookie and therefore no session.
    ''' </summary>
    Private ReadOnly site As Site
    Private ReadOnly browser As New Browser

    Public Sub New(site As Site)
        Me.site = site
        ' Runs before every test, emptying each table and re-inserting the same rows so that no
        ' test sees another test's changes.
        For Each table In {"Hospital", "MultiHospital", "Doctor", "DoctorSettings", "PackageSettings", "MenuGroup", "Menu", "MenuRight"}
            site.Exec("DELETE FROM " & table)
        Next
        ' Insert gives no column list, so values go in table order. The padded first address line
        ' and the empty lines exist because the page test expects them trimmed and skipped, and 15
        ' is what the keep-alive test expects as minutes.
        site.Insert("Hospital", "City Hospital", " 12 Main Road ", "", "Springfield", "", 0, 15)
        ' Nothing becomes NULL. H1 carries the address that the central-hospital test expects, and
        ' H2 has none.
        site.Insert("MultiHospital", "H1", "North Wing", "1 North St", Nothing, "Northtown", Nothing)
        site.Insert("MultiHospital", "H2", "South Wing", "2 South St", Nothing, Nothing, Nothing)
        ' D1 and D2 belong to H1, while D3 belongs to H2 and must never appear for an H1 session.
        ' The names are in mixed case because the page is expected to show them as "Dr. Anna Lee"
        ' and similar.
        site.Insert("Doctor", "D1", "JOHN SMITH", "H1")
        site.Insert("Doctor", "D2", "anna lee", "H1")
        site.Insert("Doctor", "D3", "Otto Other", "H2")
        ' Only H1 has package settings, with D2 as the default doctor, so the hidden fields should
        ' carry D2 and the name "anna lee".
        site.Insert("PackageSettings", "H1", "Y", "OU1", "D2")
        site.Insert("MenuGroup", 1, "Reports")
        site.Insert("MenuGroup", 2, "Help")
        ' Only this row has a nonzero fifth value, and only its link is expected to carry &Code=5.
        ' Of the two "Y" rows, only this OP one is expected on the toolbar, because row 4 is in
        ' the IP module.
        site.Insert("Menu", 1, "Clinic Reports", "Reports.aspx", 1, 5, "OP", "E", "Y", Nothing)
        site.Insert("Menu", 2, "Daily List", "List.aspx?type=d", 1, 0, "OP", "E", "N", Nothing)
        site.Insert("Menu", 3, "Manual", "Manual.aspx?ExtUrl=1", 2, 0, "OP", "E", "N", Nothing)
        site.Insert("Menu", 4, "Ward Census", "Census.aspx", 1, 0, "IP", "E", "Y", Nothing)
        ' "S" rows are switches rather than side-menu entries; the tabs test relies on these two
        ' keys to show liCR and liPR and to hide the other tabs.
        site.Insert("Menu", 10, "Consultation tab", "", 1, 0, "OP", "S", "N", "SHOW_CONSULTAITON_TAB")
        site.Insert("Menu", 11, "Refund tab", "", 1, 0, "OP", "S", "N", "SHOW_OPREFUNDREQ_TAB")
        ' Gives U1 at H1 a right to every menu row, while U2 gets none, which the no-rights test
        ' depends on.
        site.Exec("INSERT INTO MenuRight SELECT 'H1', 'U1', MenuId FROM Menu")
    End Sub

    <Fact>
    Public Sub RequestWithoutSessionIsSentToSignIn()
        ' With no session cookie the site redirects, and HttpClient follows the redirect, so
        ' Address ends on the sign-in page.
        browser.Get("")
        Assert.EndsWith("/stubs/SignIn.aspx", browser.Address.AbsolutePath)
        browser.SignIn("H1", "U1", "D1")
        Assert.EndsWith("/Default.aspx", browser.Address.AbsolutePath)
    End Sub

    <Fact>
    Public Sub PageShowsHospitalOutletDropDownPackageSettingsAndDoctors()
        ' Added only in this test to check that the apostrophe is HTML-encoded as &#39; and that
        ' the name is capitalised in both the data attribute and the text.
        site.Insert("Doctor", "D4", "mary o'neil", "H1")
        browser.SignIn("H1", "U1", "D1")
        Dim page = browser.Page
        Assert.Contains(">City Hospital</span>", page)
        Assert.Contains(">12 Main Road, Springfield</span>", page)
        Assert.Contains(">Counter One</span>", page)
        ' The drop-down lists the MultiHospital rows with the session's H1 preselected.
        Assert.Contains("<option selected=""selected"" value=""H1"">North Wing</option>", page)
        Assert.Matches("hidpackbook"".*value=""Y""[\s\S]*value=""OU1""[\s\S]*value=""D2""[\s\S]*value=""anna lee""", page)
        Assert.Matches("id=""hdnDocCode"" type=""hidden"" value=""D1""", page)
        ' The doctors are expected in the order D2, D1, D4, and D3 from H2 is excluded.
        Assert.Matches("data-docode='D2'.*Dr. Anna Lee.*data-docode='D1'.*Dr. John Smith.*data-docname='Mary O&#39;neil'>.*Dr. Mary O&#39;neil<", page)
        Assert.Equal(3, Regex.Matches(page, "<a href='#'  class='Active'").Count)
        Assert.DoesNotContain("Otto Other", page)
    End Sub

    <Fact>
    Public Sub CentralHospitalShowsTheSessionsMultiHospital()
        ' With the flag set, the header is expected to show the session's MultiHospital name and
        ' address instead of the Hospital row.
        site.Exec("UPDATE Hospital SET CentralHospital = 1")
        browser.SignIn("H1", "U1", "D1")
        Assert.Contains(">North Wing</span>", browser.Page)
        Assert.Contains(">1 North St, Northtown</span>", browser.Page)
    End Sub

    <Fact>
    Public Sub TopTabsFollowTheUsersSwitchRights()
        browser.SignIn("H1", "U1", "D1")
        Assert.Contains("id=""ctl00_liCR""", browser.Page)
        Assert.Contains("id=""ctl00_liPR""", browser.Page)
        Assert.DoesNotContain("id=""ctl00_PB""", browser.Page)
        Assert.DoesNotContain("id=""ctl00_liAppList""", browser.Page)
    End Sub

    <Fact>
    Public Sub SideMenuGroupsTheUsersEntriesAsLinks()
        browser.SignIn("H1", "U1", "D1")
        Dim page = browser.Page
        Assert.Matches("for='ac-1'>Reports</label>[\s\S]*Clinic Reports[\s\S]*Daily List[\s\S]*for='ac-2'>Help</label>[\s\S]*Manual", page)
        Assert.Contains("data-url='Reports.aspx?Nsubmenuid=1&Code=5&Submenuid=1&Module=OP' class='SMenu '", page)
        Assert.Contains("data-url='List.aspx?type=d&Nsubmenuid=2&Submenuid=1&Module=OP' class='SMenu '", page)
        Assert.Contains("data-url='Manual.aspx?ExtUrl=1&Nsubmenuid=3&Submenuid=2&Module=OP' class='SMenu ExtUrl'", page)
        Assert.DoesNotContain("Ward Census", page)
    End Sub

    <Fact>
    Public Sub UserWithoutRightsIsToldSo()
        browser.SignIn("H1", "U2", "D1")
        Assert.Contains("There is no menu available for you. You have no rights !", browser.Page)
        Assert.DoesNotContain("class=""ToolButton""", browser.Page)
    End Sub

    <Fact>
    Public Sub ToolbarShowsFlaggedItemsAndKeepsThemOnPostBack()
        browser.SignIn("H1", "U1", "D1")
        Const button = "<a id=""tb1"" class=""ToolButton"" title=""Clinic Reports"" href=""Reports.aspx?Nsubmenuid=1&amp;Code=5&amp;Submenuid=1&amp;Module=OP"">Clinic Reports</a>"
        Assert.Contains(button, browser.Page)
        Assert.Single(Regex.Matches(browser.Page, "class=""ToolButton"""))
        ' Field names carry the master's ctl00$ prefix as the page writes them. The button must
        ' still appear after this postback because the toolbar list comes back from view state.
        browser.Post("ctl00$btnChangeDoctor", "ctl00$hdnDocCodeTemp", "D2", "ctl00$hdnDocCode", "D2")
        Assert.Contains(button, browser.Page)
    End Sub

    <Fact>
    Public Sub ChoosingOneDoctorShowsHimAndMakesHimTheSessionsDoctor()
        browser.SignIn("H1", "U1", "D1")
        browser.Post("ctl00$btnChangeDoctor", "ctl00$hdnDocCodeTemp", "D2", "ctl00$hdnDocCode", "D2")
        Assert.Contains(">Dr. Anna Lee</span>", browser.Page)
        Assert.Contains(">12 Main Road, Springfield</span>", browser.Page)
        ' A fresh GET with no posted fields still shows D2, so the choice must have been stored in
        ' the session, not just echoed from the form.
        browser.Get("Default.aspx")
        Assert.Contains("id=""hdnDocCode"" type=""hidden"" value=""D2""", browser.Page)
    End Sub

    <Fact>
    Public Sub ChoosingSeveralDoctorsMarksThemAll()
        browser.SignIn("H1", "U1", "D1")
        ' Several doctors are posted as a comma-separated list of codes in hdnDocCodeTemp; the
        ' header then shows a generic caption and two active entries.
        browser.Post("ctl00$btnChangeDoctor", "ctl00$hdnDocCodeTemp", "D2,D1", "ctl00$hdnDocCode", "D2")
        Assert.Contains(">Selected Doctor&#39;s</span>", browser.Page)
        Assert.Equal(2, Regex.Matches(browser.Page, "<a href='#'  class='Active'").Count)
    End Sub

    <Fact>
    Public Sub KeepAlivePingsAtTheHospitalsLoginInterval()
        browser.SignIn("H1", "U1", "D1")
        ' 900000 is 15 minutes times 60000 ms, with the 15 taken from the Hospital row.
        Assert.Contains("ping.send(); }, 900000);", browser.Page)
    End Sub

    <Fact>
    Public Sub FailingStepIsLoggedAndThePageStillRenders()
        ' With no Hospital row the hospital-info step fails; the test expects the failure to be
        ' logged under FillHospitalInfo while the menu still renders.
        site.Exec("DELETE FROM Hospital")
        browser.SignIn("H1", "U1", "D1")
        Assert.Contains("Clinic Reports", browser.Page)
        Assert.Contains("Method : FillHospitalInfo , Exception: ", IO.File.ReadAllText(site.Folder & "/App_Data/error.log"))
    End Sub
End Class
