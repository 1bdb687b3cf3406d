Partial Public Class PharmacyStore_DirectStoreIssue

    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    Protected WithEvents divLoadMessage As Global.System.Web.UI.UpdateProgress

    Protected WithEvents hdnremark As Global.System.Web.UI.HtmlControls.HtmlTextArea

    Protected WithEvents hidstatus As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents hidSrcslno As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents hidOucStock As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents hidouctype As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents hidtranclinic As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents hidclinic As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents Hidden2 As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents hdnQtyDecimal As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents hidItemCodeValue As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents hidHoCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents divShowSlno As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents ShowSlno As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents divShowSlnotd As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents divIssueNo As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents lblstatus As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents txtIssuedBy As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents hospname As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents ddlHospital As Global.System.Web.UI.WebControls.DropDownList

    Protected WithEvents divHospital As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents txtManIndentNo As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents Div_Issue_Date As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents txtReceivedBy As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents txtOutlet As Global.System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents hidOutlet As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents hidStockable As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents lblouctype As Global.System.Web.UI.WebControls.Label

    Protected WithEvents lblclinic As Global.System.Web.UI.WebControls.Label

    Protected WithEvents div2 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents DivStock As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents lbltotissue As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents lblamount As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents hidSicSlno As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents hdnMode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents RptDirectIssue As Global.System.Web.UI.WebControls.Repeater

    Protected WithEvents RptItemDetailss As Global.System.Web.UI.WebControls.Repeater

    Protected WithEvents lblCanctext As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents divremarks As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents div_medIssueList As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents lblQtyinPack As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents hidQtyinPack As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents lblQtyinBox As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents hidQtyinBox As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents hidSelItCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents hidCurValue As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents ItemWiseSearch As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents btnPrint As Global.System.Web.UI.HtmlControls.HtmlInputButton

    Protected WithEvents btnDelivery As Global.System.Web.UI.HtmlControls.HtmlInputButton

    Protected WithEvents btnEntryCancel As Global.System.Web.UI.HtmlControls.HtmlInputButton

    Protected WithEvents btSave As Global.System.Web.UI.HtmlControls.HtmlInputButton

    Protected WithEvents btSavenew As Global.System.Web.UI.WebControls.Button

    Protected WithEvents btndelete As Global.System.Web.UI.WebControls.Button

    Protected WithEvents btSplitByBatch As Global.System.Web.UI.WebControls.Button

    Protected WithEvents btnSearch As Global.System.Web.UI.HtmlControls.HtmlInputButton

    Protected WithEvents btnSetBatch As Global.System.Web.UI.HtmlControls.HtmlInputButton

    Protected WithEvents btnDrawTable As Global.System.Web.UI.HtmlControls.HtmlInputButton

    Protected WithEvents hdnAmountType As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    Protected WithEvents divDeliveryChallan As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
End Class
