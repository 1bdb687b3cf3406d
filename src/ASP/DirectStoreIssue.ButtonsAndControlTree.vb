Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class pharmacystore_directstoreissue_aspx
    Inherits Global.PharmacyStore_DirectStoreIssue

    ''' <summary>
    ''' Builds the server control tree for the direct store issue page. FrameworkInitialize points
    ''' the page at its shared string resource, then __BuildControlTree lays down the document
    ''' shell, head and form, and the form builder adds the script manager, progress indicator,
    ''' update panel and a hidden confirmation div. Each __BuildControl function creates one
    ''' control, stores it in the matching page field, sets its ID and attributes, and returns it to
    ''' a parent builder, which appends it with IParserAccessor.AddParsedSubObject between literal
    ''' markup. The order of those calls is the render order, and the update panel's contents are
    ''' built through a template from __BuildControl__control11.
    ''' </summary>
    Private Shared __stringResource As Object

    ''' <summary>
    ''' Shared by every instance of the page; FrameworkInitialize passes it to
    ''' AddWrappedFileDependencies only after the whole tree has been built.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' DebuggerNonUserCode on every builder makes the debugger step over them. Renders a label
    ''' element whose only child is a literal ending in 0, so the initial text is a line break and
    ''' indentation followed by the zero. The page field lblQtyinBox is assigned first, so server
    ''' code refers to this same instance once the template has run.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblQtyinBox() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lblQtyinBox = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblQtyinBox"
        ' HtmlGenericControl has no typed class or style properties, so both go in as raw
        ' attributes and are written verbatim, including the line break inside the style value.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "RedBoxValue FS14 MR0")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border-radius: 5px;" & vbCrLf & "                                    margin-left: 8px !important; margin-top: -3px !important;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0"))
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden input paired with lblQtyinBox; no Value is assigned, so it renders without a value on
    ''' first build.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidQtyinBox() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidQtyinBox = ctrl
        ctrl.TemplateControl = Me
        ' Repeats the hidden type the control already uses; the two agree, so removing either
        ' leaves the markup the same.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidQtyinBox"
        Return ctrl
    End Function

    ''' <summary>
    ''' Same shape as hidQtyinBox: an empty hidden input whose only server-side setting is its ID.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidSelItCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidSelItCode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidSelItCode"
        Return ctrl
    End Function

    ''' <summary>
    ''' Another empty hidden input; only its ID distinguishes it from hidSelItCode and hidQtyinBox.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidCurValue() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidCurValue = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCurValue"
        Return ctrl
    End Function

    ''' <summary>
    ''' An iframe sized to fill its container but hidden with display:none; no src attribute is set
    ''' here, so it renders with no source.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlItemWiseSearch() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("iframe")
        ItemWiseSearch = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "ItemWiseSearch"
        CType(ctrl, IAttributeAccessor).SetAttribute("width", "100%")
        CType(ctrl, IAttributeAccessor).SetAttribute("height", "100%")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;" & vbCrLf & "                    padding: 0px; height: 100%; width: 100%;")
        Return ctrl
    End Function

    ''' <summary>
    ''' HtmlInputButton with type button, so the browser does not submit the form when it is
    ''' clicked; access key P matches the Alt+P in the caption.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnPrint() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnPrint = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnPrint"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        ' The spaces around the caption pad the button text; they are part of the rendered value.
        ctrl.Value = " Print [Alt+P] "
        CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "P")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 30px; width: 110px;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Only height is fixed in its style, so its width follows the longer caption. Setting ID
    ''' before type, unlike btnPrint, changes only attribute order in the markup.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnDelivery() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnDelivery = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btnDelivery"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "d")
        ctrl.Value = "Delivery Challan [Alt+D]"
        CType(ctrl, IAttributeAccessor).SetAttribute("tooltip", "Print Delivery Challan")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 30px;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Starts disabled: Disabled = True renders the disabled attribute, so this Delete button
    ''' cannot be clicked until something clears it on the client or the server.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnEntryCancel() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnEntryCancel = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnEntryCancel"
        CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "L")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 110px; height: 30px;")
        ctrl.Disabled = True
        ctrl.Value = " Delete [Alt+L]"
        Return ctrl
    End Function

    ''' <summary>
    ''' The only button in this class with an inline onclick; it calls the client function
    ''' TriggerSave, passing the button element itself as the argument.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtSave() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btSave = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btSave"
        ctrl.Value = "Save [Alt+S]"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 110px; height: 30px;")
        ' Because the type is button, TriggerSave runs without a form submit.
        CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "TriggerSave(this);")
        CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "S")
        Return ctrl
    End Function

    ''' <summary>
    ''' A WebControls Button, so unlike the HtmlInputButton controls it renders as a submit input
    ''' that posts back when clicked; display:none keeps it out of view. ApplyStyleSheetSkin runs
    ''' before ID, Text and CssClass are set, so those explicit values override anything the
    ''' stylesheet theme skin supplies.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtSavenew() As Button
        Dim ctrl As New Button()
        btSavenew = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btSavenew"
        ctrl.Text = "Save[Alt + S]"
        ctrl.CssClass = "NewButton"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 110px; height: 30px; display: none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Server Button with the same Delete [Alt+L] caption as btnEntryCancel, but it has no access
    ''' key and is hidden with display:none, so only btnEntryCancel shows the shortcut.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtndelete() As Button
        Dim ctrl As New Button()
        btndelete = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btndelete"
        ctrl.CssClass = "NewButton"
        ctrl.Text = " Delete [Alt+L] "
        ctrl.ToolTip = "Delete"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 110px; height: 30px; display: none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' No Text is assigned, so this hidden server Button renders with an empty caption; its style
    ''' gives it an 8% width and a right margin.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtSplitByBatch() As Button
        Dim ctrl As New Button()
        btSplitByBatch = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btSplitByBatch"
        ctrl.CssClass = "NewButton"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px;" & vbCrLf & "                    width: 8%; display: none")
        Return ctrl
    End Function

    ''' <summary>
    ''' btnSearch, btnSetBatch and btnDrawTable are built identically as hidden type=button inputs
    ''' captioned Btndummy; the ID is the only thing that tells them apart in markup or server code.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnSearch() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnSearch = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnSearch"
        ctrl.Value = "Btndummy"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnSetBatch() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnSetBatch = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnSetBatch"
        ctrl.Value = "Btndummy"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnDrawTable() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnDrawTable = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnDrawTable"
        ctrl.Value = "Btndummy"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' The only hidden input here that assigns Value in its builder; it is set before the control
    ''' is added to the tree.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnAmountType() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnAmountType = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnAmountType"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.Value = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' Template body for UpdatePanel1, called with the panel's content container as __ctrl. It
    ''' appends, in render order, hidden state fields, header inputs, item panels, the button bar
    ''' and trailing hidden fields. Literal strings and resource slices carry the table and div
    ''' markup, and tags opened in one piece are closed in a later one. For example, the literal
    ''' after divShowSlno starts with a closing td, so adding or removing a child must leave the
    ''' literals on each side intact.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' CreateResourceBasedLiteralControl takes an offset and a length into the string resource
        ' registered in FrameworkInitialize. The offsets in this method rise so that each slice
        ' begins where the previous one ends.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(66627, 848, True))
        Dim hdnremarkCtrl As HtmlTextArea = Me.__BuildControlhdnremark()
        parser.AddParsedSubObject(hdnremarkCtrl)
        ' Whitespace literals only reproduce the source indentation between the hidden fields and
        ' do not affect behaviour.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidstatusCtrl As HtmlInputHidden = Me.__BuildControlhidstatus()
        parser.AddParsedSubObject(hidstatusCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidSrcslnoCtrl As HtmlInputHidden = Me.__BuildControlhidSrcslno()
        parser.AddParsedSubObject(hidSrcslnoCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidOucStockCtrl As HtmlInputHidden = Me.__BuildControlhidOucStock()
        parser.AddParsedSubObject(hidOucStockCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidouctypeCtrl As HtmlInputHidden = Me.__BuildControlhidouctype()
        parser.AddParsedSubObject(hidouctypeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidtranclinicCtrl As HtmlInputHidden = Me.__BuildControlhidtranclinic()
        parser.AddParsedSubObject(hidtranclinicCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidclinicCtrl As HtmlInputHidden = Me.__BuildControlhidclinic()
        parser.AddParsedSubObject(hidclinicCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidden2Ctrl As HtmlInputHidden = Me.__BuildControlHidden2()
        parser.AddParsedSubObject(hidden2Ctrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnQtyDecimalCtrl As HtmlInputHidden = Me.__BuildControlhdnQtyDecimal()
        parser.AddParsedSubObject(hdnQtyDecimalCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidItemCodeValueCtrl As HtmlInputHidden = Me.__BuildControlhidItemCodeValue()
        parser.AddParsedSubObject(hidItemCodeValueCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidHoCodeCtrl As HtmlInputHidden = Me.__BuildControlhidHoCode()
        parser.AddParsedSubObject(hidHoCodeCtrl)
        ' Continues the resource where the first slice stopped: 66627 + 848 = 67475. Changing any
        ' length without shifting the later offsets would split or repeat markup.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(67475, 383, True))
        Dim divShowSlnoCtrl As HtmlGenericControl = Me.__BuildControldivShowSlno()
        parser.AddParsedSubObject(divShowSlnoCtrl)
        ' Closes the cell that holds divShowSlno and opens a 10% cell, and divShowSlnotd is added
        ' inside that cell.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 10%;"">" & vbCrLf & "                                "))
        Dim divShowSlnotdCtrl As HtmlGenericControl = Me.__BuildControldivShowSlnotd()
        parser.AddParsedSubObject(divShowSlnotdCtrl)
        ' Opens a nested table so divIssueNo and lblstatus sit side by side in two cells of one
        ' row.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <table>" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
        Dim divIssueNoCtrl As HtmlGenericControl = Me.__BuildControldivIssueNo()
        parser.AddParsedSubObject(divIssueNoCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
        Dim lblstatusCtrl As HtmlGenericControl = Me.__BuildControllblstatus()
        parser.AddParsedSubObject(lblstatusCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(67858, 386, True))
        Dim txtIssuedByCtrl As HtmlInputText = Me.__BuildControltxtIssuedBy()
        parser.AddParsedSubObject(txtIssuedByCtrl)
        ' Closes the txtIssuedBy cell and opens an 8% cell for hospname, followed by a 20% cell
        ' for divHospital.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 8%;"">" & vbCrLf & "                                "))
        Dim hospnameCtrl As HtmlGenericControl = Me.__BuildControlhospname()
        parser.AddParsedSubObject(hospnameCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 20%;"">" & vbCrLf & "                                "))
        Dim divHospitalCtrl As HtmlGenericControl = Me.__BuildControldivHospital()
        parser.AddParsedSubObject(divHospitalCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(68244, 261, True))
        Dim txtManIndentNoCtrl As HtmlInputText = Me.__BuildControltxtManIndentNo()
        parser.AddParsedSubObject(txtManIndentNoCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(68505, 317, True))
        Dim divIssueDateCtrl As HtmlGenericControl = Me.__BuildControlDiv_Issue_Date()
        parser.AddParsedSubObject(divIssueDateCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(68822, 256, True))
        Dim txtReceivedByCtrl As HtmlInputText = Me.__BuildControltxtReceivedBy()
        parser.AddParsedSubObject(txtReceivedByCtrl)
        ' Writes the text Outlet as a plain label cell and opens the 20% cell that holds
        ' txtOutlet, hidOutlet, hidStockable and lblouctype together.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 8%;"">" & vbCrLf & "                                Outlet" & vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 20%;"">" & vbCrLf & "                                "))
        Dim txtOutletCtrl As HtmlInputText = Me.__BuildControltxtOutlet()
        parser.AddParsedSubObject(txtOutletCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Dim hidOutletCtrl As HtmlInputHidden = Me.__BuildControlhidOutlet()
        parser.AddParsedSubObject(hidOutletCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Dim hidStockableCtrl As HtmlInputHidden = Me.__BuildControlhidStockable()
        parser.AddParsedSubObject(hidStockableCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        ' lblouctype is declared as a WebControls Label, unlike the HtmlGenericControl labels
        ' elsewhere in this template.
        Dim lbloucTypeCtrl As Label = Me.__BuildControllblouctype()
        parser.AddParsedSubObject(lbloucTypeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 13%;"">" & vbCrLf & "                                "))
        Dim div2Ctrl As HtmlGenericControl = Me.__BuildControldiv2()
        parser.AddParsedSubObject(div2Ctrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(69078, 423, True))
        Dim divStockCtrl As HtmlGenericControl = Me.__BuildControlDivStock()
        parser.AddParsedSubObject(divStockCtrl)
        ' The 933-length slice ends at 70434, where the slice after control12 begins, and that
        ' slice ends at 70791 for the slice after control13.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(69501, 933, True))
        Dim control12Ctrl As HtmlGenericControl = Me.__BuildControl__control12()
        parser.AddParsedSubObject(control12Ctrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(70434, 357, True))
        Dim control13Ctrl As HtmlGenericControl = Me.__BuildControl__control13()
        parser.AddParsedSubObject(control13Ctrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(70791, 471, True))
        Dim hidSicSlnoCtrl As HtmlInputHidden = Me.__BuildControlhidSicSlno()
        parser.AddParsedSubObject(hidSicSlnoCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim divMedIssueListCtrl As HtmlGenericControl = Me.__BuildControldiv_medIssueList()
        parser.AddParsedSubObject(divMedIssueListCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(71262, 426, True))
        Dim lblQtyinPackCtrl As HtmlGenericControl = Me.__BuildControllblQtyinPack()
        parser.AddParsedSubObject(lblQtyinPackCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Dim hidQtyinPackCtrl As HtmlInputHidden = Me.__BuildControlhidQtyinPack()
        parser.AddParsedSubObject(hidQtyinPackCtrl)
        ' Writes the static Qty in Box caption, so lblQtyinBox shows only the number next to it.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Qty in Box" & vbCrLf & "                                "))
        Dim lblQtyinBoxCtrl As HtmlGenericControl = Me.__BuildControllblQtyinBox()
        parser.AddParsedSubObject(lblQtyinBoxCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Dim hidQtyinBoxCtrl As HtmlInputHidden = Me.__BuildControlhidQtyinBox()
        parser.AddParsedSubObject(hidQtyinBoxCtrl)
        ' Closes the row, table and div opened by earlier markup; hidSelItCode and the controls
        ' after it sit outside that block.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                </div>" & vbCrLf & "                "))
        Dim hidSelItCodeCtrl As HtmlInputHidden = Me.__BuildControlhidSelItCode()
        parser.AddParsedSubObject(hidSelItCodeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidCurValueCtrl As HtmlInputHidden = Me.__BuildControlhidCurValue()
        parser.AddParsedSubObject(hidCurValueCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim itemWiseSearchCtrl As HtmlGenericControl = Me.__BuildControlItemWiseSearch()
        parser.AddParsedSubObject(itemWiseSearchCtrl)
        ' The largest slice here, of length 2781, sits before the button bar. It ends at 71688 +
        ' 2781 = 74469, the offset where __BuildControldivDeliveryChallan's slice starts.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(71688, 2781, True))
        Dim btnPrintCtrl As HtmlInputButton = Me.__BuildControlbtnPrint()
        parser.AddParsedSubObject(btnPrintCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim btnDeliveryCtrl As HtmlInputButton = Me.__BuildControlbtnDelivery()
        parser.AddParsedSubObject(btnDeliveryCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim btnEntryCancelCtrl As HtmlInputButton = Me.__BuildControlbtnEntryCancel()
        parser.AddParsedSubObject(btnEntryCancelCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim btSaveCtrl As HtmlInputButton = Me.__BuildControlbtSave()
        parser.AddParsedSubObject(btSaveCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim btSavenewCtrl As Button = Me.__BuildControlbtSavenew()
        parser.AddParsedSubObject(btSavenewCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim btndeleteCtrl As Button = Me.__BuildControlbtndelete()
        parser.AddParsedSubObject(btndeleteCtrl)
        ' The Close button exists only as literal HTML, so it has no page field, and server code
        ' cannot read or change it; its access key O matches the Alt+O caption.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <input name=""CloseButton"" type=""button"" class=""NewButton"" id=""CloseButton"" accesskey=""O""" & vbCrLf & "                    value="" Close [Alt+O]"" style=""width: 110px; height: 30px;"" />" & vbCrLf & "                "))
        Dim btSplitByBatchCtrl As Button = Me.__BuildControlbtSplitByBatch()
        parser.AddParsedSubObject(btSplitByBatchCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim btnSearchCtrl As HtmlInputButton = Me.__BuildControlbtnSearch()
        parser.AddParsedSubObject(btnSearchCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim btnSetBatchCtrl As HtmlInputButton = Me.__BuildControlbtnSetBatch()
        parser.AddParsedSubObject(btnSetBatchCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        ' btnDrawTable is the last of the three hidden Btndummy buttons, followed only by
        ' hdnAmountType before the template's closing markup.
        Dim btnDrawTableCtrl As HtmlInputButton = Me.__BuildControlbtnDrawTable()
        parser.AddParsedSubObject(btnDrawTableCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnAmountTypeCtrl As HtmlInputHidden = Me.__BuildControlhdnAmountType()
        parser.AddParsedSubObject(hdnAmountTypeCtrl)
        ' The final literal closes the div that the opening markup of this template started.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "        "))
    End Sub

    ''' <summary>
    ''' The content template wraps __BuildControl__control11, so the controls inside it are created
    ''' when the panel instantiates its template rather than inside this function. Fields such as
    ''' btSave and lblQtyinBox are not assigned here.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanel1 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control11))
        ctrl.ID = "UpdatePanel1"
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden div titled Confirmation whose whole content is the resource slice starting at 74469.
    ''' It sits outside UpdatePanel1, so partial refreshes of that panel do not re-render it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldivDeliveryChallan() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        divDeliveryChallan = ctrl
        ctrl.ID = "divDeliveryChallan"
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Confirmation")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 300px;" & vbCrLf & "        text-align: left; padding-top: 3%; padding-bottom: 2%; font-size: 12px; font-weight: bold;" & vbCrLf & "        display: none;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(74469, 807, True))
        Return ctrl
    End Function

    ''' <summary>
    ''' autocomplete off is set on the form element and covers every input inside it, including the
    ''' text boxes built in the update panel template.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim ctrl As New HtmlForm()
        form1 = ctrl
        ctrl.ID = "form1"
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ' The ScriptManager is added before the UpdateProgress and the UpdatePanel because those
        ' controls look it up during their own initialization.
        Dim scriptManagerCtrl As ScriptManager = Me.__BuildControlScriptManager1()
        parser.AddParsedSubObject(scriptManagerCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ' divLoadMessage is built by a separate builder and typed as an UpdateProgress; it is
        ' placed between the script manager and the panel.
        Dim divLoadMessageCtrl As UpdateProgress = Me.__BuildControldivLoadMessage()
        parser.AddParsedSubObject(divLoadMessageCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim updatePanelCtrl As UpdatePanel = Me.__BuildControlUpdatePanel1()
        parser.AddParsedSubObject(updatePanelCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim divDeliveryChallanCtrl As HtmlGenericControl = Me.__BuildControldivDeliveryChallan()
        parser.AddParsedSubObject(divDeliveryChallanCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' InitializeCulture is called before any control is created, so any override of it runs before
    ''' the tree is built. The shell markup, head, body and form are then appended to the page in
    ''' document order.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As pharmacystore_directstoreissue_aspx)
        Me.InitializeCulture()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        ' __BuildControl__control2 returns the HtmlHead placed between the opening html tag and
        ' the body literal.
        Dim headCtrl As HtmlHead = Me.__BuildControl__control2()
        parser.AddParsedSubObject(headCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        Dim formCtrl As HtmlForm = Me.__BuildControlform1()
        parser.AddParsedSubObject(formCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    ''' <summary>
    ''' The order of steps matters. The string resource pointer is set before __BuildControlTree
    ''' because every CreateResourceBasedLiteralControl call reads from it. File dependencies are
    ''' added once the tree exists, and ValidateInput runs last, turning on request validation so
    ''' later reads of the form, query string and cookie collections are checked and raise an
    ''' exception on input the framework flags.
    ''' </summary>
    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' Returns a fixed constant rather than computing one, so the value is the same for every
    ''' request to this page type.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 1154655842
    End Function

    ''' <summary>
    ''' Forwards to the base Page pipeline unchanged, which calls FrameworkInitialize and then runs
    ''' the page life cycle.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
