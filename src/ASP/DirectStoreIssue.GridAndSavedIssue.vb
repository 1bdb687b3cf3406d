Namespace ASP
Partial Public Class pharmacystore_directstoreissue_aspx
    Inherits Global.PharmacyStore_DirectStoreIssue

    ''' <summary>
    ''' Creates the RptDirectIssue repeater and wires its header, item and footer templates. The
    ''' templates are not run here: the repeater calls them later, once for the header, once per
    ''' data row and once for the footer. DebuggerNonUserCode makes the debugger step over this
    ''' method by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlRptDirectIssue() As System.Web.UI.WebControls.Repeater
        Dim repeater As New System.Web.UI.WebControls.Repeater()
        ' Stores the repeater in the page's RptDirectIssue field before the templates are set, so
        ' page code reaches this same instance through that field.
        RptDirectIssue = repeater
        ' Each CompiledTemplateBuilder wraps a build method. The repeater calls that method with a
        ' fresh container whenever it instantiates the template, so the item method runs once for
        ' every bound row.
        repeater.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control14))
        repeater.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control15))
        repeater.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control58))
        ' The repeater and each of its items are naming containers. Controls inside an item that
        ' have fixed IDs therefore get a per-row prefix in their rendered client ids.
        repeater.ID = "RptDirectIssue"
        Return repeater
    End Function

    ''' <summary>
    ''' Header template of RptItemDetailss. It adds a single literal built from the page's resources
    ''' rather than from an inline string. It has no data binding, so it renders the same on every
    ''' bind.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control102(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(64390, 1893, True))
    End Sub

    ''' <summary>
    ''' First data-bound literal of each RptItemDetailss row. It opens the row, the description cell
    ''' and the batch cell, and it places the description and batch text between them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control104() As System.Web.UI.DataBoundLiteralControl
        ' Three static pieces and two bound slots. The literal renders static 0, bound 0, static
        ' 1, bound 1, static 2, so the bound strings land between the fixed cell markup.
        Dim literal As New System.Web.UI.DataBoundLiteralControl(3, 2)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                            <tr style=""height: 32px;"">" & vbCrLf & "                                <td class=""ClsDescr"" style=""width: 20%; padding-left: 3px;"">" & vbCrLf & "                                    ")
        literal.SetStaticString(1, vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""ClsDescr"" style=""width: 15%;"">" & vbCrLf & "                                    ")
        literal.SetStaticString(2, vbCrLf & "                                    ")
        ' The slots are filled only when DataBinding fires, so they stay empty if the row is
        ' rendered without a DataBind.
        AddHandler literal.DataBinding, AddressOf __DataBind__control104
        Return literal
    End Function

    ''' <summary>
    ''' Runs once for each row's literal while the repeater binds. The RepeaterItem reached through
    ''' BindingContainer supplies that row's data item.
    ''' </summary>
    Public Sub __DataBind__control104(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim literal As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(literal.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Convert.ToString with the current culture turns a DBNull description into an empty
        ' string.
        literal.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("ITC_DESC"), System.Globalization.CultureInfo.CurrentCulture))
        ' The batch cell shows ITC_BATCHNO only when MCC_BATCHRQD is present and not "N". For
        ' example, "Y" with batch "B12" shows B12, while "N" or DBNull shows nothing. IIf
        ' evaluates both branches, so ITC_BATCHNO is read for every row.
        literal.SetDataBoundString(1, System.Convert.ToString(If(Not IsDBNull(Container.DataItem("MCC_BATCHRQD")), IIf(Container.DataItem("MCC_BATCHRQD") = "N", "", Container.DataItem("ITC_BATCHNO")), ""), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Adds hidBatchNo inside the batch cell. Its ID repeats in every row, and the item prefix
    ''' keeps the rendered ids distinct.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control105() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidBatchNo"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control105
        Return hidden
    End Function

    Public Sub __DataBinding__control105(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim hidden As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(hidden.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Unlike the visible batch text, this value is ITC_BATCHNO on every row regardless of
        ' MCC_BATCHRQD. The posted or scripted value therefore still holds a batch number on rows
        ' whose cell shows blank.
        hidden.Value = System.Convert.ToString(Container.DataItem("ITC_BATCHNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Second literal: it closes the batch cell, opens the expiry cell and places the formatted
    ''' expiry date inside it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control106() As System.Web.UI.DataBoundLiteralControl
        Dim literal As New System.Web.UI.DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 10%;"">" & vbCrLf & "                                    ")
        literal.SetStaticString(1, vbCrLf & "                                    ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control106
        Return literal
    End Function

    Public Sub __DataBind__control106(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim literal As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(literal.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' A DBNull ITD_EXPDATE gives an empty cell. Otherwise the date shows as dd/MM/yyyy only
        ' when MCC_BATCHRQD is set and not "N". IIf evaluates both branches, so CDate and
        ' GetDateString run for every non-null expiry, and ITD_EXPDATE must convert to a date even
        ' on rows that need no batch.
        literal.SetDataBoundString(0, System.Convert.ToString(If(Not IsDBNull(Container.DataItem("ITD_EXPDATE")), IIf(IsDBNull(Container.DataItem("MCC_BATCHRQD")) OrElse Container.DataItem("MCC_BATCHRQD") = "N", "", New GenFunction().GetDateString(CDate(Container.DataItem("ITD_EXPDATE")), "dd/MM/yyyy")), ""), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Adds hidExpDate to the expiry cell, directly after the visible date.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control107() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidExpDate"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control107
        Return hidden
    End Function

    Public Sub __DataBinding__control107(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim hidden As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(hidden.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Holds the expiry as dd/MM/yyyy whenever ITD_EXPDATE is non-null, without the
        ' batch-required check used for the visible cell. A DBNull expiry gives an empty value.
        hidden.Value = System.Convert.ToString(If(Not IsDBNull(Container.DataItem("ITD_EXPDATE")), New GenFunction().GetDateString(CDate(Container.DataItem("ITD_EXPDATE")), "dd/MM/yyyy"), ""), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Third literal: it closes the expiry cell and produces the unit, unit-quantity, quantity,
    ''' stock and rate cells. The rate cell is left open for the two hidden price fields that
    ''' follow.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control108() As System.Web.UI.DataBoundLiteralControl
        ' Six static pieces and five bound slots, one slot for each cell opened by static pieces 0
        ' to 4.
        Dim literal As New System.Web.UI.DataBoundLiteralControl(6, 5)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 10%;"">" & vbCrLf & "                                    ")
        literal.SetStaticString(1, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 10%; text-align: right;"">" & vbCrLf & "                                    ")
        literal.SetStaticString(2, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 10%; text-align: right;"">" & vbCrLf & "                                    ")
        literal.SetStaticString(3, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 15%; text-align: right;"">" & vbCrLf & "                                    ")
        literal.SetStaticString(4, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 10%; text-align: right; padding-right: 3px;"">" & vbCrLf & "                                    " & vbCrLf & "                                    ")
        literal.SetStaticString(5, vbCrLf & "                                    ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control108
        Return literal
    End Function

    ''' <summary>
    ''' Fills the five cells of a row. Quantity decimals come from hdnQtyDecimal and rate decimals
    ''' from InveDecimal, both read at bind time, so both must be set before the repeater is bound.
    ''' </summary>
    Public Sub __DataBind__control108(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim literal As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(literal.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Maps SIC_UOMTYPE B to Box, S to Pack and N to No.; any other code, or DBNull, leaves the
        ' cell empty. These codes match the values of the Sel_Unit options.
        literal.SetDataBoundString(0, System.Convert.ToString(If(IsDBNull(Container.DataItem("SIC_UOMTYPE")), "", IIf(Container.DataItem("SIC_UOMTYPE") = "B", "Box", IIf(Container.DataItem("SIC_UOMTYPE") = "S", "Pack", IIf(Container.DataItem("SIC_UOMTYPE") = "N", "No.", "")))), System.Globalization.CultureInfo.CurrentCulture))
        ' Formats SIN_UOMQTY with CInt(hdnQtyDecimal.Value) decimals and no digit grouping: with
        ' "2" and 1234.5 the cell shows 1234.50. There is no DBNull guard, so SIN_UOMQTY must be
        ' numeric and hdnQtyDecimal must hold an integer.
        literal.SetDataBoundString(1, System.Convert.ToString(FormatNumber(CDbl(Container.DataItem("SIN_UOMQTY")), CInt(hdnQtyDecimal.Value), TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
        ' SIN_QTY is formatted the same way and likewise has no DBNull guard.
        literal.SetDataBoundString(2, System.Convert.ToString(FormatNumber(CDbl(Container.DataItem("SIN_QTY")), CInt(hdnQtyDecimal.Value), TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
        ' Stock on hand treats DBNull as 0 and always shows zero decimals, so 12.6 displays as 13.
        literal.SetDataBoundString(3, System.Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("SIN_STQOH")), 0, Container.DataItem("SIN_STQOH"))), 0, TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
        ' When hdnAmountType is "M" the rate cell shows ITN_MRP; otherwise it shows ITN_PRATE.
        ' Either uses InveDecimal decimals with no grouping, and a DBNull in the chosen column
        ' leaves the cell empty.
        literal.SetDataBoundString(4, System.Convert.ToString(If(hdnAmountType.Value = "M", If(Not IsDBNull(Container.DataItem("ITN_MRP")), FormatNumber(CDbl(Container.DataItem("ITN_MRP")), InveDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), ""), If(Not IsDBNull(Container.DataItem("ITN_PRATE")), FormatNumber(CDbl(Container.DataItem("ITN_PRATE")), InveDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), "")), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control109() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidMrpRate"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control109
        Return hidden
    End Function

    Public Sub __DataBinding__control109(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim hidden As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(hidden.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Holds ITN_MRP as stored, converted in the current culture and not rounded to
        ' InveDecimal, so full precision is kept whichever rate the cell displays.
        hidden.Value = System.Convert.ToString(If(Not IsDBNull(Container.DataItem("ITN_MRP")), Container.DataItem("ITN_MRP"), ""), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' hidPurRate holds ITN_PRATE in the same raw form, so each row carries both rates whatever
    ''' hdnAmountType selects.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control110() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidPurRate"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control110
        Return hidden
    End Function

    Public Sub __DataBinding__control110(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim hidden As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(hidden.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        hidden.Value = System.Convert.ToString(If(Not IsDBNull(Container.DataItem("ITN_PRATE")), Container.DataItem("ITN_PRATE"), ""), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Item template of RptItemDetailss. The add order is the row's HTML order: each literal's
    ''' static text closes the previous cell and opens the next, and each hidden field lands in
    ''' whichever cell is open at that point. Reordering these calls breaks the table markup.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control103(ByVal __ctrl As System.Web.UI.Control)
        Dim descLiteral As System.Web.UI.DataBoundLiteralControl = __BuildControl__control104()
        Dim batchHidden As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim expDateLiteral As System.Web.UI.DataBoundLiteralControl
        Dim expDateHidden As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim qtyLiteral As System.Web.UI.DataBoundLiteralControl
        Dim mrpHidden, purRateHidden As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(descLiteral)
        batchHidden = __BuildControl__control105()
        parser.AddParsedSubObject(batchHidden)
        expDateLiteral = __BuildControl__control106()
        parser.AddParsedSubObject(expDateLiteral)
        expDateHidden = __BuildControl__control107()
        parser.AddParsedSubObject(expDateHidden)
        qtyLiteral = __BuildControl__control108()
        parser.AddParsedSubObject(qtyLiteral)
        mrpHidden = __BuildControl__control109()
        parser.AddParsedSubObject(mrpHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        purRateHidden = __BuildControl__control110()
        parser.AddParsedSubObject(purRateHidden)
        ' Closes the rate cell and the row opened by the first literal.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        "))
    End Sub

    ''' <summary>
    ''' Footer template: emits the closing table tag after the last row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control111(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            </table>" & vbCrLf & "                        "))
    End Sub

    ''' <summary>
    ''' Builds RptItemDetailss from the header, item and footer methods above and stores it in the
    ''' page field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlRptItemDetailss() As System.Web.UI.WebControls.Repeater
        Dim repeater As New System.Web.UI.WebControls.Repeater()
        RptItemDetailss = repeater
        repeater.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control102))
        repeater.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control103))
        repeater.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control111))
        repeater.ID = "RptItemDetailss"
        ' Starts invisible, so none of its templates render until Visible is set to True. Data
        ' binding still runs while it is hidden.
        repeater.Visible = False
        Return repeater
    End Function

    ''' <summary>
    ''' A bold element holding the fixed text "Reason for cancellation : ", placed at the start of
    ''' the remarks box.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllblCanctext() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim label As New System.Web.UI.HtmlControls.HtmlGenericControl("b")
        lblCanctext = label
        label.ID = "lblCanctext"
        Dim parser As System.Web.UI.IParserAccessor = label
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Reason for cancellation : "))
        Return label
    End Function

    ''' <summary>
    ''' Builds the remarks box: an inner div, then the cancellation label, then further markup from
    ''' the page's resources.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControldivremarks() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim div As New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        divremarks = div
        div.ID = "divremarks"
        CType(div, System.Web.UI.IAttributeAccessor).SetAttribute("class", "divremarks")
        ' display: none hides the box on load. It is still rendered, so only its style has to
        ' change to show it.
        CType(div, System.Web.UI.IAttributeAccessor).SetAttribute("style", "height: 112px;" & vbCrLf & "                        line-height: 28px; display: none; border-style: ridge; background-color: White;" & vbCrLf & "                        width: 500px; overflow: hidden;")
        Dim cancelLabel As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim parser As System.Web.UI.IParserAccessor = div
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        <div style=""color: Black; margin-left: 15px; margin-right: 10px;"">" & vbCrLf & "                            "))
        cancelLabel = __BuildControllblCanctext()
        parser.AddParsedSubObject(cancelLabel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(66283, 344, True))
        Return div
    End Function

    ''' <summary>
    ''' Container for the issue list. It holds hdnMode, the RptDirectIssue grid, the hidden
    ''' RptItemDetailss grid, the remarks box and a confirmation div, in that order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControldiv_medIssueList() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim div As New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        div_medIssueList = div
        div.TemplateControl = Me
        div.ID = "div_medIssueList"
        CType(div, System.Web.UI.IAttributeAccessor).SetAttribute("class", "bedshift_popup_lft LGBorder ")
        ' The 54% height with overflow: auto makes long grids scroll inside this box instead of
        ' stretching the page.
        CType(div, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100%;" & vbCrLf & "                    box-sizing: border-box; float: left; margin-top: 3px; height: 54% !important;" & vbCrLf & "                    overflow: auto;")
        Dim modeHidden As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim issueRepeater, itemRepeater As System.Web.UI.WebControls.Repeater
        Dim remarksDiv As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim parser As System.Web.UI.IParserAccessor = div
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
        modeHidden = __BuildControlhdnMode()
        parser.AddParsedSubObject(modeHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
        issueRepeater = __BuildControlRptDirectIssue()
        parser.AddParsedSubObject(issueRepeater)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
        itemRepeater = __BuildControlRptItemDetailss()
        parser.AddParsedSubObject(itemRepeater)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
        remarksDiv = __BuildControldivremarks()
        parser.AddParsedSubObject(remarksDiv)
        ' divcancel is plain markup, not a server control, so it has no page field and is
        ' reachable only on the client by its literal id.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    <div id=""divcancel"" style=""display: none; font-size: 14px;"">" & vbCrLf & "                        Are you sure want to delete?" & vbCrLf & "                    </div>" & vbCrLf & "                "))
        Return div
    End Function

    ''' <summary>
    ''' A label styled as a value box. Its initial text is 0, preceded by a line break and
    ''' indentation.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllblQtyinPack() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim label As New System.Web.UI.HtmlControls.HtmlGenericControl("label")
        lblQtyinPack = label
        label.TemplateControl = Me
        label.ID = "lblQtyinPack"
        CType(label, System.Web.UI.IAttributeAccessor).SetAttribute("class", "RedBoxValue FS14 MR0")
        CType(label, System.Web.UI.IAttributeAccessor).SetAttribute("style", "border-radius: 5px;" & vbCrLf & "                                    margin-left: 8px !important; margin-top: -3px !important;")
        Dim parser As System.Web.UI.IParserAccessor = label
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    0"))
        Return label
    End Function

    ''' <summary>
    ''' hidQtyinPack has no DataBinding handler, so it starts empty and holds only what the page
    ''' sets or the browser posts back.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidQtyinPack() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidQtyinPack = hidden
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidQtyinPack"
        Return hidden
    End Function

End Class
End Namespace
