' Builds the server-side control tree for a pharmacy-store direct issue page. It covers the page
' head, a progress indicator, hidden state fields and the issue header inputs. Each builder
' creates one control, stores it in the page field of the same name, sets its attributes, and
' returns it so a parent builder can add it as a child. The head's custom render method writes the
' title and stylesheet links first, then emits a long client script. That script is assembled from
' consecutive slices of the page's string resource, with values from session, view state and page
' members spliced between them. Those values set the client's request URLs, branch choices and
' decimal precision.
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class pharmacystore_directstoreissue_aspx
        Inherits Global.PharmacyStore_DirectStoreIssue
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared across every instance of this page class, so the string resource and file
        ''' dependencies are loaded by the first instance only and reused by later requests.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Fixes the page's app-relative path on every instance, but fills the shared resource and
        ''' dependency fields only while the shared flag is still False.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/PharmacyStore/DirectStoreIssue.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' A VB array bound of 1 gives two slots, one for the markup file and one for its
                ' code file.
                Dim dependencies(1) As String
                dependencies(0) = "~/PharmacyStore/DirectStoreIssue.aspx"
                dependencies(1) = "~/PharmacyStore/DirectStoreIssue.aspx.vb"
                ' The flag is set only after both shared fields are assigned, so any instance that
                ' sees True also finds them populated.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False means handlers such as Page_Load are not hooked up by name, so the
        ''' code-behind must attach its event handlers explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' The title starts empty here, so any title text has to be set by other code.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control3() As HtmlTitle
            Dim __ctrl As HtmlTitle = New HtmlTitle()
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds one stylesheet link to the head; the relative href resolves against the page's
        ''' folder.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control4() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../css/EMRStyle.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control5() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../css/EMRPatientRecord.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control6() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../css/NSStyle.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Unlike the sibling links, this href has no leading "../", so it resolves inside the
        ''' page's own folder.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control7() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "css/CommonStyles.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control8() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../CSS/Store.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the jQuery UI theme stylesheet that the page's widgets use for styling.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control9() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the head with the title first, then six stylesheet links in a fixed order; the
        ''' custom render method reads these children by index, so this order must not change.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control2() As HtmlHead
            Dim __ctrl As HtmlHead = New HtmlHead("head")
            Dim __ctrl1 As HtmlTitle = Me.__BuildControl__control3()
            Dim __ctrl2, __ctrl3, __ctrl4, __ctrl5, __ctrl6, __ctrl7 As HtmlLink
            ' Children are added through the parser interface, as markup parsing would add them,
            ' so each one joins the head's Controls collection in sequence.
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            __ctrl2 = Me.__BuildControl__control4()
            __parser.AddParsedSubObject(__ctrl2)
            __ctrl3 = Me.__BuildControl__control5()
            __parser.AddParsedSubObject(__ctrl3)
            __ctrl4 = Me.__BuildControl__control6()
            __parser.AddParsedSubObject(__ctrl4)
            __ctrl5 = Me.__BuildControl__control7()
            __parser.AddParsedSubObject(__ctrl5)
            __ctrl6 = Me.__BuildControl__control8()
            __parser.AddParsedSubObject(__ctrl6)
            __ctrl7 = Me.__BuildControl__control9()
            __parser.AddParsedSubObject(__ctrl7)
            ' Replacing the render method means the head's output comes entirely from
            ' __Render__control2 and not from the default child rendering.
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control2))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Writes the head contents, then a client script assembled piece by piece. Each
        ''' WriteUTF8ResourceString call copies a slice of the shared resource given by offset and
        ''' length, and the pieces in between come from server values.
        ''' </summary>
        Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            ' Indexes 0 to 6 are the title and the six links, in the order
            ' __BuildControl__control2 added them; adding or removing a head child shifts these
            ' indexes.
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            parameterContainer.Controls(3).RenderControl(__w)
            parameterContainer.Controls(4).RenderControl(__w)
            parameterContainer.Controls(5).RenderControl(__w)
            parameterContainer.Controls(6).RenderControl(__w)
            ' The first resource slice starts at offset 0 and is 17638 long, so the next slice
            ' begins at 17638. Each later offset is the previous offset plus its length, for
            ' example 17638 + 370 = 18008 and 18008 + 18333 = 36341.
            Me.WriteUTF8ResourceString(__w, 0, 17638, False)
            ' The session value is placed inside a quoted script string, which appends it to the
            ' stcode query parameter of the client's lookup request.
            __w.Write(Session("StoreCounter"))
            ' Ends that request line and opens the item-description case; the comparison against
            ' 'N' is finished once BatchSelection is written.
            __w.Write("';" & vbCrLf & "                        break;" & vbCrLf & "                    case ""RptDirectIssue_txtFooterItemDesc"":" & vbCrLf & "                        if ('")
            ' When BatchSelection renders as N, the client requests single-batch medicine details;
            ' any other value makes it request the medicine list instead.
            __w.Write(BatchSelection)
            __w.Write("' == 'N') {" & vbCrLf & "                            RequestUrl = ""PharmacyStoreAjaxRequest.aspx?ReqType=PS_GetMedicineSingleBatchDetails&Word="" + escape(sCurWord.toUpperCase()) + ""&stcode="" + '")
            __w.Write(Session("StoreCounter"))
            __w.Write("';" & vbCrLf & "                        }" & vbCrLf & "                        else {" & vbCrLf & "                            RequestUrl = ""PharmacyStoreAjaxRequest.aspx?ReqType=PS_GetMedicineList&Word="" + escape(sCurWord.toUpperCase()) + ""&stcode="" + '")
            __w.Write(Session("StoreCounter"))
            __w.Write("';" & vbCrLf & "                        }" & vbCrLf & vbCrLf & "                        break;" & vbCrLf & "                    case ""txtOutlet"":" & vbCrLf & "                        if ('")
            ' View-state value compared in the client's outlet case; if view state lacks the key,
            ' nothing is written inside the quotes.
            __w.Write(Me.ViewState("CentralHospital"))
            ' The False passed on the first slice and True on later ones is the fourth argument of
            ' WriteUTF8ResourceString; this render passes False only for the slice at offset 0.
            Me.WriteUTF8ResourceString(__w, 17638, 370, True)
            ' Places the session head-office code inside the script at the point where the
            ' preceding slice leaves an open quote.
            __w.Write(Session("HoCode"))
            Me.WriteUTF8ResourceString(__w, 18008, 18333, True)
            ' Used as the argument to toFixed, so it sets how many decimals the client shows for
            ' rates and MRP. For example, a value of 2 turns 12.5 into "12.50", because the quoted
            ' digit is coerced to a number.
            __w.Write(InveDecimal)
            __w.Write("'));" & vbCrLf & "            $('#RptDirectIssue_txtFooterPurRate').val(parseFloat(itn_lprate).toFixed('")
            __w.Write(InveDecimal)
            __w.Write("'));" & vbCrLf & "            $('#RptDirectIssue_txtFooterOrigMrp').val(parseFloat(ITN_ORIGINALMRP).toFixed('")
            __w.Write(InveDecimal)
            Me.WriteUTF8ResourceString(__w, 36341, 566, True)
            __w.Write(InveDecimal)
            Me.WriteUTF8ResourceString(__w, 36907, 6038, True)
            ' When AmountOn renders as P, the client computes the line total as quantity times
            ' rate; otherwise it uses quantity times MRP.
            __w.Write(AmountOn)
            __w.Write("' == 'P') {" & vbCrLf & "                var totamt = (parseFloat(qty) * parseFloat(rate));" & vbCrLf & "            }" & vbCrLf & "            else {" & vbCrLf & "                var totamt = (parseFloat(qty) * parseFloat(mrp));" & vbCrLf & "            }" & vbCrLf & vbCrLf & vbCrLf & "            totamt = parseFloat(totamt).toFixed('")
            ' Amount fields are rounded with HonAmtDecimal, while rates use InveDecimal, so
            ' amounts and rates can carry different precision.
            __w.Write(HonAmtDecimal)
            __w.Write("');" & vbCrLf & "            " & vbCrLf & vbCrLf & "            qty = qty;" & vbCrLf & vbCrLf & "            rate = parseFloat(rate).toFixed('")
            __w.Write(InveDecimal)
            Me.WriteUTF8ResourceString(__w, 42945, 965, True)
            __w.Write(AmountOn)
            Me.WriteUTF8ResourceString(__w, 43910, 638, True)
            ' AmountOn is checked again here, so when the value is P, the net amount, quantity and
            ' rate are formatted with their own precisions.
            __w.Write(AmountOn)
            __w.Write("' == 'P') {" & vbCrLf & "                netAmt = parseFloat(netAmt).toFixed('")
            __w.Write(HonAmtDecimal)
            __w.Write("');" & vbCrLf & "                qty = parseFloat(qty).toFixed('")
            ' Quantity precision comes from QtyDecimal and is kept separate from the amount and
            ' rate precisions.
            __w.Write(QtyDecimal)
            __w.Write("');" & vbCrLf & "                rate = parseFloat(rate).toFixed('")
            __w.Write(InveDecimal)
            Me.WriteUTF8ResourceString(__w, 44548, 300, True)
            __w.Write(HonAmtDecimal)
            Me.WriteUTF8ResourceString(__w, 44848, 1457, True)
            ' In the script, each value is formatted only when it parses as a number. That is the
            ' purpose of the repeated InveDecimal writes around the ternary operators for MRP,
            ' purchase rate and original MRP.
            __w.Write(InveDecimal)
            __w.Write("')) ? parseFloat(txtmrp).toFixed('")
            __w.Write(InveDecimal)
            Me.WriteUTF8ResourceString(__w, 46305, 302, True)
            __w.Write(InveDecimal)
            __w.Write("')) ? parseFloat(txtpurrate).toFixed('")
            __w.Write(InveDecimal)
            Me.WriteUTF8ResourceString(__w, 46607, 303, True)
            __w.Write(InveDecimal)
            __w.Write("')) ? parseFloat(txtOrgMrp).toFixed('")
            __w.Write(InveDecimal)
            ' The final slice starts at 46910 and is 14544 long, so the script closes at resource
            ' offset 61454.
            Me.WriteUTF8ResourceString(__w, 46910, 14544, True)
        End Sub

        ''' <summary>
        ''' The ScriptManager is stored in the page field before its ID is set, so code-behind can
        ''' reach it through that field.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim __ctrl As ScriptManager = New ScriptManager()
            ScriptManager1 = __ctrl
            __ctrl.ID = "ScriptManager1"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Template callback for the progress indicator; it runs each time the template is
        ''' instantiated and adds the "Working...Please Wait..." block to the container it receives.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divLoadStatus"" style=""top: 4px"">" & vbCrLf & "                Working...Please Wait..." & vbCrLf & "            </div>" & vbCrLf & "        "))
        End Sub

        ''' <summary>
        ''' The UpdateProgress shows its template during asynchronous postbacks; the template is
        ''' built lazily through the callback and not created here.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim __ctrl As UpdateProgress = New UpdateProgress()
            divLoadMessage = __ctrl
            __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
            __ctrl.ID = "divLoadMessage"
            Return __ctrl
        End Function

        ''' <summary>
        ''' A two-row textarea hidden with display:none. It still posts its value, so client script
        ''' can use it to carry remarks to the server without showing the field.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnremark() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            hdnremark = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.Name = "hdnremark"
            __ctrl.ID = "hdnremark"
            __ctrl.Rows = 2
            __ctrl.Cols = 1
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "false")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary")
            ' Browser autocomplete and spellcheck are turned off so typed codes are not altered or
            ' suggested.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%; margin-top: 5px; display: none;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Hidden inputs keep a value set by client script or server code across postbacks; setting
        ''' the type attribute makes the element render as type="hidden".
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidstatus() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidstatus = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidstatus"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidSrcslno() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidSrcslno = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidSrcslno"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidOucStock() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidOucStock = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidOucStock"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidouctype() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidouctype = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidouctype"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidtranclinic() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidtranclinic = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidtranclinic"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidclinic() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidclinic = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidclinic"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlHidden2() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Hidden2 = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "Hidden2"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Holds a quantity precision value for client script to read, alongside the QtyDecimal
        ''' value written directly into the head script.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnQtyDecimal() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnQtyDecimal = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnQtyDecimal"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidItemCodeValue() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidItemCodeValue = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidItemCodeValue"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Hidden field paired with the head-office code that the head script also receives from
        ''' session.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidHoCode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidHoCode = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidHoCode"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Label cell for the issue number; its only content is the literal caption text.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControldivShowSlno() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divShowSlno = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divShowSlno"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    Issue #" & vbCrLf & "                                "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Created only as a child of divShowSlnotd and never on its own; it holds only whitespace,
        ''' so its text has to be filled in by other code.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlShowSlno() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            ShowSlno = __ctrl
            __ctrl.ID = "ShowSlno"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; border: none;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Wraps ShowSlno between two whitespace literals, so the nested div sits at Controls index
        ''' 1 of this container.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControldivShowSlnotd() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divShowSlnotd = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%;")
            __ctrl.ID = "divShowSlnotd"
            Dim __ctrl1 As HtmlGenericControl
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            __ctrl1 = Me.__BuildControlShowSlno()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Starts invisible, and a server control with Visible False emits no markup at all, so
        ''' client script cannot find it until server code sets it visible.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControldivIssueNo() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divIssueNo = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "border: none;")
            __ctrl.ID = "divIssueNo"
            __ctrl.Visible = False
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                Iss#" & vbCrLf & "                                            "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Cancelled badge that is hidden by default and not rendered until server code sets
        ''' Visible to True, so the page can show it only for cancelled issues.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControllblstatus() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            lblstatus = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Legend LGBorder Cancelled")
            __ctrl.ID = "lblstatus"
            __ctrl.Visible = False
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "float: right; padding-top: 1px; padding-bottom: 1px;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                <b>Cancelled</b>" & vbCrLf & "                                            "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' The Mandatory class and the 30-character limit govern input on the client. The FocusNxt
        ''' class and the select-on-focus handler support quick keyboard entry.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtIssuedBy() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtIssuedBy = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.MaxLength = 30
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory FocusNxt")
            __ctrl.ID = "txtIssuedBy"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 93%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhospname() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            hospname = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "text-align: left")
            __ctrl.ID = "hospname"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    Hospital" & vbCrLf & "                                "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' ApplyStyleSheetSkin applies any theme skin for DropDownList before the ID and CSS class
        ''' are set here. The list starts empty, so its items must be bound elsewhere.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlddlHospital() As DropDownList
            Dim __ctrl As DropDownList = New DropDownList()
            ddlHospital = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "ddlHospital"
            __ctrl.CssClass = "FocusNxt"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 97%;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Container for the hospital drop-down, which sits at Controls index 1 between whitespace
        ''' literals; server code can hide this container to hide the drop-down with it.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControldivHospital() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divHospital = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divHospital"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%;")
            Dim __ctrl1 As DropDownList
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            __ctrl1 = Me.__BuildControlddlHospital()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Optional manual indent number, capped at 15 characters and not marked Mandatory.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtManIndentNo() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtManIndentNo = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtManIndentNo"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "FocusNxt")
            __ctrl.MaxLength = 15
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 93%")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Display div for the issue date; it starts with whitespace only, so the date text has to
        ''' be written into it by other code.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlDiv_Issue_Date() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Div_Issue_Date = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "Div_Issue_Date"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; border: none;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Same 30-character limit as the issued-by field, but without the Mandatory class.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtReceivedBy() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtReceivedBy = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.MaxLength = 30
            __ctrl.ID = "txtReceivedBy"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "FocusNxt")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 93%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Outlet text box whose ID matches the txtOutlet case in the head script, so lookups typed
        ''' here are routed through that script case; it has no MaxLength.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtOutlet() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtOutlet = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 93%; min-width: 61px;")
            __ctrl.ID = "txtOutlet"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory FocusNxt")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Pairs with txtOutlet: the visible box shows the outlet name, while this hidden field can
        ''' carry the selected outlet's value back on postback.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidOutlet() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidOutlet = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 40%;")
            __ctrl.ID = "hidOutlet"
            Return __ctrl
        End Function
    End Class
End Namespace
