''' <summary>
''' The checks the page makes before it adds a row, saves or deletes, each with its message.
''' </summary>
Public Class IssueCheckTests
    ''' <summary>
    ''' Every case starts from a fresh page holding 2 Packs of B102 for OU02 in the footer, so one
    ''' change is the only fault and the messages of one add post are returned.
    ''' </summary>
    Private Shared Function AddRowMessages(ByVal change As Action(Of IssuePage)) As List(Of String)
        Dim page As IssuePage = IssuePage.WithFooter("I001", "B102", "2", "S")
        change(page)
        page.AddRow()
        Return page.Messages()
    End Function

    Private Shared Sub Setting(ByVal sql As String, ByVal value As String, ByVal restore As String, ByVal test As Action)
        Database.Table(sql, value)
        Try
            test()
        Finally
            Database.Table(sql, restore)
        End Try
    End Sub

    <Fact>
    Public Sub AddRowChecksEachField()
        Assert.Equal({"Select An Outlet"}, AddRowMessages(Sub(p) p.Fields("hidOutlet") = ""))
        Assert.Equal({"Item Name Cannot be Empty"}, AddRowMessages(Sub(p) p.Footer("hidFooterItemCode") = ""))
        ' ChooseBatch leaves txtFooterBatchName empty when the category's batch flag is N, so
        ' typing NB afterwards gives the page a batch name the lookup did not give.
        Assert.Equal({"Invalid Batch"}, AddRowMessages(Sub(p)
                                                           p.ChooseBatch("I003", "NB", "1", "N")
                                                           p.Footer("txtFooterBatchName") = "NB"
                                                       End Sub))
        Assert.Equal({"Quantity cannot be Zero"}, AddRowMessages(Sub(p) p.Footer("txtFooterQty") = "0"))
        ' An empty quantity draws both messages, in this order.
        Assert.Equal({"Quantity cannot be Zero", "Quantity cannot be Empty"}, AddRowMessages(Sub(p) p.Footer("txtFooterQty") = ""))
        Assert.Equal({"Insufficient Quantity on Batch"}, AddRowMessages(Sub(p) p.Footer("txtFooterQty") = "100000"))
        ' One Box is 100 units (10 per strip × 10 strips, as the unit tests show), more than B101
        ' holds.
        Assert.Equal({"Insufficient Quantity on Batch"}, AddRowMessages(Sub(p) p.ChooseBatch("I001", "B101", "1", "B")))
        Assert.Equal({"Item Already Expired"}, AddRowMessages(Sub(p) p.ChooseBatch("I001", "B100", "1", "N")))
        ' Clearing the unit draws "Enter Qty", not a unit message.
        Assert.Equal({"Enter Qty"}, AddRowMessages(Sub(p) p.Footer("hdnUnit") = ""))
        ' The first add puts B102 in the grid. Choosing the same batch again with another quantity
        ' is refused.
        Assert.Equal({"Batch Already added"}, AddRowMessages(Sub(p)
                                                                 p.AddRow()
                                                                 p.ChooseBatch("I001", "B102", "1", "N")
                                                             End Sub))
    End Sub

    <Fact>
    Public Sub AddRowAsksForIssuedByWhenTheStoreDoesNotFillIt()
        ' The setting is turned to N only for this check and set back to Y.
        Setting("UPDATE common_parameters SET issue_by_login_user = @p0", "N", "Y",
                Sub() Assert.Equal({"Please Enter Issued By"}, AddRowMessages(Sub(p) p.Fields("txtIssuedBy") = "")))
    End Sub

    <Fact>
    Public Sub SaveChecksTheHeaderAndTheOutlet()
        ' The count is taken so that the last assertion can show that none of the refused saves
        ' wrote an issue.
        Dim count As Object = Database.Scalar("SELECT count(*) FROM store_issue")
        Dim cases As New Dictionary(Of String, Action(Of IssuePage)) From {
            {"Please Enter Received By Name", Sub(p) p.Fields("txtReceivedBy") = ""},
            {"Please Select an Outlet", Sub(p) p.Fields("hidOutlet") = ""},
            {"Transferring Outlet should be non Stockable Outlet.", Sub(p)
                                                                        p.ChooseOutlet("OU03")
                                                                        p.Fields("hidOucStock") = "Y"
                                                                    End Sub},
            {"Hospital/Clinical not set for Transferring Outlet.", Sub(p)
                                                                       p.ChooseOutlet("OU03")
                                                                       p.Fields("hidtranclinic") = ""
                                                                   End Sub}}
        ' Each case gets its own page with one row added and the receiver filled, so only the
        ' field the case changes can fail.
        For Each check In cases
            Dim page As IssuePage = IssuePage.WithRow("I001", "B102", "2", "S")
            page.Fields("txtReceivedBy") = "Nurse Mary"
            check.Value.Invoke(page)
            page.Save()
            Assert.Equal({check.Key}, page.Messages())
        Next
        ' The footer is filled but never added, so the grid is empty.
        Dim empty As IssuePage = IssuePage.WithFooter("I001", "B102", "2", "S")
        empty.Fields("txtReceivedBy") = "Nurse Mary"
        empty.Save()
        Assert.Equal({"Please Add Items For Issue"}, empty.Messages())
        Assert.Equal(count, Database.Scalar("SELECT count(*) FROM store_issue"))
    End Sub

    <Fact>
    Public Sub DeleteAsksForAReasonAndIsRefusedOnceTheOutletHasTheStock()
        Dim slno As String = Nothing
        Dim outletStock As String = "SELECT coalesce(sum(itn_qoh), 0) FROM outlet_stock WHERE ou_code = 'OU02'"
        Dim before As Decimal = CDec(Database.Scalar(outletStock))
        ' The acknowledgement setting is N only while this first issue is saved. That save marks
        ' the issue (sic_mark Y) and moves its 20 units into OU02's stock at once, so the delete
        ' is then refused.
        Setting("UPDATE store_counter SET psc_directiss_ackmnt = @p0 WHERE psc_code = 'ST01'", "N", "Y",
                Sub() slno = IssuePage.SavedIssue().Fields("hidSicSlno"))
        Assert.Equal("Y", Database.Scalar("SELECT sic_mark FROM store_issue WHERE sic_slno = @p0", slno))
        Assert.Equal(before + 20, CDec(Database.Scalar(outletStock)))
        ' The delete is posted to the same ?SlNo= address the page was opened with, so the page
        ' acts on that issue.
        Dim view As New IssuePage(query:="?SlNo=" & slno)
        view.Fields("hdnremark") = "wrong outlet"
        view.PostBack("btndelete", " Delete [Alt+L] ", "?SlNo=" & slno)
        Assert.Equal({"Stock Already Issued Cannot Delete"}, view.Messages())

        ' This second issue is saved after the setting is back to Y. Its delete is refused only
        ' for the missing hdnremark, and sic_cancel stays N.
        slno = IssuePage.SavedIssue().Fields("hidSicSlno")
        Dim noReason As New IssuePage(query:="?SlNo=" & slno)
        noReason.PostBack("btndelete", " Delete [Alt+L] ", "?SlNo=" & slno)
        Assert.Equal({"Please enter a valid reason..."}, noReason.Messages())
        Assert.Equal("N", Database.Scalar("SELECT sic_cancel FROM store_issue WHERE sic_slno = @p0", slno))
    End Sub

    <Fact>
    Public Sub PageMethodsGiveStockDetailsAndTheMonthlyProcessState()
        Dim page As New IssuePage()
        ' The answer must name the item, its category, rates, tax and each of the three stores,
        ' and end in Success. Mrp 2.50 a unit is what makes 20 units come to 50.00 in the
        ' MRP-total test.
        Dim details As String = page.Client.CallPageMethod("StockDetails", "{""ItemCode"":""I001"",""HoCode"":""H01""}")
        For Each part In {"""Item"":""PARACETAMOL 500MG TAB""", """Category"":""Tablets and Capsules""", """Mrp"":""2.50""", """Tax"":""GST 12%""", "Main Pharmacy Store", "Surgical Store", "OP Pharmacy", """Message"":""Success"""}
            Assert.Contains(part, details)
        Next
        ' The day is sent as invariant dd/MM/yyyy text inside the JSON body.
        Dim monthly = Function(day As Date) page.Client.CallPageMethod("CheckMonthlyProcessexists", "{""sTranDate"":""" & day.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) & """}")
        Assert.Equal("{""d"":0}", monthly(Date.Today))
        ' Today answers 0 and a day 31 days back answers 1.
        Assert.Equal("{""d"":1}", monthly(Date.Today.AddDays(-31)))
        ' A day that cannot exist, February 31st, answers 2.
        Assert.Equal("{""d"":2}", page.Client.CallPageMethod("CheckMonthlyProcessexists", "{""sTranDate"":""31/02/2026""}"))
    End Sub
End Class
