Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.SqlDataLayer

Namespace Cylaza.Mediware.CAS.Core

    Public Class SettingsBLL
        ''' <summary>
        ''' Builds an empty settings object on each call, without reading the database.
        ''' </summary>
        Public Function GetHospitalSettings() As HospitalSettingsDto
            Return New HospitalSettingsDto
        End Function
    End Class

    Public Class HospitalBLL
        ' The hospital master's rows.
        Public Function Retrieve(ByVal criteria As Criteria) As List(Of HospitalDto)
            Dim hospitals As New List(Of HospitalDto)
            ' Each hospital_master row, in code order, becomes one HospitalDto that carries only
            ' its decimal places. An empty table gives an empty list.
            For Each row As DataRow In SqlHelper.GetTable("SELECT ho_decimal FROM hospital_master ORDER BY ho_code").Rows
                hospitals.Add(New HospitalDto With {.HospitalDecimal = row("ho_decimal")})
            Next
            Return hospitals
        End Function
    End Class

    Public Class OPAdvanceBLL
        ' The first month of the signed-in hospital's financial year.
        Public Function GetHON_FMONTH() As Integer
            ' The hospital code comes from the session value HoCode that sign-in stores, so this
            ' needs a current HTTP request. If no hospital row matches, the Nothing result
            ' converts to 0.
            Return SqlHelper.GetValue("SELECT hon_fmonth FROM hospital_master WHERE ho_code = @p0", HttpContext.Current.Session("HoCode"))
        End Function
    End Class

    Public Class MenuBLL
    End Class

End Namespace
