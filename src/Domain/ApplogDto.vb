' Holds eleven string values and one date as plain read-write properties, with no logic or checks
' of its own.
Namespace Cylaza.Mediware.CAS.Domain

    Public Class ApplogDto
        Public Property APC_MODULE As String
        Public Property APC_DOCNO As String
        ''' <summary>
        ''' The only non-string property: as a Date it can never be Nothing, and reads as
        ''' Date.MinValue until it is set.
        ''' </summary>
        Public Property APD_DOCDATE As Date
        Public Property APC_TYPE As String
        Public Property APC_BEFORE As String
        Public Property APC_ACTION As String
        Public Property APC_AFTER As String
        Public Property PT_NO As String
        Public Property US_CODE As String
        Public Property CREATED_US_CODE As String
        Public Property apc_mhcode As String
        Public Property APC_REASON As String
    End Class

End Namespace
