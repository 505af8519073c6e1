''' <summary>Drives the started site as a browser does: a cookie session, the form's hidden
''' state fields and the UpdatePanel's partial postbacks; and reaches its database.</summary>
Public Class Site
    ''' <summary>
    ''' Relative to the client's base address; it is also compared with the redirect Location after
    ''' sign-in.
    ''' </summary>
    Public Const PageUrl As String = "/CRM/CRMRequestTypes.aspx"
    ''' <summary>
    ''' Posted field names of controls inside the content placeholder carry this prefix; the element
    ''' ids in scripts use underscores instead.
    ''' </summary>
    Private Const Field As String = "ctl00$ContentPlaceHolder1$"
    Public Shared ReadOnly SiteRoot As String = FindSiteRoot()
    ''' <summary>
    ''' Reads the connection string of the first "add" element named CrmDb in the site's Web.config,
    ''' so tests work on the database the site uses.
    ''' </summary>
    Private Shared ReadOnly ConnectionString As String = XDocument.Load(Path.Combine(SiteRoot, "Web.config")).Descendants("add").
        First(Function(e) e.Attribute("name").Value = "CrmDb").Attribute("connectionString").Value
    Private ReadOnly _client As HttpClient

    Public Sub New()
        ' Redirects are not followed, so tests can assert the 302 and its Location; the cookie
        ' container carries this Site's session cookie across all its requests.
        _client = New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False, .CookieContainer = New CookieContainer}) With {
            .BaseAddress = New Uri("http://127.0.0.1:8080")}
    End Sub

    Public Function [Get](url As String) As HttpResponseMessage
        Return _client.GetAsync(url).Result
    End Function

    Public Function Post(url As String, fields As IEnumerable(Of KeyValuePair(Of String, String)), Optional async As Boolean = False) As HttpResponseMessage
        Dim request As New HttpRequestMessage(HttpMethod.Post, url) With {.Content = New FormUrlEncodedContent(fields)}
        ' This header, together with the __ASYNCPOST field, makes ASP.NET AJAX answer with a
        ' partial-rendering delta instead of the whole page.
        If async Then request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        Return _client.SendAsync(request).Result
    End Function

    Public Shared Function Text(response As HttpResponseMessage) As String
        Return response.Content.ReadAsStringAsync().Result
    End Function

    Public Function SignedIn() As Site
        ' The session cookie set by this post marks the client as signed in; the redirect it
        ' returns is not followed.
        Post("/CRM/CRMLogin.aspx", {KeyValuePair.Create("UserName", "tester")})
        Return Me
    End Function

    ''' <summary>Loads the page, then posts its form through the UpdatePanel as a click on the control
    ''' does (btnSave, or btnEditDisp by __EVENTTARGET); returns the delta response.</summary>
    Public Function Click(control As String, desc As String, Optional slno As String = "", Optional hiddenDesc As String = "", Optional active As String = "Y") As String
        ' Copies hidden state such as __VIEWSTATE and __EVENTVALIDATION from a fresh GET so the
        ' postback is accepted; the pattern needs the attributes in type, name, id, value order.
        Dim fields = Regex.Matches(Text([Get](PageUrl)), "<input type=""hidden"" name=""(__\w+)"" id=""\w+"" value=""([^""]*)""").
            Select(Function(m) KeyValuePair.Create(m.Groups(1).Value, WebUtility.HtmlDecode(m.Groups(2).Value))).
            Where(Function(f) f.Key <> "__EVENTTARGET").ToList()
        ' Names the UpdatePanel and the control that caused the asynchronous postback, joined by
        ' "|".
        fields.Add(KeyValuePair.Create("ctl00$ScriptManager1", Field & "UpdatePanel2|" & Field & control))
        ' A button click posts an empty __EVENTTARGET plus the button's own name and value;
        ' btnEditDisp is raised through __EVENTTARGET instead.
        fields.Add(KeyValuePair.Create("__EVENTTARGET", If(control = "btnSave", "", Field & control)))
        fields.Add(KeyValuePair.Create(Field & "hdnSlno", slno))
        fields.Add(KeyValuePair.Create(Field & "txtDesc", desc))
        fields.Add(KeyValuePair.Create(Field & "hidrequesttype", hiddenDesc))
        fields.Add(KeyValuePair.Create(Field & "cmbActive", active))
        If control = "btnSave" Then fields.Add(KeyValuePair.Create(Field & "btnSave", " Save "))
        fields.Add(KeyValuePair.Create("__ASYNCPOST", "true"))
        Return Text(Post(PageUrl, fields, True))
    End Function

    ''' <summary>Runs SQL with positional parameters on the site's database; returns the rows.</summary>
    Public Shared Function Sql(command As String, ParamArray values As Object()) As List(Of Object())
        Using connection As New NpgsqlConnection(ConnectionString), cmd As New NpgsqlCommand(command, connection)
            connection.Open()
            For Each value In values
                ' Nothing becomes DBNull so SQL receives NULL; the parameters are unnamed, so they
                ' bind in order as $1, $2 and so on.
                cmd.Parameters.Add(New NpgsqlParameter With {.Value = If(value, DBNull.Value)})
            Next
            Dim rows As New List(Of Object())
            Using reader = cmd.ExecuteReader()
                While reader.Read()
                    ' VB sizes arrays by upper bound, hence FieldCount - 1.
                    Dim row(reader.FieldCount - 1) As Object
                    reader.GetValues(row)
                    rows.Add(row)
                End While
            End Using
            Return rows
        End Using
    End Function

    Private Shared Function FindSiteRoot() As String
        Dim folder = AppContext.BaseDirectory
        Do Until File.Exists(Path.Combine(folder, "src", "Web.config"))
            ' Climbs one parent folder at a time from the test binaries until a folder holds
            ' src/Web.config.
            folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return Path.Combine(folder, "src")
    End Function
End Class
