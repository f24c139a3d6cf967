Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Helpers that the pages share: dates as text, client scripts, the log file and the signed-in check.
    ''' </summary>
    Public Class GenFunction

        ''' <summary>
        ''' Nothing, DBNull and blank text give an empty string. Otherwise a Date value is formatted
        ''' directly, and text is parsed in the invariant culture first.
        ''' </summary>
        Public Function GetDateString(ByVal value As Object, ByVal format As String) As String
            If value Is Nothing OrElse IsDBNull(value) OrElse value.ToString().Trim() = "" Then
                Return ""
            End If
            Return Convert.ToDateTime(value, CultureInfo.InvariantCulture).ToString(format, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' When text does not match the format exactly, value keeps what the caller passed in, so
        ''' that value works as the default, and nothing signals the failure.
        ''' </summary>
        Public Sub ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String)
            Dim parsed As Date
            If Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, parsed) Then
                value = parsed
            End If
        End Sub

        Public Sub RunScript(ByVal page As Page, ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
            ' With the flag set, the script waits for the jQuery document-ready event, so the page
            ' must load jQuery.
            If addScriptTag = True Then
                Script = "$(document).ready(function() {   " & Script & "});"
            End If
            ' The scripts of one full page load share one script block: each ends its statement.
            ScriptManager.RegisterClientScriptBlock(page, page.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script & ";", True)
        End Sub

        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal pageName As String, ByVal userCode As String)
            ' A path that begins with ~ is mapped onto the site's folder, and any other path is
            ' used as it stands.
            Dim path As String = ConfigurationManager.AppSettings("LogFile")
            If path.StartsWith("~") Then
                path = System.Web.Hosting.HostingEnvironment.MapPath(path)
            End If
            ' Each entry is one line of time, message, page and user, separated by " | ", followed
            ' by the exception's full text.
            System.IO.File.AppendAllText(path, String.Join(" | ", DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"), message, pageName, userCode) & vbLf & ex.ToString() & vbLf)
        End Sub

        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            ' A session counts as signed in when UserCode is not empty. Otherwise the user goes to
            ' LoginUrl with the current raw URL as ReturnUrl, and the sign-in form sends the user
            ' back there.
            If String.IsNullOrEmpty(Convert.ToString(context.Session("UserCode"))) Then
                context.Response.Redirect(VirtualPathUtility.ToAbsolute(ConfigurationManager.AppSettings("LoginUrl")) & "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl))
            End If
        End Sub

    End Class

End Namespace
