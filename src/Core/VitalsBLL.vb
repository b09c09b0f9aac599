Namespace Cylaza.Mediware.CAS.Core
    ' Vital sign readings (vitals).
    Public Class VitalsBLL
        ' The patient's readings of that visit date, newest first, at most Count rows (the last two arguments are not used).
        Public Function RetrieveByVisitDate(PtNo As String, Count As Integer, VisitDate As Date, Arg4 As String, Arg5 As String) As DataTable
            Return ClassDbFunctions.GetDataTable("SELECT ent_date, username, temperature, pulse, respiration, sbp, dbp, weight, height, bmi, bsa, hr, headc, birthweight, " &
                "waistc, hipc, midarmc, headneckc, spo2, bglevel, painscore, crt, ews FROM vitals WHERE pt_no = @p0 AND ent_date::date = @p1::date " &
                "ORDER BY ent_date DESC LIMIT @p2", PtNo, VisitDate, Count)
        End Function
    End Class
End Namespace
