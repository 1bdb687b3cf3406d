Imports System.Web.Script.Serialization

''' <summary>
''' The lookup page's answer to each ReqType the page's script asks, on the seed data.
''' </summary>
Public Class LookupTests
    ''' <summary>
    ''' A fresh client that has not signed in asks the lookup page, and the JSON array is read back
    ''' as one map per row.
    ''' </summary>
    Private Shared Function Lookup(ByVal query As String) As List(Of Dictionary(Of String, Object))
        Dim json As String = New PageClient().GetText("/PharmacyStore/PharmacyStoreAjaxRequest.aspx?" & query)
        Return New JavaScriptSerializer().Deserialize(Of List(Of Dictionary(Of String, Object)))(json)
    End Function

    <Fact>
    Public Sub EachReqTypeAnswersItsRows()
        Dim outlets = Lookup("ReqType=PS_GetOutletList&Word=T&mhcode=H01")
        ' The word T matches only OU03 among H01's outlets. An empty word for H02 matches none.
        Assert.Equal({"OU03", "S", "N", "Riverside Clinic"}, {outlets.Single()("ou_code"), outlets(0)("ouc_type"), outlets(0)("ouc_stock"), outlets(0)("ouc_tranclinic")})
        Assert.Empty(Lookup("ReqType=PS_GetOutletList&Word=&mhcode=H02"))

        Dim items = Lookup("ReqType=PS_GetMedicineList&Word=PARA&stcode=ST01")
        Assert.Equal({"I001", "Y"}, {items.Single()("it_code"), items(0)("mcc_batchrqd")})
        ' itn_qoh is the item's quantity summed over all its ST01 batches, and the rows carry no
        ' batch column.
        Assert.Equal(CDec(Database.Scalar("SELECT sum(itn_qty) FROM store_stock WHERE psc_code = 'ST01' AND it_code = 'I001'")), CDec(items(0)("itn_qoh")))
        Assert.False(items(0).ContainsKey("itc_batchno"))

        Dim first = Lookup("ReqType=PS_GetMedicineSingleBatchDetails&Word=PARA&stcode=ST01").Single()
        ' One row comes back, for B101, with its expiry as dd/MM/yyyy text.
        Assert.Equal({"I001", "B101", "GRN0002", Date.Today.AddDays(180).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)},
                     {first("it_code"), first("itc_batchno"), first("itc_docno"), first("itd_expdate")})

        Dim batches = Lookup("ReqType=PS_GetBatchList&Word=B10&itcode=I001&stcode=ST01")
        ' B100 is listed even though the issue page refuses it as expired, because this lookup
        ' filters only on itn_qty > 0.
        Assert.Equal({"B100", "B101", "B102"}, batches.Select(Function(b) b("itc_batchno")))
    End Sub
End Class
