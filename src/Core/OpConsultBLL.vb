Namespace Cylaza.Mediware.CAS.Core
    ' Outpatient consultations (op_consultation) and the visit status flags (visit).
    Public Class OpConsultBLL
        ' Status is not used.
        Public Function GetOpConsultation(VisitNo As String, PtNo As String, DoCode As String, Status As String) As OpConsultDto
            ' A DTO is returned even when no row matches. Its OpnKey then stays 0, which
            ' EMRItemBLL.Save treats as "insert a new consultation".
            Dim Dto As New OpConsultDto
            ' When several consultations match, the one with the lowest opn_key wins.
            Dim Dt As DataTable = ClassDbFunctions.GetDataTable("SELECT opn_key, docode, visit_slno, pt_no, visit_date, usercode, followup_visit FROM op_consultation " &
                "WHERE visit_slno = @p0 AND pt_no = @p1 AND docode = @p2 ORDER BY opn_key LIMIT 1", VisitNo, PtNo, DoCode)
            If Dt.Rows.Count > 0 Then
                Dim Row As DataRow = Dt.Rows(0)
                Dto.OpnKey = Row("opn_key")
                Dto.DoctorCode = Row("docode").ToString()
                Dto.VisitSlNo = Row("visit_slno").ToString()
                Dto.PatientNo = Row("pt_no").ToString()
                ' A null visit_date leaves VisitDate at the Date default value.
                If Not IsDBNull(Row("visit_date")) Then Dto.VisitDate = Row("visit_date")
                Dto.UserCode = Row("usercode").ToString()
                Dto.FollowUpVisit = Row("followup_visit").ToString()
            End If
            Return Dto
        End Function

        ' The patient's other consultations with any doctor (DoCode is not used; the page filters by doctor itself).
        Public Function GetOpVisits(PtNo As String, DoCode As String, OpnKey As Long) As DataTable
            ' The quoted aliases keep the mixed-case column names OpnKey, DoCode and VisitDate.
            ' Rows with a null date sort after all dated rows.
            Return ClassDbFunctions.GetDataTable("SELECT opn_key AS ""OpnKey"", docode AS ""DoCode"", visit_date AS ""VisitDate"" FROM op_consultation " &
                "WHERE pt_no = @p0 AND opn_key <> @p1 ORDER BY visit_date DESC NULLS LAST, opn_key DESC", PtNo, OpnKey)
        End Function

        ' False only when the visit is closed (PtNo is not used).
        Public Function IsEditable(VisitNo As String, PtNo As String, DoCode As String) As Boolean
            ' Returns True whenever no closed row matches, so a visit with no row at all counts as
            ' editable.
            Return ClassDbFunctions.GetDataTable("SELECT 1 FROM visit WHERE visit_slno = @p0 AND docode = @p1 AND closed = 'Y'", VisitNo, DoCode).Rows.Count = 0
        End Function

        Public Sub UpdateRsltReadyStatus(VisitNo As String, DoCode As String)
            ' Updates every row for this visit and doctor; zero matching rows is not an error.
            ClassDbFunctions.ExecuteNonQuery("UPDATE visit SET rslt_ready = 'N' WHERE visit_slno = @p0 AND docode = @p1", VisitNo, DoCode)
        End Sub

        Public Function GetReconsultstatus(VisitNo As String, DoCode As String) As DataTable
            ' Returns an empty table when the visit has no row for this doctor.
            Return ClassDbFunctions.GetDataTable("SELECT vsc_status, reconsult FROM visit WHERE visit_slno = @p0 AND docode = @p1", VisitNo, DoCode)
        End Function

        ' True when a pending reconsultation was cleared; False when none was pending or the update failed.
        Public Function ChangeReconsultStatus(VisitNo As String, DoCode As String) As Boolean
            Try
                ' Only rows still at 'Y' are updated, so a positive count means something was
                ' cleared; a second call returns False.
                Return ClassDbFunctions.ExecuteNonQuery("UPDATE visit SET reconsult = 'N' WHERE visit_slno = @p0 AND docode = @p1 AND reconsult = 'Y'", VisitNo, DoCode) > 0
            Catch ex As Exception
                Dim File As New GenFunction
                ' Any database error is logged with no module or user and then reported as False,
                ' not thrown.
                File.AddToLogFile("Method : ChangeReconsultStatus , Exception: " & ex.Message, ex, "", "")
                Return False
            End Try
        End Function
    End Class
End Namespace
