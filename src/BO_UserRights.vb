''' <summary>
''' Reads and rewrites a role's rights on one object in tblUserRights. GetDatabyRole reads through
''' clsSmartUtility.GetDataTable on a connection of its own. DeleteRowbyKey and InsertRow go through
''' Execute on the Connection and Transaction fields of the outer class, so the caller must open
''' Connection and begin Transaction before they run, then commit or roll back. The nested table is
''' given the outer instance through Me, so Execute reads Owner.Transaction at each call and sees a
''' Transaction assigned after construction.
''' </summary>
Public Class BO_UserRights

    ''' <summary>The page opens it, begins Transaction on it, and closes it.</summary>
    Public Connection As New OdbcConnection(clsSmartUtility.GetConnectionString())
    Public Transaction As OdbcTransaction
    Public ST_tblUserRights As New ST_tblUserRightsDataTable(Me)

    Public Class ST_tblUserRightsDataTable

        Private ReadOnly Owner As BO_UserRights

        Public Sub New(ByVal owner As BO_UserRights)
            Me.Owner = owner
        End Sub

        ''' <summary>The role's saved rights on the object. It needs no open Connection.</summary>
        Public Function GetDatabyRole(ByVal RoleID As Long, ByVal ObjectID As Long, ByVal CompanyID As Integer) As DataTable
            Return clsSmartUtility.GetDataTable(New DataTable(), "SELECT RoleID, ObjectID, ActionTypeID, IsInclude, CompanyID FROM tblUserRights WHERE RoleID = ? AND ObjectID = ? AND CompanyID = ?", RoleID, ObjectID, CompanyID)
        End Function

        ''' <summary>
        ''' Removes every saved row of the role on the object, so inserts that follow in the same
        ''' transaction hold the whole set for it.
        ''' </summary>
        Public Sub DeleteRowbyKey(ByVal RoleID As Long, ByVal ObjectID As Long, ByVal CompanyID As Integer)
            Execute("DELETE FROM tblUserRights WHERE RoleID = ? AND ObjectID = ? AND CompanyID = ?", RoleID, ObjectID, CompanyID)
        End Sub

        Public Sub InsertRow(ByVal RoleID As Long, ByVal ObjectID As Long, ByVal ActionTypeID As Integer, ByVal IsInclude As Boolean, ByVal CompanyID As Integer)
            Execute("INSERT INTO tblUserRights (RoleID, ObjectID, ActionTypeID, IsInclude, CompanyID) VALUES (?, ?, ?, ?, ?)", RoleID, ObjectID, ActionTypeID, IsInclude, CompanyID)
        End Sub

        ''' <summary>Runs on the owner's open Connection, inside its Transaction.</summary>
        Private Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
            Using command As OdbcCommand = clsSmartUtility.CreateCommand(Owner.Connection, Owner.Transaction, sql, values)
                command.ExecuteNonQuery()
            End Using
        End Sub

    End Class

End Class
