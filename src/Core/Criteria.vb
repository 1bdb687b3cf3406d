Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Filter handed to a BLL's Retrieve methods; an empty criteria selects every row.
    ''' </summary>
    Public Class Criteria
    End Class
End Namespace
