#Region "NameSpace"
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports System.Web
Imports System.Web.Services
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
#End Region

Partial Public Class PharmacyStore_DirectStoreIssue
    Inherits System.Web.UI.Page
#Region "Global Variables"
    Dim _genFun As New GenFunction
    Public InveDecimal As Integer
    Public QtyDecimal As Integer
    Public HonAmtDecimal As Integer
    ''' <summary>
    ''' These store-counter flags, like the decimals above, are reloaded from the parameter row on
    ''' every Page_Load, because page fields do not survive between requests; the handlers read them
    ''' only after Page_Load has set them.
    ''' </summary>
    Public AllowExcessQty As String
    Public StoreIssueFull As String
    ''' <summary>
    ''' With P, grid totals are priced on purchase rate and rounded with HonAmtDecimal and
    ''' InveDecimal; any other value prices them on MRP rate, rounded with QtyDecimal.
    ''' </summary>
    Public AmountOn As String
    Public BatchSelection As String
    ''' <summary>
    ''' Y makes a new issue save with SIC_MARK N, and btndelete_Click cancels an issue only when
    ''' this is Y.
    ''' </summary>
    Public AckRqd As String
    ''' <summary>
    ''' Y locks the outlet textbox in Page_Load, so the outlet cannot be typed in.
    ''' </summary>
    Public RestOut As String
#End Region
#Region "Page Load"
    ''' <summary>
    ''' Handles the Page_Load event.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '------------------Checking Session-------------------------
        _genFun.CheckSession()
        ' A missing session value is Nothing and ToString on it throws, so the hospital code has
        ' to be in Session by this point; CheckSession runs just before.
        hidHoCode.Value = Session("HoCode").ToString.Trim
        ' Central-store mode decides whether a destination hospital can be chosen. The flag is
        ' kept in ViewState so that btSavenew_Click can pick ddlHospital or the session hospital
        ' for SIC_DESTMHCODE on the master and on each detail line.
        Dim oHospitalSetting As HospitalSettingsDto = (New SettingsBLL).GetHospitalSettings
        If Not IsNothing(oHospitalSetting) Then
            Me.ViewState("CentralHospital") = oHospitalSetting.CentralStore
            If oHospitalSetting.CentralStore = True Then
                hospname.Visible = True
                divHospital.Visible = True
                ' The hospital list is bound only on the first request. On postbacks the dropdown
                ' keeps its items and selection through ViewState, and LoadHospital would reset
                ' the choice to the session hospital.
                If Not IsPostBack Then
                    LoadHospital()
                End If
            Else
                hospname.Visible = False
                divHospital.Visible = False
            End If
        Else
            ' If no settings object comes back, the page behaves like a non-central store and the
            ' hospital picker stays hidden.
            hospname.Visible = False
            divHospital.Visible = False
        End If
        Dim oCrit As New Criteria
        ' Decimal settings are read from row 0 of the hospital inventory settings, so an empty
        ' table throws here and stops the page load.
        Dim oInvenDecimal As DataTable = (New PharmacyStoreBLL).GetInventorySettingsForHospital()
        ' Print and delivery start disabled on every request. Only LoadRepeater and LoadRights
        ' enable them again, and they do so once a saved issue is on screen.
        btnPrint.Disabled = True
        btnDelivery.Disabled = True
        HonAmtDecimal = oInvenDecimal.Rows(0)("HON_INVENTORYDECIMAL")
        ' Purchase-rate rounding uses the same setting as the running amount, so InveDecimal and
        ' HonAmtDecimal carry one value.
        InveDecimal = HonAmtDecimal
        QtyDecimal = oInvenDecimal.Rows(0)("HON_DECIMAL")
        Dim oStoreParams As DataTable
        ' Store parameters are read from row 0 for the session's store counter. Page_Load runs
        ' before postback event handlers, so ItemCommand, btSavenew_Click and btndelete_Click all
        ' see these values freshly set for this request.
        oStoreParams = (New PharmacyStoreBLL).GetStoreParams(Session("StoreCounter"))
        AllowExcessQty = oStoreParams.Rows(0)("PSC_EXCESSQTY")
        StoreIssueFull = oStoreParams.Rows(0)("PSC_STREQFULL")
        AmountOn = oStoreParams.Rows(0)("PSC_SIAMT")
        BatchSelection = oStoreParams.Rows(0)("PSC_BATCHSELECTION")
        AckRqd = oStoreParams.Rows(0)("PSC_DIRECTISS_ACKMNT")
        RestOut = oStoreParams.Rows(0)("PSC_OUTLET")

        ' The amount basis (P or other) is copied into a hidden field, so the page carries the
        ' same switch that the server-side totals use.
        hdnAmountType.Value = AmountOn
        ' The pack and box size labels are reset to 0 here. On postbacks the branch further down
        ' puts back the last values from hidQtyinPack and hidQtyinBox.
        lblQtyinPack.InnerText = FormatNumber(CDbl("0"), 0, , , TriState.False)
        lblQtyinBox.InnerText = FormatNumber(CDbl("0"), 0, , , TriState.False)
        ' When the counter's IssueByLoginUser parameter is Y, Issued By is filled with the
        ' logged-in user name. This runs after posted values are loaded, so it replaces whatever
        ' was typed on each request.
        If CStr(New PharmacyStoreBLL().LoadCommonParameters(Session("StoreCounter"), Session("HoCode")).IssueByLoginUser) = "Y" Then
            txtIssuedBy.Value = Session("UserName")
        End If
        ' Runs on each request so that ViewState("Mandatory") and the Received By styling are
        ' current before ValidateControls reads them during a save.
        LoadMandatoryFields()
        ' The issue date shows today as dd/MM/yyyy. btSavenew_Click parses this same text back
        ' into SID_DATE, so the display format and the parse format must match. LoadRepeater
        ' replaces it with the stored date for a saved issue.
        Div_Issue_Date.InnerText = New GenFunction().GetDateString(Date.Now.Date, "dd/MM/yyyy")
        If RestOut = "Y" Then
            txtOutlet.Disabled = True
        Else
            txtOutlet.Disabled = False
        End If

        If Not IsPostBack Then

            ' Binding an empty table on the first request makes the repeater render its footer,
            ' which holds the entry fields that every command handler reads.
            RptDirectIssue.DataSource = New DataTable()
            RptDirectIssue.DataBind()
            ' The same store parameter row is read again, this time for PSN_GRNQTYDECIMAL, which
            ' is exposed in hdnQtyDecimal.
            Dim SQty As DataTable = New PharmacyStoreBLL().GetStoreParams(Session("StoreCounter"))
            If Not IsNothing(SQty) And SQty.Rows.Count > 0 Then
                hdnQtyDecimal.Value = SQty.Rows(0)("PSN_GRNQTYDECIMAL")
            End If
        Else
            ' On postbacks the pack and box sizes last set by EditRow are restored from the hidden
            ' fields, which travel with the form. Val turns blank text into 0, the same as the
            ' reset above.
            If Not IsDBNull(hidQtyinPack.Value) Then
                lblQtyinPack.InnerText = FormatNumber(Val(hidQtyinPack.Value), 0, , , TriState.False)
            Else
                lblQtyinPack.InnerText = FormatNumber(0, 0, , , TriState.False)
            End If
            If Not IsDBNull(hidQtyinPack.Value) Then
                lblQtyinBox.InnerText = FormatNumber(Val(hidQtyinBox.Value), 0, , , TriState.False)
            Else
                lblQtyinBox.InnerText = FormatNumber(0, 0, , , TriState.False)
            End If
        End If
        ' A SlNo query value opens an existing issue. The hospital picker and stock panel are
        ' turned off, and LoadRepeater fills the read-only view and sets the buttons.
        If Not IsNothing(Request("SlNo")) Then

            If Request("SlNo").Trim.Length > 0 Then
                ddlHospital.Enabled = False
                DivStock.Visible = False
                LoadRepeater(Request("SlNo").Trim)
            End If
        End If
        ' status=Y in the query string stores Y in hidstatus and shows the status label. Any other
        ' value clears hidstatus and hides the label; with no status value both stay as they are.
        If Not IsNothing(Request("status")) Then
            If Request("status") = "Y" Then
                hidstatus.Value = Request("status").Trim
                lblstatus.Visible = True
            Else
                hidstatus.Value = ""
                lblstatus.Visible = False
            End If
        End If
        txtIssuedBy.Focus()
        ' Shows the next issue number for this store counter on every request, including when a
        ' saved issue is being viewed.
        SelectSlNo()

        '---------------Menu Rights Check------------------
        Dim oMenuRights As DataTable = (New MenuBLL).GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "PS", "S", "")
        ' Menu rights for the PS module are checked on every request, and each missing unique id
        ' turns off its button. If the result has no rows, print and delivery are disabled. A null
        ' result leaves the buttons as earlier steps set them.
        If Not IsNothing(oMenuRights) Then
            If oMenuRights.Rows.Count > 0 Then
                ' Without ALLOW_DELETE_DIRECTSTOREISSUE both Save and the cancel-entry button are
                ' disabled. Having the right enables nothing here.
                Dim intCount As Integer = oMenuRights.Select("[CMENU_UNIQUEID]='ALLOW_DELETE_DIRECTSTOREISSUE'").Count
                If intCount = 0 Then
                    btSave.Disabled = True
                    btnEntryCancel.Disabled = True
                End If
                Dim Count As Integer = oMenuRights.Select("[CMENU_UNIQUEID]='ALLOW_STOREISSUE_PRINT'").Count()
                If Count = 0 Then
                    btnPrint.Disabled = True
                End If

                ' The delivery challan button is hidden, not disabled, when its right is missing.
                Dim allowPrintDChellan As Integer = oMenuRights.Select("[CMENU_UNIQUEID]='ALLOW_STOREISSUE_PRINTDELIVERYCHELLAN'").Count()
                If allowPrintDChellan = 0 Then
                    btnDelivery.Visible = False
                End If
            Else
                btnPrint.Disabled = True
                btnDelivery.Disabled = True
            End If
        End If
        ' This runs after LoadRepeater and the rights checks, so on postbacks the size labels end
        ' with the posted hidden values, formatted with no decimals. Blank hidden values leave the
        ' labels as set above.
        If IsPostBack Then
            If hidQtyinBox.Value.Trim.Length > 0 Then
                lblQtyinBox.InnerText = FormatNumber(IIf(Not IsDBNull(hidQtyinBox.Value), hidQtyinBox.Value, ""), 0, , , TriState.False)
            End If
            If hidQtyinPack.Value.Trim.Length > 0 Then
                lblQtyinPack.InnerText = FormatNumber(IIf(Not IsDBNull(hidQtyinPack.Value), hidQtyinPack.Value, ""), 0, , , TriState.False)
            End If
        End If
        ' pageHeight() is queued on every request, and most handlers queue it again after their
        ' own messages.
        _genFun.RunScript(Me, "pageHeight();", True)

    End Sub
#End Region
#Region "LoadRights"
    ''' <summary>
    ''' Load user rights
    ''' </summary>
    Private Sub LoadRights()
        Dim oBLL As New MenuBLL
        Dim dtbInfo As New DataTable
        ' The user's menu rows are cached in ViewState("Rights"), and the three checks below
        ' filter that cached table.
        dtbInfo = oBLL.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "PS", "S", "")
        ViewState("Rights") = dtbInfo

        ' Save stays disabled in both branches; only the cancel-entry button depends on the delete
        ' right.
        If (CType(ViewState("Rights"), DataTable).Select("CMENU_UNIQUEID='ALLOW_DELETE_DIRECTSTOREISSUE'").Count > 0) Then
            btSave.Disabled = True
            btnEntryCancel.Disabled = False
        Else
            btSave.Disabled = True
            btnEntryCancel.Disabled = True
        End If

        ' Unlike Page_Load, these checks also enable print and delivery when the right is present.
        ' LoadRepeater relies on this after it loads a saved issue.
        If (CType(ViewState("Rights"), DataTable).Select("[CMENU_UNIQUEID]='ALLOW_STOREISSUE_PRINT'").Count > 0) Then
            btnPrint.Disabled = False
        Else
            btnPrint.Disabled = True
        End If
        If (CType(ViewState("Rights"), DataTable).Select("[CMENU_UNIQUEID]='ALLOW_STOREISSUE_PRINTDELIVERYCHELLAN'").Count > 0) Then
            btnDelivery.Disabled = False
        Else
            btnDelivery.Disabled = True
        End If

    End Sub
#End Region
#Region "Load Hospital"
    ''' <summary>
    ''' Loading Hospitals
    ''' </summary>
    Public Sub LoadHospital()
        Try
            Dim oHosp As New MultiHospitalBLL
            Dim Criteria1 As New Criteria
            ' Every multi-hospital row is listed, with MultiHospitalName as the text and MH_Code
            ' as the value, and the session hospital is preselected.
            ddlHospital.DataSource = oHosp.RetrieveAsDt(Criteria1)
            ddlHospital.DataTextField = "MultiHospitalName"
            ddlHospital.DataValueField = "MH_Code"
            ddlHospital.DataBind()
            ' Setting SelectedValue to a code that is not in the bound list throws, and the catch
            ' below only logs it and queues pageHeight.
            ddlHospital.SelectedValue = Session("HoCode")
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "pageHeight();", True)
        End Try
    End Sub
#End Region
#Region "Repeater Events"

    ''' <summary>
    ''' Handles the ItemCommand event of the RptDirectIssue control.
    ''' </summary>
    ''' <param name="source">The source of the event.</param>
    ''' <param name="e">The <see cref="System.Web.UI.WebControls.RepeaterCommandEventArgs" /> instance containing the event data.</param>
    Protected Sub RptDirectIssue_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles RptDirectIssue.ItemCommand
        Try

            Dim dr As DataRow
            Dim dt As New DataTable
            Dim exdate As Date
            Dim fexdt As Date
            Dim strPrate As String
            Dim MedStrips As Double = 0
            Dim Box As Double = 0
            Dim Unit As Double = 0
            ' A fresh table with the full set of grid columns is built for each command. The
            ' repeater's current items are copied into it, changed, and rebound, because between
            ' postbacks the grid exists only as the repeater's controls.
            dt.Columns.Add("IT_CODE")
            dt.Columns.Add("ITC_DESC")
            dt.Columns.Add("ITC_BATCH")
            dt.Columns.Add("BATCHVIEW")
            dt.Columns.Add("ITD_EXPDT")
            dt.Columns.Add("EXPIRYVIEW")
            dt.Columns.Add("ITN_QTY")
            dt.Columns.Add("SU_CODE")
            dt.Columns.Add("ITNBATCH_QTY")
            dt.Columns.Add("ITC_DOCTYPE")
            dt.Columns.Add("ITC_DOCNO")
            dt.Columns.Add("ITD_DOCDATE")
            dt.Columns.Add("ITC_SLNO")
            dt.Columns.Add("ITN_PRATE")
            dt.Columns.Add("ITN_PURTYPE")
            dt.Columns.Add("ITN_MRPTYPE")
            dt.Columns.Add("ITN_MRPRATE")
            dt.Columns.Add("ITN_STRIP")
            dt.Columns.Add("ITN_PACK")
            dt.Columns.Add("MCC_BATCHRQD")
            dt.Columns.Add("MCC_STOCKABLE")
            dt.Columns.Add("PDN_BARCODE")
            dt.Columns.Add("ITN_ORIGINALMRP")
            dt.Columns.Add("TX_CODE")
            dt.Columns.Add("ITN_QOH")
            dt.Columns.Add("SAVED")
            dt.Columns.Add("REMOVED")
            dt.Columns.Add("TXN_SALPER")
            dt.Columns.Add("BOXQTY")
            dt.Columns.Add("ItemSlno")
            dt.Columns.Add("Box")
            dt.Columns.Add("MedStrips")
            dt.Columns.Add("Unit")
            dt.Columns.Add("UnitQty")

            ' AddRow commits the footer entry, EditRow and DeleteRow act on the item whose
            ' ItemSlno is the command argument, and ClearTxt empties the footer. Any other command
            ' name does nothing.
            Select Case e.CommandName
                Case "AddRow"
                    ' AddRow checks in a fixed order and stops at the first failure with a warning
                    ' and focus on the field: issuer, outlet, item, batch, quantity, batch stock,
                    ' then expiry.
                    If txtIssuedBy.Value.Trim.Length = 0 Then
                        _genFun.RunScript(Me, "ShowError('Warning','Please Enter Issued By');", False)
                        txtIssuedBy.Focus()
                        Exit Sub
                    End If
                    ' The outlet needs both its hidden code and its visible text; either one blank
                    ' blocks the add.
                    If hidOutlet.Value.Trim.Length = 0 Or txtOutlet.Value.Trim.Length = 0 Then
                        _genFun.RunScript(Me, "ShowError('Warning','Select An Outlet');", False)
                        txtOutlet.Focus()
                        Exit Sub
                    End If
                    ' The footer is the repeater's last child control. FindControl on its first
                    ' child resolves footer fields through the footer item, which is their naming
                    ' container.
                    Dim item As Control = RptDirectIssue.Controls(RptDirectIssue.Controls.Count - 1).Controls(0)
                    If CType(item.FindControl("hidFooterItemCode"), HtmlInputHidden).Value.Trim.Length = 0 Then
                        _genFun.RunScript(Me, "ShowError('Warning','Item Name Cannot be Empty');", False)
                        _genFun.RunScript(Me, "pageHeight();", True)
                        CType(item.FindControl("txtFooterItemDesc"), HtmlInputText).Focus()
                        Exit Sub
                    End If
                    ' For items whose batch is not required (hidfooterbatchrqd N), any typed batch
                    ' name is rejected.
                    If CType(item.FindControl("hidfooterbatchrqd"), HtmlInputHidden).Value.Trim = "N" Then
                        If CType(item.FindControl("txtFooterBatchName"), HtmlInputText).Value.Trim.Length > 0 Then
                            _genFun.RunScript(Me, "ShowError('Warning','Invalid Batch');", False)
                            _genFun.RunScript(Me, "pageHeight();", True)
                            CType(item.FindControl("txtFooterBatchName"), HtmlInputText).Focus()
                            Exit Sub
                        End If
                    End If
                    ' When no batch is chosen but a quantity is, the entry is handed to batch
                    ' splitting. The queued script clicks btSplitByBatch, and its postback runs
                    ' btSplitByBatch_Click, which spreads the quantity over the available batches.
                    If CType(item.FindControl("hidFooterBatchCode"), HtmlInputHidden).Value.Trim.Length = 0 Or CType(item.FindControl("hidFooterBatchCodeView"), HtmlInputHidden).Value.Trim.Length = 0 Then
                        If CType(item.FindControl("txtFooterQty"), HtmlInputText).Value <> "" Then
                            If CType(item.FindControl("txtFooterQty"), HtmlInputText).Value.Trim.Length > 0 Then

                                _genFun.RunScript(Me, "$('#btSplitByBatch').trigger('click');", True)
                                Exit Sub
                            End If
                        Else
                            _genFun.RunScript(Me, "ShowError('Warning','Invalid Batch');", False)
                            _genFun.RunScript(Me, "pageHeight();", True)
                            CType(item.FindControl("txtFooterBatchName"), HtmlInputText).Focus()
                        End If
                    End If
                    ' Comparing the text with <= 0 converts it to a number, so zero and negative
                    ' quantities are rejected. A positive quantity with no batch code is again
                    ' sent to batch splitting.
                    If CType(item.FindControl("txtFooterQty"), HtmlInputText).Value <> "" Then
                        If CType(item.FindControl("txtFooterQty"), HtmlInputText).Value <= 0 Then
                            _genFun.RunScript(Me, "ShowError('Warning','Quantity cannot be Zero');", False)
                            _genFun.RunScript(Me, "pageHeight();", True)
                            CType(item.FindControl("txtFooterQty"), HtmlInputText).Focus()
                            Exit Sub
                        Else
                            If CType(item.FindControl("hidFooterBatchCode"), HtmlInputHidden).Value.Trim.Length = 0 Then
                                _genFun.RunScript(Me, "$('#btSplitByBatch').trigger('click');", True)
                                Exit Sub
                            End If
                        End If
                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','Quantity cannot be Zero');", False)
                        _genFun.RunScript(Me, "pageHeight();", True)
                        CType(item.FindControl("txtFooterQty"), HtmlInputText).Focus()

                    End If
                    ' A blank quantity stops the command here.
                    If CType(item.FindControl("txtFooterQty"), HtmlInputText).Value.Trim.Length <= 0 Then
                        _genFun.RunScript(Me, "ShowError('Warning','Quantity cannot be Empty');", False)
                        _genFun.RunScript(Me, "pageHeight();", True)
                        CType(item.FindControl("txtFooterQty"), HtmlInputText).Focus()
                        Exit Sub
                    End If
                    ' The chosen batch's stock as shown in txtFooterBatchQty. Val gives 0 for
                    ' blank text, so any positive quantity then fails the stock check below.
                    Dim bqty As Double = Val(CType(item.FindControl("txtFooterBatchQty"), HtmlInputText).Value)
                    ' The quantity counted in units, as below, against the batch's stock.
                    If Val(CType(item.FindControl("txtFooterQty"), HtmlInputText).Value) * If(CType(item.FindControl("hdnUnit"), HtmlInputHidden).Value = "S", Val(CType(item.FindControl("hdnMedStrips"), HtmlInputHidden).Value), If(CType(item.FindControl("hdnUnit"), HtmlInputHidden).Value = "B", Val(CType(item.FindControl("hdnBox"), HtmlInputHidden).Value), 1)) > bqty Then
                        ' For example, 3 boxes of 10 need 30 units; against a batch holding 25,
                        ' this warning is shown and nothing is added.
                        _genFun.RunScript(Me, "ShowError('Warning','Insufficient Quantity on Batch');", False)
                        _genFun.RunScript(Me, "pageHeight();", True)
                        CType(item.FindControl("txtFooterQty"), HtmlInputText).Focus()
                        Exit Sub
                    Else
                        ' The footer expiry is parsed from dd/MM/yyyy. A batch whose expiry is
                        ' before today is refused; one that expires today passes, because the test
                        ' is strictly less than.
                        _genFun.ConvertToDate(CType(item.FindControl("hidFooterExpDate"), HtmlInputHidden).Value.Trim, fexdt, "dd/MM/yyyy")
                        _genFun.ConvertToDate(Date.Now.Date, exdate, "dd/MM/yyyy")
                        Dim Isdate As Integer = Date.Compare(exdate, fexdt)
                        If fexdt < Date.Now.Date Then
                            _genFun.RunScript(Me, "ShowError('Warning','Item Already Expired');", False)
                            _genFun.RunScript(Me, "pageHeight();", True)
                            CType(item.FindControl("txtFooterExpDate"), HtmlInputText).Focus()
                            Exit Sub
                        End If

                        ' Box and MedStrips are the units per box and per pack for the item. CDbl
                        ' throws on blank text, which ends in the catch with the add-failed
                        ' message.
                        Box = CDbl(CType(item.FindControl("hdnBox"), HtmlInputHidden).Value)
                        MedStrips = CDbl(CType(item.FindControl("hdnMedStrips"), HtmlInputHidden).Value)
                        Unit = CDbl(CType(item.FindControl("txtFooterQty"), HtmlInputText).Value)
                        ' hdnUnitQty holds the quantity in single units, which the totals and the
                        ' save use. For example, 4 in unit S with 10 per pack gives 40, 2 in unit
                        ' B with 100 per box gives 200, and unit N keeps 4 as 4.
                        If CType(item.FindControl("hdnUnit"), HtmlInputHidden).Value = "N" Then
                            CType(item.FindControl("hdnUnitQty"), HtmlInputHidden).Value = Unit
                        ElseIf CType(item.FindControl("hdnUnit"), HtmlInputHidden).Value = "S" Then
                            CType(item.FindControl("hdnUnitQty"), HtmlInputHidden).Value = (Unit * MedStrips)
                        ElseIf CType(item.FindControl("hdnUnit"), HtmlInputHidden).Value = "B" Then
                            CType(item.FindControl("hdnUnitQty"), HtmlInputHidden).Value = (Unit * Box)
                        Else
                            ' An unknown unit code means no unit was picked, so nothing is added.
                            _genFun.RunScript(Me, "ShowError('Warning','Enter Qty');", False)
                            CType(item.FindControl("txtFooterQty"), HtmlInputText).Focus()
                            Exit Sub
                        End If

                    End If
                    item = Nothing


                    ' Every current grid item is copied into dt, so the new or edited entry can be
                    ' merged and the whole grid rebound from one table.
                    For J As Integer = 0 To RptDirectIssue.Items.Count - 1
                        With RptDirectIssue
                            dr = dt.NewRow
                            dr("IT_CODE") = CType(.Items(J).FindControl("hiditemitcode"), HtmlInputHidden).Value
                            dr("ITC_DESC") = CType(.Items(J).FindControl("hiditemitcdesc"), HtmlInputHidden).Value
                            dr("ITC_BATCH") = CType(.Items(J).FindControl("hiditembatchno"), HtmlInputHidden).Value
                            dr("BATCHVIEW") = CType(.Items(J).FindControl("hidbatchview"), HtmlInputHidden).Value
                            dr("ITD_EXPDT") = CType(.Items(J).FindControl("hiditemexpdt"), HtmlInputHidden).Value
                            dr("EXPIRYVIEW") = CType(.Items(J).FindControl("hidexpiryview"), HtmlInputHidden).Value
                            dr("ITN_QTY") = CType(.Items(J).FindControl("hiditemqty"), HtmlInputHidden).Value
                            dr("SU_CODE") = CType(.Items(J).FindControl("hiditemsucode"), HtmlInputHidden).Value
                            dr("ITNBATCH_QTY") = CType(.Items(J).FindControl("hiditembatchqty"), HtmlInputHidden).Value
                            dr("ITC_DOCTYPE") = CType(.Items(J).FindControl("hiditemdoctype"), HtmlInputHidden).Value
                            dr("ITC_DOCNO") = CType(.Items(J).FindControl("hiditemdocno"), HtmlInputHidden).Value
                            dr("ITD_DOCDATE") = CType(.Items(J).FindControl("hiditemdocdt"), HtmlInputHidden).Value
                            dr("ITC_SLNO") = CType(.Items(J).FindControl("hiditemitcslno"), HtmlInputHidden).Value
                            dr("ITN_PRATE") = CType(.Items(J).FindControl("hiditemprate"), HtmlInputHidden).Value
                            dr("ITN_PURTYPE") = CType(.Items(J).FindControl("hiditempurtype"), HtmlInputHidden).Value
                            dr("ITN_MRPTYPE") = CType(.Items(J).FindControl("hiditemmrptype"), HtmlInputHidden).Value
                            dr("ITN_MRPRATE") = CType(.Items(J).FindControl("hiditemmrprate"), HtmlInputHidden).Value
                            dr("ITN_STRIP") = CType(.Items(J).FindControl("hiditemitnstrip"), HtmlInputHidden).Value
                            dr("ITN_PACK") = CType(.Items(J).FindControl("hiditemitnbox"), HtmlInputHidden).Value
                            dr("MCC_BATCHRQD") = CType(.Items(J).FindControl("hiditembatchrqd"), HtmlInputHidden).Value
                            dr("MCC_STOCKABLE") = CType(.Items(J).FindControl("hiditemstockable"), HtmlInputHidden).Value
                            dr("PDN_BARCODE") = CType(.Items(J).FindControl("hiditembarcode"), HtmlInputHidden).Value
                            dr("ITN_ORIGINALMRP") = CType(.Items(J).FindControl("hiditemorigmrp"), HtmlInputHidden).Value
                            dr("TX_CODE") = CType(.Items(J).FindControl("hiditemtxcode"), HtmlInputHidden).Value
                            dr("ITN_QOH") = CType(.Items(J).FindControl("hiditemPQoh"), HtmlInputHidden).Value
                            dr("SAVED") = CType(.Items(J).FindControl("hidSaved"), HtmlInputHidden).Value
                            dr("REMOVED") = CType(.Items(J).FindControl("hidRemoved"), HtmlInputHidden).Value
                            dr("TXN_SALPER") = CType(.Items(J).FindControl("hidTxnsalper"), HtmlInputHidden).Value
                            dr("ItemSlno") = CType(.Items(J).FindControl("hidItemSlno"), HtmlInputHidden).Value
                            dr("Box") = CType(.Items(J).FindControl("hdnMedBoxQty"), HtmlInputHidden).Value
                            dr("MedStrips") = CType(.Items(J).FindControl("hdnMedStripQty"), HtmlInputHidden).Value
                            dr("Unit") = CType(.Items(J).FindControl("hdnMedUnit"), HtmlInputHidden).Value
                            dr("UnitQty") = CType(.Items(J).FindControl("hdnMedUnitQty"), HtmlInputHidden).Value
                            dt.Rows.Add(dr)
                        End With
                    Next  'End of Repeater For loop
                    Dim content As Control = RptDirectIssue.Controls(RptDirectIssue.Controls.Count - 1).Controls(0)
                    ' In edit mode (hdnMode E, set by EditRow), if the footer's ItemSlno is
                    ' already in the grid, that row is reused and the fields below overwrite it in
                    ' place. The mode is cleared so the next add creates a new row.
                    If Not dt.Select("ItemSlno='" & CType(content.FindControl("hidfootitemslno"), HtmlInputHidden).Value & "'").Count = 0 And hdnMode.Value = "E" Then
                        hdnMode.Value = ""

                        dr = dt.Select("ItemSlno='" & CType(content.FindControl("hidfootitemslno"), HtmlInputHidden).Value & "'").FirstOrDefault()
                    Else
                        ' For a new row, the batch key is document type, document number, document
                        ' serial and item code. A grid row with the same four values means the
                        ' batch is already listed, and the add is refused.
                        If dt.Select("ITC_DOCTYPE='" & CType(content.FindControl("hidfooterdoctype"), HtmlInputHidden).Value & "' AND [ITC_DOCNO]='" & CType(content.FindControl("hidfooterdocno"), HtmlInputHidden).Value & _
                           "' AND [ITC_SLNO]='" & CType(content.FindControl("hidfooteritcslno"), HtmlInputHidden).Value & "' AND [IT_CODE]='" & CType(content.FindControl("hidFooterItemCode"), HtmlInputHidden).Value & "' ").Count = 0 Then

                            dr = dt.NewRow
                            ' New rows start unsaved and not removed. ItemDataBound and the totals
                            ' both rely on these flags.
                            dr("SAVED") = 0
                            dr("REMOVED") = 0
                        Else

                            _genFun.RunScript(Me, "ShowError('Warning','Batch Already added');", False)
                            CType(content.FindControl("txtFooterBatchName"), HtmlInputText).Focus()
                            _genFun.RunScript(Me, "pageHeight();", True)
                            Exit Sub
                        End If


                    End If
                    ' The footer values are written into dr whether it is a new row or the edited
                    ' one.
                    dr("IT_CODE") = CType(content.FindControl("hidFooterItemCode"), HtmlInputHidden).Value
                    dr("ITC_DESC") = CType(content.FindControl("txtFooterItemDesc"), HtmlInputText).Value
                    dr("ITC_BATCH") = CType(content.FindControl("hidFooterBatchCode"), HtmlInputHidden).Value
                    dr("BATCHVIEW") = CType(content.FindControl("txtFooterBatchName"), HtmlInputText).Value
                    dr("ITD_EXPDT") = CType(content.FindControl("hidFooterExpDate"), HtmlInputHidden).Value
                    dr("EXPIRYVIEW") = CType(content.FindControl("txtFooterExpDate"), HtmlInputText).Value
                    dr("ITN_QTY") = CType(content.FindControl("txtFooterQty"), HtmlInputText).Value
                    dr("SU_CODE") = CType(content.FindControl("hidfootersucode"), HtmlInputHidden).Value
                    dr("ITNBATCH_QTY") = CType(content.FindControl("hidfooterbatchqty"), HtmlInputHidden).Value
                    dr("ITC_DOCTYPE") = CType(content.FindControl("hidfooterdoctype"), HtmlInputHidden).Value
                    dr("ITC_DOCNO") = CType(content.FindControl("hidfooterdocno"), HtmlInputHidden).Value
                    dr("ITD_DOCDATE") = CType(content.FindControl("hidfooterdocdt"), HtmlInputHidden).Value
                    dr("ITC_SLNO") = CType(content.FindControl("hidfooteritcslno"), HtmlInputHidden).Value
                    dr("ITN_PRATE") = CType(content.FindControl("hidfooterprate"), HtmlInputHidden).Value
                    dr("ITN_PURTYPE") = CType(content.FindControl("hidfooterpurtype"), HtmlInputHidden).Value
                    dr("ITN_MRPTYPE") = CType(content.FindControl("hidfootermrptype"), HtmlInputHidden).Value
                    dr("ITN_MRPRATE") = CType(content.FindControl("hidfootermrprate"), HtmlInputHidden).Value
                    dr("ITN_STRIP") = CType(content.FindControl("hidfooteritnstrip"), HtmlInputHidden).Value
                    dr("ITN_PACK") = CType(content.FindControl("hidfooteritnbox"), HtmlInputHidden).Value
                    dr("MCC_BATCHRQD") = CType(content.FindControl("hidfooterbatchrqd"), HtmlInputHidden).Value
                    dr("MCC_STOCKABLE") = CType(content.FindControl("hidfooterstockable"), HtmlInputHidden).Value
                    dr("PDN_BARCODE") = CType(content.FindControl("hidfooterbarcode"), HtmlInputHidden).Value
                    dr("ITN_ORIGINALMRP") = CType(content.FindControl("hidfooterorigmrp"), HtmlInputHidden).Value
                    dr("TX_CODE") = CType(content.FindControl("hidfootertxcode"), HtmlInputHidden).Value
                    dr("ITN_QOH") = CType(content.FindControl("hidfooterPQoh"), HtmlInputHidden).Value
                    dr("TXN_SALPER") = CType(content.FindControl("hidfootsalper"), HtmlInputHidden).Value
                    dr("Box") = CType(content.FindControl("hdnBox"), HtmlInputHidden).Value
                    dr("MedStrips") = CType(content.FindControl("hdnMedStrips"), HtmlInputHidden).Value
                    dr("Unit") = CType(content.FindControl("hdnUnit"), HtmlInputHidden).Value
                    dr("UnitQty") = CType(content.FindControl("hdnUnitQty"), HtmlInputHidden).Value

                    ' In edit mode dr is already in dt and now carries the footer's key, so this
                    ' select finds it and the row is not added a second time. A new row has no
                    ' match and is appended.
                    If dt.Select("ITC_DOCTYPE='" & CType(content.FindControl("hidfooterdoctype"), HtmlInputHidden).Value & "' AND [ITC_DOCNO]='" & CType(content.FindControl("hidfooterdocno"), HtmlInputHidden).Value & _
                                "' AND [ITC_SLNO]='" & CType(content.FindControl("hidfooteritcslno"), HtmlInputHidden).Value & "' AND [IT_CODE]='" & CType(content.FindControl("hidFooterItemCode"), HtmlInputHidden).Value & "' ").Count = 0 Then

                        dt.Rows.Add(dr)
                    End If
                    content = Nothing

                    dt.AcceptChanges()
                    ' Rebinding recreates every item and the footer from dt, and that is how the
                    ' footer entry is emptied after a successful add.
                    RptDirectIssue.DataSource = dt
                    RptDirectIssue.DataBind()

                    Dim strSelQty As String
                    Dim totAmount As Double = 0
                    Dim netamount As Double = 0
                    Dim totqty As Double = 0
                    'Tax variables
                    Dim lblTaxTotal As Double = 0
                    ' Totals skip rows flagged REMOVED. Each operand is rounded through
                    ' FormatNumber and the text converted back for the product. For example, with
                    ' AmountOn P and 2 decimals, UnitQty 30 at purchase rate 2.5 adds 75.00. With
                    ' any other AmountOn, the MRP rate is used and rounded with QtyDecimal.
                    For Each dr1 As DataRow In dt.Select("[REMOVED]<>1")
                        If AmountOn = "P" Then
                            ' The running total is re-rounded to HonAmtDecimal before each
                            ' addition.
                            totAmount = FormatNumber(totAmount, HonAmtDecimal, , , TriState.True)
                            strSelQty = FormatNumber(CDbl(dr1("UnitQty")), QtyDecimal, , , TriState.True)
                            strPrate = FormatNumber(CDbl(dr1("ITN_PRATE")), InveDecimal, , , TriState.True)
                            totAmount = totAmount + (strSelQty * strPrate)
                        Else
                            totAmount = totAmount + (FormatNumber(CDbl(dr1("UnitQty")), QtyDecimal, , , TriState.True) * FormatNumber(CDbl(dr1("ITN_MRPRATE")), QtyDecimal, , , TriState.True))
                        End If
                        ' The total issued quantity is the sum of single-unit quantities, shown
                        ' with no decimals.
                        totqty = totqty + CDbl(dr1("UnitQty"))
                    Next
                    netamount = totAmount + lblTaxTotal
                    totAmount = FormatNumber(totAmount, QtyDecimal, , , TriState.True)
                    ' btSavenew_Click later parses this label text into SIN_AMOUNT, so the amount
                    ' on display is the amount that gets saved.
                    lblamount.InnerText = FormatNumber(totAmount, QtyDecimal, , , TriState.True)

                    lbltotissue.InnerText = FormatNumber(totqty, 0, , , TriState.True)
                    Dim item1 As Control = RptDirectIssue.Controls(RptDirectIssue.Controls.Count - 1).Controls(0)
                    CType(item1.FindControl("txtFooterItemDesc"), HtmlInputText).Focus()
                    item1 = Nothing
                    ' The pack and box labels and their hidden copies go back to 0, so the next
                    ' Page_Load does not restore the previous item's sizes.
                    lblQtyinPack.InnerText = FormatNumber(CDbl("0"), 0, , , TriState.False)
                    lblQtyinBox.InnerText = FormatNumber(CDbl("0"), 0, , , TriState.False)
                    hidQtyinBox.Value = "0"
                    hidQtyinPack.Value = "0"
                Case "EditRow"
                    ' E tells the next AddRow to overwrite the row whose ItemSlno is left in
                    ' hidfootitemslno, instead of appending a new one.
                    hdnMode.Value = "E"

                    With (RptDirectIssue)
                        ' dt is not used by EditRow; it only moves values from the chosen item
                        ' into the footer controls.
                        dt.Clear()
                        For i As Integer = 0 To RptDirectIssue.Items.Count - 1
                            ' Finds the item whose ItemSlno matches the command argument and
                            ' copies all of its values into the footer, both the hidden codes and
                            ' the visible text.
                            If e.CommandArgument = CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value Then
                                Dim item As Control = RptDirectIssue.Controls(RptDirectIssue.Controls.Count - 1).Controls(0)
                                CType(item.FindControl("hidFooterItemCode"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hiditemitcode"), HtmlInputHidden).Value
                                CType(item.FindControl("txtFooterItemDesc"), HtmlInputText).Value = CType(RptDirectIssue.Items(i).FindControl("hiditemitcdesc"), HtmlInputHidden).Value
                                CType(item.FindControl("txtFooterBatchName"), HtmlInputText).Value = CType(RptDirectIssue.Items(i).FindControl("hidbatchview"), HtmlInputHidden).Value
                                CType(item.FindControl("hidFooterBatchCodeView"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hiditembatchno"), HtmlInputHidden).Value
                                CType(item.FindControl("hidFooterBatchCode"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hiditembatchno"), HtmlInputHidden).Value
                                CType(item.FindControl("txtFooterExpDate"), HtmlInputText).Value = CType(RptDirectIssue.Items(i).FindControl("hidexpiryview"), HtmlInputHidden).Value
                                CType(item.FindControl("hidFooterExpDate"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hiditemexpdt"), HtmlInputHidden).Value
                                CType(item.FindControl("txtFooterQty"), HtmlInputText).Value = CType(RptDirectIssue.Items(i).FindControl("hiditemqty"), HtmlInputHidden).Value
                                CType(item.FindControl("hidfootersucode"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hiditemsucode"), HtmlInputHidden).Value
                                CType(item.FindControl("hidfooterbatchqty"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hiditembatchqty"), HtmlInputHidden).Value
                                CType(item.FindControl("txtFooterBatchQty"), HtmlInputText).Value = CType(RptDirectIssue.Items(i).FindControl("hiditembatchqty"), HtmlInputHidden).Value
                                CType(item.FindControl("hidfooterdoctype"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hiditemdoctype"), HtmlInputHidden).Value
                                CType(item.FindControl("hidfooterdocno"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hiditemdocno"), HtmlInputHidden).Value
                                CType(item.FindControl("hidfooterdocdt"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hiditemdocdt"), HtmlInputHidden).Value
                                CType(item.FindControl("hidfooteritcslno"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hiditemitcslno"), HtmlInputHidden).Value
                                CType(item.FindControl("hidfooterprate"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hiditemprate"), HtmlInputHidden).Value
                                CType(item.FindControl("txtFooterPurRate"), HtmlInputText).Value = CType(RptDirectIssue.Items(i).FindControl("hiditemprate"), HtmlInputHidden).Value
                                CType(item.FindControl("hidfooterpurtype"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hiditempurtype"), HtmlInputHidden).Value
                                CType(item.FindControl("hidfootermrptype"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hiditemmrptype"), HtmlInputHidden).Value
                                CType(item.FindControl("hidfootermrprate"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hiditemmrprate"), HtmlInputHidden).Value
                                CType(item.FindControl("txtFooterMrpRate"), HtmlInputText).Value = CType(RptDirectIssue.Items(i).FindControl("hiditemmrprate"), HtmlInputHidden).Value

                                CType(item.FindControl("hidfooteritnstrip"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hiditemitnstrip"), HtmlInputHidden).Value
                                CType(item.FindControl("hidfooteritnbox"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hiditemitnbox"), HtmlInputHidden).Value
                                CType(item.FindControl("hidfooterbatchrqd"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hiditembatchrqd"), HtmlInputHidden).Value
                                CType(item.FindControl("hidfooterstockable"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hiditemstockable"), HtmlInputHidden).Value
                                CType(item.FindControl("hidfooterbarcode"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hiditembarcode"), HtmlInputHidden).Value
                                CType(item.FindControl("hidfooterorigmrp"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hiditemorigmrp"), HtmlInputHidden).Value
                                CType(item.FindControl("txtFooterOrigMrp"), HtmlInputText).Value = CType(RptDirectIssue.Items(i).FindControl("hiditemorigmrp"), HtmlInputHidden).Value

                                CType(item.FindControl("hidfootertxcode"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hiditemtxcode"), HtmlInputHidden).Value
                                CType(item.FindControl("hidfooterPQoh"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hiditemPQoh"), HtmlInputHidden).Value
                                ' The item's own ItemSlno goes into the footer, and that value is
                                ' how AddRow in edit mode finds the row to overwrite.
                                CType(item.FindControl("hidfootitemslno"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                                CType(item.FindControl("hidfootsalper"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hidTxnsalper"), HtmlInputHidden).Value
                                CType(item.FindControl("hdnBox"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hdnMedBoxQty"), HtmlInputHidden).Value
                                CType(item.FindControl("hdnMedStrips"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hdnMedStripQty"), HtmlInputHidden).Value
                                CType(item.FindControl("hdnUnit"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hdnMedUnit"), HtmlInputHidden).Value
                                ' Sel_Unit indexes follow the footer list order: No. (N), Pack
                                ' (S), Box (B). Any other unit code leaves the selection as it is.
                                If CType(item.FindControl("hdnUnit"), HtmlInputHidden).Value = "N" Then
                                    CType(item.FindControl("Sel_Unit"), HtmlSelect).SelectedIndex = 0
                                ElseIf CType(item.FindControl("hdnUnit"), HtmlInputHidden).Value = "S" Then
                                    CType(item.FindControl("Sel_Unit"), HtmlSelect).SelectedIndex = 1
                                ElseIf CType(item.FindControl("hdnUnit"), HtmlInputHidden).Value = "B" Then
                                    CType(item.FindControl("Sel_Unit"), HtmlSelect).SelectedIndex = 2
                                End If
                                CType(item.FindControl("hdnUnitQty"), HtmlInputHidden).Value = CType(RptDirectIssue.Items(i).FindControl("hdnMedUnitQty"), HtmlInputHidden).Value
                                CType(item.FindControl("txtUOM"), HtmlInputText).Value = CType(RptDirectIssue.Items(i).FindControl("hdnMedUnitQty"), HtmlInputHidden).Value
                                ' The box size is units per pack times packs per box; for example,
                                ' ITN_STRIP 10 and ITN_PACK 5 give 50. The hidden copies let
                                ' Page_Load show both sizes again on later postbacks.
                                lblQtyinBox.InnerText = (Val(CType(item.FindControl("hidfooteritnstrip"), HtmlInputHidden).Value)) * (Val(CType(item.FindControl("hidfooteritnbox"), HtmlInputHidden).Value))
                                lblQtyinPack.InnerText = CType(item.FindControl("hidfooteritnstrip"), HtmlInputHidden).Value
                                hidQtyinBox.Value = (Val(CType(item.FindControl("hidfooteritnstrip"), HtmlInputHidden).Value)) * (Val(CType(item.FindControl("hidfooteritnbox"), HtmlInputHidden).Value))
                                hidQtyinPack.Value = CType(item.FindControl("hidfooteritnstrip"), HtmlInputHidden).Value
                                item = Nothing
                            End If
                        Next
                    End With

                    _genFun.RunScript(Me, "CheckDecimalPlaces();", False)
                    _genFun.RunScript(Me, "pageHeight();", True)
                Case "DeleteRow"
                    With (RptDirectIssue)
                        dt.Clear()
                        For i As Integer = 0 To RptDirectIssue.Items.Count - 1
                            ' A row is kept unless it is the clicked one; a saved row is kept even
                            ' when it is the one clicked. An unsaved clicked row is dropped from
                            ' the grid entirely.
                            If e.CommandArgument <> CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value Or CDbl(CType(.Items(i).FindControl("hidSaved"), HtmlInputHidden).Value) = 1 Then
                                dr = dt.NewRow
                                dr("IT_CODE") = CType(.Items(i).FindControl("hiditemitcode"), HtmlInputHidden).Value
                                dr("ITC_DESC") = CType(.Items(i).FindControl("hiditemitcdesc"), HtmlInputHidden).Value
                                dr("ITC_BATCH") = CType(.Items(i).FindControl("hiditembatchno"), HtmlInputHidden).Value
                                dr("BATCHVIEW") = CType(.Items(i).FindControl("hidbatchview"), HtmlInputHidden).Value
                                dr("ITD_EXPDT") = CType(.Items(i).FindControl("hiditemexpdt"), HtmlInputHidden).Value
                                dr("EXPIRYVIEW") = CType(.Items(i).FindControl("hidexpiryview"), HtmlInputHidden).Value
                                dr("ITN_QTY") = CType(.Items(i).FindControl("hiditemqty"), HtmlInputHidden).Value
                                dr("SU_CODE") = CType(.Items(i).FindControl("hiditemsucode"), HtmlInputHidden).Value
                                dr("ITNBATCH_QTY") = CType(.Items(i).FindControl("hiditembatchqty"), HtmlInputHidden).Value
                                dr("ITC_DOCTYPE") = CType(.Items(i).FindControl("hiditemdoctype"), HtmlInputHidden).Value
                                dr("ITC_DOCNO") = CType(.Items(i).FindControl("hiditemdocno"), HtmlInputHidden).Value
                                dr("ITD_DOCDATE") = CType(.Items(i).FindControl("hiditemdocdt"), HtmlInputHidden).Value
                                dr("ITC_SLNO") = CType(.Items(i).FindControl("hiditemitcslno"), HtmlInputHidden).Value
                                dr("ITN_PRATE") = CType(.Items(i).FindControl("hiditemprate"), HtmlInputHidden).Value
                                dr("ITN_PURTYPE") = CType(.Items(i).FindControl("hiditempurtype"), HtmlInputHidden).Value
                                dr("ITN_MRPTYPE") = CType(.Items(i).FindControl("hiditemmrptype"), HtmlInputHidden).Value
                                dr("ITN_MRPRATE") = CType(.Items(i).FindControl("hiditemmrprate"), HtmlInputHidden).Value
                                dr("ITN_STRIP") = CType(.Items(i).FindControl("hiditemitnstrip"), HtmlInputHidden).Value
                                dr("ITN_PACK") = CType(.Items(i).FindControl("hiditemitnbox"), HtmlInputHidden).Value
                                dr("MCC_BATCHRQD") = CType(.Items(i).FindControl("hiditembatchrqd"), HtmlInputHidden).Value
                                dr("MCC_STOCKABLE") = CType(.Items(i).FindControl("hiditemstockable"), HtmlInputHidden).Value
                                dr("PDN_BARCODE") = CType(.Items(i).FindControl("hiditembarcode"), HtmlInputHidden).Value
                                dr("ITN_ORIGINALMRP") = CType(.Items(i).FindControl("hiditemorigmrp"), HtmlInputHidden).Value
                                dr("TX_CODE") = CType(.Items(i).FindControl("hiditemtxcode"), HtmlInputHidden).Value
                                dr("ITN_QOH") = CType(.Items(i).FindControl("hiditemPQoh"), HtmlInputHidden).Value
                                dr("SAVED") = CType(.Items(i).FindControl("hidSaved"), HtmlInputHidden).Value
                                ' Kept rows that are the clicked one or are saved get REMOVED 1,
                                ' which hides them in ItemDataBound and leaves them out of the
                                ' totals. Other rows keep their posted REMOVED flag.
                                If e.CommandArgument = CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value Or CDbl(CType(.Items(i).FindControl("hidSaved"), HtmlInputHidden).Value) = 1 Then
                                    dr("REMOVED") = 1
                                Else
                                    dr("REMOVED") = CType(.Items(i).FindControl("hidRemoved"), HtmlInputHidden).Value
                                End If
                                dr("ItemSlno") = CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                                dr("TXN_SALPER") = CType(.Items(i).FindControl("hidTxnsalper"), HtmlInputHidden).Value
                                dr("Box") = CType(.Items(i).FindControl("hdnMedBoxQty"), HtmlInputHidden).Value
                                dr("MedStrips") = CType(.Items(i).FindControl("hdnMedStripQty"), HtmlInputHidden).Value
                                dr("Unit") = CType(.Items(i).FindControl("hdnMedUnit"), HtmlInputHidden).Value
                                dr("UnitQty") = CType(.Items(i).FindControl("hdnMedUnitQty"), HtmlInputHidden).Value
                                dt.Rows.Add(dr)
                            End If
                        Next
                        dt.AcceptChanges()
                        RptDirectIssue.DataSource = dt
                        RptDirectIssue.DataBind()
                        ' Amount and quantity totals are recomputed over the rows that are not
                        ' flagged removed, with the same rounding rules as AddRow.
                        Dim totAmount As Double = 0
                        Dim netamount As Double = 0
                        Dim totqty As Double = 0
                        'Tax variables
                        Dim lblTaxTotal As Double = 0
                        For Each dr1 As DataRow In dt.Select("[REMOVED]<>1")
                            If AmountOn = "P" Then
                                totAmount = FormatNumber(totAmount, HonAmtDecimal, , , TriState.True)
                                totAmount = totAmount + (FormatNumber(CDbl(dr1("UnitQty")), QtyDecimal, , , TriState.True) * FormatNumber(CDbl(dr1("ITN_PRATE")), InveDecimal, , , TriState.True))
                            Else
                                totAmount = totAmount + (FormatNumber(CDbl(dr1("UnitQty")), QtyDecimal, , , TriState.True) * FormatNumber(CDbl(dr1("ITN_MRPRATE")), QtyDecimal, , , TriState.True))
                            End If
                            totqty = totqty + CDbl(dr1("UnitQty"))
                        Next
                        netamount = totAmount + lblTaxTotal
                        lblamount.InnerText = FormatNumber(totAmount, QtyDecimal, , , TriState.True)
                        lbltotissue.InnerText = FormatNumber(totqty, 0, , , TriState.True)
                    End With
                Case "ClearTxt"

                    ' Every footer input and hidden value is emptied and the pack and box sizes
                    ' are zeroed. The grid rows are not touched and no rebind happens.
                    Dim item As Control = RptDirectIssue.Controls(RptDirectIssue.Controls.Count - 1).Controls(0)
                    CType(item.FindControl("hidFooterItemCode"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("txtFooterItemDesc"), HtmlInputText).Value = String.Empty
                    CType(item.FindControl("txtFooterBatchName"), HtmlInputText).Value = String.Empty
                    CType(item.FindControl("hidFooterBatchCode"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("txtFooterExpDate"), HtmlInputText).Value = String.Empty
                    CType(item.FindControl("hidFooterExpDate"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("txtFooterQty"), HtmlInputText).Value = String.Empty
                    CType(item.FindControl("hidfootersucode"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("hidfooterbatchqty"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("hidfooterdoctype"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("hidfooterdocno"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("hidfooterdocdt"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("hidfooteritcslno"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("hidfooterprate"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("hidfooterpurtype"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("hidfootermrptype"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("hidfootermrprate"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("hidfooteritnstrip"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("hidfooteritnbox"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("hidfooterbatchrqd"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("hidfooterstockable"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("hidfooterbarcode"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("hidfooterorigmrp"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("hidfootertxcode"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("hidfooterPQoh"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("hidfootitemslno"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("hidfootsalper"), HtmlInputHidden).Value = String.Empty
                    CType(item.FindControl("txtFooterBatchQty"), HtmlInputText).Value = String.Empty
                    CType(item.FindControl("txtFooterMrpRate"), HtmlInputText).Value = String.Empty
                    CType(item.FindControl("txtFooterPurRate"), HtmlInputText).Value = String.Empty
                    CType(item.FindControl("txtFooterOrigMrp"), HtmlInputText).Value = String.Empty
                    CType(item.FindControl("txtUOM"), HtmlInputText).Value = String.Empty
                    CType(item.FindControl("hdnBox"), HtmlInputHidden).Value = ""
                    CType(item.FindControl("hdnMedStrips"), HtmlInputHidden).Value = ""
                    CType(item.FindControl("hdnUnit"), HtmlInputHidden).Value = ""
                    CType(item.FindControl("hdnUnitQty"), HtmlInputHidden).Value = ""
                    item = Nothing
                    lblQtyinBox.InnerText = "0"
                    lblQtyinPack.InnerText = "0"
                    hidQtyinBox.Value = "0"
                    hidQtyinPack.Value = "0"
            End Select
        Catch ex As Exception
            ' Any exception in a command is logged with the method name and URL, and the user sees
            ' a generic add-failed message.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "pageHeight();", True)
            _genFun.RunScript(Me, "ShowError('Error','Failed To Add Data ');", False)
        End Try

    End Sub
#End Region

#Region "RptDirectIssue_ItemDataBound"
    ''' <summary>
    ''' RptDirectIssue_ItemDataBound
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.Web.UI.WebControls.RepeaterItemEventArgs" /> instance containing the event data.</param>
    Protected Sub RptDirectIssue_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles RptDirectIssue.ItemDataBound
        ' Rows flagged REMOVED stay in the bound data, but their items are not rendered. CDbl
        ' needs a numeric flag; rows built by AddRow and SplitItemToDiffBatch start with 0.
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            If CDbl(CType(e.Item.FindControl("hidRemoved"), HtmlInputHidden).Value) = 1 Then
                e.Item.Visible = False
            End If
        ElseIf e.Item.ItemType = ListItemType.Footer AndAlso CType(e.Item.FindControl("Sel_Unit"), HtmlSelect).Items.Count = 0 Then
            ' Mono's HtmlSelect empties its items on DataBind (ASP.NET keeps them): put No./Pack/Box back.
            CType(e.Item.FindControl("Sel_Unit"), HtmlSelect).Items.AddRange({New ListItem("No.", "N"), New ListItem("Pack", "S"), New ListItem("Box", "B")})
        End If
    End Sub
#End Region

#Region "Page Events"
    ''' <summary>
    ''' Handles the Click event of the btSavenew control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    Protected Sub btSavenew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSavenew.Click
        Try
            ' Nothing is built or sent unless ValidateControls passes, and that method shows its
            ' own warning.
            If ValidateControls() = True Then
                Dim oMaster As New StoreIssueMasterDto
                Dim oDetails As StoreIssueDetailDTO
                Dim SicSlno As Object

                Dim oListDetails As New List(Of StoreIssueDetailDTO)
                With oMaster
                    .MultiHospitalCode = Session("HoCode")
                    .UserCode = Session("UserCode")
                    .SIC_RECVDBY = txtReceivedBy.Value
                    ' IsDBNull on the posted text is False, so the manual indent number is passed
                    ' as typed.
                    .SIC_MANINNO = IIf(IsDBNull(txtManIndentNo.Value), "", txtManIndentNo.Value)
                    .SIC_ISSUEDBY = txtIssuedBy.Value
                    ' SID_DATE is parsed back from the displayed issue date, so it follows
                    ' whatever Page_Load or LoadRepeater last put there.
                    _genFun.ConvertToDate(Div_Issue_Date.InnerText(), .SID_DATE, "dd/MM/yyyy") '---for java script calender
                    ' With acknowledgement required, the issue is saved with SIC_MARK N; otherwise
                    ' it is saved with Y.
                    If AckRqd = "Y" Then
                        .SIC_MARK = "N"
                    Else
                        .SIC_MARK = "Y"
                    End If
                    .OUC_STOCK = hidOucStock.Value
                    .ST_CODE = Session("StoreCounter").ToString()
                    ' The header amount is the grid total as displayed in lblamount, read back
                    ' from the formatted text with CDbl.
                    .SIN_AMOUNT = CDbl(lblamount.InnerText)
                    .OU_CODE = hidOutlet.Value
                    ' A central-store page sends the chosen hospital as the destination; any other
                    ' page sends the session hospital. The same choice is repeated on each detail
                    ' line.
                    If Me.ViewState("CentralHospital") = True Then
                        .SIC_DESTMHCODE = ddlHospital.SelectedValue
                    Else
                        .SIC_DESTMHCODE = Session("HoCode")
                    End If
                    'referring to repeater controls and storing in dto
                    For i As Integer = 0 To RptDirectIssue.Items.Count - 1
                        oDetails = New StoreIssueDetailDTO
                        With oDetails
                            .IT_CODE = CType(RptDirectIssue.Items(i).FindControl("hiditemitcode"), HtmlInputHidden).Value
                            .ITC_BATCHNO = CType(RptDirectIssue.Items(i).FindControl("hiditembatchno"), HtmlInputHidden).Value
                            .ITC_DOCNO = CType(RptDirectIssue.Items(i).FindControl("hiditemdocno"), HtmlInputHidden).Value
                            .ITC_DOCTYPE = CType(RptDirectIssue.Items(i).FindControl("hiditemdoctype"), HtmlInputHidden).Value
                            .ITC_MRPTYPE = CType(RptDirectIssue.Items(i).FindControl("hiditemmrptype"), HtmlInputHidden).Value
                            .ITC_PURTYPE = CType(RptDirectIssue.Items(i).FindControl("hiditempurtype"), HtmlInputHidden).Value
                            .ITC_SLNO = CType(RptDirectIssue.Items(i).FindControl("hiditemitcslno"), HtmlInputHidden).Value
                            ' Dates are held in the grid as dd/MM/yyyy text and are parsed into
                            ' the DTO date fields here.
                            _genFun.ConvertToDate(CType(RptDirectIssue.Items(i).FindControl("hiditemdocdt"), HtmlInputHidden).Value, .ITD_DOCDT, "dd/MM/yyyy")
                            _genFun.ConvertToDate(CType(RptDirectIssue.Items(i).FindControl("hiditemexpdt"), HtmlInputHidden).Value, .ITD_EXPDATE, "dd/MM/yyyy")
                            .ITN_MRP = CType(RptDirectIssue.Items(i).FindControl("hiditemmrprate"), HtmlInputHidden).Value
                            ' CDbl throws on a blank original MRP, which ends in the catch with
                            ' the save error.
                            .ITN_ORIGINALMRP = CDbl(CType(RptDirectIssue.Items(i).FindControl("hiditemorigmrp"), HtmlInputHidden).Value)
                            .ITN_PACK = CType(RptDirectIssue.Items(i).FindControl("hiditemitnbox"), HtmlInputHidden).Value
                            .ITN_PRATE = CType(RptDirectIssue.Items(i).FindControl("hiditemprate"), HtmlInputHidden).Value
                            .ITN_STRIP = CType(RptDirectIssue.Items(i).FindControl("hiditemitnstrip"), HtmlInputHidden).Value
                            .PDN_BARCODE = CType(RptDirectIssue.Items(i).FindControl("hiditembarcode"), HtmlInputHidden).Value
                            .SIC_ITCSLNO = CType(RptDirectIssue.Items(i).FindControl("hiditemitcslno"), HtmlInputHidden).Value
                            ' An integer is never DBNull, so SIN_ORDER is the item's 1-based
                            ' position in the grid.
                            .SIN_ORDER = IIf(IsDBNull(i + 1), "", i + 1)
                            .SU_CODE = CType(RptDirectIssue.Items(i).FindControl("hiditemsucode"), HtmlInputHidden).Value
                            .TX_CODE = CType(RptDirectIssue.Items(i).FindControl("hiditemtxcode"), HtmlInputHidden).Value
                            ' SIN_QTY is the single-unit quantity from hdnMedUnitQty, while
                            ' SIN_UOMQTY and SIC_UOMTYPE keep the quantity as entered and its
                            ' unit. For example, 2 boxes of 100 save as SIN_QTY 200, SIN_UOMQTY 2
                            ' and SIC_UOMTYPE B.
                            .SIN_QTY = CDbl(CType(RptDirectIssue.Items(i).FindControl("hdnMedUnitQty"), HtmlInputHidden).Value)
                            .SIC_UOMTYPE = CType(RptDirectIssue.Items(i).FindControl("hdnMedUnit"), HtmlInputHidden).Value
                            .SIN_UOMQTY = CDbl(CType(RptDirectIssue.Items(i).FindControl("hiditemqty"), HtmlInputHidden).Value)
                            .UserCode = Session("UserCode")
                            .MultiHospitalCode = Session("HoCode")
                            If Me.ViewState("CentralHospital") = True Then
                                .SIC_DESTMHCODE = ddlHospital.SelectedValue
                            Else
                                .SIC_DESTMHCODE = Session("HoCode")
                            End If
                        End With
                        oListDetails.Add(oDetails)
                    Next
                End With

                ' The detail list is attached to the master only after every repeater item has
                ' been converted.
                oMaster.SIC_DETL = oListDetails

                SicSlno = New Object()
                Dim intResp As Integer = 0
                ' Only a new issue is saved. Once hidSicSlno holds a number, the button does
                ' nothing further.
                If hidSicSlno.Value.Trim.Length = 0 Then
                    SicSlno = New PharmacyStoreBLL().SaveDirectIssuetoStore(oMaster)

                    ' The save result is read by its type. A 10-character string is taken as the
                    ' new issue number: it is stored in hidSicSlno and the issue is reloaded
                    ' read-only through LoadRepeater. Any other string, or a Boolean, is shown as
                    ' a warning. Any other type gives a generic save error.
                    If Not TypeOf SicSlno Is Boolean Then
                        If TypeOf SicSlno Is String Then
                            If SicSlno.ToString.Trim.Length = 10 Then
                                hidSicSlno.Value = SicSlno.ToString.Trim
                                _genFun.RunScript(Me, "ShowError('Info','Data Saved Successfully');", False)
                                LoadRepeater(SicSlno.Trim)
                            Else
                                _genFun.RunScript(Me, "ShowError('Warning','" & SicSlno.ToString() & "');", False)
                                _genFun.RunScript(Me, "pageHeight();", True)
                            End If
                        Else
                            _genFun.RunScript(Me, "ShowError('Warning','Error on Save');", False)
                            _genFun.RunScript(Me, "pageHeight();", True)
                        End If
                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','" & SicSlno.ToString() & "');", False)
                        _genFun.RunScript(Me, "pageHeight();", True)
                    End If
                End If
            End If

        Catch ex As Exception
            ' Any exception during the save is logged, and the user gets the same generic message
            ' as an unexpected result type.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "ShowError('Warning','Error on Save');", False)
            _genFun.RunScript(Me, "pageHeight();", True)
        End Try
    End Sub
#End Region

#Region "Controls Validation"
    ''' <summary>
    ''' Validates controls
    ''' </summary>
    ''' <returns>True or False</returns>
    Private Function ValidateControls() As Boolean
        ' The issuer, Received By and outlet checks apply only while no issue number is held. The
        ' outlet, item-count and outlet-type checks below apply in every case.
        If hidSicSlno.Value.Trim.Length = 0 Then
            If txtIssuedBy.Value.Trim.Length = 0 Then
                _genFun.RunScript(Me, "ShowError('Warning','Please Enter Issued By Name');", False)
                _genFun.RunScript(Me, "pageHeight();", True)
                txtIssuedBy.Focus()
                Return False
            Else
                Dim blnReturn As Boolean = False
                ' Received By is required only when the mandatory-field table that
                ' LoadMandatoryFields put in ViewState has STOREISSUE/SIC_RECVDBY. With no table
                ' in ViewState it may be left blank.
                If txtReceivedBy.Value.Trim.Length <= 0 Then
                    If Not IsNothing(Me.ViewState("Mandatory")) Then
                        Dim dt As DataTable = CType(Me.ViewState("Mandatory"), DataTable)
                        If dt.Select("[MDC_SCREEN]='STOREISSUE' AND [MDC_FIELD]='SIC_RECVDBY'").Count() > 0 Then
                            _genFun.RunScript(Me, "ShowError('Warning','Please Enter Received By Name');", True)
                            _genFun.RunScript(Me, "pageHeight();", True)
                            ' The mandatory styling is applied again along with the warning.
                            LoadMandatoryFields()
                            txtReceivedBy.Focus()
                            blnReturn = False
                            Return blnReturn
                        End If
                    End If

                End If

                If hidOutlet.Value.Trim.Length = 0 Then
                    _genFun.RunScript(Me, "ShowError('Warning','Please Select an Outlet');", False)
                    _genFun.RunScript(Me, "pageHeight();", True)
                    txtOutlet.Focus()
                    Return False
                End If

            End If
        End If

        ' The outlet check is repeated for every call, so even a saved issue needs hidOutlet,
        ' which LoadRepeater fills from OU_CODE.
        If hidOutlet.Value.Trim.Length = 0 Then
            _genFun.RunScript(Me, "ShowError('Warning','Please Select an Outlet');", False)
            _genFun.RunScript(Me, "pageHeight();", True)
            txtReceivedBy.Focus()
            Return False
        ElseIf hidSicSlno.Value.Trim.Length = 0 AndAlso RptDirectIssue.Items.Count <= 0 Then
            _genFun.RunScript(Me, "ShowError('Warning','Please Add Items For Issue');", False)
            _genFun.RunScript(Me, "pageHeight();", True)
            Dim item1 As Control = RptDirectIssue.Controls(RptDirectIssue.Controls.Count - 1).Controls(0)
            CType(item1.FindControl("txtFooterItemDesc"), HtmlInputText).Focus()
            item1 = Nothing
            Return False
        ElseIf hidouctype.Value = "S" And hidOucStock.Value <> "N" Then
            _genFun.RunScript(Me, "ShowError('Warning','Transferring Outlet should be non Stockable Outlet.');", True)
            _genFun.RunScript(Me, "pageHeight();", True)
            Return False
        ElseIf hidouctype.Value = "S" And hidtranclinic.Value.Trim.Length = 0 Then
            _genFun.RunScript(Me, "ShowError('Warning','Hospital/Clinical not set for Transferring Outlet.');", False)
            _genFun.RunScript(Me, "pageHeight();", True)
            Return False
        Else
            Return True
        End If
    End Function
#End Region

#Region "StockDetails"
    ''' <summary>
    ''' This shared page method runs without a page instance, so the store counter comes from
    ''' HttpContext.Current.Session. It returns Item, Category, Mrp and Tax from the item's first
    ''' detail row, StoreData and PharmacyData as HTML tables of quantity on hand per store and per
    ''' outlet, and Message as Success or Error.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function StockDetails(ByVal ItemCode As String, ByVal HoCode As String) As Dictionary(Of String, String)
        Dim oGen As New GenFunction
        Dim oDicres As New Dictionary(Of String, String)
        Dim oPhramacyStoreBLL As New PharmacyStoreBLL
        Try
            Dim dtStockDetails As DataTable = oPhramacyStoreBLL.GetStockDetailsItemDetails(ItemCode)
            Dim dtStoreData As DataTable = oPhramacyStoreBLL.GetStockDetailsOfItemStore(ItemCode, HoCode)
            ' This is typed As Object, so the Rows and Compute calls on it below are late-bound.
            Dim dtStoreData2 As Object = oPhramacyStoreBLL.GetStockDetailsOfItemPharmacy(ItemCode, HoCode)

            Dim dtInvenDecimal As DataTable = oPhramacyStoreBLL.GetInventorySettingsForHospital()
            Dim HonAmtDecimal As Object = dtInvenDecimal.Rows(0)("HON_INVENTORYDECIMAL")
            ' Quantities and the MRP are formatted with the store's GRN quantity decimals.
            Dim StoreDecimal As Object = oPhramacyStoreBLL.GetStoreParams(HttpContext.Current.Session("StoreCounter")).Rows(0)("PSN_GRNQTYDECIMAL")
            ' If there are no item detail rows, the Item, Category, Mrp and Tax keys are left out
            ' of the result.
            If Not IsNothing(dtStockDetails) AndAlso dtStockDetails.Rows.Count > 0 Then
                oDicres.Add("Item", dtStockDetails.Rows(0)("ITC_DESC"))
                oDicres.Add("Category", dtStockDetails.Rows(0)("MCC_DESC"))
                oDicres.Add("Mrp", FormatNumber(dtStockDetails.Rows(0)("ITN_MRP"), StoreDecimal, , , TriState.False))
                oDicres.Add("Tax", dtStockDetails.Rows(0)("TXC_DESC"))
            End If
            Dim strStoreTable As New Text.StringBuilder
            ' A missing or empty store table leaves StoreData as an empty string, so on success
            ' the key is always present.
            If Not IsNothing(dtStoreData) AndAlso dtStoreData.Rows.Count > 0 Then
                strStoreTable.AppendLine("<table style='width:100%;' cellpadding='5' cellspacing='0'>")
                strStoreTable.AppendLine("<thead>")
                strStoreTable.AppendLine("<tr>")
                strStoreTable.AppendLine("<th>Store</th>")
                strStoreTable.AppendLine("<th></th>")
                strStoreTable.AppendLine("<th>Qty(no.)</th>")
                strStoreTable.AppendLine("</tr>")
                strStoreTable.AppendLine("<tr>")
                strStoreTable.AppendLine("<th colspan='3'><hr/></th>")
                strStoreTable.AppendLine("</tr>")
                strStoreTable.AppendLine("</thead>")
                strStoreTable.AppendLine("<tbody>")
                For Each row As DataRow In dtStoreData.Rows
                    strStoreTable.AppendLine("<tr><td>" & row("PSC_DESC") & "</td><td></td><td><input type='text' style='width:96%;text-align:right;' readonly='readonly'  value='" & FormatNumber(row("ITN_QOH"), StoreDecimal, , , TriState.False) & "'/></td></tr>")
                Next
                strStoreTable.AppendLine("<tr><td colspan='3'><hr/></td></tr>")
                ' The Total row is Compute SUM over ITN_QOH; for example, two stores holding 40
                ' and 60 show a total of 100.
                strStoreTable.AppendLine("<tr><td>Total</td><td></td><td><input type='text' style='width:96%;text-align:right;' readonly='readonly'   value='" & FormatNumber(dtStoreData.Compute("SUM(ITN_QOH)", ""), StoreDecimal, , , TriState.False) & "'/></td></tr>")
                strStoreTable.AppendLine("</tbody></table>")
            End If
            oDicres.Add("StoreData", strStoreTable.ToString())

            Dim strpharmacyTable As New Text.StringBuilder
            ' The pharmacy table follows the same layout as the store table, but lists outlets by
            ' OUC_DESC.
            If Not IsNothing(dtStoreData2) AndAlso dtStoreData2.Rows.Count > 0 Then
                strpharmacyTable.AppendLine("<table style='width:100%;' cellpadding='5' cellspacing='0'>")
                strpharmacyTable.AppendLine("<thead>")
                strpharmacyTable.AppendLine("<tr>")
                strpharmacyTable.AppendLine("<th>Outlet</th>")
                strpharmacyTable.AppendLine("<th></th>")
                strpharmacyTable.AppendLine("<th>Qty(no.)</th>")
                strpharmacyTable.AppendLine("</tr>")
                strpharmacyTable.AppendLine("<tr>")
                strpharmacyTable.AppendLine("<th colspan='3'><hr/></th>")
                strpharmacyTable.AppendLine("</tr>")
                strpharmacyTable.AppendLine("</thead>")
                strpharmacyTable.AppendLine("<tbody>")
                For Each row As DataRow In dtStoreData2.Rows
                    strpharmacyTable.AppendLine("<tr><td>" & row("OUC_DESC") & "</td><td></td><td><input type='text' style='width:96%;text-align:right;' readonly='readonly'  value='" & FormatNumber(row("ITN_QOH"), StoreDecimal, , , TriState.False) & "'/></td></tr>")
                Next
                strpharmacyTable.AppendLine("<tr><td colspan='3'><hr/></td></tr>")
                strpharmacyTable.AppendLine("<tr><td>Total</td><td></td><td><input type='text' style='width:96%;text-align:right;' readonly='readonly'  value='" & FormatNumber(dtStoreData2.Compute("SUM(ITN_QOH)", ""), StoreDecimal, , , TriState.False) & "'/></td></tr>")
                strpharmacyTable.AppendLine("</tbody></table>")
            End If
            oDicres.Add("PharmacyData", strpharmacyTable.ToString())
            oDicres.Add("Message", "Success")
            Return oDicres
        Catch ex As Exception
            ' On failure Message is Error, and any keys added before the exception remain in the
            ' dictionary.
            oDicres.Add("Message", "Error")
            oGen.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return oDicres
        End Try

    End Function
#End Region
#Region "Load Repeater"
    ''' <summary>
    ''' Loads Repeater
    ''' </summary>
    ''' <param name="Slno">String Slno</param>
    Private Sub LoadRepeater(ByVal Slno As String)
        ' Switches the page to a saved issue. It stores the issue number, hides the entry grid,
        ' shows the read-only detail repeater, and loads rights before the header fields are
        ' filled.
        hidSicSlno.Value = Slno
        RptDirectIssue.Visible = False
        btSave.Disabled = True
        btnEntryCancel.Disabled = False
        btnPrint.Disabled = False
        btnDelivery.Disabled = False
        RptItemDetailss.Visible = True
        ' LoadRights may enable print and delivery, but the cancel check further down can still
        ' disable them.
        LoadRights()
        Dim dtIssueDetails As DataTable = New PharmacyStoreBLL().GetStoreIssueDetails(hidSicSlno.Value, Session("StoreCounter"))
        RptItemDetailss.DataSource = dtIssueDetails
        RptItemDetailss.DataBind()
        Dim dtvw As New DataView(dtIssueDetails)

        ' DataView.ToTable(True, ...) returns the distinct header values, and only row 0 is used,
        ' so one header is shown even if detail lines differ in MRP or rate.
        Dim dtIssueHed As DataTable = dtvw.ToTable(True, "SI_NO", "SIC_ISSUEDBY", "SIC_RECVDBY", "SIN_AMOUNT", "OUC_DESC", "SID_DATE", "SIC_MANINNO", "OU_CODE", "SIC_CANCEL", "ITN_MRP", "ITN_PRATE", "SIC_DESTMHCODE")
        If Not IsNothing(dtIssueHed) And dtIssueHed.Rows.Count > 0 Then
            ddlHospital.SelectedValue = IIf(Not IsDBNull(dtIssueHed.Rows(0)("SIC_DESTMHCODE")), dtIssueHed.Rows(0)("SIC_DESTMHCODE"), "")
            Div_Issue_Date.InnerText = New GenFunction().GetDateString(dtIssueHed.Rows(0)("SID_DATE"), "dd/MM/yyyy")
            ' DBNull header values become empty strings, so the disabled inputs never show a null.
            txtIssuedBy.Value = IIf(Not IsDBNull(dtIssueHed.Rows(0)("SIC_ISSUEDBY")), dtIssueHed.Rows(0)("SIC_ISSUEDBY"), "")
            txtManIndentNo.Value = IIf(Not IsDBNull(dtIssueHed.Rows(0)("SIC_MANINNO")), dtIssueHed.Rows(0)("SIC_MANINNO"), "")
            txtReceivedBy.Value = IIf(Not IsDBNull(dtIssueHed.Rows(0)("SIC_RECVDBY")), dtIssueHed.Rows(0)("SIC_RECVDBY"), "")
            txtOutlet.Value = IIf(Not IsDBNull(dtIssueHed.Rows(0)("OUC_DESC")), dtIssueHed.Rows(0)("OUC_DESC"), "")
            hidOutlet.Value = IIf(Not IsDBNull(dtIssueHed.Rows(0)("OU_CODE")), dtIssueHed.Rows(0)("OU_CODE"), "")
            Dim totqty As Integer = 0
            'issue detl
            If AmountOn = "P" Then
                For Each dr As DataRow In dtIssueDetails.Rows
                    Dim strSelQty As String = FormatNumber(CDbl(dr("SIN_QTY")), QtyDecimal, , , TriState.False)
                    Dim strPrate As String = FormatNumber(CDbl(dr("ITN_PRATE")), InveDecimal, , , TriState.False)
                    totqty = totqty + FormatNumber((strSelQty * strPrate), QtyDecimal, , , TriState.False)
                Next
            Else
                For Each dr As DataRow In dtIssueDetails.Rows
                    Dim strExcessQty As String = FormatNumber(CDbl(dr("SIN_QTY")), QtyDecimal, , , TriState.False)
                    Dim strMRP As String = FormatNumber(CDbl(dr("ITN_MRP")), QtyDecimal, , , TriState.False)
                    totqty = totqty + FormatNumber((strExcessQty * strMRP), QtyDecimal, , , TriState.False)
                Next
            End If
            ' The displayed amount is the stored SIN_AMOUNT. The quantity total is Compute
            ' SUM(SIN_QTY) over the detail rows.
            lblamount.InnerText = FormatNumber(CDbl(dtIssueHed.Rows(0)("SIN_AMOUNT")), QtyDecimal, , , TriState.False)
            lbltotissue.InnerText = FormatNumber(dtIssueDetails.Compute("SUM(SIN_QTY)", ""), 0, , , TriState.False)
            divIssueNo.Visible = True
            ' The issue number appears in divIssueNo, while divShowSlnotd, which holds the
            ' next-number display, is hidden below.
            divIssueNo.InnerHtml = CStr(dtIssueHed.Rows(0)("SI_NO"))

            ' Any SIC_CANCEL value other than N marks a cancelled issue: the status label shows
            ' and every action button is disabled. Otherwise cancel, print and delivery are
            ' enabled and Save stays off.
            If dtIssueHed.Rows(0)("SIC_CANCEL") <> "N" Then
                lblstatus.Visible = True
                btSave.Disabled = True
                btnEntryCancel.Disabled = True
                btnPrint.Disabled = True
                btnDelivery.Disabled = True
            Else
                lblstatus.Visible = False
                btSave.Disabled = True
                btnEntryCancel.Disabled = False
                btnPrint.Disabled = False
                btnDelivery.Disabled = False
            End If
            ' The header inputs and the hospital picker are locked for a saved issue.
            txtIssuedBy.Disabled = True
            txtManIndentNo.Disabled = True
            txtReceivedBy.Disabled = True
            txtOutlet.Disabled = True
            ddlHospital.Enabled = False
            divShowSlnotd.Visible = False
            ' The delete right is checked last, so a user without ALLOW_DELETE_DIRECTSTOREISSUE
            ' cannot cancel even an active issue.
            Dim dtMenuRights As DataTable = (New MenuBLL).GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "PS", "S", "")
            If Not IsNothing(dtMenuRights) Then
                If dtMenuRights.Rows.Count > 0 Then
                    Dim Count As Integer = dtMenuRights.Select("[CMENU_UNIQUEID]='ALLOW_DELETE_DIRECTSTOREISSUE'").Count()
                    If Count = 0 Then
                        btSave.Disabled = True
                        btnEntryCancel.Disabled = True
                    End If
                End If
            End If

        End If
    End Sub
#End Region
#Region "Delete Issue"
    ''' <summary>
    ''' Deletes an issue
    ''' </summary>
    Protected Sub btndelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndelete.Click
        ' intResp starts as a plain Object, so when no cancel call is made the Boolean test below
        ' fails and only the remark warning appears.
        Dim intResp As New Object
        Dim intCount As Integer = 0
        Try
            If Not hidSicSlno.Value.Trim.Length = 0 Then
                ' Cancellation goes ahead only when Issuedstockcount returns 0 and AckRqd is Y.
                ' Any other combination shows the already-issued error and stops.
                intCount = New PharmacyStoreBLL().Issuedstockcount(hidSicSlno.Value)
                If intCount = 0 And AckRqd = "Y" Then
                    If hdnremark.Value <> "" Then
                        ' Single quotes in the remark are doubled before it is passed on.
                        intResp = New PharmacyStoreBLL().CancelDirectIssuetoOutlet(hidSicSlno.Value, Session("StoreCounter"), hdnremark.Value.Replace("'", "''"))
                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','Please enter a valid reason...');", False)
                        _genFun.RunScript(Me, "pageHeight();", True)
                    End If
                    If TypeOf intResp Is Boolean Then
                        If intResp = True Then
                            _genFun.RunScript(Me, "ShowError('Info','Data Deleted Successfully');", False)
                            _genFun.RunScript(Me, "pageHeight();", True)
                            ' After a successful cancel, the issue is reloaded through
                            ' LoadRepeater so the view and buttons match the stored state.
                            LoadRepeater(hidSicSlno.Value)
                        Else
                            _genFun.RunScript(Me, "ShowError('Warning','Error on Deletion');", False)
                            _genFun.RunScript(Me, "pageHeight();", True)
                        End If
                    End If
                Else

                    _genFun.RunScript(Me, "ShowError('Error','Stock Already Issued Cannot Delete');", False)
                    _genFun.RunScript(Me, "pageHeight();", True)
                    Exit Sub
                End If
            Else
                ' With no issue loaded, there is nothing to cancel.
                _genFun.RunScript(Me, "ShowError('Error','Failed To Delete Issue');", False)
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "ShowError('Warning','Error on Deletion');", False)
        End Try
    End Sub
#End Region
#Region "Select Slno"
    ''' <summary>
    ''' Selecting a Slno
    ''' </summary>
    Private Sub SelectSlNo()
        Dim SlNo As New Object
        Dim stcode As New Object
        Try
            stcode = Session("StoreCounter").ToString()
            ' Asks for the store counter's next issue number and shows it. Failures are only
            ' logged and leave the label as it was.
            SlNo = New PharmacyStoreBLL().SelectSlNo(stcode)
            ShowSlno.InnerText = SlNo.ToString()
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try
    End Sub
#End Region
#Region "LoadMandatoryFields"
    ''' <summary>
    ''' Load Mandatory Fields
    ''' </summary>
    Private Sub LoadMandatoryFields()
        Dim g As New GenFunction
        Try

            ' The mandatory-field rules for the PS module are stored in ViewState("Mandatory") for
            ' ValidateControls; an empty result clears it.
            Dim dt As DataTable = (New SettingsBLL).GetMandatoryFieldsForModule("PS")
            If dt.Rows.Count > 0 Then
                ViewState("Mandatory") = dt
                ' Received By is marked Mandatory both through a queued script and through the
                ' class attribute rendered with the control.
                If dt.Select("[MDC_SCREEN]='STOREISSUE' AND [MDC_FIELD]='SIC_RECVDBY'").Count > 0 Then
                    g.RunScript(Me, "$('#txtReceivedBy').addClass('Mandatory FocusNxt');", True)
                    g.RunScript(Me, "pageHeight();", True)
                    txtReceivedBy.Attributes.Add("class", "Mandatory FocusNxt")
                Else
                    g.RunScript(Me, "$('#txtReceivedBy').removeClass('Mandatory');", True)
                    g.RunScript(Me, "pageHeight();", True)
                    txtReceivedBy.Attributes.Remove("Mandatory")
                End If
            Else
                ViewState("Mandatory") = Nothing
                g.RunScript(Me, "$('#txtReceivedBy').removeClass('Mandatory');", True)
                g.RunScript(Me, "pageHeight();", True)
            End If
        Catch ex As Exception
            ' A failure warns the user and leaves ViewState("Mandatory") as it was from the
            ' previous request.
            g.RunScript(Me, "ShowError('Warning','Failed to load mandatory fields !');", True)
            g.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try
    End Sub
#End Region

#Region "Split by batch"
    ''' <summary>
    ''' Handles the Click event of the btSplitByBatch control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs" /> instance containing the event data.</param>
    Protected Sub btSplitByBatch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSplitByBatch.Click
        Try
            ' This handler is reached through the script click that AddRow queues when no batch is
            ' chosen, and it needs an item in the footer.
            Dim footerRow As Control = RptDirectIssue.Controls(RptDirectIssue.Controls.Count - 1).Controls(0)
            ' Both the item text and the hidden item code must be filled; if either is empty, the
            ' split stops.
            If CType(footerRow.FindControl("txtFooterItemDesc"), HtmlInputText).Value.Length = 0 Or CType(footerRow.FindControl("hidFooterItemCode"), HtmlInputHidden).Value.Length = 0 Then
                _genFun.RunScript(Me, "ShowError('Warning','Please select any item');", False)
                CType(footerRow.FindControl("txtFooterItemDesc"), HtmlInputText).Focus()
                _genFun.RunScript(Me, "pageHeight();", True)
                Exit Sub
            End If
            Dim ItemSno As Integer = 0
            Dim MaxSlno As Integer = 0
            Dim dr As DataRow
            Dim dt As New DataTable
            dt.Columns.Add("IT_CODE")
            dt.Columns.Add("ITC_DESC")
            dt.Columns.Add("ITC_BATCH")
            dt.Columns.Add("BATCHVIEW")
            dt.Columns.Add("ITD_EXPDT")
            dt.Columns.Add("EXPIRYVIEW")
            dt.Columns.Add("ITN_QTY")
            dt.Columns.Add("SU_CODE")
            dt.Columns.Add("ITNBATCH_QTY")
            dt.Columns.Add("ITC_DOCTYPE")
            dt.Columns.Add("ITC_DOCNO")
            dt.Columns.Add("ITD_DOCDATE")
            dt.Columns.Add("ITC_SLNO")
            dt.Columns.Add("ITN_PRATE")
            dt.Columns.Add("ITN_PURTYPE")
            dt.Columns.Add("ITN_MRPTYPE")
            dt.Columns.Add("ITN_MRPRATE")
            dt.Columns.Add("ITN_STRIP")
            dt.Columns.Add("ITN_PACK")
            dt.Columns.Add("MCC_BATCHRQD")
            dt.Columns.Add("MCC_STOCKABLE")
            dt.Columns.Add("PDN_BARCODE")
            dt.Columns.Add("ITN_ORIGINALMRP")
            dt.Columns.Add("TX_CODE")
            dt.Columns.Add("ITN_QOH")
            dt.Columns.Add("SAVED")
            dt.Columns.Add("REMOVED")
            dt.Columns.Add("TXN_SALPER")
            dt.Columns.Add("BOXQTY")
            dt.Columns.Add("ItemSlno")
            dt.Columns.Add("Box")
            dt.Columns.Add("MedStrips")
            dt.Columns.Add("Unit")
            dt.Columns.Add("UnitQty")

            'Add existing grid rows to dt. Also during this loop, find the max item slno.
            With (RptDirectIssue)
                dt.Clear()
                For i As Integer = 0 To RptDirectIssue.Items.Count - 1
                    dr = dt.NewRow
                    ' ItemSno only counts rows; the new rows' ItemSlno values come from MaxSlno
                    ' and from SplitItemToDiffBatch.
                    ItemSno += 1
                    dr("IT_CODE") = CType(.Items(i).FindControl("hiditemitcode"), HtmlInputHidden).Value
                    dr("ITC_DESC") = CType(.Items(i).FindControl("hiditemitcdesc"), HtmlInputHidden).Value
                    dr("ITC_BATCH") = CType(.Items(i).FindControl("hiditembatchno"), HtmlInputHidden).Value
                    dr("BATCHVIEW") = CType(.Items(i).FindControl("hidbatchview"), HtmlInputHidden).Value
                    dr("ITD_EXPDT") = CType(.Items(i).FindControl("hiditemexpdt"), HtmlInputHidden).Value
                    dr("EXPIRYVIEW") = CType(.Items(i).FindControl("hidexpiryview"), HtmlInputHidden).Value
                    dr("ITN_QTY") = CType(.Items(i).FindControl("hiditemqty"), HtmlInputHidden).Value
                    dr("SU_CODE") = CType(.Items(i).FindControl("hiditemsucode"), HtmlInputHidden).Value
                    dr("ITNBATCH_QTY") = CType(.Items(i).FindControl("hiditembatchqty"), HtmlInputHidden).Value
                    dr("ITC_DOCTYPE") = CType(.Items(i).FindControl("hiditemdoctype"), HtmlInputHidden).Value
                    dr("ITC_DOCNO") = CType(.Items(i).FindControl("hiditemdocno"), HtmlInputHidden).Value
                    dr("ITD_DOCDATE") = CType(.Items(i).FindControl("hiditemdocdt"), HtmlInputHidden).Value
                    dr("ITC_SLNO") = CType(.Items(i).FindControl("hiditemitcslno"), HtmlInputHidden).Value

                    dr("ITN_PRATE") = CType(.Items(i).FindControl("hiditemprate"), HtmlInputHidden).Value
                    dr("ITN_PURTYPE") = CType(.Items(i).FindControl("hiditempurtype"), HtmlInputHidden).Value
                    dr("ITN_MRPTYPE") = CType(.Items(i).FindControl("hiditemmrptype"), HtmlInputHidden).Value
                    dr("ITN_MRPRATE") = CType(.Items(i).FindControl("hiditemmrprate"), HtmlInputHidden).Value
                    dr("ITN_STRIP") = CType(.Items(i).FindControl("hiditemitnstrip"), HtmlInputHidden).Value
                    dr("ITN_PACK") = CType(.Items(i).FindControl("hiditemitnbox"), HtmlInputHidden).Value
                    dr("MCC_BATCHRQD") = CType(.Items(i).FindControl("hiditembatchrqd"), HtmlInputHidden).Value
                    dr("MCC_STOCKABLE") = CType(.Items(i).FindControl("hiditemstockable"), HtmlInputHidden).Value
                    dr("PDN_BARCODE") = CType(.Items(i).FindControl("hiditembarcode"), HtmlInputHidden).Value
                    dr("ITN_ORIGINALMRP") = CType(.Items(i).FindControl("hiditemorigmrp"), HtmlInputHidden).Value
                    dr("TX_CODE") = CType(.Items(i).FindControl("hiditemtxcode"), HtmlInputHidden).Value
                    dr("ITN_QOH") = CType(.Items(i).FindControl("hiditemPQoh"), HtmlInputHidden).Value
                    dr("SAVED") = CType(.Items(i).FindControl("hidSaved"), HtmlInputHidden).Value
                    dr("REMOVED") = CType(.Items(i).FindControl("hidRemoved"), HtmlInputHidden).Value
                    dr("TXN_SALPER") = CType(.Items(i).FindControl("hidTxnsalper"), HtmlInputHidden).Value
                    dr("ItemSlno") = CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                    dr("Box") = CType(.Items(i).FindControl("hdnMedBoxQty"), HtmlInputHidden).Value
                    dr("MedStrips") = CType(.Items(i).FindControl("hdnMedStripQty"), HtmlInputHidden).Value
                    dr("Unit") = CType(.Items(i).FindControl("hdnMedUnit"), HtmlInputHidden).Value
                    dr("UnitQty") = CType(.Items(i).FindControl("hdnMedUnitQty"), HtmlInputHidden).Value

                    ' MaxSlno ends up as the ItemSlno of the last grid row. CType throws on a
                    ' blank or non-numeric ItemSlno, and the catch only logs it.
                    MaxSlno = CType(dr("ItemSlno"), Integer)
                    dt.Rows.Add(dr)
                Next
            End With

            ' dr is never added to dt. It only carries the footer's item, quantity, on-hand
            ' figure, unit sizes, unit and batch flag into SplitItemToDiffBatch, which adds its
            ' own rows.
            dr = dt.NewRow
            ItemSno += 1
            dr("ItemSlno") = MaxSlno + 1
            dr("IT_CODE") = CType(footerRow.FindControl("hidFooterItemCode"), HtmlInputHidden).Value
            dr("ITC_DESC") = CType(footerRow.FindControl("txtFooterItemDesc"), HtmlInputText).Value
            dr("ITN_QTY") = CType(footerRow.FindControl("txtFooterQty"), HtmlInputText).Value
            dr("ITN_QOH") = CType(footerRow.FindControl("hidfooterPQoh"), HtmlInputHidden).Value
            ' DataTable column names are matched case-insensitively, so BOX, unit and It_Code
            ' reach the Box, Unit and IT_CODE columns.
            dr("BOX") = CType(footerRow.FindControl("hdnbox"), HtmlInputHidden).Value
            dr("MedStrips") = CType(footerRow.FindControl("hdnMedStrips"), HtmlInputHidden).Value
            dr("unit") = CType(footerRow.FindControl("hdnunit"), HtmlInputHidden).Value
            dr("MCC_BATCHRQD") = CType(footerRow.FindControl("hidfooterbatchrqd"), HtmlInputHidden).Value

            ' dt is passed ByRef and gains the split rows in place. After a stock shortage or an
            ' error it may come back with fewer or no new rows, and the grid is still rebound from
            ' it.
            SplitItemToDiffBatch(dr("It_Code"), dt, dr)

            'Bind the datatable back to repeater and refresh bottom amount section.
            RptDirectIssue.DataSource = dt
            RptDirectIssue.DataBind()

            Dim strSelQty As String
            Dim strPrate As String
            Dim totAmount As Double = 0
            Dim netamount As Double = 0
            Dim totqty As Double = 0
            'Tax variables
            Dim lblTaxTotal As Double = 0
            ' The totals follow the same rules as AddRow, now including the new batch rows.
            For Each dr1 As DataRow In dt.Select("[REMOVED]<>1")
                If AmountOn = "P" Then
                    totAmount = FormatNumber(totAmount, HonAmtDecimal, , , TriState.True)
                    strSelQty = FormatNumber(CDbl(dr1("UnitQty")), QtyDecimal, , , TriState.True)
                    strPrate = FormatNumber(CDbl(dr1("ITN_PRATE")), InveDecimal, , , TriState.True)
                    totAmount = totAmount + (strSelQty * strPrate)
                Else
                    totAmount = totAmount + (FormatNumber(CDbl(dr1("UnitQty")), QtyDecimal, , , TriState.True) * FormatNumber(CDbl(dr1("ITN_MRPRATE")), QtyDecimal, , , TriState.True))
                End If
                totqty = totqty + CDbl(dr1("UnitQty"))
            Next
            netamount = totAmount + lblTaxTotal
            totAmount = FormatNumber(totAmount, QtyDecimal, , , TriState.True)
            lblamount.InnerText = FormatNumber(totAmount, QtyDecimal, , , TriState.True)
            lbltotissue.InnerText = FormatNumber(totqty, 0, , , TriState.True)
            Dim item As Control = RptDirectIssue.Controls(RptDirectIssue.Controls.Count - 1).Controls(0)
            CType(item.FindControl("txtFooterItemDesc"), HtmlInputText).Focus()
            item = Nothing
            ' The size labels and hidden copies reset to 0 as they do after AddRow. The catch only
            ' logs, so a failed split shows no message.
            lblQtyinPack.InnerText = FormatNumber(CDbl("0"), 0, , , TriState.False)
            lblQtyinBox.InnerText = FormatNumber(CDbl("0"), 0, , , TriState.False)
            hidQtyinBox.Value = "0"
            hidQtyinPack.Value = "0"
            footerRow = Nothing

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
#End Region
#Region "SplitItemToDiffBatch"
    ''' <summary>
    ''' Splitting an Item to a different batch
    ''' </summary>
    ''' <param name="medCode">String medCode</param>
    ''' <param name="_DtProList">DataTable _DtProList</param>
    ''' <param name="_dtNewRow">DataRow _dtNewRow</param>
    Private Sub SplitItemToDiffBatch(ByVal medCode As String, Optional ByRef _DtProList As DataTable = Nothing, _
                                            Optional ByRef _dtNewRow As DataRow = Nothing)
        Dim dtBatchList As DataTable
        Dim dtNewRow As DataRow
        Dim oPharmacy As PharmacyStoreBLL
        Dim remqty As Decimal
        Dim strItemCode As String
        Dim strBatchNO As String
        Dim strBatchItemCode As String
        Dim rowsCount As Integer
        Dim prevQty As Integer = 0
        Dim batqty As Decimal = 0
        Dim ExpiryDate As Date
        Dim totalqty As Decimal
        Dim boxqty As Integer
        Dim MedStripsqty As Object
        Dim strItemName As String
        Dim onhand As Double
        Dim stran_qty As Integer
        Try
            dtBatchList = New DataTable()
            oPharmacy = New PharmacyStoreBLL
            Dim strLastBatchNo As String = ""
            Dim strLastBatchNo_ToAdd As String = ""
            Dim batchrqd As String = ""
            Dim strBatch As String = ""
            Dim Newrow As String = ""
            Dim strExpDate As String
            Dim strDoctype As String
            Dim strDocNo As String
            Dim stritSlno As String
            Dim Unit As Object

            ' Batch rows for the item in the session's store counter. Rows with ITN_QTY of 0 or
            ' less are marked deleted, and AcceptChanges below removes them.
            dtBatchList = oPharmacy.GetBatchDetails("", medCode, HttpContext.Current.Session("StoreCounter"), "")
            'Created below query to prevent zero stock record.
            If dtBatchList.Rows.Count > 0 Then
                Dim zeroqty = From product In dtBatchList Where product.Field(Of Decimal)("ITN_QTY") <= 0
                For Each productline In zeroqty
                    productline.Delete()
                Next
            End If

            ' AcceptChanges turns the Delete calls into actual removals, so Rows.Count and the
            ' indexes below see only batches with stock.
            dtBatchList.AcceptChanges()

            ' If no batch has stock, the user is warned and nothing is added.
            If dtBatchList.Rows.Count = 0 Then
                _genFun.RunScript(Me, "ShowError('Warning','Stock is not available');", False)
                _genFun.RunScript(Me, "$('#RptrStoreRequestTable_txt_MedList').focus();" & _
                                            "$('#RptrStoreRequestTable_txt_MedList').select();", False)
                Exit Sub
            Else

                If dtBatchList.Rows.Count > 0 Then

                    rowsCount = 0
                    ' Values from the carrier row: totalqty is the quantity as entered in the
                    ' chosen unit, boxqty and MedStripsqty are units per box and per pack, and
                    ' Unit is N, S or B.
                    strItemName = _dtNewRow("Itc_Desc")
                    totalqty = Val(_dtNewRow("itn_qty"))
                    onhand = Val(_dtNewRow("itn_qoh"))
                    boxqty = Val(_dtNewRow("box"))
                    MedStripsqty = _dtNewRow("MedStrips")
                    strItemCode = _dtNewRow("it_code")
                    Unit = _dtNewRow("unit")
                    batchrqd = _dtNewRow("MCC_BATCHRQD")

                    ' An empty item name skips the split entirely.
                    If Not strItemName = "" Then

                        ' Walks the batches in the order GetBatchDetails returns them, taking
                        ' quantity from each until the total is covered. Counter is also advanced
                        ' inside the loop to skip batches, and the For continues from that
                        ' advanced value.
                        For Counter As Integer = 0 To dtBatchList.Rows.Count - 1 Step 1
                            dtNewRow = _DtProList.NewRow

                            strBatchNO = dtBatchList.Rows(Counter)("ITC_BATCHNO").ToString.Trim
                            strBatchItemCode = dtBatchList.Rows(Counter)("IT_CODE").ToString.Trim
                            strDocNo = dtBatchList.Rows(Counter)("ITC_DOCNO").ToString.Trim
                            strDoctype = dtBatchList.Rows(Counter)("ITC_DOCTYPE").ToString.Trim
                            stritSlno = dtBatchList.Rows(Counter)("ITC_SLNO").ToString.Trim

                            If Counter > (dtBatchList.Rows.Count - 1) Then
                                _genFun.RunScript(Me, "ShowError('Warning','Requested quantity is not avalilable. Available quantity is  " & Val(dtBatchList.Rows(Counter)("Itn_Qoh")) & " (No.)');", False)
                                CType(RptDirectIssue.Controls(RptDirectIssue.Controls.Count - 1).Controls(0).FindControl("txtQtyConsum"), HtmlInputText).Focus()
                                Exit Sub
                            End If

                            ' A batch already in the grid, matched on batch number, item code,
                            ' document number, document type and document serial, is removed from
                            ' dtBatchList. The next batch slides into the same index and its keys
                            ' are used instead; if no batch remains there, the user is told the
                            ' item is already added.
                            If _DtProList.Rows.Count > 0 Then
                                For iCounter As Integer = 0 To _DtProList.Rows.Count - 1 Step 1
                                    With _DtProList
                                        Dim batchnoExt As String = .Rows(iCounter)("ITC_BATCH").ToString.Trim
                                        Dim itcodeExt As String = .Rows(iCounter)("It_Code").ToString.Trim
                                        Dim itcdocnoExt As String = .Rows(iCounter)("Itc_Docno").ToString.Trim
                                        Dim itcdoctypeExt As String = .Rows(iCounter)("Itc_Doctype").ToString.Trim
                                        Dim itcslnoExt As String = .Rows(iCounter)("Itc_Slno").ToString.Trim

                                        If batchnoExt = strBatchNO And itcodeExt = strBatchItemCode And itcdocnoExt = strDocNo And itcdoctypeExt = strDoctype And itcslnoExt = stritSlno Then

                                            ' Removing a row shifts the later batches down one
                                            ' index. The loop bound was fixed when the loop
                                            ' started, so the guard below checks that Counter is
                                            ' still inside the list.
                                            dtBatchList.Rows.RemoveAt(Counter)
                                            dtBatchList.AcceptChanges()
                                            If dtBatchList.Rows.Count > Counter Then
                                                strBatchNO = dtBatchList.Rows(Counter)("ITC_BATCHNO").ToString.Trim
                                                strBatchItemCode = dtBatchList.Rows(Counter)("IT_CODE").ToString.Trim
                                                strDocNo = dtBatchList.Rows(Counter)("ITC_DOCNO").ToString.Trim
                                                strDoctype = dtBatchList.Rows(Counter)("ITC_DOCTYPE").ToString.Trim
                                                stritSlno = dtBatchList.Rows(Counter)("ITC_SLNO").ToString.Trim
                                            Else
                                                _genFun.RunScript(Me, "ShowError('Warning','Item already added');", False)
                                            End If
                                        End If
                                    End With
                                Next
                            End If

                            If dtBatchList.Rows.Count > Counter Then
                                stran_qty = If(IsDBNull(dtBatchList.Rows(Counter)("Itn_Qty")), 0, dtBatchList.Rows(Counter)("Itn_Qty"))

                                strExpDate = _genFun.GetDateString(dtBatchList.Rows(Counter)("Itd_Expdate"), "dd/MM/yyyy")
                                _genFun.ConvertToDate(strExpDate, ExpiryDate, "dd/MM/yyyy")

                                ' Batches whose expiry is before today are skipped by advancing
                                ' Counter. Running past the last batch ends the whole split, and
                                ' any rows added from earlier batches are kept.
                                While ExpiryDate < DateTime.Today
                                    Counter = Counter + 1
                                    If Counter > (dtBatchList.Rows.Count - 1) Then
                                        Exit Sub
                                    Else

                                        strExpDate = _genFun.GetDateString(dtBatchList.Rows(Counter)("Itd_Expdate"), "dd/MM/yyyy")
                                        _genFun.ConvertToDate(strExpDate, ExpiryDate, "dd/MM/yyyy")

                                    End If
                                End While

                                dtNewRow("Itc_Desc") = strItemName

                                dtNewRow("IT_CODE") = strItemCode
                                ' When a batch is not required, the batch number and expiry are
                                ' stored but their display columns are left blank, so the grid
                                ' shows no batch for such items.
                                If batchrqd = "N" Then
                                    dtNewRow("ITC_BATCH") = dtBatchList.Rows(Counter)("ITC_BATCHNO").ToString()
                                    dtNewRow("BATCHVIEW") = ""
                                    dtNewRow("ITD_EXPDT") = _genFun.GetDateString(dtBatchList.Rows(Counter)("ITD_EXPDATE"), "dd/MM/yyyy")
                                    dtNewRow("EXPIRYVIEW") = ""
                                Else
                                    dtNewRow("ITC_BATCH") = dtBatchList.Rows(Counter)("ITC_BATCHNO").ToString()
                                    dtNewRow("BATCHVIEW") = dtBatchList.Rows(Counter)("ITC_BATCHNO").ToString()
                                    dtNewRow("ITD_EXPDT") = _genFun.GetDateString(dtBatchList.Rows(Counter)("ITD_EXPDATE"), "dd/MM/yyyy")
                                    dtNewRow("EXPIRYVIEW") = _genFun.GetDateString(dtBatchList.Rows(Counter)("ITD_EXPDATE"), "dd/MM/yyyy")
                                End If

                                dtNewRow("SU_CODE") = dtBatchList.Rows(Counter)("SU_CODE").ToString()
                                ' ITNBATCH_QTY keeps the batch's stock in single units, the same
                                ' figure used for the per-unit conversion below.
                                dtNewRow("ITNBATCH_QTY") = dtBatchList.Rows(Counter)("ITN_QTY") 'batch qty
                                dtNewRow("ITC_DOCTYPE") = dtBatchList.Rows(Counter)("ITC_DOCTYPE") 'doc type
                                dtNewRow("ITC_DOCNO") = dtBatchList.Rows(Counter)("ITC_DOCNO").ToString()
                                ' ItemSlno continues from the current row count; for example, a
                                ' grid of 3 rows gives 4 to the first split row and 5 to the next.
                                dtNewRow("ItemSlno") = _DtProList.Rows.Count + 1


                                dtNewRow("ITD_DOCDATE") = _genFun.GetDateString(dtBatchList.Rows(Counter)("ITD_DOCDT"), "dd/MM/yyyy")
                                dtNewRow("ITC_SLNO") = dtBatchList.Rows(Counter)("ITC_SLNO").ToString()
                                dtNewRow("ITN_PRATE") = dtBatchList.Rows(Counter)("ITN_PRATE").ToString()
                                dtNewRow("ITN_PURTYPE") = dtBatchList.Rows(Counter)("ITC_PURTYPE").ToString()
                                dtNewRow("ITN_MRPTYPE") = dtBatchList.Rows(Counter)("ITC_MRPTYPE").ToString()
                                dtNewRow("ITN_MRPRATE") = dtBatchList.Rows(Counter)("ITN_MRP")
                                dtNewRow("ITN_STRIP") = dtBatchList.Rows(Counter)("ITN_STRIP").ToString()
                                dtNewRow("ITN_PACK") = dtBatchList.Rows(Counter)("ITN_PACK").ToString()
                                dtNewRow("MCC_BATCHRQD") = batchrqd
                                dtNewRow("MCC_STOCKABLE") = dtBatchList.Rows(Counter)("MCC_STOCKABLE").ToString()
                                dtNewRow("PDN_BARCODE") = dtBatchList.Rows(Counter)("PDN_BARCODE").ToString()
                                dtNewRow("ITN_ORIGINALMRP") = dtBatchList.Rows(Counter)("ITN_ORIGINALMRP").ToString()
                                dtNewRow("TX_CODE") = dtBatchList.Rows(Counter)("TX_CODE").ToString()
                                dtNewRow("ITN_QOH") = dtBatchList.Rows(Counter)("MCC_BATCHRQD").ToString()
                                dtNewRow("MCC_STOCKABLE") = dtBatchList.Rows(Counter)("MCC_STOCKABLE").ToString()
                                dtNewRow("PDN_BARCODE") = dtBatchList.Rows(Counter)("PDN_BARCODE").ToString()
                                dtNewRow("ITN_ORIGINALMRP") = dtBatchList.Rows(Counter)("ITN_ORIGINALMRP").ToString()
                                dtNewRow("TX_CODE") = dtBatchList.Rows(Counter)("TX_CODE").ToString()
                                ' The grid's ITN_QOH ends up as the footer's on-hand figure, not
                                ' the batch stock.
                                dtNewRow("itn_qoh") = onhand

                                dtNewRow("TXN_SALPER") = dtBatchList.Rows(Counter)("TXN_SALPER").ToString()

                                ' The unit sizes and unit code come from the footer, so UnitQty
                                ' below converts with the same factors that AddRow uses.
                                dtNewRow("box") = boxqty
                                dtNewRow("SAVED") = 0
                                dtNewRow("REMOVED") = 0
                                dtNewRow("MedStrips") = MedStripsqty
                                dtNewRow("Unit") = Unit
                                dtNewRow("ItemSlno") = _DtProList.Rows.Count + 1

                                Dim lpartAdded As Boolean = False
                                Dim rowAdd As Boolean = False

                                ' A quantity of 0 or less adds no rows at all.
                                If totalqty > 0 Then
                                    Dim last_batchno As String = dtBatchList.Rows(Counter)("itc_batchno").ToString.Trim
                                    ' The batch's stock counted in the unit that the quantity is asked in.
                                    Dim tbat_qty As Decimal = Val(dtBatchList.Rows(Counter)("Itn_Qty")) / If(Unit = "S", Val(MedStripsqty), If(Unit = "B", boxqty, 1))
                                    ' For example, a batch of 105 units with unit S and 10 per
                                    ' pack gives tbat_qty 10.5 packs; unit N leaves it at 105.
                                    If tbat_qty > 0 And totalqty > 0 Then
                                        lpartAdded = True
                                        ' bal_qty is the quantity still unplaced after earlier
                                        ' batches (batqty). If it exceeds this batch, the row
                                        ' takes the whole batch; otherwise it takes the balance.
                                        Dim bal_qty As Decimal = (totalqty - batqty)
                                        If bal_qty > tbat_qty Then
                                            dtNewRow("itn_qty") = tbat_qty
                                        Else
                                            If rowsCount = 0 Then
                                                dtNewRow("itn_qty") = bal_qty
                                            Else
                                                If totalqty <= tbat_qty Then
                                                    dtNewRow("itn_qty") = totalqty
                                                Else
                                                    _genFun.RunScript(Me, "ShowError('Warning','Requested quantity is not avalilable.Available quantity is  " & tbat_qty & " (No.)');", False)
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                        ' UnitQty converts the row's quantity back to single
                                        ' units; for example, 12 packs of 10 give 120.
                                        If Unit = "N" Then
                                            dtNewRow("UnitQty") = dtNewRow("itn_qty")
                                        ElseIf Unit = "S" Then
                                            dtNewRow("UnitQty") = dtNewRow("itn_qty") * MedStripsqty
                                        ElseIf Unit = "B" Then
                                            dtNewRow("UnitQty") = dtNewRow("itn_qty") * boxqty
                                        End If

                                        Dim Quan As Decimal = 0
                                        If IsDBNull(dtNewRow("itn_qty")) Then
                                            Quan = 0
                                        ElseIf dtNewRow("itn_qty") = "" Then
                                            Quan = 0
                                        Else
                                            Quan = Convert.ToDecimal(dtNewRow("itn_qty"))
                                        End If
                                    End If
                                    ' batqty accumulates the quantity placed so far, in the
                                    ' entered unit.
                                    batqty = batqty + Convert.ToDecimal(dtNewRow("itn_qty"))
                                    If rowsCount = 0 Then
                                        remqty = batqty
                                    End If

                                    remqty = (remqty - Convert.ToDecimal(tbat_qty))
                                    If prevQty + batqty > 0 Then

                                        ' While the total is not yet covered and exceeds this
                                        ' batch, the row is added and the loop moves to the next
                                        ' batch. Once the total is covered, the row is added and
                                        ' the loop ends. For example, 25 packs of 10 over batches
                                        ' of 120 and 300 units give 12 packs (120 units), then 13
                                        ' packs (130 units). If the batches run out first, the
                                        ' added rows cover only what they hold.
                                        If batqty < totalqty And totalqty > tbat_qty And totalqty > 0 Then
                                            If lpartAdded = False And batqty < totalqty Then
                                                Continue For
                                            Else
                                                _DtProList.Rows.Add(dtNewRow)
                                            End If
                                        Else
                                            _DtProList.Rows.Add(dtNewRow)
                                            rowsCount = 0
                                            Exit For
                                        End If

                                    End If


                                End If

                            End If
                        Next
                    End If
                End If
            End If

        Catch ex As Exception
            ' Errors are only logged, and rows already added to _DtProList stay in it.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
#End Region
#Region "CheckMonthlyprocess"
    ''' <summary>
    ''' A shared page method that takes a dd/MM/yyyy date. An unparsable date returns 2 and any
    ''' other failure returns 3; otherwise it returns the PharmacyStoreBLL result for the session's
    ''' store counter with type S.
    ''' </summary>
    <System.Web.Services.WebMethod()> _
    Public Shared Function CheckMonthlyProcessexists(ByVal sTranDate As String) As Integer
        ' The new page instance is used only to reach Session for the store counter.
        Dim dtDefault As New PharmacyStore_DirectStoreIssue
        Dim _genFun As New GenFunction
        Dim date1 As Date

        Try
            ' A False result from ConvertToDate is turned into an exception whose message the
            ' catch recognises, so it can return 2.
            If _genFun.ConvertToDate(sTranDate, date1, "dd/MM/yyyy") = False Then
                Throw New Exception("Invalid date")
            End If
            Dim iRet As Integer = New PharmacyStoreBLL().CheckMonthlyProcessExists(dtDefault.Session("StoreCounter"), date1, "S")
            Return iRet


        Catch Ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & Ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, Ex, "", "")
            If Ex.Message.Contains("Invalid date") Then
                Return 2
            Else
                Return 3
            End If
        End Try
    End Function


#End Region
End Class
