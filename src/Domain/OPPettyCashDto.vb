Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' One petty_cash row as SavePettyCash writes it. PCC_SLNO identifies the row to edit or
    ''' cancel, and only mode D writes PCC_CANCEL.
    ''' </summary>
    Public Class OPPettyCashDto
        Public Property PCC_SLNO As String
        Public Property PC_NO As Integer
        Public Property PCC_TYPE As String
        Public Property DoCode As String
        Public Property PCN_AMOUNT As Decimal
        Public Property PCC_DESC As String
        Public Property PCD_DATE As Date
        Public Property US_CODE As String
        Public Property CN_CODE As String
        Public Property PCC_MHCODE As String
        Public Property PCC_CANCEL As String
    End Class

End Namespace
