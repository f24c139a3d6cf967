''' <summary>
''' Stand-in for the hospital's sign-in program, which is not part of this project: a plain form of user name, password,
''' outlet code and hospital code at the sign-in address of Web.config. It checks the user with UserProfileBLL.ValidateUser,
''' fills the session that the nursing pages read (UserCode, UserName, OutletCode, HoCode) and sends the nurse back to
''' ReturnUrl; a wrong name or password shows the form again.
''' </summary>
Public Class SignIn
    Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim form As NameValueCollection = context.Request.Form
        Dim message As String = ""
        If context.Request.HttpMethod = "POST" Then
            Dim user As UserProfileDto = New Cylaza.Mediware.CAS.Core.UserProfileBLL().ValidateUser(form("UserName"), form("Password"))
            If Not String.IsNullOrEmpty(user.UserCode) Then
                context.Session("UserCode") = user.UserCode
                context.Session("UserName") = form("UserName")
                context.Session("OutletCode") = form("OutletCode")
                context.Session("HoCode") = form("HoCode")
                Dim back As String = context.Request.QueryString("ReturnUrl")
                context.Response.Redirect(If(back IsNot Nothing AndAlso back.StartsWith("/") AndAlso Not back.StartsWith("//"), back, "~/"))
                Return
            End If
            message = "<p style=""color:red"">Invalid user name or password</p>"
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><h3>Sign in</h3>" & message &
            "<form method=""post"">" & Field("UserName", "User name", "text", form) & Field("Password", "Password", "password", Nothing) &
            Field("OutletCode", "Outlet code", "text", form) & Field("HoCode", "Hospital code", "text", form) &
            "<button type=""submit"">Sign in</button></form></body></html>")
    End Sub

    Private Shared Function Field(ByVal name As String, ByVal label As String, ByVal type As String, ByVal form As NameValueCollection) As String
        Dim value As String = If(form Is Nothing, "", HttpUtility.HtmlAttributeEncode(form(name)))
        Return "<p><label>" & label & "<br><input type=""" & type & """ name=""" & name & """ value=""" & value & """></label></p>"
    End Function

End Class
