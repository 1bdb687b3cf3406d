' Builds the server controls for one section of the direct store issue page: the outlet-type and
' clinic labels, an F3 stock-details button, two summary boxes for the issue count and amount,
' several hidden fields, and the per-row pieces of an item repeater. Each builder creates a
' control, sets its attributes and ID, and returns it. Builders for named controls also store the
' instance in the page field of the same name, so code-behind works on the object that is
' rendered. Container builders append whitespace literals and child controls through
' IParserAccessor, and the order of those calls is the render order. Row pieces get their values
' in DataBinding handlers, which read the current RepeaterItem's DataItem, and the quantity cells
' need hdnQtyDecimal.Value to hold an integer when rows bind.
Namespace ASP
    Partial Public Class pharmacystore_directstoreissue_aspx
        Inherits Global.PharmacyStore_DirectStoreIssue

        '''<summary>
        '''hidStockable control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidStockable() As System.Web.UI.HtmlControls.HtmlInputHidden
            ' The new hidden input is assigned to Me.hidStockable before any attributes are set,
            ' so page code reads and writes this same instance, and its Value is posted back with
            ' the form.
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            Me.hidStockable = __ctrl
            __ctrl.TemplateControl = Me

            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 40%;")
            __ctrl.ID = "hidStockable"

            Return __ctrl

        End Function

        '''<summary>
        '''lblouctype control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblouctype() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            __ctrl = New System.Web.UI.WebControls.Label()
            Me.lblouctype = __ctrl
            __ctrl.TemplateControl = Me

            ' The stylesheet skin is applied first, so the explicit Bold and ForeColor set
            ' afterwards take precedence over any skin values for those properties.
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblouctype"
            __ctrl.Font.Bold = True
            ' FromArgb with three arguments gives an opaque colour, because alpha defaults to 255.
            __ctrl.ForeColor = System.Drawing.Color.FromArgb(211, 71, 27)

            Return __ctrl

        End Function

        '''<summary>
        '''lblclinic control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblclinic() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            __ctrl = New System.Web.UI.WebControls.Label()
            Me.lblclinic = __ctrl
            ' Only the skin and ID are set here, and no Text is assigned, so the label renders
            ' empty until page code gives it text.
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblclinic"

            Return __ctrl

        End Function

        '''<summary>
        '''div2 control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldiv2() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
            __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
            Me.div2 = __ctrl
            __ctrl.TemplateControl = Me

            ' The class and inline width apply to the wrapper div, not to the clinic label inside
            ' it.
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt1")
            __ctrl.ID = "div2"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100%;")

            Dim __ctrl1 As System.Web.UI.WebControls.Label
            ' The children are added in the order whitespace, clinic label, whitespace, and that
            ' is the order in which they render inside the div.
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            ' Calling the builder also sets Me.lblclinic, so the label nested here and the page
            ' field are one object.
            __ctrl1 = Me.__BuildControllblclinic
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))

            Return __ctrl

        End Function

        '''<summary>
        '''DivStock control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDivStock() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
            __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
            Me.DivStock = __ctrl
            __ctrl.TemplateControl = Me

            __ctrl.ID = "DivStock"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "FuctionButtonStyle")

            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            ' The div's content is a single static literal holding an F3 key badge span and the
            ' text Stock Details; it has no child server controls whose text page code could
            ' change.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    <span class=""FKey"">F3</span> Stock Details" & vbCrLf & "                "))

            Return __ctrl

        End Function

        '''<summary>
        '''lbltotissue control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllbltotissue() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
            ' A generic HTML label element is created instead of a WebControls.Label, so it
            ' renders as a plain label tag and its content is set through the generic control's
            ' inner content.
            __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")
            Me.lbltotissue = __ctrl

            __ctrl.ID = "lbltotissue"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "lblRefundSumaryHdr RedBoxValue")
            ' The style string contains a CR LF and indentation between declarations, which CSS
            ' ignores. The effective style is a 5px border radius, hidden overflow, a -5px top
            ' margin and a 5px left margin, and the line break in the source only splits the word
            ' margin-left.
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "border-radius: 5px;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            overflow: hidden; margin-top: -5px; margin-l" &
                    "eft: 5px;")

            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            ' The box starts with a literal 0 after the leading whitespace, so the total shows
            ' zero until page code replaces the content.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            0"))

            Return __ctrl

        End Function

        '''<summary>
        '''__control12 control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
            ' This wrapper div has no ID and no page field, so code can reach it only through the
            ' control tree, for example as the parent of lbltotissue.
            __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
            __ctrl.TemplateControl = Me

            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "border: none;")

            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            ' Building the child through its builder sets Me.lbltotissue, the field page code uses
            ' to update the issue total.
            __ctrl1 = Me.__BuildControllbltotissue
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))

            Return __ctrl

        End Function

        '''<summary>
        '''lblamount control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblamount() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
            ' The amount box repeats the issue-total box exactly, with the same class, style and
            ' starting 0; only the ID differs.
            __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")
            Me.lblamount = __ctrl

            __ctrl.ID = "lblamount"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "lblRefundSumaryHdr RedBoxValue")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "border-radius: 5px;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            overflow: hidden; margin-top: -5px; margin-l" &
                    "eft: 5px;")

            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            0"))

            Return __ctrl

        End Function

        '''<summary>
        '''__control13 control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
            ' This wrapper mirrors __control12 and holds lblamount instead of lbltotissue.
            __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
            __ctrl.TemplateControl = Me

            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "border: none;")

            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            ' Calling this builder sets Me.lblamount, the field page code uses to update the
            ' amount total.
            __ctrl1 = Me.__BuildControllblamount
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))

            Return __ctrl

        End Function

        '''<summary>
        '''hidSicSlno control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidSicSlno() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            ' The hidden input has no initial value, so it posts an empty string until something
            ' assigns Me.hidSicSlno.Value.
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            Me.hidSicSlno = __ctrl
            __ctrl.TemplateControl = Me

            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidSicSlno"

            Return __ctrl

        End Function

        '''<summary>
        '''hdnMode control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnMode() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            ' Stored in Me.hdnMode, this hidden input starts with no value and carries whatever
            ' page code or the browser puts in it across postbacks.
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            Me.hdnMode = __ctrl

            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnMode"

            Return __ctrl

        End Function

        '''<summary>
        '''__control14 control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As System.Web.UI.Control)
            ' Instead of creating a container, this method fills the one passed in. The single
            ' literal it adds is read from the page's string resource by offset and length, and
            ' the last argument marks that text as ASCII-only.
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(61454, 2569, True))

        End Sub

        '''<summary>
        '''__control16 control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As System.Web.UI.DataBoundLiteralControl
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl
            ' Five static strings alternate with four data-bound slots, in the order static0,
            ' bound0, static1, bound1, static2, bound2, static3, bound3, static4. For the third
            ' repeater item (ItemIndex 2) this gives id rowId_3, a focus input with id
            ' txtForFocus_3, a serial cell showing 3, and then the description.
            __ctrl = New System.Web.UI.DataBoundLiteralControl(5, 4)
            __ctrl.TemplateControl = Me

            ' Static string 0 ends inside the row's id attribute, so data-bound slot 0 completes
            ' the id and each row gets its own rowId_N.
            __ctrl.SetStaticString(0, vbCrLf & "                            <tr bgcolor=""#f0efef"" id=""rowId_")
            ' The focus input is shrunk to 1px and its text is pushed off-screen by text-indent,
            ' so it can take focus without showing anything.
            __ctrl.SetStaticString(1, """ class=""GetRow"">" & vbCrLf & "                                <td style=""width: 1%; font-size: 12px;"">" & vbCrLf &
                    "                                    <input type=""text"" class=""Orangeview"" style=""cursor: pointer; width: 1px; border: 0px none;" & vbCrLf &
                    "                                        text-indent: -9999em;"" id='txtForFocus_")
            __ctrl.SetStaticString(2, "' />" & vbCrLf & "                                </td>" & vbCrLf &
                    "                                <td style=""width: 2%; font-size: 12px;"" class=""highlightTR"">" & vbCrLf &
                    "                                    ")
            __ctrl.SetStaticString(3, vbCrLf & "                                </td>" & vbCrLf &
                    "                                <td style=""width: 21%; font-size: 12px; white-space: initial;"" class=""highlightTR"">" & vbCrLf &
                    "                                    ")
            __ctrl.SetStaticString(4, vbCrLf & "                                    ")
            ' The four data-bound slots are filled only when this handler runs during the repeater
            ' item's DataBinding.
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control16

            Return __ctrl

        End Function

        Public Sub __DataBind__control16(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl
            __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)

            ' BindingContainer must be a RepeaterItem. If this template is moved into another kind
            ' of data container, the CType fails with an InvalidCastException.
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' ItemIndex is zero-based, so adding 1 gives a one-based row number. The same number
            ' is used for the row id, the focus input id and the visible serial cell, which keeps
            ' the three in step.
            __ctrl.SetDataBoundString(0, System.Convert.ToString((Container.ItemIndex + 1), System.Globalization.CultureInfo.CurrentCulture))
            __ctrl.SetDataBoundString(1, System.Convert.ToString((Container.ItemIndex + 1), System.Globalization.CultureInfo.CurrentCulture))
            __ctrl.SetDataBoundString(2, System.Convert.ToString((Container.ItemIndex + 1), System.Globalization.CultureInfo.CurrentCulture))
            ' DataItem is an Object, so indexing it by column name uses late binding on its
            ' default member. Convert.ToString turns a DBNull description into an empty string.
            __ctrl.SetDataBoundString(3, System.Convert.ToString(Container.DataItem("ITC_DESC"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        '''<summary>
        '''__control17 control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me

            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            ' Every row gets a copy with this ID, and the RepeaterItem as naming container makes
            ' the rendered id and name unique per row. The HiddenID class is shared by all copies.
            __ctrl.ID = "hiditemitcode"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "HiddenID")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control17

            Return __ctrl

        End Function

        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' The Value is set when the row binds, and as a hidden input it posts back with the
            ' form, keeping the row's IT_CODE tied to the row.
            __ctrl.Value = System.Convert.ToString(Container.DataItem("IT_CODE"), System.Globalization.CultureInfo.CurrentCulture)

        End Sub

        '''<summary>
        '''__control18 control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me

            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            ' This field holds the same ITC_DESC that the visible description cell shows, in a
            ' form that posts back with the row.
            __ctrl.ID = "hiditemitcdesc"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control18

            Return __ctrl

        End Function

        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            __ctrl.Value = System.Convert.ToString(Container.DataItem("ITC_DESC"), System.Globalization.CultureInfo.CurrentCulture)

        End Sub

        '''<summary>
        '''__control19 control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As System.Web.UI.DataBoundLiteralControl
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl
            ' Two static strings around one bound slot close the description cell, open the 8%
            ' batch cell, and insert the BATCHVIEW text.
            __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me

            __ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf &
                    "                                <td style=""width: 8%; font-size: 12px;"" class=""highlightTR"">" & vbCrLf &
                    "                                    ")
            __ctrl.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control19

            Return __ctrl

        End Function

        Public Sub __DataBind__control19(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl
            __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)

            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' BATCHVIEW is displayed here and also copied into hidbatchview, while hiditembatchno
            ' holds the separate ITC_BATCH column.
            __ctrl.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("BATCHVIEW"), System.Globalization.CultureInfo.CurrentCulture))

        End Sub

        '''<summary>
        '''__control20 control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me

            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            ' Holds ITC_BATCH rather than the BATCHVIEW text shown in the cell.
            __ctrl.ID = "hiditembatchno"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control20

            Return __ctrl

        End Function

        Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            __ctrl.Value = System.Convert.ToString(Container.DataItem("ITC_BATCH"), System.Globalization.CultureInfo.CurrentCulture)

        End Sub

        '''<summary>
        '''__control21 control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me

            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            ' Holds the same BATCHVIEW text that the batch cell displays.
            __ctrl.ID = "hidbatchview"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control21

            Return __ctrl

        End Function

        Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            __ctrl.Value = System.Convert.ToString(Container.DataItem("BATCHVIEW"), System.Globalization.CultureInfo.CurrentCulture)

        End Sub

        '''<summary>
        '''__control22 control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As System.Web.UI.DataBoundLiteralControl
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl
            ' Opens the 6% left-aligned unit cell, whose bound slot receives the unit's display
            ' name.
            __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me

            __ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf &
                    "                                <td style=""width: 6%; font-size: 12px; text-align: left;"" class=""highlightTR"">" & vbCrLf &
                    "                                    ")
            __ctrl.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control22

            Return __ctrl

        End Function

        Public Sub __DataBind__control22(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl
            __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)

            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' Unit codes map to display text: DBNull gives an empty string, B gives Box, S gives
            ' Pack, N gives No., and any other code gives an empty string. IIf evaluates all its
            ' arguments before choosing, so every nested comparison is built whatever the value
            ' is.
            __ctrl.SetDataBoundString(0, System.Convert.ToString(IIf(IsDBNull(Container.DataItem("Unit")), "", IIf((Container.DataItem("Unit") = "B"), "Box", IIf((Container.DataItem("Unit") = "S"), "Pack", IIf((Container.DataItem("Unit") = "N"), "No.", "")))), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        '''<summary>
        '''hdnMedUnit control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me

            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            ' Each row's hdnMedUnit keeps the raw unit code, so a row that shows Pack still posts
            ' S.
            __ctrl.ID = "hdnMedUnit"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control23

            Return __ctrl

        End Function

        Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' The raw Unit value is copied unmapped, and a DBNull becomes an empty string.
            __ctrl.Value = System.Convert.ToString(Container.DataItem("Unit"), System.Globalization.CultureInfo.CurrentCulture)

        End Sub

        '''<summary>
        '''__control24 control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As System.Web.UI.DataBoundLiteralControl
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl
            ' Opens the 6% right-aligned quantity cell.
            __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me

            __ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf &
                    "                                <td style=""width: 6%; font-size: 12px; text-align: right;"" class=""highlightTR"">" & vbCrLf &
                    "                                    ")
            __ctrl.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control24

            Return __ctrl

        End Function

        Public Sub __DataBind__control24(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl
            __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)

            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' The quantity is formatted with hdnQtyDecimal.Value decimal places, default
            ' leading-digit and negative-number handling, and no digit grouping. For example,
            ' 1234.5 with a value of 2 gives 1234.50. CInt fails if hdnQtyDecimal.Value is empty
            ' or not numeric, so it must be set before the repeater binds.
            __ctrl.SetDataBoundString(0, System.Convert.ToString(FormatNumber(Container.DataItem("ITN_QTY"), CInt(hdnQtyDecimal.Value), TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))

        End Sub

        '''<summary>
        '''__control25 control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me

            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hiditemqty"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control25

            Return __ctrl

        End Function

        Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' The hidden quantity holds ITN_QTY without rounding, converted with the current
            ' culture, so its decimal separator follows that culture.
            __ctrl.Value = System.Convert.ToString(Container.DataItem("ITN_QTY"), System.Globalization.CultureInfo.CurrentCulture)

        End Sub

        '''<summary>
        '''__control26 control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As System.Web.UI.DataBoundLiteralControl
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl
            ' Opens the 10% right-aligned unit-quantity cell.
            __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me

            __ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf &
                    "                                <td style=""width: 10%; font-size: 12px; text-align: right;"" class=""highlightTR"">" & vbCrLf &
                    "                                    ")
            __ctrl.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control26

            Return __ctrl

        End Function

        Public Sub __DataBind__control26(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl
            __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)

            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

            ' Unlike IIf, If evaluates only the branch it chooses, so a DBNull UnitQty becomes 0
            ' before CDec runs. With two decimal places, a null unit quantity shows as 0.00.
            __ctrl.SetDataBoundString(0, System.Convert.ToString(FormatNumber(CDec(If(IsDBNull(Container.DataItem("UnitQty")), 0, Container.DataItem("UnitQty"))), CInt(hdnQtyDecimal.Value), TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        '''<summary>
        '''__control27 control.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me

            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            ' The per-row hdnMedUnitQty value is assigned by __DataBinding__control27 when the
            ' repeater item binds.
            __ctrl.ID = "hdnMedUnitQty"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control27

            Return __ctrl

        End Function

    End Class
End Namespace
