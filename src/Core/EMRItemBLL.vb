Namespace Cylaza.Mediware.CAS.Core
    ' Complaint/exam items (emr_item, emr_doctor_item), the entries saved per consultation (emr_complaint) and templates (emr_template).
    Public Class EMRItemBLL
        ''' <summary>
        ''' Both item queries share this column list. It ends with a space so that a JOIN or WHERE
        ''' clause can follow it directly.
        ''' </summary>
        Private Const ItemColumns As String = "SELECT i.edn_slno, i.edc_desc, i.edc_controltype, i.edc_controldata, i.edn_order FROM emr_item i "
        ''' <summary>
        ''' The LEFT JOIN keeps entries whose serial_no matches no emr_item row; their control
        ''' columns come back null and edn_order comes back as 0. The quoted aliases keep the
        ''' upper-case names ITEMSLNO and PERIODTYPE, because PostgreSQL folds unquoted aliases to
        ''' lower case.
        ''' </summary>
        Private Const EntryColumns As String = "SELECT c.description, c.serial_no AS ""ITEMSLNO"", c.period, c.period_type AS ""PERIODTYPE"", c.remarks, " &
            "i.edc_controltype, i.edc_controldata, coalesce(i.edn_order, 0) AS edn_order FROM emr_complaint c LEFT JOIN emr_item i ON i.edn_slno = c.serial_no "

        ' The 2nd and 3rd arguments are not used.
        Public Function GetEmrItems(ItemType As Integer, Arg2 As String, Arg3 As String, FollowUp As String) As DataTable
            ' An item needs both the type and the follow-up flag to match. Under SQL rules a null
            ' edc_followup never equals @p1, so such items are left out.
            Return ClassDbFunctions.GetDataTable(ItemColumns & "WHERE i.edn_type = @p0 AND i.edc_followup = @p1 ORDER BY i.edn_order, i.edc_desc", ItemType, FollowUp)
        End Function

        ' The 3rd argument is not used.
        Public Function GetEmrFavouriteItems(ItemType As Integer, DoCode As String, Arg3 As String, FollowUp As String) As DataTable
            ' Parameter numbers follow argument order: ItemType is @p0, FollowUp is @p1 and DoCode
            ' is @p2, even though DoCode appears first in the SQL. The inner join keeps only the
            ' items this doctor marked favourite 'Y'.
            Return ClassDbFunctions.GetDataTable(ItemColumns & "JOIN emr_doctor_item d ON d.edn_slno = i.edn_slno AND d.docode = @p2 AND d.favourite = 'Y' " &
                "WHERE i.edn_type = @p0 AND i.edc_followup = @p1 ORDER BY i.edn_order, i.edc_desc", ItemType, FollowUp, DoCode)
        End Function

        ' Entries of consultation OpnKey; with PrevItems = "Previous" those of the patient's latest other consultation holding entries of that type.
        ' DoCode and the last two arguments are not used.
        Public Function LoadCompExam(OpnKey As Long, ItemType As Integer, PtNo As String, DoCode As String, PrevItems As String, Arg6 As String, Arg7 As Integer) As DataTable
            ' By default the entries come from the OpnKey consultation itself.
            Dim KeySql As String = "@p0"
            If PrevItems = "Previous" Then
                ' The subquery picks the patient's newest other consultation that holds entries of
                ' this type, with null visit dates sorted last and ties going to the higher
                ' opn_key. When there is none, the subquery yields NULL, nothing equals it, and
                ' the result is an empty table.
                KeySql = "(SELECT o.opn_key FROM op_consultation o WHERE o.pt_no = @p2 AND o.opn_key <> @p0 AND EXISTS " &
                    "(SELECT 1 FROM emr_complaint e WHERE e.opn_key = o.opn_key AND e.item_type = @p1) ORDER BY o.visit_date DESC NULLS LAST, o.opn_key DESC LIMIT 1)"
            End If
            ' KeySql is always one of two fixed strings, so user values reach the database only as
            ' parameters. Entries come back in their saved line order.
            Return ClassDbFunctions.GetDataTable(EntryColumns & "WHERE c.opn_key = " & KeySql & " AND c.item_type = @p1 ORDER BY c.line_no", OpnKey, ItemType, PtNo)
        End Function

        ' Entries of that type from the patient's other consultations, newest first.
        Public Function LoadCompExamByPatientNo(OpnKey As Long, PtNo As String, ItemType As Integer) As DataTable
            ' edit_date is formatted in SQL as day/month/year text. Rows sort newest edit first;
            ' ties go to the higher opn_key and then to line order.
            Return ClassDbFunctions.GetDataTable("SELECT c.description, to_char(c.edit_date, 'DD/MM/YYYY') AS ""EditDate"", c.period, c.period_type AS ""PeriodType"", c.remarks " &
                "FROM emr_complaint c JOIN op_consultation o ON o.opn_key = c.opn_key WHERE o.pt_no = @p0 AND c.opn_key <> @p1 AND c.item_type = @p2 " &
                "ORDER BY c.edit_date DESC, c.opn_key DESC, c.line_no", PtNo, OpnKey, ItemType)
        End Function

        Public Function LoadPrevData(DoCode As String, ItemSlno As Long) As DataTable
            ' Returns zero rows when the doctor has no settings row for this item.
            Return ClassDbFunctions.GetDataTable("SELECT edn_slno, edc_loadprevcomplaints, edc_mandatorycomplaints FROM emr_doctor_item WHERE docode = @p0 AND edn_slno = @p1", DoCode, ItemSlno)
        End Function

        Public Function CheckMandatory(DoCode As String, ItemType As Integer) As DataTable
            ' The join to emr_item narrows the doctor's item settings to items of the requested
            ' type.
            Return ClassDbFunctions.GetDataTable("SELECT d.edn_slno, d.edc_mandatorycomplaints FROM emr_doctor_item d JOIN emr_item i ON i.edn_slno = d.edn_slno " &
                "WHERE d.docode = @p0 AND i.edn_type = @p1", DoCode, ItemType)
        End Function

        Public Function GetEMRPastHistoryColumn(ItemType As Integer, ColumnName As String) As DataTable
            ' Returns the serials of items of this type tagged with the given edc_column (the
            ' tests tag one as 'PASTHISTORY'), in serial order.
            Return ClassDbFunctions.GetDataTable("SELECT edn_slno FROM emr_item WHERE edn_type = @p0 AND edc_column = @p1 ORDER BY edn_slno", ItemType, ColumnName)
        End Function

        ' Saves the consultation and replaces its entries of that type, in one transaction; exceptions propagate to the page.
        Public Sub Save(Complaints As List(Of EMRItemDto), Consult As OpConsultDto, ItemType As Integer)
            ' The connection and the transaction share one Using block. If an exception leaves the
            ' block before Commit, disposing the uncommitted transaction rolls it back, so neither
            ' the consultation nor any entry is kept.
            Using Conn As Npgsql.NpgsqlConnection = ClassDbFunctions.OpenConnection(), Tran As Npgsql.NpgsqlTransaction = Conn.BeginTransaction()
                ' OpnKey 0 means the consultation row does not exist yet. RETURNING gives the new
                ' key, which is written back into Consult so the entry inserts below, and the
                ' caller, use it.
                If Consult.OpnKey = 0 Then
                    Consult.OpnKey = ClassDbFunctions.ExecuteScalar(Conn, Tran, "INSERT INTO op_consultation (visit_slno, pt_no, docode, visit_date, usercode, followup_visit) " &
                        "VALUES (@p0, @p1, @p2, @p3, @p4, @p5) RETURNING opn_key", Consult.VisitSlNo, Consult.PatientNo, Consult.DoctorCode, Consult.VisitDate, Consult.UserCode, Consult.FollowUpVisit)
                Else
                    ' ExecuteScalar is used even for statements without a result so that every
                    ' statement runs on this connection inside this transaction.
                    ClassDbFunctions.ExecuteScalar(Conn, Tran, "UPDATE op_consultation SET followup_visit = @p1, usercode = @p2, edit_date = now() WHERE opn_key = @p0",
                        Consult.OpnKey, Consult.FollowUpVisit, Consult.UserCode)
                End If
                ' Deleting and then inserting replaces every entry of this type for the
                ' consultation; entries of other types are left alone.
                ClassDbFunctions.ExecuteScalar(Conn, Tran, "DELETE FROM emr_complaint WHERE opn_key = @p0 AND item_type = @p1", Consult.OpnKey, ItemType)
                For i As Integer = 0 To Complaints.Count - 1
                    Dim Item As EMRItemDto = Complaints(i)
                    ' line_no is the list position plus one; for example, a two-item list gets 1
                    ' and 2. LoadCompExam orders by line_no, so entries reload in list order.
                    ClassDbFunctions.ExecuteScalar(Conn, Tran, "INSERT INTO emr_complaint (opn_key, item_type, line_no, serial_no, description, period, period_type, remarks, usercode) " &
                        "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)", Consult.OpnKey, ItemType, i + 1, Item.SerialNo, Item.Description, Item.Period, Item.PeriodType, Item.Remarks, Item.UserCode)
                Next
                Tran.Commit()
            End Using
        End Sub

        ' Templates whose text contains ItemWord, for every doctor or for DoCode (the 2nd argument is not used).
        Public Function LoadEmrTemplate(ItemWord As String, Arg2 As String, DoCode As String) As DataTable
            ' ILIKE matches without regard to case, so "COUGH" finds "Dry cough at night".
            ' Templates with a null docode are shared by all doctors.
            Return ClassDbFunctions.GetDataTable("SELECT tmn_slno, tmc_type, tmc_desc FROM emr_template WHERE tmc_desc ILIKE '%' || @p0 || '%' " &
                "AND (docode IS NULL OR docode = @p1) ORDER BY tmc_desc", ItemWord, DoCode)
        End Function
    End Class
End Namespace
