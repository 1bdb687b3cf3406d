Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' Header of a direct issue from a store to an outlet.
    ''' </summary>
    Public Class StoreIssueMasterDto
        Public Property MultiHospitalCode As String
        Public Property UserCode As String
        Public Property SIC_RECVDBY As String
        Public Property SIC_MANINNO As String
        Public Property SIC_ISSUEDBY As String
        Public Property SID_DATE As Date
        ''' <summary>
        ''' Only Y puts the lines' quantities into the outlet's stock; any other value, including y,
        ''' only takes them out of the store.
        ''' </summary>
        Public Property SIC_MARK As String
        Public Property OUC_STOCK As String
        ''' <summary>
        ''' The store counter whose batches are debited, saved as the issue's psc_code, which later
        ''' lookups and cancellation match.
        ''' </summary>
        Public Property ST_CODE As String
        Public Property SIN_AMOUNT As Decimal
        Public Property OU_CODE As String
        Public Property SIC_DESTMHCODE As String
        Public Property SIC_DETL As List(Of StoreIssueDetailDTO)
    End Class
End Namespace
