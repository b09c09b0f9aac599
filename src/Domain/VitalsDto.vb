Namespace Cylaza.Mediware.CAS.Domain
    ' Vital signs reading; the page only creates it, so it has no members.
    Public Class VitalsDto
    End Class
End Namespace
