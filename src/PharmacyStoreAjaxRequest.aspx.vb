Imports Cylaza.Mediware.CAS.Core
Imports System.Web.Script.Serialization

''' <summary>
''' The lookups of the pharmacy store's pages: answers ReqType, with the typed Word, as a JSON
''' array of rows (dates as dd/MM/yyyy).
''' </summary>
Partial Public Class PharmacyStore_PharmacyStoreAjaxRequest
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim oBLL As New PharmacyStoreBLL
        ' A missing Word becomes "", and the text is trimmed and upper-cased before any lookup, so
        ' " para" and "PARA" ask the same.
        Dim strWord As String = If(Request("Word"), "").Trim().ToUpper()
        Dim dt As DataTable
        Select Case Request("ReqType")
            Case "PS_GetOutletList"
                dt = oBLL.GetOutletList(strWord, Request("mhcode"))
            Case "PS_GetMedicineList"
                dt = oBLL.GetMedicineList(strWord, Request("stcode"))
            Case "PS_GetMedicineSingleBatchDetails"
                dt = oBLL.GetMedicineSingleBatchDetails(strWord, Request("stcode"))
            Case "PS_GetBatchList"
                ' The view keeps only batches whose itn_qty is above zero, in the business layer's
                ' order, since the sort is empty.
                dt = New DataView(oBLL.GetBatchDetails(strWord, Request("itcode"), Request("stcode"), ""), "itn_qty > 0", "", DataViewRowState.CurrentRows).ToTable()
            Case Else
                ' An unknown or missing ReqType answers an empty JSON array.
                dt = New DataTable()
        End Select
        ' Each row becomes a column-name-to-value map. Dates go out as invariant dd/MM/yyyy text
        ' instead of the serializer's own date form, and DBNull becomes Nothing, which is null in
        ' the JSON.
        Dim rows = dt.AsEnumerable().Select(Function(row) dt.Columns.Cast(Of DataColumn)().ToDictionary(Function(col) col.ColumnName,
            Function(col) If(TypeOf row(col) Is Date, CDate(row(col)).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture), If(IsDBNull(row(col)), Nothing, row(col)))))
        Response.ContentType = "application/json"
        Response.Write(New JavaScriptSerializer().Serialize(rows))
    End Sub
End Class
