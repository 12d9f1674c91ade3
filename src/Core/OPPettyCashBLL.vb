Imports Cylaza.Mediware.CAS.SqlDataLayer

Namespace Cylaza.Mediware.CAS.Core

    Public Class OPPettyCashBLL

        ' The database server's date and time.
        Public Function GetDate() As Date
            Return SqlHelper.GetValue("SELECT LOCALTIMESTAMP")
        End Function

    End Class

End Namespace
