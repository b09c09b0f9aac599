' The rules the page's jobs rest on: prefills, previous entries, closed visits, the save's checks and status changes.
Public Class PageRuleTests
    ''' <summary>
    ''' Each test starts from a reset database with two type-1 and two type-10 items; item 3 is
    ''' tagged PASTHISTORY.
    ''' </summary>
    Public Sub New()
        Db.Reset()
        Db.Exec("INSERT INTO emr_item (edn_type, edc_desc, edn_order, edc_column) VALUES (1, 'Fever', 1, NULL), (1, 'Cough', 2, NULL), (10, 'Past history', 3, 'PASTHISTORY'), (10, 'Exam note', 4, NULL)")
    End Sub

    <Fact>
    Public Sub Type10PrefillsThePastHistoryItemFromThePatientsHistory()
        ' P1's two history rows are joined oldest first into the past-history row's details. P2's
        ' row must not appear.
        Db.Exec("INSERT INTO patient_history (pt_no, docode, pasthistory, entry_date) VALUES ('P1', 'D1', 'Diabetes. ', '2026-01-01'), ('P1', 'D1', 'Asthma.', '2026-02-01'), ('P2', 'D1', 'Other patient.', '2026-03-01')")
        Dim Page As New Browser
        Page.Open("10")
        Page.PostBack("chkItems$0", New Dictionary(Of String, String) From {{"chkItems$0", "3"}, {"chkItems$1", "4"}})
        Assert.Equal({"Past history", "Exam note"}, Page.Rows())
        Assert.Equal("Diabetes. Asthma.", Page.Fields()(Page.Name("txtDetails", 0)))
        Assert.Equal("", Page.Fields()(Page.Name("txtDetails", 1)))
        ' The test expects no delete icon on these type-10 rows.
        Assert.DoesNotContain("imgDelete", Page.Html)
    End Sub

    <Fact>
    Public Sub PreviousEntriesLoadOnlyForItemsSetToLoadThem()
        ' Only Fever is set to load previous entries. Opening type 1 therefore prefills Fever's
        ' remarks and skips Cough. Opening type 10 is expected to show the Exam note row with
        ' blank details.
        Db.Exec("INSERT INTO emr_doctor_item (docode, edn_slno, edc_loadprevcomplaints) VALUES ('D1', 1, 'Y'), ('D1', 2, 'N'), ('D1', 4, 'N')")
        Db.Exec("INSERT INTO op_consultation (visit_slno, pt_no, docode, visit_date) VALUES ('V0', 'P1', 'D1', '2026-11-01')")
        Db.Exec("INSERT INTO emr_complaint (opn_key, item_type, line_no, serial_no, description, remarks) VALUES " &
                "(1, 1, 1, 1, 'Fever', 'prev fever'), (1, 1, 2, 2, 'Cough', 'prev cough'), (1, 10, 1, 4, 'Exam note', 'prev exam')")
        Dim Page As New Browser
        Page.Open("1")
        Assert.Equal({"Fever"}, Page.Rows())
        Assert.Equal("prev fever", Page.Fields()(Page.Name("txtDetails")))
        Page.Open("10")
        Assert.Equal({"Exam note"}, Page.Rows())
        Assert.Equal("", Page.Fields()(Page.Name("txtDetails")))
    End Sub

    <Fact>
    Public Sub AClosedVisitDisablesTheForm()
        ' The page emits this script to disable every field; it must be absent while the visit is
        ' open and present once it is closed.
        Const Disable As String = "$('input, select,  textarea').attr('disabled','disabled');"
        Db.Exec("INSERT INTO visit (visit_slno, docode, pt_no, visit_date, closed) VALUES ('V1', 'D1', 'P1', '2026-12-15', 'N')")
        Dim Page As New Browser
        Assert.DoesNotContain(Disable, Page.Open("1"))
        Db.Exec("UPDATE visit SET closed = 'Y'")
        Assert.Contains(Disable, Page.Open("1"))
    End Sub

    <Fact>
    Public Sub APeriodWithoutItsTypeIsNotSaved()
        Dim Page As New Browser
        Page.Open("1")
        Page.PostBack("chkItems$0", New Dictionary(Of String, String) From {{"chkItems$0", "1"}})
        ' A period without a period type is refused, and no entry is stored.
        Page.PostBack("btSave", New Dictionary(Of String, String) From {{Page.Name("txtPeriod"), "3"}})
        Assert.Contains("ShowError('Warning','Period type cannot be blank.')", Page.Html)
        Assert.Empty(Db.Query("SELECT 1 FROM emr_complaint"))
    End Sub

    <Fact>
    Public Sub AnInvalidVisitDateFailsTheSave()
        Dim Page As New Browser
        ' An impossible visit date makes the save fail with an error. The rollback leaves both
        ' tables empty.
        Page.Open("1", OnDate:="31/02/2026")
        Page.PostBack("chkItems$0", New Dictionary(Of String, String) From {{"chkItems$0", "1"}})
        Page.PostBack("btSave")
        Assert.Contains("ShowError('Error','Failed to Save Complaint.')", Page.Html)
        Assert.Empty(Db.Query("SELECT 1 FROM emr_complaint UNION ALL SELECT 1 FROM op_consultation"))
    End Sub

    <Fact>
    Public Sub SavingAReconsultationClearsItsReconsultAndResultReadyFlags()
        ' V2 carries the same flags but is not the visit being saved, so only V1's reconsult and
        ' rslt_ready become 'N'. vsc_status stays unchanged for both.
        Db.Exec("INSERT INTO visit (visit_slno, docode, pt_no, visit_date, vsc_status, reconsult, rslt_ready) VALUES ('V1', 'D1', 'P1', '2026-12-15', 'C', 'Y', 'Y'), ('V2', 'D1', 'P1', '2026-12-15', 'C', 'Y', 'Y')")
        Dim Page As New Browser
        Page.Open("1")
        Page.PostBack("chkItems$0", New Dictionary(Of String, String) From {{"chkItems$0", "1"}})
        Page.PostBack("btSave")
        Assert.Contains("ShowSuccess();", Page.Html)
        Assert.DoesNotContain("Unable to update visit status", Page.Html)
        Assert.Equal({"V1|C|N|N", "V2|C|Y|Y"}, Db.Query("SELECT visit_slno, vsc_status, reconsult, rslt_ready FROM visit ORDER BY visit_slno"))
    End Sub
End Class
