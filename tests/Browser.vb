''' <summary>
''' A nurse's browser on the running site (SITE_URL): it keeps the session's cookie, and posts the page's form back
''' with every field that a browser sends (hidden fields, text boxes, ticked boxes, __VIEWSTATE, __EVENTVALIDATION).
''' </summary>
Public Class Browser

    Public Shared ReadOnly Site As String = Environment.GetEnvironmentVariable("SITE_URL")
    Private ReadOnly cookies As New CookieContainer
    Public Html As String
    Public Address As Uri

    ''' <summary>A browser on the page at path, signed in as asha after the page sent it to sign in.</summary>
    Public Shared Function Nurse(ByVal path As String) As Browser
        Dim browser As New Browser
        browser.Open(path)
        browser.SignIn("asha", "asha123")
        Return browser
    End Function

    Public Function Open(ByVal path As String) As String
        Return Send(New Uri(New Uri(Site), path), Nothing, Nothing)
    End Function

    Public Function SignIn(ByVal userName As String, ByVal password As String) As String
        Return Send(Address, "UserName=" & userName & "&Password=" & password & "&OutletCode=OP1&HoCode=HO1", "application/x-www-form-urlencoded")
    End Function

    ''' <summary>The page method's answer for a second nurse, its XML unescaped; the browser stays on the page.</summary>
    Public Function DoubleVerify(ByVal userName As String, ByVal password As String) As String
        Dim page As String = Html, pageAddress As Uri = Address
        Dim answer As String = Regex.Unescape(Send(New Uri(Address.GetLeftPart(UriPartial.Path) & "/GetDVUserAuth"),
                                                   "{""UserName"":""" & userName & """,""Pwd"":""" & password & """}", "application/json; charset=utf-8"))
        Html = page
        Address = pageAddress
        Return answer
    End Function

    ''' <summary>
    ''' Posts the form back as a browser does when the control named (or, for a radio button, with the id) clicked is clicked,
    ''' after the changes: pairs of a field's name and its value, Nothing to leave the field out (an unticked box).
    ''' </summary>
    Public Function Click(ByVal clicked As String, ByVal ParamArray changes() As String) As String
        Dim fields As New Dictionary(Of String, String)
        For Each tag As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim type As String = If(Attribute(tag.Value, "type"), "text").ToLower()
            If Attribute(tag.Value, "name") Is Nothing OrElse type = "submit" OrElse type = "image" OrElse type = "button" Then Continue For
            If (type = "checkbox" Or type = "radio") AndAlso Not Regex.IsMatch(tag.Value, "\schecked\b") Then Continue For
            fields(Attribute(tag.Value, "name")) = If(Attribute(tag.Value, "value"), If(type = "text" Or type = "hidden", "", "on"))
        Next
        Dim button As String = Regex.Match(Html, "<input\b[^>]*\s(name|id)=""" & Regex.Escape(clicked) & """[^>]*>").Value
        Select Case Attribute(button, "type")
            Case "image"
                fields(Attribute(button, "name") & ".x") = "5"
                fields(Attribute(button, "name") & ".y") = "5"
            Case "radio"
                fields(Attribute(button, "name")) = Attribute(button, "value")
                fields("__EVENTTARGET") = Attribute(button, "value")
            Case Else
                fields(Attribute(button, "name")) = Attribute(button, "value")
        End Select
        For i As Integer = 0 To changes.Length - 1 Step 2
            fields.Remove(changes(i))
            If changes(i + 1) IsNot Nothing Then fields(changes(i)) = changes(i + 1)
        Next
        Return Send(Address, String.Join("&", fields.Select(Function(f) Uri.EscapeDataString(f.Key) & "=" & Uri.EscapeDataString(f.Value))),
                    "application/x-www-form-urlencoded")
    End Function

    ''' <summary>The name prefix of the drug row of that medicine, such as rptr_DrugMarking$ctl01$.</summary>
    Public Function Row(ByVal medicine As String) As String
        Return Regex.Match(Html, "name=""(rptr_DrugMarking\$ctl\d+\$)hdnItemItemName""[^>]*value=""" & Regex.Escape(WebUtility.HtmlEncode(medicine)) & """").Groups(1).Value
    End Function

    ''' <summary>The values of the fields named prefix...$field, in the page's order.</summary>
    Public Function Values(ByVal prefix As String, ByVal field As String) As String()
        Return Regex.Matches(Html, "<input\b[^>]*name=""" & Regex.Escape(prefix) & "(?:[^""]*\$)?" & field & """[^>]*>").Cast(Of Match)() _
            .Select(Function(m) Attribute(m.Value, "value")).ToArray()
    End Function

    ''' <summary>The whole name of the first field named prefix...$field.</summary>
    Public Function Name(ByVal prefix As String, ByVal field As String) As String
        Return Regex.Match(Html, "name=""(" & Regex.Escape(prefix) & "(?:[^""]*\$)?" & field & ")""").Groups(1).Value
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal attributeName As String) As String
        Dim m As Match = Regex.Match(tag, "\s" & attributeName & "=""([^""]*)""", RegexOptions.IgnoreCase)
        Return If(m.Success, WebUtility.HtmlDecode(m.Groups(1).Value), Nothing)
    End Function

    Private Function Send(ByVal uri As Uri, ByVal body As String, ByVal contentType As String) As String
        Dim request As HttpWebRequest = WebRequest.CreateHttp(uri)
        request.CookieContainer = cookies
        If body IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = contentType
            Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(body)
            Using stream As Stream = request.GetRequestStream()
                stream.Write(bytes, 0, bytes.Length)
            End Using
        End If
        Using response As HttpWebResponse = request.GetResponse(), reader As New StreamReader(response.GetResponseStream())
            Address = response.ResponseUri
            Html = reader.ReadToEnd()
        End Using
        Return Html
    End Function

End Class
