Namespace Cylaza.Mediware.CAS.Core
    ' The patient's recorded past history (patient_history).
    Public Class PatientHistoryBLL
        ' All of the patient's rows, oldest first (DoCode, VisitNo and Arg4 are not used).
        Public Function LoadPastHistoryCD(PtNo As String, DoCode As String, VisitNo As String, Arg4 As String) As DataTable
            Return ClassDbFunctions.GetDataTable("SELECT pasthistory FROM patient_history WHERE pt_no = @p0 ORDER BY entry_date", PtNo)
        End Function
    End Class
End Namespace
