Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' The pharmacy store: its settings, stock and direct issues to outlets.
    ''' </summary>
    Public Class PharmacyStoreBLL
        Private Const NextSlNoSql As String = "SELECT 'SI' || lpad((coalesce(max(substr(sic_slno, 3)::int), 0) + 1)::text, 8, '0') FROM store_issue"

        ''' <summary>
        ''' HON_INVENTORYDECIMAL (rates and amounts) and HON_DECIMAL (quantities).
        ''' </summary>
        Public Function GetInventorySettingsForHospital() As DataTable
            Return DataAccess.Table("SELECT hon_inventorydecimal, hon_decimal FROM inventory_settings")
        End Function

        ''' <summary>
        ''' The store counter's row: its PSC_* parameters and PSN_GRNQTYDECIMAL.
        ''' </summary>
        Public Function GetStoreParams(ByVal strStCode As String) As DataTable
            Return DataAccess.Table("SELECT * FROM store_counter WHERE psc_code = @p0", strStCode)
        End Function

        Public Function LoadCommonParameters(ByVal strStCode As String, ByVal strHoCode As String) As CommonParametersDto
            Dim dt As DataTable = DataAccess.Table("SELECT issue_by_login_user FROM common_parameters WHERE psc_code = @p0 AND mh_code = @p1", strStCode, strHoCode)
            Dim oParams As New CommonParametersDto
            If dt.Rows.Count > 0 Then oParams.IssueByLoginUser = dt.Rows(0)("issue_by_login_user").ToString()
            Return oParams
        End Function

        ''' <summary>
        ''' The number the next saved issue will get.
        ''' </summary>
        Public Function SelectSlNo(ByVal strStCode As String) As String
            Return DataAccess.Table(NextSlNoSql).Rows(0)(0).ToString()
        End Function

        ''' <summary>
        ''' The item's batches in the store whose number starts with strBatchNo, oldest expiry first.
        ''' </summary>
        Public Function GetBatchDetails(ByVal strBatchNo As String, ByVal strItCode As String, ByVal strStCode As String, ByVal strWord As String) As DataTable
            Return DataAccess.Table("SELECT s.it_code, s.itc_batchno, s.itd_expdate, s.itn_qty, s.itc_doctype, s.itc_docno, s.itd_docdt, s.itc_slno, s.itn_prate, s.itc_purtype, s.itc_mrptype, s.itn_mrp, s.itn_originalmrp," &
                                    " i.itn_strip, i.itn_pack, i.su_code, i.tx_code, i.pdn_barcode, c.mcc_stockable, c.mcc_batchrqd, t.txn_salper" &
                                    " FROM store_stock s JOIN item i ON i.it_code = s.it_code JOIN category c ON c.mcc_code = i.mcc_code JOIN tax t ON t.tx_code = i.tx_code" &
                                    " WHERE s.it_code = @p0 AND s.psc_code = @p1 AND s.itc_batchno LIKE @p2 || '%' ORDER BY s.itd_expdate, s.itc_docno, s.itc_slno", strItCode, strStCode, strBatchNo)
        End Function

        ''' <summary>
        ''' The hospital's outlets whose name starts with the word.
        ''' </summary>
        Public Function GetOutletList(ByVal strWord As String, ByVal strHoCode As String) As DataTable
            Return DataAccess.Table("SELECT ou_code, ouc_desc, ouc_stock, ouc_type, ouc_tranclinic FROM outlet WHERE mh_code = @p0 AND upper(ouc_desc) LIKE @p1 || '%' ORDER BY ouc_desc", strHoCode, strWord)
        End Function

        ''' <summary>
        ''' The items whose name starts with the word and that the store holds, with their stock (ITN_QOH).
        ''' </summary>
        Public Function GetMedicineList(ByVal strWord As String, ByVal strStCode As String) As DataTable
            Return DataAccess.Table(MedicineSql("", "") & " GROUP BY i.it_code, c.mcc_code, t.tx_code ORDER BY i.itc_desc", strWord, strStCode)
        End Function

        ''' <summary>
        ''' As GetMedicineList, each item with its in-date batch of the oldest expiry.
        ''' </summary>
        Public Function GetMedicineSingleBatchDetails(ByVal strWord As String, ByVal strStCode As String) As DataTable
            Return DataAccess.Table(MedicineSql("DISTINCT ON (i.itc_desc, i.it_code) ", ", s.itc_batchno, s.itd_expdate, s.itn_qty, s.itc_doctype, s.itc_docno, s.itd_docdt, s.itc_slno, s.itn_prate, s.itc_purtype, s.itc_mrptype, s.itn_mrp, s.itn_originalmrp") &
                                    " AND s.itd_expdate >= current_date ORDER BY i.itc_desc, i.it_code, s.itd_expdate", strWord, strStCode)
        End Function

        Private Shared Function MedicineSql(ByVal strDistinct As String, ByVal strBatchColumns As String) As String
            Return "SELECT " & strDistinct & "i.it_code, i.itc_desc, i.itn_strip, i.itn_pack, i.su_code, i.tx_code, i.pdn_barcode, c.mcc_batchrqd, c.mcc_stockable, t.txn_salper," &
                   " (SELECT sum(q.itn_qty) FROM store_stock q WHERE q.psc_code = @p1 AND q.it_code = i.it_code) AS itn_qoh" & strBatchColumns &
                   " FROM item i JOIN category c ON c.mcc_code = i.mcc_code JOIN tax t ON t.tx_code = i.tx_code JOIN store_stock s ON s.it_code = i.it_code AND s.psc_code = @p1" &
                   " WHERE upper(i.itc_desc) LIKE @p0 || '%' AND s.itn_qty > 0"
        End Function

        ''' <summary>
        ''' Stores the issue and its lines in one transaction, takes each line's quantity out of its
        ''' store batch and, when SIC_MARK is Y, puts it into the outlet's stock. Returns the issue
        ''' number, or a message when a batch lacks the stock.
        ''' </summary>
        Public Function SaveDirectIssuetoStore(ByVal oMaster As StoreIssueMasterDto) As Object
            Using con As NpgsqlConnection = DataAccess.Open(), tran As NpgsqlTransaction = con.BeginTransaction()
                DataAccess.Command(con, "LOCK TABLE store_issue IN EXCLUSIVE MODE", {}).ExecuteNonQuery()
                Dim strSlNo As String = DataAccess.Command(con, NextSlNoSql, {}).ExecuteScalar().ToString()
                With oMaster
                    DataAccess.Command(con, "INSERT INTO store_issue (sic_slno, psc_code, mh_code, sic_destmhcode, ou_code, sid_date, sic_issuedby, sic_recvdby, sic_maninno, sin_amount, sic_mark, user_code)" &
                                       " VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11)",
                                       {strSlNo, .ST_CODE, .MultiHospitalCode, .SIC_DESTMHCODE, .OU_CODE, .SID_DATE, .SIC_ISSUEDBY, .SIC_RECVDBY, .SIC_MANINNO, .SIN_AMOUNT, .SIC_MARK, .UserCode}).ExecuteNonQuery()
                End With
                For Each oLine As StoreIssueDetailDTO In oMaster.SIC_DETL
                    With oLine
                        Dim batchKey() As Object = {.SIN_QTY, oMaster.ST_CODE, .IT_CODE, .ITC_DOCTYPE, .ITC_DOCNO, .ITC_SLNO}
                        If DataAccess.Command(con, "UPDATE store_stock SET itn_qty = itn_qty - @p0 WHERE psc_code = @p1 AND it_code = @p2 AND itc_doctype = @p3 AND itc_docno = @p4 AND itc_slno = @p5 AND itn_qty >= @p0", batchKey).ExecuteNonQuery() = 0 Then
                            tran.Rollback()
                            Return "Stock not available for batch " & .ITC_BATCHNO & " of item " & .IT_CODE
                        End If
                        DataAccess.Command(con, "INSERT INTO store_issue_detail (sic_slno, sin_order, it_code, itc_batchno, itd_expdate, itc_doctype, itc_docno, itd_docdt, itc_slno, su_code, tx_code, itn_prate, itn_mrp, itn_originalmrp," &
                                           " itc_purtype, itc_mrptype, itn_strip, itn_pack, pdn_barcode, sin_qty, sic_uomtype, sin_uomqty)" &
                                           " VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19, @p20, @p21)",
                                           {strSlNo, .SIN_ORDER, .IT_CODE, .ITC_BATCHNO, .ITD_EXPDATE, .ITC_DOCTYPE, .ITC_DOCNO, .ITD_DOCDT, .ITC_SLNO, .SU_CODE, .TX_CODE, .ITN_PRATE, .ITN_MRP, .ITN_ORIGINALMRP,
                                            .ITC_PURTYPE, .ITC_MRPTYPE, .ITN_STRIP, .ITN_PACK, .PDN_BARCODE, .SIN_QTY, .SIC_UOMTYPE, .SIN_UOMQTY}).ExecuteNonQuery()
                        If oMaster.SIC_MARK = "Y" Then
                            DataAccess.Command(con, "INSERT INTO outlet_stock (ou_code, it_code, itc_doctype, itc_docno, itc_slno, itc_batchno, itd_expdate, itn_qoh) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)" &
                                               " ON CONFLICT (ou_code, it_code, itc_doctype, itc_docno, itc_slno) DO UPDATE SET itn_qoh = outlet_stock.itn_qoh + excluded.itn_qoh",
                                               {oMaster.OU_CODE, .IT_CODE, .ITC_DOCTYPE, .ITC_DOCNO, .ITC_SLNO, .ITC_BATCHNO, .ITD_EXPDATE, .SIN_QTY}).ExecuteNonQuery()
                        End If
                    End With
                Next
                tran.Commit()
                Return strSlNo
            End Using
        End Function

        ''' <summary>
        ''' The saved issue's lines, each with the issue's header columns.
        ''' </summary>
        Public Function GetStoreIssueDetails(ByVal strSlNo As String, ByVal strStCode As String) As DataTable
            Return DataAccess.Table("SELECT m.sic_slno AS si_no, m.sic_issuedby, m.sic_recvdby, m.sin_amount, o.ouc_desc, m.sid_date, m.sic_maninno, m.ou_code, m.sic_cancel, m.sic_destmhcode," &
                                    " i.itc_desc, c.mcc_batchrqd, d.itc_batchno, d.itd_expdate, d.sic_uomtype, d.sin_uomqty, d.sin_qty, s.itn_qty AS sin_stqoh, d.itn_mrp, d.itn_prate" &
                                    " FROM store_issue m JOIN store_issue_detail d ON d.sic_slno = m.sic_slno JOIN outlet o ON o.ou_code = m.ou_code" &
                                    " JOIN item i ON i.it_code = d.it_code JOIN category c ON c.mcc_code = i.mcc_code" &
                                    " LEFT JOIN store_stock s ON s.psc_code = m.psc_code AND s.it_code = d.it_code AND s.itc_doctype = d.itc_doctype AND s.itc_docno = d.itc_docno AND s.itc_slno = d.itc_slno" &
                                    " WHERE m.sic_slno = @p0 AND m.psc_code = @p1 ORDER BY d.sin_order", strSlNo, strStCode)
        End Function

        ''' <summary>
        ''' How many lines of the issue the outlet has already taken into its stock.
        ''' </summary>
        Public Function Issuedstockcount(ByVal strSlNo As String) As Integer
            Return CInt(DataAccess.Table("SELECT count(*) FROM store_issue_detail d JOIN store_issue m ON m.sic_slno = d.sic_slno WHERE m.sic_slno = @p0 AND m.sic_mark = 'Y'", strSlNo).Rows(0)(0))
        End Function

        ''' <summary>
        ''' Marks the issue cancelled with the reason and returns its stock to the store's batches.
        ''' </summary>
        Public Function CancelDirectIssuetoOutlet(ByVal strSlNo As String, ByVal strStCode As String, ByVal strReason As String) As Boolean
            Using con As NpgsqlConnection = DataAccess.Open(), tran As NpgsqlTransaction = con.BeginTransaction()
                If DataAccess.Command(con, "UPDATE store_issue SET sic_cancel = 'Y', sic_cancelreason = @p0 WHERE sic_slno = @p1 AND psc_code = @p2 AND sic_cancel = 'N'", {strReason, strSlNo, strStCode}).ExecuteNonQuery() = 0 Then
                    Return False
                End If
                DataAccess.Command(con, "UPDATE store_stock s SET itn_qty = s.itn_qty + d.sin_qty FROM store_issue_detail d WHERE d.sic_slno = @p0 AND s.psc_code = @p1" &
                                   " AND s.it_code = d.it_code AND s.itc_doctype = d.itc_doctype AND s.itc_docno = d.itc_docno AND s.itc_slno = d.itc_slno", {strSlNo, strStCode}).ExecuteNonQuery()
                tran.Commit()
                Return True
            End Using
        End Function

        ''' <summary>
        ''' 1 when the store's monthly process of the given type is done for the date's month, else 0.
        ''' </summary>
        Public Function CheckMonthlyProcessExists(ByVal strStCode As String, ByVal dtDate As Date, ByVal strType As String) As Integer
            Return If(DataAccess.Table("SELECT 1 FROM monthly_process WHERE psc_code = @p0 AND mp_month = date_trunc('month', @p1::date) AND mp_type = @p2", strStCode, dtDate, strType).Rows.Count > 0, 1, 0)
        End Function

        ''' <summary>
        ''' ITC_DESC, MCC_DESC, ITN_MRP and TXC_DESC of the item.
        ''' </summary>
        Public Function GetStockDetailsItemDetails(ByVal strItCode As String) As DataTable
            Return DataAccess.Table("SELECT i.itc_desc, c.mcc_desc, i.itn_mrp, t.txc_desc FROM item i JOIN category c ON c.mcc_code = i.mcc_code JOIN tax t ON t.tx_code = i.tx_code WHERE i.it_code = @p0", strItCode)
        End Function

        ''' <summary>
        ''' PSC_DESC and ITN_QOH of the item in each store of the hospital.
        ''' </summary>
        Public Function GetStockDetailsOfItemStore(ByVal strItCode As String, ByVal strHoCode As String) As DataTable
            Return DataAccess.Table("SELECT p.psc_desc, sum(s.itn_qty) AS itn_qoh FROM store_stock s JOIN store_counter p ON p.psc_code = s.psc_code" &
                                    " WHERE s.it_code = @p0 AND p.mh_code = @p1 GROUP BY p.psc_desc ORDER BY p.psc_desc", strItCode, strHoCode)
        End Function

        ''' <summary>
        ''' OUC_DESC and ITN_QOH of the item in each outlet of the hospital.
        ''' </summary>
        Public Function GetStockDetailsOfItemPharmacy(ByVal strItCode As String, ByVal strHoCode As String) As DataTable
            Return DataAccess.Table("SELECT o.ouc_desc, sum(s.itn_qoh) AS itn_qoh FROM outlet_stock s JOIN outlet o ON o.ou_code = s.ou_code" &
                                    " WHERE s.it_code = @p0 AND o.mh_code = @p1 GROUP BY o.ouc_desc ORDER BY o.ouc_desc", strItCode, strHoCode)
        End Function
    End Class
End Namespace
