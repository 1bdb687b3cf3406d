Imports System.Text.RegularExpressions

''' <summary>
''' Each job of the page, posted as the browser posts it.
''' </summary>
Public Class IssueJobTests
    ''' <summary>
    ''' A201, 1 No., then B102, 2 Packs.
    ''' </summary>
    Private Shared Function PageWithTwoRows() As IssuePage
        ' A201 goes in first, so it is grid row ctl01 and B102 is ctl02. The edit and delete tests
        ' post to those names.
        Dim page As IssuePage = IssuePage.WithRow("I002", "A201", "1", "N")
        page.ChooseBatch("I001", "B102", "2", "S")
        page.AddRow()
        Return page
    End Function

    ''' <summary>
    ''' B102 is expected to have exactly one stock row in ST01; Scalar reads the first.
    ''' </summary>
    Private Shared Function B102Stock() As Decimal
        Return CDec(Database.Scalar("SELECT itn_qty FROM store_stock WHERE psc_code = 'ST01' AND itc_batchno = 'B102'"))
    End Function

    <Fact>
    Public Sub AddRowShowsTheRowWithItsUnitAndTotalsOnRate()
        ' 2 Packs of B102 are 20 units. The amount 36.00 is 20 × 1.80 on the rate the store's
        ' default setting (P) uses.
        Dim page As IssuePage = IssuePage.WithRow("I001", "B102", "2", "S")
        Assert.Empty(page.Messages())
        Assert.Equal({"B102"}, page.Rows("hiditembatchno"))
        Assert.Equal({"20.00"}, page.Rows("hdnMedUnitQty"))
        Assert.Matches("class=""highlightTR"">\s*Pack\s*<", page.Html)
        Assert.Equal("20", page.Text("lbltotissue"))
        Assert.Equal("36.00", page.Text("lblamount"))
        Assert.Contains("<option value=""B"">Box</option>", page.Html)
    End Sub

    ''' <summary>
    ''' Units follow the unit: N is 1 to 1, S is 10 (5 → 5.00, 2 → 20.00), and B is 10 × 10 (1 →
    ''' 100.00).
    ''' </summary>
    <Theory>
    <InlineData("N", "5", "5.00")>
    <InlineData("S", "2", "20.00")>
    <InlineData("B", "1", "100.00")>
    Public Sub QuantityInUnitsFollowsTheUnit(ByVal unit As String, ByVal qty As String, ByVal units As String)
        Assert.Equal({units}, IssuePage.WithRow("I001", "B102", qty, unit).Rows("hdnMedUnitQty"))
    End Sub

    <Fact>
    Public Sub TotalAmountIsOnMrpWhenTheStoreSaysSo()
        ' With psc_siamt M the total uses MRP: 20 units × 2.50 = 50.00. The Finally sets P back
        ' for the other tests.
        Database.Table("UPDATE store_counter SET psc_siamt = 'M' WHERE psc_code = 'ST01'")
        Try
            Assert.Equal("50.00", IssuePage.WithRow("I001", "B102", "2", "S").Text("lblamount"))
        Finally
            Database.Table("UPDATE store_counter SET psc_siamt = 'P' WHERE psc_code = 'ST01'")
        End Try
    End Sub

    <Fact>
    Public Sub RowWithoutBatchIsSplitOverBatchesInStockOldestExpiryFirst()
        ' With both batch fields blank, the add does not add a row. It answers a script that
        ' clicks btSplitByBatch, and the test posts that button the way the script would.
        Dim page As IssuePage = IssuePage.WithFooter("I001", "B102", "60", "N")
        page.Footer("hidFooterBatchCode") = ""
        page.Footer("hidFooterBatchCodeView") = ""
        page.AddRow()
        Assert.Contains("$('#btSplitByBatch').trigger('click');", page.Html)
        page.PostBack("btSplitByBatch")
        ' B101's stock is read, not fixed, so the expected split follows whatever B101 holds. B101
        ' fills first and B102 takes the rest of the 60.
        Dim stock As Decimal = CDec(Database.Scalar("SELECT itn_qty FROM store_stock WHERE psc_code = 'ST01' AND itc_batchno = 'B101'"))
        Assert.Equal({"B101", "B102"}, page.Rows("hiditembatchno"))
        Assert.Equal({stock.ToString("0"), (60 - stock).ToString("0")}, page.Rows("hiditemqty"))
        Assert.Equal("60", page.Text("lbltotissue"))
    End Sub

    ''' <summary>
    ''' Leaves the footer without a batch and splits its quantity over the batches in stock.
    ''' </summary>
    Private Shared Sub SplitByBatch(ByVal page As IssuePage)
        ' Blanking both the batch code and its view copy is what marks the footer as having no
        ' batch.
        page.Footer("hidFooterBatchCode") = ""
        page.Footer("hidFooterBatchCodeView") = ""
        page.PostBack("btSplitByBatch")
    End Sub

    ''' <summary>
    ''' 2 Strips of A201 are 20.00 units. 2.5 loose units stay 2.50 in one batch. 5 Strips of I001
    ''' are 50 units: B101's 40 first, then 10 from B102.
    ''' </summary>
    <Theory>
    <InlineData("I002", "A201", "2", "S", "20.00")>
    <InlineData("I001", "B101", "2.5", "N", "2.50")>
    <InlineData("I001", "B101", "5", "S", "40.00,10.00")>
    Public Sub SplitRowsInUnitsFollowTheUnitAndTheBatchStock(ByVal itCode As String, ByVal batchNo As String, ByVal qty As String, ByVal unit As String, ByVal units As String)
        Dim page As IssuePage = IssuePage.WithFooter(itCode, batchNo, qty, unit)
        SplitByBatch(page)
        Assert.Equal(units.Split(","c), page.Rows("hdnMedUnitQty"))
    End Sub

    <Fact>
    Public Sub SplitPassesOverTheLastBatchWhenTheGridHoldsIt()
        ' B102 is already in the grid with 2 units. The split of 60 takes B101's 40 and then
        ' reaches B102, which it skips with a message, so the grid keeps B102's 2 and adds B101's
        ' 40 after it.
        Dim page As IssuePage = IssuePage.WithRow("I001", "B102", "2", "N")
        page.ChooseBatch("I001", "B102", "60", "N")
        SplitByBatch(page)
        Assert.Equal({"Item already added"}, page.Messages())
        Assert.Equal({"B102", "B101"}, page.Rows("hiditembatchno"))
        Assert.Equal({"2", "40"}, page.Rows("hiditemqty"))
    End Sub

    <Fact>
    Public Sub SplitWithoutStockSaysSo()
        Dim page As IssuePage = IssuePage.WithFooter("I001", "B102", "5", "N")
        ' I999 has no stock rows in ST01.
        page.Footer("hidFooterItemCode") = "I999"
        page.PostBack("btSplitByBatch")
        Assert.Equal({"Stock is not available"}, page.Messages())
    End Sub

    <Fact>
    Public Sub EditedRowIsAddedBackInItsPlace()
        Dim page As IssuePage = PageWithTwoRows()
        ' A Nothing value posts the image button's click point. ctl02 is B102, which is loaded
        ' into the footer for editing.
        page.PostBack("RptDirectIssue$ctl02$ImageButton1", Nothing)
        Assert.Equal("B102", page.Footer("hidFooterBatchCode"))
        page.Footer("txtFooterQty") = "3"
        ' The edited row goes back in its own place, after A201, not at the end. The total is 1 +
        ' 30 = 31.
        page.AddRow()
        Assert.Equal({"A201", "B102"}, page.Rows("hiditembatchno"))
        Assert.Equal({"1.00", "30.00"}, page.Rows("hdnMedUnitQty"))
        Assert.Equal("31", page.Text("lbltotissue"))
    End Sub

    <Fact>
    Public Sub DeletedRowLeavesTheOthersAndTheTotals()
        Dim page As IssuePage = PageWithTwoRows()
        ' ctl01 is A201, so only B102 stays, and the totals drop to its 20 units and 36.00.
        page.PostBack("RptDirectIssue$ctl01$imgDelete", Nothing)
        Assert.Equal({"B102"}, page.Rows("hiditembatchno"))
        Assert.Equal({"B102"}, page.Rows("hidbatchview"))
        Assert.Equal("20", page.Text("lbltotissue"))
        Assert.Equal("36.00", page.Text("lblamount"))
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheFooter()
        ' Clear also resets lblQtyinPack to 0.
        Dim page As New IssuePage()
        page.ChooseBatch("I001", "B102", "2", "S")
        page.PostBack(page.FooterPrefix & "imgbtnclear", Nothing)
        Assert.Equal("", page.Footer("txtFooterItemDesc"))
        Assert.Equal("", page.Footer("hidFooterItemCode"))
        Assert.Equal("", page.Footer("txtFooterQty"))
        Assert.Equal("0", page.Text("lblQtyinPack"))
    End Sub

    <Fact>
    Public Sub SaveStoresTheIssueItsLinesAndTheStockMovement()
        Dim before As Decimal = B102Stock()
        ' Under the default acknowledgement setting, a save marks nothing (sic_mark N), so OU02's
        ' stock must stay as it was.
        Dim outletStock As String = "SELECT coalesce(sum(itn_qoh), 0) FROM outlet_stock WHERE ou_code = 'OU02'"
        Dim outletBefore As Object = Database.Scalar(outletStock)
        Dim page As IssuePage = IssuePage.SavedIssue()
        Dim slno As String = page.Fields("hidSicSlno")
        Assert.Equal({"Data Saved Successfully"}, page.Messages())
        ' Serial numbers are SI followed by eight digits.
        Assert.Matches("^SI\d{8}$", slno)
        Assert.Contains(slno, page.Text("divIssueNo"))
        Dim issue As DataRow = Database.Row("SELECT ou_code, sic_recvdby, sin_amount, sic_mark, sic_cancel FROM store_issue WHERE sic_slno = @p0", slno)
        Assert.Equal({"OU02", "Nurse Mary", "36.00", "N", "N"}, issue.ItemArray.Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)))
        Dim line As DataRow = Database.Row("SELECT itc_batchno, sin_qty, sic_uomtype, sin_uomqty FROM store_issue_detail WHERE sic_slno = @p0", slno)
        ' The line stores 20 units as sin_qty and the 2 Strips as the unit S with 2.00.
        Assert.Equal({"B102", "20.00", "S", "2.00"}, line.ItemArray.Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)))
        Assert.Equal(before - 20, B102Stock())
        Assert.Equal(outletBefore, Database.Scalar(outletStock))
    End Sub

    <Fact>
    Public Sub SavedIssueIsShownWithItsLinesAndCancelledWithStatusY()
        Dim slno As String = IssuePage.SavedIssue().Fields("hidSicSlno")
        Dim page As New IssuePage(query:="?SlNo=" & slno)
        Assert.Contains(slno, page.Text("divIssueNo"))
        Assert.Equal("Anita Rao", page.Fields("txtIssuedBy"))
        Assert.Equal("Nurse Mary", page.Fields("txtReceivedBy"))
        Assert.Equal("Ward 3 Nursing Station", page.Fields("txtOutlet"))
        Assert.Equal("36.00", page.Text("lblamount"))
        ' The saved issue shows exactly one detail line, the B102 row.
        Assert.Equal(1, Regex.Matches(page.Html, "name=""RptItemDetailss\$ctl\d+\$hidBatchNo""").Count)
        Assert.DoesNotMatch("id=""btnEntryCancel""[^>]*disabled", page.Html)
        Assert.DoesNotMatch("id=""btnPrint""[^>]*disabled", page.Html)
        Assert.DoesNotContain("<b>Cancelled</b>", page.Html)
        ' "Cancelled" is shown only when the address carries status=Y.
        Assert.Contains("<b>Cancelled</b>", New IssuePage(query:="?SlNo=" & slno & "&status=Y").Html)
        ' Signed in as U02, the same issue is shown with Print disabled.
        Assert.Matches("id=""btnPrint""[^>]*disabled", New IssuePage("U02", "?SlNo=" & slno).Html)
    End Sub

    <Fact>
    Public Sub DeletingASavedIssueCancelsItAndReturnsTheStock()
        Dim slno As String = IssuePage.SavedIssue().Fields("hidSicSlno")
        Dim before As Decimal = B102Stock()
        Dim page As New IssuePage(query:="?SlNo=" & slno)
        page.Fields("hdnremark") = "wrong outlet"
        ' The button's value is posted with its spaces, as the browser sends it.
        page.PostBack("btndelete", " Delete [Alt+L] ", "?SlNo=" & slno)
        Assert.Equal({"Data Deleted Successfully"}, page.Messages())
        Assert.Contains("<b>Cancelled</b>", page.Html)
        Assert.Equal({"Y", "wrong outlet"}, Database.Row("SELECT sic_cancel, sic_cancelreason FROM store_issue WHERE sic_slno = @p0", slno).ItemArray)
        ' Cancelling returns the 20 units to B102 in ST01.
        Assert.Equal(before + 20, B102Stock())
    End Sub
End Class
