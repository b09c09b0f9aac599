Namespace Cylaza.Mediware.CAS.Domain
    ' One outpatient consultation (op_consultation row); OpnKey is 0 when none exists yet.
    Public Class OpConsultDto
        Public Property OpnKey As Long
        Public Property DoctorCode As String
        Public Property VisitSlNo As String
        Public Property PatientNo As String
        Public Property VisitDate As Date
        Public Property UserCode As String
        Public Property FollowUpVisit As String
    End Class
End Namespace
