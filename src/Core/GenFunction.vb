Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Functions shared by the pages: session check, startup scripts, logging and dates.
    ''' </summary>
    Public Class GenFunction
        ''' <summary>
        ''' Sends a request without a signed-in user to the sign-in page, with a return URL.
        ''' </summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            For Each key As String In {"HoCode", "StoreCounter", "UserCode", "UserName"}
                If context.Session(key) Is Nothing Then
                    context.Response.Redirect(System.Configuration.ConfigurationManager.AppSettings("SignInUrl") & "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl), True)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Registers a script that runs after a full or a partial postback. With blnOnce the script
        ''' is keyed by its text, so the same script registered again runs once.
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal blnOnce As Boolean)
            Dim key As String = If(blnOnce, script, Guid.NewGuid().ToString())
            ScriptManager.RegisterStartupScript(page, page.GetType(), key, script, True)
        End Sub

        ''' <summary>
        ''' Appends the message and the exception to the log file named in the settings.
        ''' </summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal strModule As String, ByVal strUser As String)
            Dim path As String = System.Configuration.ConfigurationManager.AppSettings("LogFile")
            If String.IsNullOrEmpty(path) Then path = IO.Path.Combine(IO.Path.GetTempPath(), "DirectStoreIssue.log")
            File.AppendAllText(path, Date.Now.ToString("s") & " " & strModule & " " & strUser & " " & message & Environment.NewLine & Convert.ToString(ex) & Environment.NewLine)
        End Sub

        ''' <summary>
        ''' Takes a date, or parses a string exactly in the format; False when it can't.
        ''' </summary>
        Public Function ConvertToDate(ByVal value As Object, ByRef result As Date, ByVal format As String) As Boolean
            If TypeOf value Is Date Then
                result = CDate(value)
                Return True
            End If
            Return Date.TryParseExact(Convert.ToString(value).Trim(), format, CultureInfo.InvariantCulture, DateTimeStyles.None, result)
        End Function

        Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function
    End Class
End Namespace
