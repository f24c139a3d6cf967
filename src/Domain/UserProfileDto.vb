Namespace Cylaza.Mediware.CAS.Domain

    Public Class UserProfileDto
        ''' <summary>
        ''' Starting empty makes a failed ValidateUser return an empty code rather than Nothing.
        ''' </summary>
        Public Property UserCode As String = ""
    End Class

End Namespace
