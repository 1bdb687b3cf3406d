Imports System.Net
Imports System.Text.RegularExpressions

''' <summary>
''' A browser's side of the running page: one cookie jar, sign-in through the stand-in, and GETs
''' and form posts that follow no redirect by themselves. APP_URL names the site (default
''' http://127.0.0.1:8080).
''' </summary>
Public Class PageClient
    Public Shared ReadOnly BaseUrl As String = If(Environment.GetEnvironmentVariable("APP_URL"), "http://127.0.0.1:8080")
    Public Const PagePath As String = "/PharmacyStore/DirectStoreIssue.aspx"
    Private ReadOnly _client As HttpClient

    Public Sub New()
        _client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = False}) With {.BaseAddress = New Uri(BaseUrl)}
    End Sub

    Public Function GetResponse(ByVal path As String) As HttpResponseMessage
        Return _client.GetAsync(path).Result
    End Function

    Public Function GetText(ByVal path As String) As String
        Return GetResponse(path).Content.ReadAsStringAsync().Result
    End Function

    Public Function Post(ByVal path As String, ByVal fields As IEnumerable(Of KeyValuePair(Of String, String))) As HttpResponseMessage
        Return _client.PostAsync(path, New FormUrlEncodedContent(fields)).Result
    End Function

    ''' <summary>
    ''' Calls one of the page's page methods with a JSON body, as the page's script does.
    ''' </summary>
    Public Function CallPageMethod(ByVal method As String, ByVal json As String) As String
        Dim body As New StringContent(json, Text.Encoding.UTF8, "application/json")
        Return _client.PostAsync(PagePath & "/" & method, body).Result.Content.ReadAsStringAsync().Result
    End Function

    ''' <summary>
    ''' Signs in as the seed's user through the sign-in stand-in.
    ''' </summary>
    Public Sub SignIn(ByVal userCode As String)
        Post("/SignIn.aspx", {New KeyValuePair(Of String, String)("UserCode", userCode)})
    End Sub

    ''' <summary>
    ''' The text of the element with the id, tags and surrounding blanks left out.
    ''' </summary>
    Public Shared Function InnerText(ByVal html As String, ByVal id As String) As String
        Dim m As Match = Regex.Match(html, "id=""" & id & """[^>]*>(.*?)</", RegexOptions.Singleline)
        Return If(m.Success, m.Groups(1).Value.Trim(), Nothing)
    End Function

    ''' <summary>
    ''' The value attribute of the input with the id.
    ''' </summary>
    Public Shared Function InputValue(ByVal html As String, ByVal id As String) As String
        Dim tag As Match = Regex.Match(html, "<input[^>]*id=""" & id & """[^>]*>")
        Dim value As Match = Regex.Match(tag.Value, "value=""([^""]*)""")
        Return If(value.Success, WebUtility.HtmlDecode(value.Groups(1).Value), Nothing)
    End Function
End Class
