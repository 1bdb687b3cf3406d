' Stand-in for the hospital's sign-in service, which is not part of this program. It lists the
' users of the database, lets one be chosen, fills the four session values the pages read
' (HoCode, StoreCounter, UserCode, UserName) and goes back to the page that asked.
Imports System.Web
Imports System.Web.UI

Namespace Stubs
    Public Class SignIn
        Inherits Page
        Implements System.Web.SessionState.IRequiresSessionState

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            Dim users As DataTable = Cylaza.Mediware.CAS.Core.DataAccess.Table("SELECT user_code, user_name, mh_code, psc_code FROM app_user ORDER BY user_code")
            Dim chosen As DataRow() = users.AsEnumerable().Where(Function(row) row("user_code").ToString() = Request.Form("UserCode")).ToArray()
            If Request.HttpMethod = "POST" AndAlso chosen.Length = 1 Then
                Session("HoCode") = chosen(0)("mh_code")
                Session("StoreCounter") = chosen(0)("psc_code")
                Session("UserCode") = chosen(0)("user_code")
                Session("UserName") = chosen(0)("user_name")
                Dim returnUrl As String = Request.QueryString("ReturnUrl")
                Response.Redirect(If(returnUrl IsNot Nothing AndAlso returnUrl.StartsWith("/"), returnUrl, "~/PharmacyStore/DirectStoreIssue.aspx"), True)
            End If
            Dim html As New Text.StringBuilder("<!DOCTYPE html><html><head><title>Sign in</title></head><body><form method=""post""><h3>Sign in</h3><select name=""UserCode"">")
            For Each row As DataRow In users.Rows
                html.Append("<option value=""" & HttpUtility.HtmlAttributeEncode(row("user_code").ToString()) & """>" & HttpUtility.HtmlEncode(row("user_name").ToString()) & "</option>")
            Next
            html.Append("</select> <input type=""submit"" value=""Sign in"" /></form></body></html>")
            Response.Write(html.ToString())
            Response.End()
        End Sub
    End Class
End Namespace
