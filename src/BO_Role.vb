Public Class BO_Role

    Public ST_tblRole As New ST_tblRoleDataTable()

    Public Class ST_tblRoleDataTable
        ''' <summary>The parameter keeps its name: the page's odsList passes pCompanyID by name.</summary>
        Public Function GetDatabyCompany(ByVal pCompanyID As Integer) As DataTable
            Return clsSmartUtility.GetDataTable(New DataTable(), "SELECT RoleID, RoleTitle FROM tblRole WHERE CompanyID = ? ORDER BY RoleTitle", pCompanyID)
        End Function
    End Class

End Class
