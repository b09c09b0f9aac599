Namespace Cylaza.Mediware.CAS.Domain
    ' Hospital-wide settings (hospital_settings row); DefaultUnitOfTemp is "F" or "C".
    Public Class HospitalSettingsDto
        Public Property DefaultUnitOfTemp As String
    End Class
End Namespace
