Namespace Cylaza.Mediware.CAS.Core

    Public Class UserProfileBLL

        ''' <summary>The user whose name and password match; an empty UserCode when none does.</summary>
        Public Function ValidateUser(ByVal userName As String, ByVal password As String) As UserProfileDto
            Dim dt As DataTable = Query("SELECT UserCode FROM UserProfile WHERE UserName = @p0 AND Password = @p1", userName, password)
            Dim user As New UserProfileDto
            If dt.Rows.Count > 0 Then user.UserCode = dt.Rows(0)("UserCode")
            Return user
        End Function

    End Class

End Namespace
