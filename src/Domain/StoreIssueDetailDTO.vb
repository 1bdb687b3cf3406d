Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' One line of a direct issue: a quantity of one batch of an item.
    ''' </summary>
    Public Class StoreIssueDetailDTO
        ''' <summary>
        ''' With ITC_DOCTYPE, ITC_DOCNO, ITC_SLNO and the header's ST_CODE, this picks the
        ''' store_stock batch to debit; ITC_BATCHNO is not part of that key.
        ''' </summary>
        Public Property IT_CODE As String
        Public Property ITC_BATCHNO As String
        Public Property ITC_DOCNO As String
        Public Property ITC_DOCTYPE As String
        Public Property ITC_MRPTYPE As String
        Public Property ITC_PURTYPE As String
        Public Property ITC_SLNO As String
        Public Property ITD_DOCDT As Date
        Public Property ITD_EXPDATE As Date
        Public Property ITN_MRP As Decimal
        Public Property ITN_ORIGINALMRP As Decimal
        Public Property ITN_PACK As Decimal
        Public Property ITN_PRATE As Decimal
        Public Property ITN_STRIP As Decimal
        Public Property PDN_BARCODE As String
        Public Property SIC_ITCSLNO As String
        Public Property SIN_ORDER As Integer
        Public Property SU_CODE As String
        Public Property TX_CODE As String
        ''' <summary>
        ''' Debited only when the batch holds at least this much: 10 against 6 in stock rolls back
        ''' the whole issue and returns a message. With SIC_MARK Y, it is added to the outlet's row
        ''' for the same batch.
        ''' </summary>
        Public Property SIN_QTY As Decimal
        Public Property SIC_UOMTYPE As String
        Public Property SIN_UOMQTY As Decimal
        Public Property UserCode As String
        Public Property MultiHospitalCode As String
        Public Property SIC_DESTMHCODE As String
    End Class
End Namespace
