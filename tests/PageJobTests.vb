' One test a job of the page, through nginx, Mono and PostgreSQL as run/start hosts them.
Public Class PageJobTests
    ''' <summary>
    ''' Each test starts from a reset database with three type-1 items. The tests rely on their
    ''' serials being 1, 2 and 3 in insert order, so checkbox value "2" means Cough.
    ''' </summary>
    Public Sub New()
        Db.Reset()
        Db.Exec("INSERT INTO emr_item (edn_type, edc_desc, edn_order) VALUES (1, 'Fever', 1), (1, 'Cough', 2), (1, 'Headache', 3)")
    End Sub

    <Fact>
    Public Sub OpeningShowsTitleFavouritesSavedEntriesPreviousEntriesAndVitals()
        ' Only Fever and Cough are favourites of D1, so Headache must be missing from the
        ' checklist.
        Db.Exec("INSERT INTO emr_doctor_item (docode, edn_slno, favourite) VALUES ('D1', 1, 'Y'), ('D1', 2, 'Y')")
        ' Patient P1 gets two consultations: V1, the visit the browser opens, becomes opn_key 1,
        ' and V0, an earlier one, becomes opn_key 2 and feeds the previous-entries panel.
        Db.Exec("INSERT INTO op_consultation (visit_slno, pt_no, docode, visit_date) VALUES ('V1', 'P1', 'D1', '2026-12-15'), ('V0', 'P1', 'D1', '2026-11-01')")
        ' The ampersands check encoding: a value comes back raw as a form field but appears as
        ' &amp; in the markup.
        Db.Exec("INSERT INTO emr_complaint (opn_key, item_type, line_no, serial_no, description, period, period_type, remarks) VALUES " &
                "(1, 1, 1, 1, 'Fever', 2, 2, 'since monday & tuesday'), (2, 1, 1, 3, 'Headache & nausea', 1, 4, 'last month & today')")
        ' Two readings on the same day; the later one has a null user and zero pulse and SpO2.
        ' Newest first, so 37.9 must appear before 38.5.
        Db.Exec("INSERT INTO vitals (pt_no, ent_date, username, temperature, pulse, spo2) VALUES ('P1', '2026-12-15 09:30', 'nurse one', 38.5, 96, 97), ('P1', '2026-12-15 11:00', NULL, 37.9, 0, 0)")
        Dim Page As New Browser
        Page.Open("1")
        Assert.Contains("<label id=""lblTitle"">Chief Complaints</label>", Page.Html)
        Assert.Contains("Items shown from your favourites.", Page.Html)
        Assert.Contains(">Cough</label>", Page.Html)
        Assert.DoesNotContain(">Headache</label>", Page.Html)
        ' The Fever row comes from consultation 1's saved entry, with period type 2 selected in
        ' its drop-down.
        Assert.Equal({"Fever"}, Page.Rows())
        Assert.Equal("since monday & tuesday", Page.Fields()(Page.Name("txtDetails")))
        Assert.Contains(">since monday &amp; tuesday</textarea>", Page.Html)
        Assert.Equal("2", Page.Fields()(Page.Name("cmbPeriodType")))
        Assert.Matches("id=""divPrevious_Entries""[\s\S]*Headache &amp; nausea[\s\S]*last month &amp; today", Page.Html)
        ' The reading's user name is expected in title case after "By".
        Assert.Matches("id=""divVitals""[\s\S]*37\.9[\s\S]*38\.5[\s\S]*By Nurse One", Page.Html)
        ' The MenuName query value decodes to "Notes & plans" and must be re-encoded when shown in
        ' the label.
        Page.Open("7&MenuName=Notes+%26+plans")
        Assert.Matches("lblDescriptionTitle""[^>]*>Notes &amp; plans<", Page.Html)
    End Sub

    <Fact>
    Public Sub OpeningWithoutFavouritesListsAllItems()
        ' With no favourites the page falls back to every item. With no other consultation, no
        ' previous-entries panel is rendered.
        Dim Page As New Browser
        Page.Open("1")
        Assert.Contains("No Items in your favourites. Shown all items.", Page.Html)
        Assert.Contains(">Headache</label>", Page.Html)
        Assert.DoesNotContain("id=""divPrevious_Entries""", Page.Html)
    End Sub

    <Fact>
    Public Sub OpeningWithoutSessionSendsToSignIn()
        ' Without a session the page redirects to sign-in. Posting a user and doctor code there
        ' signs in and returns to the page.
        Dim Page As New Browser(SignIn:=False)
        Page.Open("1")
        Assert.StartsWith("/Login.aspx?ReturnUrl=%2fEMR%2fComplaintExam.aspx%3fType%3d1", Page.Url)
        Page.Send(Page.Url, New Dictionary(Of String, String) From {{"UserCode", "U1"}, {"DoCode", "D1"}})
        Assert.Contains("Chief Complaints", Page.Html)
    End Sub

    <Fact>
    Public Sub TickingAnItemAddsItsRowAndUntickingRemovesIt()
        Dim Page As New Browser
        Page.Open("1")
        ' Checkbox 1 posts Cough's serial "2". Rows follow the order of ticking, so Fever, ticked
        ' next, comes after Cough, and values typed into existing rows survive the postback.
        Page.PostBack("chkItems$1", New Dictionary(Of String, String) From {{"chkItems$1", "2"}})
        Assert.Equal({"Cough"}, Page.Rows())
        Page.PostBack("chkItems$0", New Dictionary(Of String, String) From {{"chkItems$0", "1"}, {Page.Name("txtPeriod"), "2"}, {Page.Name("txtDetails"), "dry"}})
        Assert.Equal({"Cough", "Fever"}, Page.Rows())
        Assert.Equal("dry", Page.Fields()(Page.Name("txtDetails")))
        Assert.Equal("2", Page.Fields()(Page.Name("txtPeriod")))
        ' Posting Nothing for the box unticks it, and its row goes away.
        Page.PostBack("chkItems$1", New Dictionary(Of String, String) From {{"chkItems$1", Nothing}})
        Assert.Equal({"Fever"}, Page.Rows())
    End Sub

    <Fact>
    Public Sub FooterAddsARowWarnsWhenEmptyAndWhenAddedTwice()
        Dim Page As New Browser
        Page.Open("1")
        ' Clicking add with an empty footer only warns. A footer with serial "1" adds Fever with
        ' its details and ticks checkbox 0.
        Page.Click("imgAdd")
        Assert.Contains("ShowError('Warning','Enter Complaint ')", Page.Html)
        Page.Click("imgAdd", 0, New Dictionary(Of String, String) From {{Page.Name("txtFootDesc"), "Fever"}, {Page.Name("txtFootItemSerial"), "1"}, {Page.Name("txtFootItemDesc"), "high"}})
        Assert.Equal({"Fever"}, Page.Rows())
        Assert.Equal("high", Page.Fields()(Page.Name("txtDetails")))
        Assert.Equal("1", Page.Fields()("chkItems$0"))
        ' The same serial a second time is refused, and the rows stay as they were.
        Page.Click("imgAdd", 0, New Dictionary(Of String, String) From {{Page.Name("txtFootDesc"), "Fever"}, {Page.Name("txtFootItemSerial"), "1"}})
        Assert.Contains("ShowError('Warning','Item already added')", Page.Html)
        Assert.Equal({"Fever"}, Page.Rows())
        ' A blank serial adds a free-text row. An item ticked later is appended after it.
        Page.Click("imgAdd", 0, New Dictionary(Of String, String) From {{Page.Name("txtFootDesc"), "Pain & swelling"}, {Page.Name("txtFootItemSerial"), ""}})
        Page.PostBack("chkItems$1", New Dictionary(Of String, String) From {{"chkItems$1", "2"}})
        Assert.Equal({"Fever", "Pain & swelling", "Cough"}, Page.Rows())
        Assert.Contains(">Pain &amp; swelling<", Page.Html)
    End Sub

    <Fact>
    Public Sub DeletingARowRemovesIt()
        Dim Page As New Browser
        Page.Open("1")
        ' Two boxes ticked in one postback add both rows, in checklist order.
        Page.PostBack("chkItems$0", New Dictionary(Of String, String) From {{"chkItems$0", "1"}, {"chkItems$2", "3"}})
        Assert.Equal({"Fever", "Headache"}, Page.Rows())
        Page.Click("imgDelete", 0)
        Assert.Equal({"Headache"}, Page.Rows())
    End Sub

    <Fact>
    Public Sub SaveStoresTheRowsForTheConsultation()
        Dim Page As New Browser
        Page.Open("1")
        Page.PostBack("chkItems$0", New Dictionary(Of String, String) From {{"chkItems$0", "1"}})
        ' The save stores a consultation for the open visit with follow-up 'N', plus one entry
        ' carrying the posted period, period type and details.
        Page.PostBack("btSave", New Dictionary(Of String, String) From {{Page.Name("txtPeriod"), "3"}, {Page.Name("cmbPeriodType"), "2"}, {Page.Name("txtDetails"), "evenings"}})
        Assert.Contains("ShowSuccess();NextPage();", Page.Html)
        Assert.Equal({"V1|P1|D1|15/12/2026 00:00:00|U1|N"}, Db.Query("SELECT visit_slno, pt_no, docode, to_char(visit_date, 'DD/MM/YYYY HH24:MI:SS'), usercode, followup_visit FROM op_consultation"))
        Assert.Equal({"1|1|Fever|3|2|evenings"}, Db.Query("SELECT item_type, serial_no, description, period, period_type, remarks FROM emr_complaint"))
        Page.Open("1")
        ' Text typed into the footer but never added is also saved, as the next line after the
        ' reloaded Fever entry.
        Page.PostBack("btSave", New Dictionary(Of String, String) From {{Page.Name("txtFootDesc"), "Cough & cold"}, {Page.Name("txtFootItemSerial"), "2"}, {Page.Name("txtFootItemDesc"), "at night"}})
        Assert.Contains("ShowSuccess();NextPage();", Page.Html)
        Assert.Equal({"1|Fever|evenings", "2|Cough & cold|at night"}, Db.Query("SELECT serial_no, description, remarks FROM emr_complaint ORDER BY line_no"))
    End Sub

    <Fact>
    Public Sub SaveWithABlankMandatoryDetailWarnsAndStoresNothing()
        ' Fever is mandatory for D1: its textarea gets the Mandatory class, and a blank detail
        ' blocks the save before anything is written, even the consultation.
        Db.Exec("INSERT INTO emr_doctor_item (docode, edn_slno, edc_mandatorycomplaints) VALUES ('D1', 1, 'Y')")
        Dim Page As New Browser
        Page.Open("1")
        Page.PostBack("chkItems$0", New Dictionary(Of String, String) From {{"chkItems$0", "1"}})
        Assert.Matches("<textarea [^>]*class=""[^""]*Mandatory", Page.Html)
        Page.PostBack("btSave")
        Assert.Contains("ShowError('Warning','Details cannot be blank.')", Page.Html)
        Assert.Empty(Db.Query("SELECT 1 FROM emr_complaint UNION ALL SELECT 1 FROM op_consultation"))
    End Sub

    <Fact>
    Public Sub DoneInFavouritesReloadsTheChecklist()
        Dim Page As New Browser
        Page.Open("1")
        Assert.Contains(">Headache</label>", Page.Html)
        ' The favourite is added after the page opened, so only btnFavClose reloading from the
        ' database can show it.
        Db.Exec("INSERT INTO emr_doctor_item (docode, edn_slno, favourite) VALUES ('D1', 2, 'Y')")
        Page.PostBack("btnFavClose")
        Assert.Contains("Items shown from your favourites.", Page.Html)
        Assert.Contains(">Cough</label>", Page.Html)
        Assert.DoesNotContain(">Headache</label>", Page.Html)
    End Sub

    <Fact>
    Public Sub FollowUpReloadsTheItemsOfFollowUpVisits()
        ' Two type-10 items, one for first visits and one for follow-ups. Ticking chkFollowup and
        ' posting btnFollowup swaps the checklist.
        Db.Exec("INSERT INTO emr_item (edn_type, edc_desc, edc_followup) VALUES (10, 'First visit note', 'N'), (10, 'Review note', 'Y')")
        Dim Page As New Browser
        Page.Open("10")
        Assert.Contains(">First visit note</label>", Page.Html)
        Page.PostBack("btnFollowup", New Dictionary(Of String, String) From {{"chkFollowup", "on"}})
        Assert.Contains(">Review note</label>", Page.Html)
        Assert.DoesNotContain(">First visit note</label>", Page.Html)
    End Sub

    <Fact>
    Public Sub TemplatePageMethodAnswersTheMatchingTemplatesAsJson()
        ' Only the first template matches: it contains the word without regard to case and is
        ' shared. The second belongs to D2, and the third lacks the word. The JSON carries
        ' tmc_type as ItemSlno and the description as Desc.
        Db.Exec("INSERT INTO emr_template (tmc_type, tmc_desc, docode) VALUES ('EDNSLNO_2', 'Dry cough at night', NULL), ('', 'Cough with fever', 'D2'), ('', 'Knee pain', NULL)")
        Dim Page As New Browser
        Dim Json As String = Page.PostJson("/EMR/ComplaintExam.aspx/GetCompaintExamTemplate", "{""ItemWord"":""COUGH"",""docode"":""D1""}")
        Assert.Equal("{""d"":[{""ItemSlno"":""EDNSLNO_2"",""Desc"":""Dry cough at night"",""Slno"":""1""}]}", Json)
    End Sub
End Class
