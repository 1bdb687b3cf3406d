Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' Settings of the hospital the application runs for.
    ''' </summary>
    Public Class HospitalSettingsDto
        Public Property CentralStore As Boolean
    End Class
End Namespace
