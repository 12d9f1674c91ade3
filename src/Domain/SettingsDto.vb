Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' All three flags stay False when the user has no matching user_rights row.
    ''' </summary>
    Public Class UserRightsDto
        Public Property Add As Boolean
        Public Property Edit As Boolean
        Public Property Delete As Boolean
    End Class

    Public Class HospitalDto
        Public Property HospitalDecimal As Integer
    End Class

    Public Class HospitalSettingsDto
    End Class

    Public Class Criteria
    End Class

End Namespace
