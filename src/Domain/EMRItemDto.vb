Namespace Cylaza.Mediware.CAS.Domain
    ' One complaint/exam entry of a consultation (emr_complaint row).
    Public Class EMRItemDto
        Public Property ItemType As Integer
        ''' <summary>
        ''' Saved as emr_complaint.serial_no and joined to emr_item.edn_slno when entries are
        ''' reloaded.
        ''' </summary>
        Public Property SerialNo As Long
        ''' <summary>
        ''' Period and PeriodType are saved together as the period and period_type columns.
        ''' </summary>
        Public Property Period As Integer
        Public Property PeriodType As Integer
        Public Property Description As String
        Public Property Remarks As String
        Public Property UserCode As String
    End Class
End Namespace
