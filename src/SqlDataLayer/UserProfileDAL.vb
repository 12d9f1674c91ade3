Imports Cylaza.Mediware.CAS.Domain

Namespace Cylaza.Mediware.CAS.SqlDataLayer

    Public Class UserProfileDAL

        ''' <summary>
        ''' The first matching row for the user, module, form and hospital sets the three flags.
        ''' When no row matches, all three stay False, so the user has no rights on that form.
        ''' </summary>
        Public Function GetUserRightsByUniqueid(ByVal userCode As String, ByVal moduleName As String, ByVal formName As String, ByVal hospitalCode As String) As UserRightsDto
            Dim rights As New UserRightsDto
            Dim dt As DataTable = SqlHelper.GetTable("SELECT ur_add, ur_edit, ur_delete FROM user_rights WHERE us_code = @p0 AND ur_module = @p1 AND ur_form = @p2 AND ho_code = @p3", userCode, moduleName, formName, hospitalCode)
            If dt.Rows.Count > 0 Then
                rights.Add = dt.Rows(0)("ur_add")
                rights.Edit = dt.Rows(0)("ur_edit")
                rights.Delete = dt.Rows(0)("ur_delete")
            End If
            Return rights
        End Function

    End Class

End Namespace
