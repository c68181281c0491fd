Public Class BO_CompanyObject

    Public ST_CompanyObject As New ST_CompanyObjectDataTable()

    Public Class ST_CompanyObjectDataTable

        ''' <summary>The company's categories: its objects under the parent 0.</summary>
        Public Function GetParentbyCompany(ByVal pCompanyID As Long) As DataTable
            Return clsSmartUtility.GetDataTable(New DataTable(), "SELECT ObjectID, ObjectTitle FROM tblCompanyObject WHERE CompanyID = ? AND ParentObjectID = 0 ORDER BY ObjectTitle", pCompanyID)
        End Function

        Public Function GetDatabyCompanyForMapping(ByVal RoleID As Long, ByVal ParentObjectID As Long, ByVal CompanyID As Integer) As DataTable
            Return clsSmartUtility.GetDataTable(New DataTable(), "SELECT ObjectID, ObjectTitle FROM tblCompanyObject WHERE ParentObjectID = ? AND CompanyID = ? ORDER BY ObjectTitle", ParentObjectID, CompanyID)
        End Function

        ''' <summary>
        ''' One row for each action that the object offers, not yet granted. The column types are
        ''' those of the page's CreateDetailDatatable, which merges this table.
        ''' </summary>
        Public Function GetDatabyCompanyForMappingDetail(ByVal RoleID As Long, ByVal ObjectID As Long, ByVal CompanyID As Integer) As DataTable
            Dim dt As New DataTable()
            dt.Columns.Add("IsInclude", GetType(Boolean)).DefaultValue = False
            Return clsSmartUtility.GetDataTable(dt, "SELECT r.RoleID, o.ObjectID, a.ActionTypeID, a.ActionTypeTitle, o.CompanyID FROM tblCompanyObject o " &
                "JOIN tblObjectActionType oa ON oa.ObjectID = o.ObjectID JOIN tblActionType a ON a.ActionTypeID = oa.ActionTypeID " &
                "JOIN tblRole r ON r.CompanyID = o.CompanyID WHERE r.RoleID = ? AND o.ObjectID = ? AND o.CompanyID = ? ORDER BY a.ActionTypeID", RoleID, ObjectID, CompanyID)
        End Function

    End Class

End Class
