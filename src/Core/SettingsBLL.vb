Namespace Cylaza.Mediware.CAS.Core
    ' Doctor and hospital settings (doctor_settings, hospital_settings).
    Public Class SettingsBLL
        Public Function GetDoctorSettings(DoCode As String) As DoctorSettingsDto
            ' When the doctor has no settings row, LoadHistory stays "N" and
            ' ComplainExamManageFavour stays False.
            Dim Dto As New DoctorSettingsDto With {.LoadHistory = "N"}
            Dim Dt As DataTable = ClassDbFunctions.GetDataTable("SELECT complain_exam_manage_favour, load_history FROM doctor_settings WHERE docode = @p0", DoCode)
            If Dt.Rows.Count > 0 Then
                ' Only an exact "Y" gives True; a null reads as "" and so gives False.
                Dto.ComplainExamManageFavour = (Dt.Rows(0)("complain_exam_manage_favour").ToString() = "Y")
                Dto.LoadHistory = Dt.Rows(0)("load_history").ToString()
            End If
            Return Dto
        End Function

        Public Function GetHospitalSettings() As HospitalSettingsDto
            Dim Dto As New HospitalSettingsDto With {.DefaultUnitOfTemp = "C"}
            Dim Dt As DataTable = ClassDbFunctions.GetDataTable("SELECT default_unit_of_temp FROM hospital_settings LIMIT 1")
            ' With no row the default stays "C". A null column gives "", because DBNull.ToString
            ' returns an empty string.
            If Dt.Rows.Count > 0 Then Dto.DefaultUnitOfTemp = Dt.Rows(0)("default_unit_of_temp").ToString()
            Return Dto
        End Function
    End Class
End Namespace
