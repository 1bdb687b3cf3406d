Namespace ASP
Partial Public Class pharmacystore_directstoreissue_aspx
    Inherits Global.PharmacyStore_DirectStoreIssue

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control46() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hiditemtxcode"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control46
        Return ctrl
    End Function

    Public Sub __DataBinding__control46(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("TX_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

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
        target.Value = Convert.ToString(Container.DataItem("ITN_ORIGINALMRP"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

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
        target.Value = Convert.ToString(Container.DataItem("SAVED"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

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
        target.Value = Convert.ToString((Container.ItemIndex + 1), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control56() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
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
        target.Value = Convert.ToString(Container.DataItem("Box"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control57() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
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

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control15(ByVal __ctrl As System.Web.UI.Control)
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        Dim ctrl21 As Global.System.Web.UI.DataBoundLiteralControl
        ctrl21 = Me.__BuildControl__control16
        __parser.AddParsedSubObject(ctrl21)
        Dim ctrl22 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl22 = Me.__BuildControl__control17
        __parser.AddParsedSubObject(ctrl22)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl23 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl23 = Me.__BuildControl__control18
        __parser.AddParsedSubObject(ctrl23)
        Dim ctrl24 As Global.System.Web.UI.DataBoundLiteralControl
        ctrl24 = Me.__BuildControl__control19
        __parser.AddParsedSubObject(ctrl24)
        Dim ctrl25 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl25 = Me.__BuildControl__control20
        __parser.AddParsedSubObject(ctrl25)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl26 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl26 = Me.__BuildControl__control21
        __parser.AddParsedSubObject(ctrl26)
        Dim ctrl27 As Global.System.Web.UI.DataBoundLiteralControl
        ctrl27 = Me.__BuildControl__control22
        __parser.AddParsedSubObject(ctrl27)
        Dim ctrl28 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl28 = Me.__BuildControl__control23
        __parser.AddParsedSubObject(ctrl28)
        Dim ctrl29 As Global.System.Web.UI.DataBoundLiteralControl
        ctrl29 = Me.__BuildControl__control24
        __parser.AddParsedSubObject(ctrl29)
        Dim ctrl2 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl2 = Me.__BuildControl__control25
        __parser.AddParsedSubObject(ctrl2)
        Dim ctrl3 As Global.System.Web.UI.DataBoundLiteralControl
        ctrl3 = Me.__BuildControl__control26
        __parser.AddParsedSubObject(ctrl3)
        Dim ctrl4 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl4 = Me.__BuildControl__control27
        __parser.AddParsedSubObject(ctrl4)
        Dim ctrl5 As Global.System.Web.UI.DataBoundLiteralControl
        ctrl5 = Me.__BuildControl__control28
        __parser.AddParsedSubObject(ctrl5)
        Dim ctrl6 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl6 = Me.__BuildControl__control29
        __parser.AddParsedSubObject(ctrl6)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl7 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl7 = Me.__BuildControl__control30
        __parser.AddParsedSubObject(ctrl7)
        Dim ctrl30 As Global.System.Web.UI.DataBoundLiteralControl
        ctrl30 = Me.__BuildControl__control31
        __parser.AddParsedSubObject(ctrl30)
        Dim ctrl8 As Global.System.Web.UI.WebControls.ImageButton
        ctrl8 = Me.__BuildControl__control32
        __parser.AddParsedSubObject(ctrl8)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl9 As Global.System.Web.UI.WebControls.ImageButton
        ctrl9 = Me.__BuildControl__control33
        __parser.AddParsedSubObject(ctrl9)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl10 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl10 = Me.__BuildControl__control34
        __parser.AddParsedSubObject(ctrl10)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl11 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl11 = Me.__BuildControl__control35
        __parser.AddParsedSubObject(ctrl11)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl12 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl12 = Me.__BuildControl__control36
        __parser.AddParsedSubObject(ctrl12)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl13 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl13 = Me.__BuildControl__control37
        __parser.AddParsedSubObject(ctrl13)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl14 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl14 = Me.__BuildControl__control38
        __parser.AddParsedSubObject(ctrl14)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl15 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl15 = Me.__BuildControl__control39
        __parser.AddParsedSubObject(ctrl15)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl16 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl16 = Me.__BuildControl__control40
        __parser.AddParsedSubObject(ctrl16)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl17 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl17 = Me.__BuildControl__control41
        __parser.AddParsedSubObject(ctrl17)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl18 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl18 = Me.__BuildControl__control42
        __parser.AddParsedSubObject(ctrl18)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl19 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl19 = Me.__BuildControl__control43
        __parser.AddParsedSubObject(ctrl19)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl20 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl20 = Me.__BuildControl__control44
        __parser.AddParsedSubObject(ctrl20)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl31 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl31 = Me.__BuildControl__control45
        __parser.AddParsedSubObject(ctrl31)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl32 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl32 = Me.__BuildControl__control46
        __parser.AddParsedSubObject(ctrl32)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl33 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl33 = Me.__BuildControl__control47
        __parser.AddParsedSubObject(ctrl33)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl34 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl34 = Me.__BuildControl__control48
        __parser.AddParsedSubObject(ctrl34)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl35 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl35 = Me.__BuildControl__control49
        __parser.AddParsedSubObject(ctrl35)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl36 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl36 = Me.__BuildControl__control50
        __parser.AddParsedSubObject(ctrl36)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl37 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl37 = Me.__BuildControl__control51
        __parser.AddParsedSubObject(ctrl37)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl38 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl38 = Me.__BuildControl__control52
        __parser.AddParsedSubObject(ctrl38)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl39 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl39 = Me.__BuildControl__control53
        __parser.AddParsedSubObject(ctrl39)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl40 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl40 = Me.__BuildControl__control54
        __parser.AddParsedSubObject(ctrl40)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl41 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl41 = Me.__BuildControl__control55
        __parser.AddParsedSubObject(ctrl41)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl42 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl42 = Me.__BuildControl__control56
        __parser.AddParsedSubObject(ctrl42)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim ctrl43 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl43 = Me.__BuildControl__control57
        __parser.AddParsedSubObject(ctrl43)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            </tr>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                        "))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control59() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New System.Web.UI.HtmlControls.HtmlInputText
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "text"
        ctrl.ID = "txtFooterItemDesc"
        ctrl.Attributes("style") = "width: 95%;"
        ctrl.Attributes("class") = "Mandatory"
        ctrl.Attributes("autocomplete") = "off"
        ctrl.Attributes("onfocus") = "this.select();"
        Return ctrl
    End Function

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

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control62() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidFooterBatchCode"
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control63() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidFooterBatchCodeView"
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control65() As System.Web.UI.WebControls.ListItem
        Dim ctrl As System.Web.UI.WebControls.ListItem
        ctrl = New System.Web.UI.WebControls.ListItem()
        ctrl.Value = "N"
        ctrl.Text = "No."
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control66() As System.Web.UI.WebControls.ListItem
        Dim ctrl As System.Web.UI.WebControls.ListItem
        ctrl = New System.Web.UI.WebControls.ListItem()
        ctrl.Value = "S"
        ctrl.Text = "Pack"
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control67() As System.Web.UI.WebControls.ListItem
        Dim ctrl As System.Web.UI.WebControls.ListItem
        ctrl = New System.Web.UI.WebControls.ListItem()
        ctrl.Value = "B"
        ctrl.Text = "Box"
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control64() As System.Web.UI.HtmlControls.HtmlSelect
        Dim ctrl As System.Web.UI.HtmlControls.HtmlSelect
        ctrl = New System.Web.UI.HtmlControls.HtmlSelect
        ctrl.TemplateControl = Me
        ctrl.ID = "Sel_Unit"
        ctrl.Attributes("class") = "jumpFocusToNext input_allocate  Mandatory SelectUnit"
        ctrl.Attributes("style") = "width: 98%; height: 22px; font-size: 12px;"
        Dim ctrl13 As Global.System.Web.UI.WebControls.ListItem
        ctrl13 = Me.__BuildControl__control65
        Dim __parser As System.Web.UI.IParserAccessor = ctrl
        __parser.AddParsedSubObject(ctrl13)
        Dim ctrl14 As Global.System.Web.UI.WebControls.ListItem
        ctrl14 = Me.__BuildControl__control66
        __parser.AddParsedSubObject(ctrl14)
        Dim ctrl15 As Global.System.Web.UI.WebControls.ListItem
        ctrl15 = Me.__BuildControl__control67
        __parser.AddParsedSubObject(ctrl15)
        Return ctrl
    End Function

End Class
End Namespace
