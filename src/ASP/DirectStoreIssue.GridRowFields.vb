' Builds and fills the per-row controls of a Repeater that lists issued store items: hidden
' inputs, literal table-cell markup and edit/delete image buttons. Each build function creates one
' control and attaches a DataBinding handler. When the Repeater binds a row, that handler casts
' the sender, reaches the row's RepeaterItem through BindingContainer and copies one or more
' DataItem columns into the control. Hidden inputs carry raw column text back on post-back, while
' the literals show formatted numbers and expiry text. Formatting reads the page-level values
' hdnQtyDecimal and InveDecimal, so these must hold usable digit counts before the Repeater binds.
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP
Partial Public Class pharmacystore_directstoreissue_aspx

    Inherits Global.PharmacyStore_DirectStoreIssue

#Region " Data Binding "

#Region "Direct Store Issue -- Web Grid"

    ''' <summary>
    ''' Writes the row's UnitQty into a hidden input as a fixed-decimal string. The number of
    ''' decimals comes from hdnQtyDecimal.Value, which CInt must be able to read as an integer when
    ''' each row binds.
    ''' </summary>
    Public Sub __DataBinding__control27(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(hidden.BindingContainer, RepeaterItem)
        Dim qty As Object
        ' A DBNull quantity is replaced by 0 because CDec cannot convert DBNull. The other numeric
        ' fields in this grid get no such substitution.
        If Not IsDBNull(container.DataItem("UnitQty")) Then
            qty = container.DataItem("UnitQty")
        Else
            qty = 0
        End If
        ' The last FormatNumber argument (TriState.False) turns off digit grouping, and the value
        ' is rounded to the requested places. For example, 1234.5 with hdnQtyDecimal "2" gives
        ' "1234.50", not "1,234.50", and DBNull with "3" gives "0.000". The decimal separator
        ' follows the current culture.
        hidden.Value = Convert.ToString(FormatNumber(CDec(qty), CInt(hdnQtyDecimal.Value), TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Two static strings surround one data-bound slot, and the literal renders them in the order
    ''' static 0, bound 0, static 1. Static 0 closes the preceding cell and opens the centred cell
    ''' that the expiry text is written into.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control28() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                    " & vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 8%; font-size: 12px; text-align: center;"" class=""highlightTR"">" & vbCrLf & "                                    ")
        literal.SetStaticString(1, vbCrLf & "                                    ")
        ' Slot 0 is filled only by this handler, so the literal must already be in the row when
        ' the Repeater calls DataBind.
        AddHandler literal.DataBinding, AddressOf __DataBind__control28
        Return literal
    End Function

    Public Sub __DataBind__control28(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(literal.BindingContainer, RepeaterItem)
        ' Convert.ToString turns a DBNull EXPIRYVIEW into an empty string, which leaves the expiry
        ' cell blank instead of failing.
        literal.SetDataBoundString(0, Convert.ToString(container.DataItem("EXPIRYVIEW"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' The same ID is repeated in every row. RepeaterItem is a naming container, so the rendered
    ''' names are still unique per row, and a posted value can be matched to its row.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control29() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hiditemexpdt"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control29
        Return hidden
    End Function

    Public Sub __DataBinding__control29(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(hidden.BindingContainer, RepeaterItem)
        ' ITD_EXPDT is stored as the text Convert.ToString produces under the current culture.
        ' Code that reads the value back must parse it with that same culture.
        hidden.Value = Convert.ToString(container.DataItem("ITD_EXPDT"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Holds the EXPIRYVIEW text shown by the visible cell of control28, so the displayed expiry
    ''' also travels with the post-back.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control30() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidexpiryview"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control30
        Return hidden
    End Function

    Public Sub __DataBinding__control30(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = Convert.ToString(container.DataItem("EXPIRYVIEW"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Five static strings interleave with four data-bound slots (static 0, bound 0, … bound 3,
    ''' static 4). Each of the first four statics closes a cell and opens a right-aligned one. The
    ''' fourth adds right padding. Static 4 closes the last value cell and opens the narrow cell
    ''' that holds the markup and controls which follow.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control31() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(5, 4)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 8%; font-size: 12px; text-align: right;"" class=""highlightTR"">" & vbCrLf & "                                    ")
        literal.SetStaticString(1, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 8%; font-size: 12px; text-align: right;"" class=""highlightTR"">" & vbCrLf & "                                    ")
        literal.SetStaticString(2, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 8%; font-size: 12px; text-align: right;"" class=""highlightTR"">" & vbCrLf & "                                    ")
        literal.SetStaticString(3, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 8%; font-size: 12px; text-align: right; padding-right: 3px;"" class=""highlightTR"">" & vbCrLf & "                                    ")
        literal.SetStaticString(4, vbCrLf & "                                </td>" & vbCrLf & "                                " & vbCrLf & "                                <td style=""width: 5%; font-size: 12px; padding-top: 8px; padding-left: 4px;"">" & vbCrLf & "                                    ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control31
        Return literal
    End Function

    Public Sub __DataBind__control31(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(literal.BindingContainer, RepeaterItem)
        ' Batch quantity is shown with 0 decimals, so 12.6 is displayed as "13". The unrounded
        ' figure is kept in hiditembatchqty.
        literal.SetDataBoundString(0, Convert.ToString(FormatNumber(container.DataItem("ITNBATCH_QTY"), 0, TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture))
        ' The three rate columns use InveDecimal places. For example, ITN_PRATE 15.5 with
        ' InveDecimal 2 shows "15.50". Grouping is off here too.
        literal.SetDataBoundString(1, Convert.ToString(FormatNumber(container.DataItem("ITN_PRATE"), InveDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture))
        literal.SetDataBoundString(2, Convert.ToString(FormatNumber(container.DataItem("ITN_ORIGINALMRP"), InveDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture))
        literal.SetDataBoundString(3, Convert.ToString(FormatNumber(container.DataItem("ITN_MRPRATE"), InveDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' ApplyStyleSheetSkin runs before the properties are assigned, so the ImageUrl, CssClass and
    ''' style set below override any values from a theme skin.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control32() As ImageButton
        Dim button As New ImageButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "ImageButton1"
        button.ImageUrl = "../Img/Edit.png"
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px;" & vbCrLf & "                                        width: 16px; height: 16px;")
        ' Clicking the button raises its Command event, which bubbles to the Repeater's
        ' ItemCommand carrying this CommandName and the argument set during binding.
        button.CommandName = "EditRow"
        button.CssClass = "NewButton"
        button.ToolTip = "Edit Item"
        AddHandler button.DataBinding, AddressOf __DataBinding__control32
        Return button
    End Function

    Public Sub __DataBinding__control32(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim button As ImageButton = CType(sender, ImageButton)
        container = CType(button.BindingContainer, RepeaterItem)
        ' The argument is the 1-based row position: the third row has ItemIndex 2 and posts "3".
        ' Any handler that indexes the bound rows has to account for this offset.
        button.CommandArgument = Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Delete counterpart of the edit button. It receives the same 1-based argument, so only
    ''' CommandName ("DeleteRow" versus "EditRow") tells the two actions apart.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control33() As ImageButton
        Dim button As New ImageButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "imgDelete"
        CType(button, IAttributeAccessor).SetAttribute("title", "Clear")
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px;" & vbCrLf & "                                        width: 16px; height: 16px; cursor: pointer")
        button.CssClass = "NewButton"
        button.ImageUrl = "../Img/Clear.png"
        button.ToolTip = "Delete Row"
        button.CommandName = "DeleteRow"
        AddHandler button.DataBinding, AddressOf __DataBinding__control33
        Return button
    End Function

    Public Sub __DataBinding__control33(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim button As ImageButton = CType(sender, ImageButton)
        container = CType(button.BindingContainer, RepeaterItem)
        ' Same 1-based numbering as the edit button, so both buttons in a row post the same
        ' argument.
        button.CommandArgument = Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Hidden store/unit code for the row, named with the same per-row naming container scheme as
    ''' the other hidden inputs.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control34() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hiditemsucode"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control34
        Return hidden
    End Function

    Public Sub __DataBinding__control34(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(hidden.BindingContainer, RepeaterItem)
        ' A DBNull SU_CODE becomes an empty string rather than an error.
        hidden.Value = Convert.ToString(container.DataItem("SU_CODE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control35() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hiditembatchqty"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control35
        Return hidden
    End Function

    ''' <summary>
    ''' Keeps the raw ITNBATCH_QTY, so the value that posts back is not rounded the way the visible
    ''' batch cell is.
    ''' </summary>
    Public Sub __DataBinding__control35(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(hidden.BindingContainer, RepeaterItem)
        ' Text uses the current culture's decimal separator, which matters if the posted value is
        ' parsed back as a number.
        hidden.Value = Convert.ToString(container.DataItem("ITNBATCH_QTY"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control36() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hiditemdoctype"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control36
        Return hidden
    End Function

    Public Sub __DataBinding__control36(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(hidden.BindingContainer, RepeaterItem)
        ' ITC_DOCTYPE, ITC_DOCNO, ITD_DOCDATE and ITC_SLNO are each copied into their own hidden
        ' input.
        hidden.Value = Convert.ToString(container.DataItem("ITC_DOCTYPE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control37() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hiditemdocno"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control37
        Return hidden
    End Function

    Public Sub __DataBinding__control37(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(hidden.BindingContainer, RepeaterItem)
        ' Stored as plain text, so a numeric document number loses nothing except what
        ' Convert.ToString does under the current culture.
        hidden.Value = Convert.ToString(container.DataItem("ITC_DOCNO"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control38() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hiditemdocdt"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control38
        Return hidden
    End Function

    Public Sub __DataBinding__control38(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(hidden.BindingContainer, RepeaterItem)
        ' A date column becomes culture-formatted text here, so its posted form depends on the
        ' server's current culture.
        hidden.Value = Convert.ToString(container.DataItem("ITD_DOCDATE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control39() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hiditemitcslno"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control39
        Return hidden
    End Function

    Public Sub __DataBinding__control39(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(hidden.BindingContainer, RepeaterItem)
        ' ITC_SLNO is kept as text next to the document type, number and date, so the posted
        ' fields for a row come back together.
        hidden.Value = Convert.ToString(container.DataItem("ITC_SLNO"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control40() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hiditemprate"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control40
        Return hidden
    End Function

    Public Sub __DataBinding__control40(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(hidden.BindingContainer, RepeaterItem)
        ' Raw purchase rate, unlike the InveDecimal-rounded figure shown in the visible cell.
        ' 15.456 posts back as "15.456" while the cell shows "15.46" when InveDecimal is 2.
        hidden.Value = Convert.ToString(container.DataItem("ITN_PRATE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control41() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hiditempurtype"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control41
        Return hidden
    End Function

    Public Sub __DataBinding__control41(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(hidden.BindingContainer, RepeaterItem)
        ' ITN_PURTYPE and ITN_MRPTYPE are copied as text with no formatting or null substitution.
        hidden.Value = Convert.ToString(container.DataItem("ITN_PURTYPE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control42() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hiditemmrptype"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control42
        Return hidden
    End Function

    Public Sub __DataBinding__control42(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(hidden.BindingContainer, RepeaterItem)
        ' An empty string here means the column was DBNull, because Convert.ToString maps DBNull
        ' to an empty string.
        hidden.Value = Convert.ToString(container.DataItem("ITN_MRPTYPE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control43() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hiditemmrprate"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control43
        Return hidden
    End Function

    Public Sub __DataBinding__control43(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(hidden.BindingContainer, RepeaterItem)
        ' Raw MRP rate. The visible MRP cell shows the same column rounded to InveDecimal places.
        hidden.Value = Convert.ToString(container.DataItem("ITN_MRPRATE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control44() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hiditemitnstrip"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control44
        Return hidden
    End Function

    Public Sub __DataBinding__control44(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(hidden.BindingContainer, RepeaterItem)
        ' ITN_STRIP is copied unformatted, so a fractional value keeps every digit the column
        ' supplies.
        hidden.Value = Convert.ToString(container.DataItem("ITN_STRIP"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control45() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID hiditemitnbox is bound below to the ITN_PACK column, not to a column with a
        ' matching name.
        hidden.ID = "hiditemitnbox"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control45
        Return hidden
    End Function

    Public Sub __DataBinding__control45(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(hidden.BindingContainer, RepeaterItem)
        ' Like the other hidden inputs, this one gets an empty string when ITN_PACK is DBNull.
        hidden.Value = Convert.ToString(container.DataItem("ITN_PACK"), CultureInfo.CurrentCulture)
    End Sub

#End Region

#End Region

End Class


End Namespace
