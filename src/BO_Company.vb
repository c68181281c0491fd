Public Class BO_Company

    ''' <summary>Created by name by the page's odsCompany.</summary>
    Public Class tblCompanyDataTable
        Public Function GetDataForDropDown() As DataTable
            Return clsSmartUtility.GetDataTable(New DataTable(), "SELECT CompanyID, CompanyTitle FROM tblCompany ORDER BY CompanyTitle")
        End Function
    End Class

End Class
