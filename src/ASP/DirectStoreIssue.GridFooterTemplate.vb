Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class pharmacystore_directstoreissue_aspx
    Inherits Global.PharmacyStore_DirectStoreIssue

    ''' <summary>
    ''' Creates the hidden input hdnUnit. The footer builder below places it in the 6% cell, right
    ''' after the select built by __BuildControl__control64 and before hdnUnitQty. Inside a naming
    ''' container, server code finds it with FindControl("hdnUnit") on that container. The browser
    ''' sees an id prefixed with the container's client id.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control68() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ' Assigning the page as TemplateControl makes the control resolve relative paths and
        ' template lookups against this page. Each builder in this class does this before setting
        ' any other property.
        ctrl.TemplateControl = Me
        ' Writing through IAttributeAccessor stores the pair in the control's Attributes
        ' collection, so it renders in the tag exactly as given.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnUnit"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hdnUnitQty the same way and places it after hdnUnit in the same cell. Hidden inputs
    ''' are submitted with the form, so script can set this value and the server can read it after
    ''' postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control69() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnUnitQty"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the quantity entry box. It is the only text box built in this class that stays
    ''' enabled; the other six are set Disabled, so this is the one field in the footer row the user
    ''' types into. Its handlers call client functions defined elsewhere on the page.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control70() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtFooterQty"
        ' The percentage width is relative to the enclosing 7% cell opened by the footer builder,
        ' so the box takes 85% of that cell.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 85%; text-align: right;")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(ctrl, IAttributeAccessor).SetAttribute("onblur", "SetDecimal(this);")
        ' CheckDecimalPlaces runs first, then the text is selected, so the first key typed
        ' replaces the whole existing value instead of appending to it.
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "CheckDecimalPlaces();this.select();")
        ' Because the handler returns the function's result, a false return cancels the keystroke.
        ' The third argument is read on every key press from the element whose id is exactly
        ' hdnQtyDecimal. That element must render with that literal, unprefixed id; otherwise the
        ' jQuery selection is empty and val() yields undefined.
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return validateFloatKeyPress(this,event,$('#hdnQtyDecimal').val())")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the UOM box: disabled, right-aligned, with the starting value "0". Browsers neither
    ''' submit nor tab into disabled inputs. The tabindex of 13 and the jumpFocusToNext class only
    ''' take effect once script enables the box, and until then no typed value reaches the server
    ''' from the form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control71() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtUOM"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "clsDictList jumpFocusToNext")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 86%; text-align: right;")
        CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "13")
        ' Disabled is set before Value, but the order is immaterial here. Both only change
        ' attributes that are rendered later.
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' The "0" is the rendered default, so a footer that script never touches shows and keeps 0
        ' in this box.
        ctrl.Value = "0"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the expiry date display box, disabled and 86% wide. Its companion hidFooterExpDate
    ''' goes into the same 8% cell. Only the hidden one is submitted with the form, since the
    ''' browser skips disabled inputs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control72() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtFooterExpDate"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 86%;")
        ctrl.Disabled = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hidFooterExpDate, the posted input that shares the expiry date cell with the
    ''' disabled display box. No initial value is set, so it posts an empty string until script
    ''' assigns one.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control73() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidFooterExpDate"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the batch quantity display box, disabled and right-aligned at 88% of its 8% cell.
    ''' Like the other disabled boxes, its content is not part of the posted form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control74() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtFooterBatchQty"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 88%; text-align: right;")
        ctrl.Disabled = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the purchase rate display box, with the same settings as the batch quantity box:
    ''' disabled, right-aligned, 88% wide.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control75() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtFooterPurRate"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 88%; text-align: right;")
        ctrl.Disabled = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the txtFooterOrigMrp display box, disabled and right-aligned at 88%. It sits in its
    ''' own 8% cell, separate from the hidden hidfooterorigmrp placed later in the last cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control76() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtFooterOrigMrp"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 88%; text-align: right;")
        ctrl.Disabled = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the txtFooterMrpRate display box. It is 93% wide, wider than its neighbours, because
    ''' its 8% cell also has 3px right padding set in the footer builder.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control77() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtFooterMrpRate"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 93%; text-align: right;")
        ctrl.Disabled = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the image button that adds the footer's item. Clicking it posts back and raises a
    ''' Command event carrying CommandName "AddRow". The event bubbles through the parent naming
    ''' containers, so any handler that compares against this exact string stops matching if the
    ''' name changes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control78() As ImageButton
        Dim ctrl As ImageButton = New ImageButton()
        ctrl.TemplateControl = Me
        ' The theme skin is applied before the properties below are set, so any ImageUrl, CssClass
        ' or ToolTip the skin supplies is overwritten by the explicit values.
        ctrl.ApplyStyleSheetSkin(Me)
        ' This is a relative path. It is resolved against the TemplateControl's directory when the
        ' button renders, so the button only finds the image while the page stays one folder below
        ' Img.
        ctrl.ImageUrl = "../Img/OK.png"
        ' Setting "Style" through the attribute accessor puts it in Attributes rather than the
        ' Style property, so the 16px size is written straight into the rendered tag.
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px; width: 16px; height: 16px;")
        ctrl.CommandName = "AddRow"
        ctrl.CssClass = "NewButton"
        ctrl.ID = "imgAdd"
        ctrl.ToolTip = "Add Item"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the clear button with the same skin, CSS class and size as the add button. It differs
    ''' only in image, tooltip, ID and CommandName "ClearTxt", which handlers distinguish from
    ''' "AddRow" when the bubbled command arrives.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control79() As ImageButton
        Dim ctrl As ImageButton = New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/Clear.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px; width: 16px; height: 16px;")
        ctrl.CommandName = "ClearTxt"
        ctrl.CssClass = "NewButton"
        ctrl.ID = "imgbtnclear"
        ctrl.ToolTip = "Clear"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hidfootersucode, the first of a run of hidden inputs that the footer builder places
    ''' in the last cell after the two buttons. None of them gets an initial value here, so each
    ''' posts an empty string unless script fills it first.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control80() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfootersucode"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hidfooterbatchqty, a posted hidden input distinct from the disabled
    ''' txtFooterBatchQty box. Server code must use this ID, not the text box's, to read a submitted
    ''' value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control81() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterbatchqty"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hidfooterdoctype, with no attributes beyond type and ID.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control82() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterdoctype"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hidfooterdocno, built the same way as the other hidden inputs in the last cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control83() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterdocno"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hidfooterdocdt, an empty hidden input placed after hidfooterdocno.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control84() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterdocdt"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hidfooteritcslno. Its ID differs from hidfootitemslno, built further down, so the
    ''' two must not be confused when looked up by ID.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control85() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooteritcslno"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hidfooterprate, an empty hidden input in the last cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control86() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterprate"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hidfooterpurtype, placed after hidfooterprate.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control87() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterpurtype"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hidfootermrptype, an empty hidden input in the last cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control88() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfootermrptype"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hidfootermrprate, a posted input separate from the disabled txtFooterMrpRate box in
    ''' the previous cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control89() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfootermrprate"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hidfooteritnstrip, an empty hidden input with no class. That makes it different from
    ''' hdnMedStrips, which script can also select by class.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control90() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooteritnstrip"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hidfooteritnbox. Unlike hdnBox built below, it carries no class attribute.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control91() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooteritnbox"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hidfootertxcode, an empty hidden input in the last cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control92() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfootertxcode"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hidfooterorigmrp, which posts with the form, unlike the disabled txtFooterOrigMrp
    ''' display box.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control93() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterorigmrp"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hidfooterbarcode, an empty hidden input placed after hidfooterorigmrp.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control94() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterbarcode"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hidfooterPQoh. Its ID mixes cases while the neighbouring IDs are lower case;
    ''' client-side id selectors are case-sensitive, so script must match the capital letters
    ''' exactly.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control95() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterPQoh"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hidfooterstockable, an empty hidden input in the last cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control96() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterstockable"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hidfooterbatchrqd, placed after hidfooterstockable.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control97() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterbatchrqd"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hidfootsalper. It uses the hidfoot prefix, without "er", as does the next control,
    ''' so lookups must use these exact spellings.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control98() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfootsalper"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hidfootitemslno, the last of the plain hidden inputs before the two that carry
    ''' classes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control99() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfootitemslno"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hdnBox with the class hiddenBoxQty. Client ids inside the container get prefixed, so
    ''' the class lets script select this input without knowing the rendered id.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control100() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ' This class and hiddenStripsQty on hdnMedStrips are the only classes given to hidden
        ' inputs built here. Renaming either breaks any script that selects by it.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "hiddenBoxQty")
        ctrl.ID = "hdnBox"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates hdnMedStrips with the class hiddenStripsQty. It is added last, right before the
    ''' markup that closes the cell, row and table.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control101() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "hiddenStripsQty")
        ctrl.ID = "hdnMedStrips"
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the given container with the footer row's content. Each child is appended through
    ''' IParserAccessor in the order it should render, with LiteralControl markup between controls
    ''' that closes one table cell and opens the next. Every builder is called once per invocation,
    ''' so each call yields a fresh set of controls whose IDs are unique within that container.
    ''' Calling a builder twice for the same container would create duplicate IDs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control58(ByVal container As Control)
        Dim footerText1 As HtmlInputText
        Dim footerHidden1 As HtmlInputHidden
        Dim footerText2 As HtmlInputText
        Dim footerHidden2 As HtmlInputHidden
        Dim footerHidden3 As HtmlInputHidden
        Dim unitSelect As HtmlSelect
        Dim hdnUnitCtrl As HtmlInputHidden
        Dim hdnUnitQtyCtrl As HtmlInputHidden
        Dim txtFooterQtyCtrl As HtmlInputText
        Dim txtUOMCtrl As HtmlInputText
        Dim txtFooterExpDateCtrl As HtmlInputText
        Dim hidFooterExpDateCtrl As HtmlInputHidden
        Dim txtFooterBatchQtyCtrl As HtmlInputText
        Dim txtFooterPurRateCtrl As HtmlInputText
        Dim txtFooterOrigMrpCtrl As HtmlInputText
        Dim txtFooterMrpRateCtrl As HtmlInputText
        Dim imgAddCtrl As ImageButton
        Dim imgbtnclearCtrl As ImageButton
        Dim hidfootersucodeCtrl As HtmlInputHidden
        Dim hidfooterbatchqtyCtrl As HtmlInputHidden
        Dim hidfooterdoctypeCtrl As HtmlInputHidden
        Dim hidfooterdocnoCtrl As HtmlInputHidden
        Dim hidfooterdocdtCtrl As HtmlInputHidden
        Dim hidfooteritcslnoCtrl As HtmlInputHidden
        Dim hidfooterprateCtrl As HtmlInputHidden
        Dim hidfooterpurtypeCtrl As HtmlInputHidden
        Dim hidfootermrptypeCtrl As HtmlInputHidden
        Dim hidfootermrprateCtrl As HtmlInputHidden
        Dim hidfooteritnstripCtrl As HtmlInputHidden
        Dim hidfooteritnboxCtrl As HtmlInputHidden
        Dim hidfootertxcodeCtrl As HtmlInputHidden
        Dim hidfooterorigmrpCtrl As HtmlInputHidden
        Dim hidfooterbarcodeCtrl As HtmlInputHidden
        Dim hidfooterPQohCtrl As HtmlInputHidden
        Dim hidfooterstockableCtrl As HtmlInputHidden
        Dim hidfooterbatchrqdCtrl As HtmlInputHidden
        Dim hidfootsalperCtrl As HtmlInputHidden
        Dim hidfootitemslnoCtrl As HtmlInputHidden
        Dim hdnBoxCtrl As HtmlInputHidden
        Dim hdnMedStripsCtrl As HtmlInputHidden
        ' Every Control implements IParserAccessor. On a plain Control, AddParsedSubObject appends
        ' to the Controls collection, so the append order below is the render order.
        Dim parser As IParserAccessor = container
        ' The first child is markup taken from the page's resources, added before any control. The
        ' arguments are passed through exactly as given.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(64023, 367, True))
        ' The first five controls come from builders __BuildControl__control59 to
        ' __BuildControl__control63. Their results are added like every other child, in the same
        ' interleaved order.
        footerText1 = __BuildControl__control59()
        parser.AddParsedSubObject(footerText1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerHidden1 = __BuildControl__control60()
        parser.AddParsedSubObject(footerHidden1)
        ' From here on, each literal that contains "</td>" ends the current cell and opens the
        ' next one with its width. Moving a control across such a literal moves it to another
        ' table column.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 8%;"">" & vbCrLf & "                                    "))
        footerText2 = __BuildControl__control61()
        parser.AddParsedSubObject(footerText2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerHidden2 = __BuildControl__control62()
        parser.AddParsedSubObject(footerHidden2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        footerHidden3 = __BuildControl__control63()
        parser.AddParsedSubObject(footerHidden3)
        ' The 6% cell opened here holds the select plus the hdnUnit and hdnUnitQty hidden inputs.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 6%;"">" & vbCrLf & "                                    "))
        unitSelect = __BuildControl__control64()
        parser.AddParsedSubObject(unitSelect)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hdnUnitCtrl = __BuildControl__control68()
        parser.AddParsedSubObject(hdnUnitCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hdnUnitQtyCtrl = __BuildControl__control69()
        parser.AddParsedSubObject(hdnUnitQtyCtrl)
        ' The cell widths set by these literals are 8, 6, 7, 10, 8, 8, 8, 8, 8 and 5 percent, a
        ' total of 76%. Widening one cell without shrinking another changes how the table divides
        ' its width.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 7%;"">" & vbCrLf & "                                    "))
        txtFooterQtyCtrl = __BuildControl__control70()
        parser.AddParsedSubObject(txtFooterQtyCtrl)
        ' The UOM cell is right-aligned and 10% wide, the widest of the cells opened in this
        ' method.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: right; width: 10%;"">" & vbCrLf & "                                    "))
        txtUOMCtrl = __BuildControl__control71()
        parser.AddParsedSubObject(txtUOMCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 8%;"">" & vbCrLf & "                                    "))
        txtFooterExpDateCtrl = __BuildControl__control72()
        parser.AddParsedSubObject(txtFooterExpDateCtrl)
        ' The disabled expiry box and its hidden companion share one cell, so the row has one
        ' visible column for the date.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidFooterExpDateCtrl = __BuildControl__control73()
        parser.AddParsedSubObject(hidFooterExpDateCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 8%;"">" & vbCrLf & "                                    "))
        txtFooterBatchQtyCtrl = __BuildControl__control74()
        parser.AddParsedSubObject(txtFooterBatchQtyCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 8%;"">" & vbCrLf & "                                    "))
        txtFooterPurRateCtrl = __BuildControl__control75()
        parser.AddParsedSubObject(txtFooterPurRateCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 8%;"">" & vbCrLf & "                                    "))
        txtFooterOrigMrpCtrl = __BuildControl__control76()
        parser.AddParsedSubObject(txtFooterOrigMrpCtrl)
        ' This cell adds 3px of right padding. That is why the MRP box inside it is sized at 93%
        ' rather than 88%.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 8%; padding-right: 3px;"">" & vbCrLf & "                                    "))
        txtFooterMrpRateCtrl = __BuildControl__control77()
        parser.AddParsedSubObject(txtFooterMrpRateCtrl)
        ' The last cell, 5% wide with top and left padding, holds both image buttons followed by
        ' every remaining hidden input. Only the two buttons take visible space in it.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 5%; padding-top: 8px; padding-left: 4px;"">" & vbCrLf & "                                    "))
        imgAddCtrl = __BuildControl__control78()
        parser.AddParsedSubObject(imgAddCtrl)
        ' Whitespace literals between controls only reproduce source formatting. Removing them
        ' changes the rendered whitespace between the two buttons but no behavior.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        imgbtnclearCtrl = __BuildControl__control79()
        parser.AddParsedSubObject(imgbtnclearCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidfootersucodeCtrl = __BuildControl__control80()
        parser.AddParsedSubObject(hidfootersucodeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidfooterbatchqtyCtrl = __BuildControl__control81()
        parser.AddParsedSubObject(hidfooterbatchqtyCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidfooterdoctypeCtrl = __BuildControl__control82()
        parser.AddParsedSubObject(hidfooterdoctypeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidfooterdocnoCtrl = __BuildControl__control83()
        parser.AddParsedSubObject(hidfooterdocnoCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidfooterdocdtCtrl = __BuildControl__control84()
        parser.AddParsedSubObject(hidfooterdocdtCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidfooteritcslnoCtrl = __BuildControl__control85()
        parser.AddParsedSubObject(hidfooteritcslnoCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidfooterprateCtrl = __BuildControl__control86()
        parser.AddParsedSubObject(hidfooterprateCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidfooterpurtypeCtrl = __BuildControl__control87()
        parser.AddParsedSubObject(hidfooterpurtypeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidfootermrptypeCtrl = __BuildControl__control88()
        parser.AddParsedSubObject(hidfootermrptypeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidfootermrprateCtrl = __BuildControl__control89()
        parser.AddParsedSubObject(hidfootermrprateCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidfooteritnstripCtrl = __BuildControl__control90()
        parser.AddParsedSubObject(hidfooteritnstripCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidfooteritnboxCtrl = __BuildControl__control91()
        parser.AddParsedSubObject(hidfooteritnboxCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidfootertxcodeCtrl = __BuildControl__control92()
        parser.AddParsedSubObject(hidfootertxcodeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidfooterorigmrpCtrl = __BuildControl__control93()
        parser.AddParsedSubObject(hidfooterorigmrpCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidfooterbarcodeCtrl = __BuildControl__control94()
        parser.AddParsedSubObject(hidfooterbarcodeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidfooterPQohCtrl = __BuildControl__control95()
        parser.AddParsedSubObject(hidfooterPQohCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidfooterstockableCtrl = __BuildControl__control96()
        parser.AddParsedSubObject(hidfooterstockableCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidfooterbatchrqdCtrl = __BuildControl__control97()
        parser.AddParsedSubObject(hidfooterbatchrqdCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidfootsalperCtrl = __BuildControl__control98()
        parser.AddParsedSubObject(hidfootsalperCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hidfootitemslnoCtrl = __BuildControl__control99()
        parser.AddParsedSubObject(hidfootitemslnoCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hdnBoxCtrl = __BuildControl__control100()
        parser.AddParsedSubObject(hdnBoxCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hdnMedStripsCtrl = __BuildControl__control101()
        parser.AddParsedSubObject(hdnMedStripsCtrl)
        ' This literal closes the last cell, the row and the table. It must stay the final child,
        ' because anything appended after it would render outside the table.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                            </table>" & vbCrLf & "                        "))
    End Sub
End Class
End Namespace
