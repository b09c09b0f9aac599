Namespace Cylaza.Mediware.CAS.Core
    ' Visit information of the care desk (visit).
    Public Class CareDeskBLL
        ' "Y" for a free follow-up visit; "" when the visit does not exist.
        Public Function LoadFreeVisitStatus(VisitNo As String, DoCode As String) As String
            Dim Dt As DataTable = ClassDbFunctions.GetDataTable("SELECT free_visit FROM visit WHERE visit_slno = @p0 AND docode = @p1", VisitNo, DoCode)
            If Dt.Rows.Count = 0 Then Return ""
            Return Dt.Rows(0)("free_visit").ToString()
        End Function
    End Class
End Namespace
