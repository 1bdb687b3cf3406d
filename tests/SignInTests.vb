Imports System.Net

Public Class SignInTests
    <Fact>
    Public Sub PageWithoutSessionSendsToSignIn()
        ' Without a prior sign-in, the page answers 302 Found, and its Location must, once
        ' unescaped, name the sign-in page with the requested path as ReturnUrl.
        Dim response As HttpResponseMessage = New PageClient().GetResponse(PageClient.PagePath)
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        Assert.Equal("/SignIn.aspx?ReturnUrl=" & PageClient.PagePath, Uri.UnescapeDataString(response.Headers.Location.OriginalString))
    End Sub

    <Fact>
    Public Sub SignedInPageShowsNextIssueNumberDateAndIssuer()
        Dim client As New PageClient()
        client.SignIn("U01")
        Dim html As String = client.GetText(PageClient.PagePath)
        ' Builds the expected number from the same table as 'SI' plus the row count plus one,
        ' padded to eight digits, so 41 rows give SI00000042.
        Dim nextNumber As String = CStr(Database.Scalar("SELECT 'SI' || lpad((count(*) + 1)::text, 8, '0') FROM store_issue"))
        Assert.Equal(nextNumber, PageClient.InnerText(html, "ShowSlno"))
        ' Today's date is compared as dd/MM/yyyy under invariant culture.
        Assert.Equal(Date.Today.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture), PageClient.InnerText(html, "Div_Issue_Date"))
        ' The issuer box must hold the display name belonging to U01.
        Assert.Equal("Anita Rao", PageClient.InputValue(html, "txtIssuedBy"))
    End Sub
End Class
