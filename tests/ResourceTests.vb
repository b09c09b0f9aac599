' The page's string resource as the page serves it: the inline script makes one script that parses, for each
' Type, and the tables have their headers.
Public Class ResourceTests
    <Fact>
    Public Sub TheInlineScriptParsesForEveryTypeAndTheTablesHaveTheirHeaders()
        Db.Reset()
        Db.Exec("INSERT INTO op_consultation (visit_slno, pt_no, docode, visit_date) VALUES ('V0', 'P1', 'D1', '2026-11-01')")
        Db.Exec("INSERT INTO emr_complaint (opn_key, item_type, line_no, description, remarks) VALUES (1, 1, 1, 'Fever', 'last month')")
        ' This row falls on Browser.VisitDate, the day Open sends by default.
        Db.Exec("INSERT INTO vitals (pt_no, ent_date, temperature, hr, spo2) VALUES ('P1', '2026-12-15 09:30', 37.2, 80, 98)")
        Dim Page As New Browser
        ' The empty Type comes last, so the page is also served with a Type parameter that has no
        ' value.
        For Each Type As String In {"1", "2", "3", "4", "5", "6", "8", "10", ""}
            Page.Open(Type)
            Dim Script As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".js")
            ' The lazy match takes the first script inside head; with no match, an empty file is
            ' checked.
            File.WriteAllText(Script, Regex.Match(Page.Html, "<head>[\s\S]*?<script>([\s\S]*?)</script>[\s\S]*</head>").Groups(1).Value)
            Dim Node As Process = Process.Start(New ProcessStartInfo("node", {"--check", Script}) With {.RedirectStandardError = True})
            ' Reading standard error before waiting keeps node from blocking on a full pipe.
            Dim Errors As String = Node.StandardError.ReadToEnd()
            Node.WaitForExit()
            File.Delete(Script)
            ' Errors carries node's syntax message into the failure text.
            Assert.True(Node.ExitCode = 0, "Type " & Type & ": " & Errors)
        Next
        ' Headers are checked on Type 1 only.
        Page.Open("1")
        For Each Header As String In {"<table id=""tblComplaintExam""", "Chief Complaints</span>", ">Duration", "<th>Details</th>", "Temperature (&deg;",
                                      "<th>Pulse</th>", "<th>Head circumference</th>", "<th>SpO2</th>", ">Date</th>"}
            Assert.Contains(Header, Page.Html)
        Next
    End Sub
End Class
