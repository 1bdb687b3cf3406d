Namespace ASP
Partial Public Class pharmacystore_directstoreissue_aspx
    Inherits Global.PharmacyStore_DirectStoreIssue

    ''' <summary>
    ''' Each of controls 46 to 57 follows one pattern: a hidden input with a fixed ID, created once
    ''' per RptDirectIssue row and filled from that row in its DataBinding handler. This one carries
    ''' TX_CODE. DebuggerNonUserCode makes the debugger step over these build methods.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control46() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ' The same ID appears in every row. The RepeaterItem prefixes it, so rendered ids stay
        ' distinct, and server code finds a row's field with FindControl on that item.
        ctrl.ID = "hiditemtxcode"
        ' The value is assigned only while the repeater data-binds, not when the control is
        ' created.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control46
        Return ctrl
    End Function

    ''' <summary>
    ''' BindingContainer is the current row's RepeaterItem. Its DataItem must expose a TX_CODE
    ''' member readable by name, or the late-bound lookup fails at bind time.
    ''' </summary>
    Public Sub __DataBinding__control46(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Convert.ToString with CurrentCulture turns DBNull into an empty string, and numbers take
        ' the culture's decimal separator.
        target.Value = Convert.ToString(Container.DataItem("TX_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Carries ITN_ORIGINALMRP as stored, with no rounding or grouping.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control47() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hiditemorigmrp"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control47
        Return ctrl
    End Function

    Public Sub __DataBinding__control47(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The text of a fractional value depends on CurrentCulture: 12.5 becomes 12,5 under a
        ' culture that uses a comma decimal separator. Anything reading this field must parse it
        ' with the same culture.
        target.Value = Convert.ToString(Container.DataItem("ITN_ORIGINALMRP"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Carries PDN_BARCODE for the row.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control48() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hiditembarcode"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control48
        Return ctrl
    End Function

    Public Sub __DataBinding__control48(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("PDN_BARCODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Carries ITN_QOH with all its stored decimals. The RptItemDetailss stock cell, by contrast,
    ''' rounds SIN_STQOH to zero decimals.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control49() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hiditemPQoh"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control49
        Return ctrl
    End Function

    Public Sub __DataBinding__control49(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("ITN_QOH"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Carries MCC_STOCKABLE as stored, without mapping its codes.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control50() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hiditemstockable"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control50
        Return ctrl
    End Function

    Public Sub __DataBinding__control50(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("MCC_STOCKABLE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Carries MCC_BATCHRQD unchanged, with DBNull becoming an empty string. The RptItemDetailss
    ''' templates treat "N" or DBNull as "no batch", and a reader of this field needs the same rule
    ''' with empty in place of DBNull.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control51() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hiditembatchrqd"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control51
        Return ctrl
    End Function

    Public Sub __DataBinding__control51(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("MCC_BATCHRQD"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' hidSaved holds the row's SAVED column.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control52() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidSaved"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control52
        Return ctrl
    End Function

    Public Sub __DataBinding__control52(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' SAVED and REMOVED are read from the source row on each bind. Any change to a row's
        ' status must therefore be written into the data source before a rebind, or the field
        ' returns to the source's value.
        target.Value = Convert.ToString(Container.DataItem("SAVED"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' hidRemoved holds the row's REMOVED column.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control53() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidRemoved"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control53
        Return ctrl
    End Function

    Public Sub __DataBinding__control53(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("REMOVED"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' hidTxnsalper holds TXN_SALPER as text.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control54() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidTxnsalper"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control54
        Return ctrl
    End Function

    Public Sub __DataBinding__control54(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("TXN_SALPER"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' hidItemSlno is the only field in this group whose value does not come from the data item.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control55() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidItemSlno"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control55
        Return ctrl
    End Function

    Public Sub __DataBinding__control55(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' ItemIndex is zero-based, so adding 1 gives a serial from 1: the third row bound gets
        ' "3". The number follows bind order, not any key, so sorting or filtering the source
        ' renumbers rows.
        target.Value = Convert.ToString((Container.ItemIndex + 1), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Carries the Box column.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control56() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ' The class MedBoxQty is identical in every row, unlike the prefixed client id, so all
        ' rows' values can be selected by one class name.
        ctrl.Attributes("class") = "MedBoxQty"
        ctrl.ID = "hdnMedBoxQty"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control56
        Return ctrl
    End Function

    Public Sub __DataBinding__control56(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The source rows must include Box and MedStrips columns alongside the table columns read
        ' by the other fields.
        target.Value = Convert.ToString(Container.DataItem("Box"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Carries MedStrips and gets the fixed class MedStripQty, for the same reason as MedBoxQty.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control57() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ' Set before the ID, like every attribute here; the order of attribute assignments does
        ' not affect the rendered values.
        ctrl.Attributes("class") = "MedStripQty"
        ctrl.ID = "hdnMedStripQty"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control57
        Return ctrl
    End Function

    Public Sub __DataBinding__control57(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("MedStrips"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Item template of RptDirectIssue. Each call adds the next control in render order: controls
    ''' 16 to 45 come first, then the twelve hidden fields 46 to 57 follow one another inside the
    ''' cell that the final literal closes along with the row.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control15(ByVal __ctrl As System.Web.UI.Control)
        ' Every call builds a new instance, so each row gets its own set of controls and its own
        ' bound values.
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(Me.__BuildControl__control16)
        __parser.AddParsedSubObject(Me.__BuildControl__control17)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control18)
        __parser.AddParsedSubObject(Me.__BuildControl__control19)
        __parser.AddParsedSubObject(Me.__BuildControl__control20)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control21)
        __parser.AddParsedSubObject(Me.__BuildControl__control22)
        __parser.AddParsedSubObject(Me.__BuildControl__control23)
        __parser.AddParsedSubObject(Me.__BuildControl__control24)
        __parser.AddParsedSubObject(Me.__BuildControl__control25)
        __parser.AddParsedSubObject(Me.__BuildControl__control26)
        __parser.AddParsedSubObject(Me.__BuildControl__control27)
        __parser.AddParsedSubObject(Me.__BuildControl__control28)
        __parser.AddParsedSubObject(Me.__BuildControl__control29)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control30)
        __parser.AddParsedSubObject(Me.__BuildControl__control31)
        __parser.AddParsedSubObject(Me.__BuildControl__control32)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control33)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control34)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control35)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control36)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control37)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control38)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control39)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control40)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control41)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control42)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control43)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control44)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control45)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        ' From here on only hidden inputs are added. Their order among themselves does not change
        ' the layout, but they must stay before the closing literal so they remain inside the
        ' row's cell.
        __parser.AddParsedSubObject(Me.__BuildControl__control46)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control47)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control48)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control49)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control50)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control51)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control52)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control53)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control54)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control55)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control56)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        __parser.AddParsedSubObject(Me.__BuildControl__control57)
        ' Closes the cell and the row. A control added after this would render outside the table
        ' row.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        "))
    End Sub

    ''' <summary>
    ''' txtFooterItemDesc is the footer's item-description box. It has no DataBinding handler, so
    ''' its text comes only from the user or from postback, never from the data source.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control59() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New System.Web.UI.HtmlControls.HtmlInputText
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "text"
        ctrl.ID = "txtFooterItemDesc"
        ctrl.Attributes("style") = "width: 95%;"
        ' The Mandatory class is the only required-field marker here; this method attaches no
        ' validator control.
        ctrl.Attributes("class") = "Mandatory"
        ' autocomplete off stops the browser offering earlier entries. onfocus selects the whole
        ' text, so typing replaces it.
        ctrl.Attributes("autocomplete") = "off"
        ctrl.Attributes("onfocus") = "this.select();"
        Return ctrl
    End Function

    ''' <summary>
    ''' hidFooterItemCode starts empty. Its class HiddenFooterItemCode lets it be found without
    ''' knowing the client id prefix.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control60() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.Attributes("class") = "HiddenFooterItemCode"
        ctrl.ID = "hidFooterItemCode"
        Return ctrl
    End Function

    ''' <summary>
    ''' txtFooterBatchName is the footer batch box. tabindex 0 keeps it in normal tab order, and
    ''' focusing it selects its content, as in the description box.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control61() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New System.Web.UI.HtmlControls.HtmlInputText
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "text"
        ctrl.ID = "txtFooterBatchName"
        ctrl.Attributes("style") = "width: 86%;"
        ctrl.Attributes("class") = "Mandatory"
        ctrl.Attributes("autocomplete") = "off"
        ctrl.Attributes("tabindex") = "0"
        ctrl.Attributes("onfocus") = "this.select();"
        Return ctrl
    End Function

    ''' <summary>
    ''' hidFooterBatchCode is a plain hidden field that starts empty and has no class or binding.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control62() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidFooterBatchCode"
        Return ctrl
    End Function

    ''' <summary>
    ''' hidFooterBatchCodeView is a second hidden field for the batch, also empty when built and set
    ''' only from outside this method.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control63() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidFooterBatchCodeView"
        Return ctrl
    End Function

    ''' <summary>
    ''' Option value N with text No. The values N, S and B match the SIC_UOMTYPE codes that
    ''' RptItemDetailss rows display as No., Pack and Box.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control65() As System.Web.UI.WebControls.ListItem
        Dim ctrl As System.Web.UI.WebControls.ListItem
        ctrl = New System.Web.UI.WebControls.ListItem()
        ctrl.Value = "N"
        ctrl.Text = "No."
        Return ctrl
    End Function

    ''' <summary>
    ''' Option S, displayed as Pack.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control66() As System.Web.UI.WebControls.ListItem
        Dim ctrl As System.Web.UI.WebControls.ListItem
        ctrl = New System.Web.UI.WebControls.ListItem()
        ctrl.Value = "S"
        ctrl.Text = "Pack"
        Return ctrl
    End Function

    ''' <summary>
    ''' Option B, displayed as Box.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control67() As System.Web.UI.WebControls.ListItem
        Dim ctrl As System.Web.UI.WebControls.ListItem
        ctrl = New System.Web.UI.WebControls.ListItem()
        ctrl.Value = "B"
        ctrl.Text = "Box"
        Return ctrl
    End Function

    ''' <summary>
    ''' Sel_Unit is the unit drop-down. Its option methods appear earlier in the file, but it adds
    ''' them in the order 65, 66, 67, so the list reads No., Pack, Box.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control64() As System.Web.UI.HtmlControls.HtmlSelect
        Dim ctrl As System.Web.UI.HtmlControls.HtmlSelect
        ctrl = New System.Web.UI.HtmlControls.HtmlSelect
        ctrl.TemplateControl = Me
        ctrl.ID = "Sel_Unit"
        ' jumpFocusToNext and SelectUnit have no server-side effect; they matter only to styles or
        ' scripts that match them.
        ctrl.Attributes("class") = "jumpFocusToNext input_allocate  Mandatory SelectUnit"
        ctrl.Attributes("style") = "width: 98%; height: 22px; font-size: 12px;"
        Dim __parser As System.Web.UI.IParserAccessor = ctrl
        ' No option is marked selected, so browsers show the first one, No., and an untouched list
        ' posts N.
        __parser.AddParsedSubObject(Me.__BuildControl__control65)
        __parser.AddParsedSubObject(Me.__BuildControl__control66)
        __parser.AddParsedSubObject(Me.__BuildControl__control67)
        Return ctrl
    End Function

End Class
End Namespace
