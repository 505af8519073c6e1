''' <summary>The jobs of ~/CRM/CRMRequestTypes.aspx, through the started site.</summary>
Public Class RequestTypesPageTests
    ''' <summary>
    ''' Each test instance gets its own cookie session that has already posted a user name to the
    ''' sign-in page, so its page requests are not redirected there.
    ''' </summary>
    Private ReadOnly _site As Site = New Site().SignedIn()

    Public Sub New()
        ' Empties the table and restarts its identity before every test, so the first row added
        ' gets CR_CODE 1; expectations such as "1|complaint|N" rely on this.
        Site.Sql("TRUNCATE CRM_RQST_TYPE RESTART IDENTITY")
    End Sub

    Private Shared Function Add(desc As String, status As String) As Integer
        ' Writes straight to the database, bypassing the page, and returns the CR_CODE the
        ' database assigned through RETURNING.
        Return CInt(Site.Sql("INSERT INTO CRM_RQST_TYPE (CRC_DESC, CRC_STATUS) VALUES ($1, $2) RETURNING CR_CODE", desc, status)(0)(0))
    End Function

    Private Shared Function Stored() As List(Of String)
        ' Flattens each stored row to "code|desc|status" in code order, so a whole table can be
        ' compared as one list.
        Return Site.Sql("SELECT CR_CODE, CRC_DESC, CRC_STATUS FROM CRM_RQST_TYPE ORDER BY CR_CODE").
            Select(Function(r) String.Join("|", r)).ToList()
    End Function

    Private Shared Function Column(html As String, pattern As String) As List(Of String)
        ' Returns capture group 1 of each match, trimmed, in document order; each pattern must
        ' capture the cell text in its first group.
        Return Regex.Matches(html, pattern).Select(Function(m) m.Groups(1).Value.Trim()).ToList()
    End Function

    <Fact>
    Public Sub WithoutSession_GoesToSignInAndBack()
        ' A fresh Site has no session cookie, so the page must answer 302 with the sign-in URL,
        ' carrying the encoded page path as ReturnUrl.
        Dim visitor As New Site()
        Dim response = visitor.Get(Site.PageUrl)
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        Dim signIn = response.Headers.Location.OriginalString
        Assert.StartsWith("/CRM/CRMLogin.aspx?ReturnUrl=", signIn)

        ' Posts to the exact sign-in URL, query string included, so the redirect must lead back to
        ' the page path, and the same cookie then loads the page with 200.
        Dim back = visitor.Post(signIn, {KeyValuePair.Create("UserName", "alice")})
        Assert.Equal(Site.PageUrl, back.Headers.Location.OriginalString)
        Assert.Equal(HttpStatusCode.OK, visitor.Get(Site.PageUrl).StatusCode)
    End Sub

    <Fact>
    Public Sub List_ShowsEveryTypeNumberedCasedAndEncoded()
        ' The rows mix case, an ampersand and a null status; the page should title-case and
        ' HTML-encode names, show "Y" as Active, "N" as Inactive and null as blank, number rows 1
        ' to 3 and give each edit button the stored code.
        Dim codes = {Add("billing & support", "Y"), Add("COMPLAINT", "N"), Add("enquiry", Nothing)}

        Dim html = Site.Text(_site.Get(Site.PageUrl))

        Assert.Equal({"1", "2", "3"}, Column(html, "class='crmtd1 CrmTdBorder '>\s*(\d+)"))
        ' The description and status patterns differ only in the spaces before the div's closing
        ' '>', which is what tells the two columns apart.
        Assert.Equal({"Billing &amp; Support", "Complaint", "Enquiry"}, Column(html, "<div class='crmtddiv CRMFontColor' >([^<]*)<"))
        Assert.Equal({"Active", "Inactive", ""}, Column(html, "<div class='crmtddiv CRMFontColor'  >([^<]*)<"))
        Assert.Equal(codes.Select(Function(c) c.ToString()), Column(html, "editbtn' data-slno='(\d+)'"))
        Assert.DoesNotContain("No Data Found", html)
    End Sub

    <Fact>
    Public Sub NoRows_ShowsNoDataFoundWarning()
        Dim html = Site.Text(_site.Get(Site.PageUrl))

        ' With the table left empty by the constructor, the warning must appear both in the
        ' CRMRqstDtls element and as a ShowError script.
        Assert.Matches("CRMRqstDtls""[^>]*>No Data Found<", html)
        Assert.Contains("ShowError('Warning','No Data Found')", html)
    End Sub

    <Fact>
    Public Sub Add_StoresAndShowsTheNewType()
        ' Click returns only the UpdatePanel delta, so the checks look for the success script, the
        ' hidden dialog and the new row with code 1; the name is stored as typed.
        Dim delta = _site.Click("btnSave", "complaint", active:="N")

        Assert.Equal({"1|complaint|N"}, Stored())
        Assert.Contains("ShowError('Info','Data Saved Successfully');", delta)
        Assert.Contains("$('#ctl00_ContentPlaceHolder1_AddRqstTypeDiv').hide();", delta)
        Assert.Contains("data-slno='1'", delta)
    End Sub

    <Fact>
    Public Sub Save_RefusesEmptyAndDuplicateNames()
        Dim delta = _site.Click("btnSave", "")
        Assert.Contains("ShowError('Warning','Please enter Request Type');", delta)
        Assert.Contains("$('#ctl00_ContentPlaceHolder1_AddRqstTypeDiv').show();", delta)
        Assert.Empty(Stored())

        Add("Billing", "Y")
        ' The duplicate check ignores case and surrounding spaces, so "  bILLING " matches
        ' "Billing", the dialog stays open and nothing is written.
        delta = _site.Click("btnSave", "  bILLING ")
        Assert.Contains("ShowError('Warning','Request Type Already Added');", delta)
        Assert.Contains("$('#ctl00_ContentPlaceHolder1_AddRqstTypeDiv').show();", delta)
        Assert.Equal({"1|Billing|Y"}, Stored())
    End Sub

    <Fact>
    Public Sub Edit_FillsTheDialogThenUpdatesInPlace()
        Dim code = Add("Billing", "N").ToString()
        Add("Support", "Y")

        ' The edit delta must put the stored text in the textarea, an upper-cased copy in
        ' hidrequesttype and the stored status in the list, and show the dialog exactly once.
        Dim delta = _site.Click("btnEditDisp", "", slno:=code)
        Assert.Matches("txtDesc""[^>]*>Billing</textarea>", delta)
        Assert.Matches("hidrequesttype""[^>]*value=""BILLING""", delta)
        Assert.Contains("<option selected=""selected"" value=""N"">", delta)
        Assert.Single(Regex.Matches(delta, "\$\('#ctl00_ContentPlaceHolder1_AddRqstTypeDiv'\)\.show\(\);"))
        Assert.Contains("$('#ctl00_ContentPlaceHolder1_divBackground').show();", delta)

        ' With hdnSlno set the save updates row 1 in place; a name differing from the old one only
        ' in case is not refused as a duplicate.
        delta = _site.Click("btnSave", "billing", slno:=code, hiddenDesc:="BILLING", active:="Y")
        Assert.Contains("ShowError('Info','Data Saved Successfully');", delta)
        Assert.Equal({"1|billing|Y", "2|Support|Y"}, Stored())

        ' Renaming row 1 to another type's name, case aside, is refused and both rows stay
        ' unchanged.
        delta = _site.Click("btnSave", "support", slno:=code, hiddenDesc:="BILLING")
        Assert.Contains("ShowError('Warning','Request Type Already Added');", delta)
        Assert.Equal({"1|billing|Y", "2|Support|Y"}, Stored())
    End Sub

    <Fact>
    Public Sub Save_RejectedByTheDatabase_IsLoggedAndStoresNothing()
        Dim log = Path.Combine(Site.SiteRoot, "App_Data", "CRMLog.txt")
        ' Only the log text written after this length is checked, so entries from earlier runs
        ' cannot satisfy the assertion.
        Dim before = If(File.Exists(log), File.ReadAllText(log).Length, 0)

        ' The database rejects a 76-character name, so the page must log an entry naming
        ' btnSave_Click and store no row.
        _site.Click("btnSave", New String("x"c, 76))

        Assert.Contains("Method : btnSave_Click", File.ReadAllText(log).Substring(before))
        Assert.Empty(Stored())
    End Sub
End Class
