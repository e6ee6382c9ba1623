' A browser's side of the running Patient List page (SITE_URL): a portal user's session, the form
' posted back as a browser posts it; and the portal's database (src/web.config), where the tests put
' the hospital's rows, each test its own.
Public Class PortalSite
    Private Shared ReadOnly SiteUrl As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")
    Private Shared ReadOnly Connection As String = ReadConnection()
    Private ReadOnly _client As New HttpClient(New HttpClientHandler With {.CookieContainer = New Net.CookieContainer, .AllowAutoRedirect = False})

    ' The page as last received.
    Public Html As String

    Public Function Open(ByVal path As String) As HttpResponseMessage
        Dim response = _client.GetAsync(SiteUrl & path).Result
        Html = response.Content.ReadAsStringAsync().Result
        Return response
    End Function

    ' Signs in through the sign-in stand-in, and follows it on to the page.
    Public Sub SignIn(ByVal user As String, ByVal hospital As String)
        Open(Open("/Login.aspx?user=" & user & "&ho=" & hospital & "&patient=").Headers.Location.OriginalString)
    End Sub

    ' Posts the form back with the given field values, raised by the control target: every field as the
    ' page holds it but the buttons, and a submit button (btndummy) posted as itself.
    Public Sub PostBack(ByVal target As String, ParamArray values() As String)
        Dim fields As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim type = Attribute(input.Value, "type"), name = Attribute(input.Value, "name")
            If name <> "" AndAlso type <> "button" AndAlso type <> "submit" Then fields(name) = Attribute(input.Value, "value")
        Next
        For Each sel As Match In Regex.Matches(Html, "<select name=""(\w+)""[\s\S]*?</select>")
            Dim chosen = Regex.Match(sel.Value, "<option selected=""selected"" value=""([^""]*)""")
            fields(sel.Groups(1).Value) = If(chosen.Success, chosen.Groups(1).Value, Regex.Match(sel.Value, "value=""([^""]*)""").Groups(1).Value)
        Next
        For i = 0 To values.Length - 1 Step 2
            fields(values(i)) = values(i + 1)
        Next
        If target = "btndummy" Then fields(target) = "dummy button" Else fields("__EVENTTARGET") = target
        Dim response = _client.PostAsync(SiteUrl & "/PP/PatientList.aspx", New FormUrlEncodedContent(fields)).Result
        Html = response.Content.ReadAsStringAsync().Result
        Assert.Equal(Net.HttpStatusCode.OK, response.StatusCode)
    End Sub

    ' The text of the element with that id.
    Public Function Text(ByVal id As String) As String
        Return Web.HttpUtility.HtmlDecode(Regex.Match(Html, "id=""" & id & """[^>]*>([^<]*)<").Groups(1).Value).Trim()
    End Function

    ' The opening tag of the element with that id.
    Public Function Tag(ByVal id As String) As String
        Return Regex.Match(Html, "<\w+ [^>]*id=""" & id & """[^>]*>").Value
    End Function

    Public Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Return Web.HttpUtility.HtmlDecode(Regex.Match(tag, "\s" & name & "=""([^""]*)""").Groups(1).Value)
    End Function

    ' A code of its own for each row a test puts in.
    Public Shared Function NewCode(ByVal prefix As String) As String
        Return prefix & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ' The hospital's portal settings, flags "Y" or "N"; its code.
    Public Shared Function Hospital(ByVal registration As String, ByVal mobileValidation As String, ByVal donor As String) As String
        Dim code = NewCode("H")
        Sql("INSERT INTO portal_settings VALUES (@p0, 'N', @p1, @p2, 9, '971', @p3)", code, registration, mobileValidation, donor)
        Return code
    End Function

    ' A portal user with those details; his code.
    Public Shared Function User(Optional ByVal name As String = Nothing, Optional ByVal mobile As String = Nothing,
                                Optional ByVal email As String = Nothing, Optional ByVal family As String = Nothing) As String
        Dim code = NewCode("U")
        Sql("INSERT INTO portal_user VALUES (@p0, @p1, @p2, @p3, @p4)", code, name, mobile, email, family)
        Return code
    End Function

    ' A hospital patient, Mr. John Doe of 1 Main Street, Block 4, 12345, born 05/04/1980; his number.
    Public Shared Function Patient(ByVal mobile As String) As String
        Dim ptNo = NewCode("P")
        Sql("INSERT INTO patient (pt_no, ptc_title, ptc_ptname, ptc_gender, ptd_dob, ptc_mobile, ptc_email, ptc_loadd1, ptc_loadd2, ptc_lopin)" &
            " VALUES (@p0, 'Mr.', 'John Doe', 'M', '1980-04-05', @p1, 'John.Doe@Example.com', '1 Main Street', 'Block 4', '12345')", ptNo, mobile)
        Return ptNo
    End Function

    Public Shared Sub Link(ByVal user As String, ByVal ptNo As String, ByVal member As Integer, ByVal active As Integer)
        Sql("INSERT INTO portal_patient VALUES (@p0, @p1, @p2, @p3)", user, member, ptNo, active)
    End Sub

    ' The rows the statement gives.
    Public Shared Function Sql(ByVal statement As String, ParamArray values() As Object) As List(Of Object())
        Using con As New NpgsqlConnection(Connection), cmd As New NpgsqlCommand(statement, con)
            con.Open()
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            Dim rows As New List(Of Object())
            Using reader = cmd.ExecuteReader()
                While reader.Read()
                    Dim row(reader.FieldCount - 1) As Object
                    reader.GetValues(row)
                    rows.Add(row)
                End While
            End Using
            Return rows
        End Using
    End Function

    Private Shared Function ReadConnection() As String
        Dim folder = New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until IO.File.Exists(IO.Path.Combine(folder.FullName, "src", "web.config"))
            folder = folder.Parent
        Loop
        Return XDocument.Load(IO.Path.Combine(folder.FullName, "src", "web.config")).Descendants("connectionStrings").Elements("add").
            First(Function(e) e.Attribute("name").Value = "Portal").Attribute("connectionString").Value
    End Function
End Class
