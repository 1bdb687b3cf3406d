Imports System.Net
Imports System.Text.RegularExpressions
Imports Npgsql

''' <summary>
''' The Direct Store Issue page as a browser holds it: the last page text and the form's fields,
''' posted back the way the browser posts them. The footer's and the outlet's hidden fields are
''' filled from the database the way the page's script fills them from a lookup.
''' </summary>
Public Class IssuePage
    Public ReadOnly Client As New PageClient()
    Public Html As String
    Public Fields As Dictionary(Of String, String)

    Public Sub New(Optional ByVal userCode As String = "U01", Optional ByVal query As String = "")
        Client.SignIn(userCode)
        Load(Client.GetText(PageClient.PagePath & query))
    End Sub

    Private Sub Load(ByVal text As String)
        Html = text
        Fields = New Dictionary(Of String, String)
        For Each tag As Match In Regex.Matches(text, "<input[^>]*>")
            Dim name As String = Attribute(tag.Value, "name")
            If name IsNot Nothing AndAlso Not {"submit", "image", "button"}.Contains(Attribute(tag.Value, "type")) Then Fields(name) = If(Attribute(tag.Value, "value"), "")
        Next
        For Each area As Match In Regex.Matches(text, "<textarea[^>]*name=""([^""]*)""[^>]*>(.*?)</textarea>", RegexOptions.Singleline)
            Fields(area.Groups(1).Value) = WebUtility.HtmlDecode(area.Groups(2).Value)
        Next
        For Each sel As Match In Regex.Matches(text, "<select[^>]*name=""([^""]*)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim options As MatchCollection = Regex.Matches(sel.Groups(2).Value, "<option[^>]*>")
            Dim chosen = options.Cast(Of Match)().FirstOrDefault(Function(o) o.Value.Contains("selected"))
            If chosen Is Nothing AndAlso options.Count > 0 Then chosen = options(0)
            If chosen IsNot Nothing Then Fields(sel.Groups(1).Value) = Attribute(chosen.Value, "value")
        Next
    End Sub

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Dim m As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(m.Success, WebUtility.HtmlDecode(m.Groups(1).Value), Nothing)
    End Function

    ''' <summary>
    ''' Posts the form with the button that was clicked; an image button posts its click point.
    ''' </summary>
    Public Sub PostBack(ByVal button As String, Optional ByVal value As String = "", Optional ByVal query As String = "")
        Dim posted As New Dictionary(Of String, String)(Fields)
        If value Is Nothing Then
            posted(button & ".x") = "5"
            posted(button & ".y") = "5"
        Else
            posted(button) = value
        End If
        Load(Client.Post(PageClient.PagePath & query, posted).Content.ReadAsStringAsync().Result)
    End Sub

    ''' <summary>
    ''' The name prefix of the repeater's footer fields, such as RptDirectIssue$ctl01$.
    ''' </summary>
    Public ReadOnly Property FooterPrefix As String
        Get
            Dim key As String = Fields.Keys.First(Function(k) k.EndsWith("$txtFooterItemDesc"))
            Return key.Substring(0, key.Length - "txtFooterItemDesc".Length)
        End Get
    End Property

    Public Property Footer(ByVal field As String) As String
        Get
            Return Fields(FooterPrefix & field)
        End Get
        Set(ByVal value As String)
            Fields(FooterPrefix & field) = value
        End Set
    End Property

    ''' <summary>
    ''' The values of a field of the grid's rows, in row order.
    ''' </summary>
    Public Function Rows(ByVal field As String) As List(Of String)
        Return Fields.Where(Function(f) Regex.IsMatch(f.Key, "^RptDirectIssue\$ctl\d+\$" & field & "$") AndAlso Not f.Key.StartsWith(FooterPrefix)).Select(Function(f) f.Value).ToList()
    End Function

    ''' <summary>
    ''' The messages of the ShowError calls the page's startup scripts make.
    ''' </summary>
    Public Function Messages() As List(Of String)
        Return Regex.Matches(Html, "ShowError\('\w+','([^']*)'\)").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToList()
    End Function

    Public Function Text(ByVal id As String) As String
        Return PageClient.InnerText(Html, id)
    End Function

    ''' <summary>
    ''' Chooses the outlet as the outlet lookup does.
    ''' </summary>
    Public Sub ChooseOutlet(ByVal ouCode As String)
        Dim row As DataRow = Database.Row("SELECT ouc_desc, ouc_stock, ouc_type, coalesce(ouc_tranclinic, '') FROM outlet WHERE ou_code = @p0", ouCode)
        Fields("txtOutlet") = row(0).ToString()
        Fields("hidOutlet") = ouCode
        Fields("hidOucStock") = row(1).ToString()
        Fields("hidouctype") = row(2).ToString()
        Fields("hidtranclinic") = row(3).ToString()
    End Sub

    ''' <summary>
    ''' Fills the footer with a batch of an item in ST01, as the item lookup does, and the quantity
    ''' in the unit (N, S or B).
    ''' </summary>
    Public Sub ChooseBatch(ByVal itCode As String, ByVal batchNo As String, ByVal qty As String, ByVal unit As String)
        Dim row As DataRow = Database.Row("SELECT i.itc_desc, s.itc_batchno, to_char(s.itd_expdate, 'DD/MM/YYYY'), s.itn_qty, s.itc_doctype, s.itc_docno, to_char(s.itd_docdt, 'DD/MM/YYYY'), s.itc_slno," &
                                          " s.itn_prate, s.itc_purtype, s.itc_mrptype, s.itn_mrp, s.itn_originalmrp, i.itn_strip, i.itn_pack, i.su_code, i.tx_code, i.pdn_barcode, c.mcc_batchrqd, c.mcc_stockable, t.txn_salper" &
                                          " FROM store_stock s JOIN item i USING (it_code) JOIN category c USING (mcc_code) JOIN tax t USING (tx_code) WHERE s.psc_code = 'ST01' AND s.it_code = @p0 AND s.itc_batchno = @p1", itCode, batchNo)
        Dim values As New Dictionary(Of String, Object) From {
            {"txtFooterItemDesc", row(0)}, {"hidFooterItemCode", itCode}, {"txtFooterBatchName", If(row(18).ToString() = "N", "", row(1))},
            {"hidFooterBatchCode", row(1)}, {"hidFooterBatchCodeView", row(1)}, {"txtFooterExpDate", row(2)}, {"hidFooterExpDate", row(2)},
            {"txtFooterBatchQty", row(3)}, {"hidfooterbatchqty", row(3)}, {"hidfooterdoctype", row(4)}, {"hidfooterdocno", row(5)}, {"hidfooterdocdt", row(6)},
            {"hidfooteritcslno", row(7)}, {"hidfooterprate", row(8)}, {"txtFooterPurRate", row(8)}, {"hidfooterpurtype", row(9)}, {"hidfootermrptype", row(10)},
            {"hidfootermrprate", row(11)}, {"txtFooterMrpRate", row(11)}, {"hidfooterorigmrp", row(12)}, {"txtFooterOrigMrp", row(12)},
            {"hidfooteritnstrip", row(13)}, {"hidfooteritnbox", row(14)}, {"hdnMedStrips", row(13)}, {"hdnBox", CDec(row(13)) * CDec(row(14))},
            {"hidfootersucode", row(15)}, {"hidfootertxcode", row(16)}, {"hidfooterbarcode", row(17)}, {"hidfooterbatchrqd", row(18)},
            {"hidfooterstockable", row(19)}, {"hidfootsalper", row(20)}, {"hidfooterPQoh", row(3)}, {"txtFooterQty", qty}, {"Sel_Unit", unit}, {"hdnUnit", unit}}
        For Each pair In values
            Footer(pair.Key) = Convert.ToString(pair.Value, Globalization.CultureInfo.InvariantCulture)
        Next
    End Sub

    Public Sub AddRow()
        PostBack(FooterPrefix & "imgAdd", Nothing)
    End Sub

    Public Sub Save()
        PostBack("btSavenew", "Save[Alt + S]")
    End Sub

    ''' <summary>
    ''' A new page for outlet OU02 with the batch chosen in the footer.
    ''' </summary>
    Public Shared Function WithFooter(ByVal itCode As String, ByVal batchNo As String, ByVal qty As String, ByVal unit As String) As IssuePage
        Dim page As New IssuePage()
        page.ChooseOutlet("OU02")
        page.ChooseBatch(itCode, batchNo, qty, unit)
        Return page
    End Function

    Public Shared Function WithRow(ByVal itCode As String, ByVal batchNo As String, ByVal qty As String, ByVal unit As String) As IssuePage
        Dim page As IssuePage = WithFooter(itCode, batchNo, qty, unit)
        page.AddRow()
        Return page
    End Function

    ''' <summary>
    ''' The page after saving 2 Packs of B102 to OU02, received by Nurse Mary.
    ''' </summary>
    Public Shared Function SavedIssue() As IssuePage
        Dim page As IssuePage = WithRow("I001", "B102", "2", "S")
        page.Fields("txtReceivedBy") = "Nurse Mary"
        page.Save()
        Return page
    End Function
End Class
