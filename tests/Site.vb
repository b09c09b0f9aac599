<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' One browser on the page as nginx and Mono serve it (run/start): signs in through the stand-in, opens the page,
' and posts its form back the way the page's controls do.
Public Class Browser
    Public Const Site As String = "http://127.0.0.1:8080"
    Public Const VisitDate As String = "15/12/2026"
    Public Html As String
    Public Url As String
    Private ReadOnly Client As HttpClient

    Public Sub New(Optional ByVal SignIn As Boolean = True)
        Client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer}) With {.BaseAddress = New Uri(Site)}
        If SignIn Then
            Send("/Login.aspx", New Dictionary(Of String, String) From {{"HoCode", "1"}, {"UserCode", "U1"}, {"UserName", "Test User"}, {"DoCode", "D1"}})
        End If
    End Sub

    ' Opens the page for visit V1 of patient P1 with doctor D1.
    Public Function Open(ByVal Type As String, Optional ByVal OnDate As String = VisitDate) As String
        Url = "/EMR/ComplaintExam.aspx?Type=" & Type & "&VisitNo=V1&pt_no=P1&DoCode=D1&VisitDate=" & OnDate
        Dim Response As HttpResponseMessage = Client.GetAsync(Url).Result
        Url = Response.RequestMessage.RequestUri.PathAndQuery
        Html = Response.Content.ReadAsStringAsync().Result
        Return Html
    End Function

    ' Posts the current form with Target as the control that raised the postback; Changes set fields (Nothing leaves one out).
    Public Function PostBack(ByVal Target As String, Optional ByVal Changes As Dictionary(Of String, String) = Nothing) As String
        Dim Form As Dictionary(Of String, String) = Fields()
        Form("__EVENTTARGET") = Target
        Form("__EVENTARGUMENT") = ""
        If Changes IsNot Nothing Then
            For Each Change In Changes
                Form(Change.Key) = Change.Value
            Next
        End If
        Return Send(Url, Form)
    End Function

    Public Function Send(ByVal Path As String, ByVal Form As Dictionary(Of String, String)) As String
        Dim Response As HttpResponseMessage = Client.PostAsync(Path, New FormUrlEncodedContent(Form.Where(Function(f) f.Value IsNot Nothing))).Result
        Html = Response.Content.ReadAsStringAsync().Result
        Return Html
    End Function

    Public Function PostJson(ByVal Path As String, ByVal Json As String) As String
        Dim Content As New StringContent(Json, Text.Encoding.UTF8, "application/json")
        Return Client.PostAsync(Path, Content).Result.Content.ReadAsStringAsync().Result
    End Function

    ' The form's fields as a browser submits them: text and hidden inputs and ticked boxes in the document's order
    ' (an unticked box keeps its place with Nothing and is left out), then textareas and selected options.
    Public Function Fields() As Dictionary(Of String, String)
        Dim Result As New Dictionary(Of String, String)
        For Each Tag As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim A As Dictionary(Of String, String) = Attributes(Tag.Value)
            Dim Type As String = If(A.ContainsKey("type"), A("type"), "text")
            If Not A.ContainsKey("name") OrElse {"button", "submit", "image"}.Contains(Type) Then Continue For
            Result(A("name")) = If(A.ContainsKey("value"), A("value"), If(Type = "checkbox", "on", ""))
            If (Type = "checkbox" OrElse Type = "radio") AndAlso Not A.ContainsKey("checked") Then Result(A("name")) = Nothing
        Next
        For Each Tag As Match In Regex.Matches(Html, "<textarea\b([^>]*)>(.*?)</textarea>", RegexOptions.Singleline)
            Result(Attributes(Tag.Groups(1).Value)("name")) = WebUtility.HtmlDecode(Regex.Replace(Tag.Groups(2).Value, "^\r?\n", ""))
        Next
        For Each Tag As Match In Regex.Matches(Html, "<select\b([^>]*)>(.*?)</select>", RegexOptions.Singleline)
            Dim Options As MatchCollection = Regex.Matches(Tag.Groups(2).Value, "<option\b[^>]*>")
            Dim Chosen As Match = Options.FirstOrDefault(Function(o) o.Value.Contains("selected="))
            Result(Attributes(Tag.Groups(1).Value)("name")) = Attributes(If(Chosen, Options(0)).Value)("value")
        Next
        Return Result
    End Function

    ' The full name of the Index-th field whose name ends in Suffix (the repeater's names carry their item).
    Public Function Name(ByVal Suffix As String, Optional ByVal Index As Integer = 0) As String
        Return Fields().Keys.Where(Function(k) k = Suffix OrElse k.EndsWith("$" & Suffix)).ElementAt(Index)
    End Function

    ' Posts the form as a click on the Index-th image button whose name ends in Suffix (the browser adds the click's x and y).
    Public Function Click(ByVal Suffix As String, Optional ByVal Index As Integer = 0, Optional ByVal Changes As Dictionary(Of String, String) = Nothing) As String
        Dim Button As String = Regex.Matches(Html, "<input type=""image"" name=""([^""]*\$" & Suffix & ")""")(Index).Groups(1).Value
        Changes = If(Changes, New Dictionary(Of String, String))
        Changes(Button & ".x") = "1"
        Changes(Button & ".y") = "1"
        Return PostBack("", Changes)
    End Function

    ' The descriptions of the rows in the complaints grid, in order.
    Public Function Rows() As List(Of String)
        Return Regex.Matches(Html, "id=""rptComplaintExam_\w+_lblItem(?:_\d+)?""[^>]*>([^<]*)<").Select(Function(m) WebUtility.HtmlDecode(m.Groups(1).Value)).ToList()
    End Function

    Private Shared Function Attributes(ByVal Tag As String) As Dictionary(Of String, String)
        Dim A As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each M As Match In Regex.Matches(Tag, "([\w-]+)(?:=""([^""]*)"")?")
            A(M.Groups(1).Value) = WebUtility.HtmlDecode(M.Groups(2).Value)
        Next
        Return A
    End Function
End Class

' The database behind the site, as web.config names it.
Public Module Db
    Public Function Root() As String
        Dim Dir As String = AppContext.BaseDirectory
        Do Until File.Exists(Path.Combine(Dir, "src", "web.config"))
            Dir = Path.GetDirectoryName(Dir)
        Loop
        Return Dir
    End Function

    Private ReadOnly ConnectionString As String = XDocument.Load(Path.Combine(Root(), "src", "web.config")).Descendants("add").
        First(Function(e) e.Attribute("name")?.Value = "EMR").Attribute("connectionString").Value

    Public Function Query(ByVal Sql As String) As List(Of String)
        Dim Result As New List(Of String)
        Using Conn As New NpgsqlConnection(ConnectionString)
            Conn.Open()
            Using Reader As NpgsqlDataReader = New NpgsqlCommand(Sql, Conn).ExecuteReader()
                While Reader.Read()
                    Result.Add(String.Join("|", Enumerable.Range(0, Reader.FieldCount).Select(Function(i) Reader(i).ToString())))
                End While
            End Using
        End Using
        Return Result
    End Function

    Public Sub Exec(ByVal Sql As String)
        Query(Sql)
    End Sub

    ' Empties every table of the schema, so that each test arranges its own rows.
    Public Sub Reset()
        Exec("TRUNCATE user_menu, visit, op_consultation, doctor_settings, hospital_settings, emr_item, emr_doctor_item, emr_complaint, " &
             "emr_template, vitals, patient_history RESTART IDENTITY CASCADE")
    End Sub
End Module
