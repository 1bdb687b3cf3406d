<%@ Page Language="VB" CodeFile="DirectStoreIssue.aspx.vb" Inherits="PharmacyStore_DirectStoreIssue" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">
<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
    <script type="text/javascript" src="../Scripts/Common/UserControl_Custom.js"></script>
    <script src="../Scripts/Pharmacy/DirectStoreIssue.js" type="text/javascript"></script>
    <script type="text/javascript" src="../Scripts/jquery-1.4.1.js"></script>
    <style type="text/css">
        .buttonshide-holder
        {
            margin-left: -6px !important;
            margin-top: 38px !important;
            padding: 0 10px !important;
        }
    </style>
</head>
<body>
    <form id="form1" runat="server" autocomplete="off">
    <asp:ScriptManager EnablePageMethods="true" ID="ScriptManager1" runat="server" OnAsyncPostBackError="ScriptManager1_AsyncPostBackError">
        <Services>
            <asp:ServiceReference Path="~/WebService/Service.asmx" />
            <asp:ServiceReference Path="~/WebService/DirectStoreIssueService.asmx" />
        </Services>
    </asp:ScriptManager>
    <asp:UpdateProgress ID="divLoadMessage" runat="server">
        <ProgressTemplate>
            <div style="width: 100%; height: 97%; position: absolute; background-color: transparent;
                z-index: 100000;" class="LoadingMessage">
                <div style="text-align: center; margin-top: 10%;">
                    <img src="../Images/loading1.gif" />
                    Data is processing please wait ...
                </div>
            </div>
        </ProgressTemplate>
    </asp:UpdateProgress>
    <asp:UpdatePanel ID="UpdatePanel1" runat="server">
        <ContentTemplate>
            <textarea id="hdnremark" name="hdnremark" runat="server" style="display: none;"></textarea>
                <input type="hidden" id="hidstatus" name="hidstatus" runat="server" />
                <input type="hidden" id="hidSrcslno" name="hidSrcslno" runat="server" />
                <input type="hidden" id="hidOucStock" name="hidOucStock" runat="server" />
                <input type="hidden" id="hidouctype" name="hidouctype" runat="server" />
                <input type="hidden" id="hidtranclinic" name="hidtranclinic" runat="server" />
                <input type="hidden" id="hidclinic" name="hidclinic" runat="server" />
                <input type="hidden" id="Hidden2" name="Hidden2" runat="server" />
                <input type="hidden" id="hdnQtyDecimal" name="hdnQtyDecimal" runat="server" />
                <input type="hidden" id="hidItemCodeValue" name="hidItemCodeValue" runat="server" />
                <input type="hidden" id="hidHoCode" name="hidHoCode" runat="server" />
            <div style="width: 100%;">
                <table style="width: 100%">
                    <tbody>
                        <tr class="YellowBand">
                            <td style="width: 4%" class="bold right">
                                <div id="divShowSlno" runat="server" style="display: none;">
                                    About
                                </div>
                            </td>
                            <td style="width: 10%;">
                                <div id="divShowSlnotd" runat="server" style="display: none;">
                                </div>
                                <table>
                                    <tr>
                                        <td>
                                            <div id="divIssueNo" runat="server" style="display: none;">
                                            </div>
                                        </td>
                                        <td>
                                            <label id="lblstatus" runat="server" style="font-weight: bold; display: none;
                                                color: White; background-color: Red; font-size: 14px;"></label>
                                        </td>
                                    </tr>
                                </table>
                            </td>
                            <td style="width: 4%;" class="right">
                                Issued By
                            </td>
                            <td style="width: 20%;">
                                <input name="txtIssuedBy" type="text" maxlength="30" id="txtIssuedBy" runat="server"
                                    class="cssdropdown" />
                            </td>
                            <td style="width: 8%;">
                                <label id="hospname" class="left" runat="server"></label>
                            </td>
                            <td style="width: 20%;">
                                <div id="divHospital" runat="server" style="display: none;">
                                </div>
                            </td>
                            <td style="width: 4%;">
                                Ref.#
                            </td>
                            <td style="width: 12%;">
                                <input name="txtManIndentNo" type="text" maxlength="20" id="txtManIndentNo" runat="server"
                                    class="NEWSTYLE" readonly="readonly" />
                            </td>
                            <td style="width: 4%;" class="right">
                                Issue Dt
                            </td>
                            <td>
                                <div class="Left" id="Div_Issue_Date" runat="server">
                                </div>
                            </td>
                            <td style="width: 4%;">
                                Rec By
                            </td>
                            <td style="width: 20%;">
                                <input name="txtReceivedBy" type="text" maxlength="50" id="txtReceivedBy" runat="server"
                                    class="cssdropdown" />
                            </td>
                            <td style="width: 8%;">
                                Outlet
                            </td>
                            <td style="width: 20%;">
                                <input type="text" id="txtOutlet" name="txtOutlet" class="cssdropdown" runat="server" />
                                <input type="hidden" id="hidOutlet" name="hidOutlet" runat="server" />
                                <input type="hidden" id="hidStockable" name="hidStockable" runat="server" />
                                <asp:Label class="hidden" ID="lbloucType" runat="server"></asp:Label>
                            </td>
                            <td style="width: 13%;">
                                <div style="display: none;" id="div2" runat="server">
                                </div>
                            </td>
                            <td style="width: 8%;">
                                <div style="display: none;" id="DivStock" runat="server">
                                </div>
                            </td>
                            <td style="vertical-align: top; display: none;">
                                <label id="lblDonor" style="float: left; margin-top: 3px; padding-right: 3px; font-weight: bold;">
                                </label>
                            </td>
                        </tr>
                    </tbody>
                </table>
                <div id="divMedIssueList" style="overflow: auto; margin: 0 !important;">
                    <table style="width: 100%;">
                        <tr>
                            <td id="divSerialBatch" style="margin: 0 !important; padding: 0;">
                            </td>
                        </tr>
                    </table>
                <input type="hidden" id="hidSicSlno" name="hidSicSlno" runat="server" />
                <div id="div_medIssueList" runat="server">
                </div>
                    <table style="width: 100%">
                        <tr>
                            <td>
                                <label id="lblQtyinPack" runat="server" class="RedBoxValue FS14 MR0" style="margin-top: 0% ! important;"
                                    title="Quantities in cartoons">Qty in pack</label>
                                <input type="hidden" id="hidQtyinPack" runat="server" name="hidQtyinPack" />
                            </td>
                            <td>
                                Qty in Box
                                <label id="lblQtyinBox" runat="server" class="RedBoxValue FS14 MR0" style="border-radius: 5px;
                                    margin-left: 8px !important; margin-top: -3px !important;">
                                    0</label>
                                <input type="hidden" id="hidQtyinBox" runat="server" name="hidQtyinBox" />
                            </td>
                        </tr>
                    </table>
                </div>
                <input type="hidden" id="hidSelItCode" runat="server" name="hidSelItCode" />
                <input type="hidden" id="hidCurValue" runat="server" name="hidCurValue" />
                <iframe id="ItemWiseSearch" runat="server" height="100%" width="100%" style="display: none;
                    padding: 0px; height: 100%; width: 100%;"></iframe>
                <input type="button" id="btnPrint" runat="server" name="btnPrint" accesskey="P" class="NewButton"
                    value=" Print [Alt+P] " style="height: 30px; width: 110px;" />
                <input type="button" id="btnDelivery" runat="server" name="btnDelivery" accesskey="d" class="NewButton"
                    value="Delivery Challan [Alt+D]" tooltip="Print Delivery Challan" style="height: 30px;" />
                <input type="button" id="btnEntryCancel" runat="server" name="btnEntryCancel" accesskey="L" class="NewButton"
                    style="width: 110px; height: 30px;" disabled="disabled" value=" Delete [Alt+L]" />
                <input type="button" id="btSave" runat="server" name="btSave" value="Save [Alt+S]" class="NewButton"
                    style="width: 110px; height: 30px;" onclick="TriggerSave(this);" accesskey="S" />
                <asp:Button ID="btSavenew" runat="server" Text="Save[Alt + S]" CssClass="NewButton"
                    Style="width: 110px; height: 30px; display: none;" />
                <asp:Button ID="btndelete" runat="server" CssClass="NewButton" Text=" Delete [Alt+L] "
                    ToolTip="Delete" Style="width: 110px; height: 30px; display: none;" />
                <input name="CloseButton" type="button" class="NewButton" id="CloseButton" accesskey="O"
                    value=" Close [Alt+O]" style="width: 110px; height: 30px;" />
                <asp:Button ID="btSplitByBatch" runat="server" CssClass="NewButton" Style="margin-right: 5px;
                    width: 8%; display: none" />
                <input type="button" id="btnSearch" runat="server" name="btnSearch" value="Btndummy" style="display: none;" />
                <input type="button" id="btnSetBatch" runat="server" name="btnSetBatch" value="Btndummy" style="display: none;" />
                <input type="button" id="btnDrawTable" runat="server" name="btnDrawTable" value="Btndummy" style="display: none;" />
                <input type="hidden" id="hdnAmountType" runat="server" name="hdnAmountType" value="" />
            </div>
        </ContentTemplate>
    </asp:UpdatePanel>
    <div id="divDeliveryChallan" runat="server" title="Confirmation" style="width: 300px;
        text-align: left; padding-top: 3%; padding-bottom: 2%; font-size: 12px; font-weight: bold;
        display: none;">
        Please Enter DC Number.<br />
    </div>
    </form>
</body>
</html>
