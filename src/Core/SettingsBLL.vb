Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Hospital settings and the fields a screen makes mandatory.
    ''' </summary>
    Public Class SettingsBLL
        Public Function GetHospitalSettings() As HospitalSettingsDto
            Dim dt As DataTable = DataAccess.Table("SELECT central_store FROM hospital_settings")
            If dt.Rows.Count = 0 Then Return Nothing
            Return New HospitalSettingsDto With {.CentralStore = CBool(dt.Rows(0)("central_store"))}
        End Function

        ''' <summary>
        ''' Rows of MDC_SCREEN and MDC_FIELD for the module.
        ''' </summary>
        Public Function GetMandatoryFieldsForModule(ByVal strModule As String) As DataTable
            Return DataAccess.Table("SELECT mdc_screen, mdc_field FROM mandatory_field WHERE mdc_module = @p0", strModule)
        End Function
    End Class
End Namespace
