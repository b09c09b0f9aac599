Namespace Cylaza.Mediware.CAS.Domain
    ' The doctor's screen settings (doctor_settings row).
    Public Class DoctorSettingsDto
        Public Property ComplainExamManageFavour As Boolean
        Public Property LoadHistory As String
    End Class
End Namespace
