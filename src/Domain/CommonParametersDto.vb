Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' Common parameters of a store counter in a hospital.
    ''' </summary>
    Public Class CommonParametersDto
        Public Property IssueByLoginUser As String
    End Class
End Namespace
