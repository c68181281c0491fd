' Lets an admin user choose which actions a role may perform on each object of a company. Changing
' the company refills the parent and role lists, and Show binds one outer grid row per object for
' the chosen role and parent. Each outer row's RowDataBound fills a nested grid of actions with
' their IsInclude flags. Save replaces the role's stored rights object by object inside one
' transaction on BOMain's connection. RoleID is set in Display before binding and read by
' RowDataBound during that bind, so Display must run before the grid binds.
Imports System.Web.UI.WebControls
Imports System.Data.Odbc
Imports System.Data
Imports System.Web.UI

Public Partial Class RoleRights
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

#Region "Page Variable Declaration "
    Dim ObjectID As Integer
    ''' <summary>
    ''' Instance field, so it starts at zero on every request. Display and SaveDetail set it from
    ''' ddlRole, and gvwlist_RowDataBound reads it while the grid binds.
    ''' </summary>
    Dim RoleID As Long
    Dim ParentObjectID As Long
    Shared sdTranID As Long
    Shared intNewRow As Integer
    Dim BOMain As BO_UserRights = New BO_UserRights()
    Dim BOCompObject As BO_CompanyObject = New BO_CompanyObject()
    Dim FormMode As String
    Dim OtherPage As String = "RoleRights.aspx"
    Dim MessagePage As String = "ShowMsg.aspx"
    Dim connectionTimeTrax As OdbcConnection = New OdbcConnection(clsSmartUtility.GetConnectionString)
    Private Enum LockType
        InsertMode
        EditMode
        TranLock
    End Enum
    Shared strDeletedRow As String = "abc"
#End Region

#Region "Default Page Property"
    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As System.Web.HttpApplication
        Get
            Return Context.ApplicationInstance
        End Get
    End Property
#End Region

#Region "Form Event "

    Protected Sub Page_PreInit(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PreInit
        Page.Theme = clsSmartUtility.GetAdminTheme
    End Sub
    Protected Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        ' Any request whose session flag is missing or is not exactly "yes" is sent to the login
        ' page before the page loads.
        If (Session("IsAdminUser") Is Nothing) Or (Session("IsAdminUser") <> "yes") Then
            Response.Redirect("login.aspx")
        End If

    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' Runs only on the first request, filling parents for whatever company ddlCompany
            ' selects initially; postbacks keep the list from view state.
            FillParentObject(ddlCompany.SelectedValue)
        End If
    End Sub

    Private Sub Display()
        Dim dt As New DataTable()
        RoleID = ddlRole.SelectedValue
        ParentObjectID = Me.ddlParent.SelectedValue

        ' "0" is the "Select" placeholder. The empty table is then bound, which clears the grid
        ' and hides Save and Cancel so nothing can be saved without a role.
        If ddlRole.SelectedValue <> "0" Then
            dt = BOCompObject.ST_CompanyObject.GetDatabyCompanyForMapping(RoleID, ParentObjectID, ddlCompany.SelectedValue)
            btnSave.Visible = True
            btnCancel.Visible = True
        Else
            btnSave.Visible = False
            btnCancel.Visible = False
        End If

        ' DataBind raises gvwlist_RowDataBound for each row, which reads RoleID set above.
        gvwlist.DataSource = dt
        gvwlist.DataBind()

    End Sub
    Private Sub ClearText()

        gvwlist.DataSource = Nothing
        gvwlist.DataBind()

    End Sub

#End Region

#Region "Buttons"
    Private Function FormValidate() As Boolean
        Dim isValid As Boolean = True
        Return isValid
    End Function

    Protected Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The transaction is opened before any rights change, so a failure in SaveDetail can
            ' roll back every delete and insert made so far.
            BOMain.Connection.Open()
            BOMain.Transaction = BOMain.Connection.BeginTransaction()
            If FormValidate() = True Then
                SaveDetail()
                BOMain.Transaction.Commit()
                Session("TranStatus") = "Data Saved Successfully"
                If BOMain.Connection.State = ConnectionState.Open Then
                    BOMain.Connection.Close()
                End If
                Session("ReturnPage") = OtherPage
            End If
        Catch ex As Exception
            If BOMain.Connection.State = ConnectionState.Open Then
                BOMain.Transaction.Rollback()
            End If
            If BOMain.Connection.State = ConnectionState.Open Then
                BOMain.Connection.Close()
            End If
            ' On failure the exception text goes into the session and is shown in lblError below,
            ' just like the success message.
            Session("TranStatus") = ex.Message
            Session("ReturnPage") = OtherPage
        End Try
        lblError.Visible = True
        lblError.Text = Session("TranStatus")



    End Sub
    ''' <summary>
    ''' For each object row, deletes every stored right for the role, object and company, then
    ''' inserts one row per checked action. For example, with actions 1, 2 and 3 where only 1 and 3
    ''' are checked, rights 1 and 3 are stored and 2 stays absent.
    ''' </summary>
    Protected Sub SaveDetail()
        Dim gv As GridView
        Dim i, j As Integer
        Dim ActionTypeID As Integer
        Dim IsInclude As Boolean
        Dim ObjectID As Long
        RoleID = ddlRole.SelectedValue

        For i = 0 To gvwlist.Rows.Count - 1

            ' The hidden field's text is converted implicitly to Long and fails on a non-numeric
            ' value.
            ObjectID = CType(gvwlist.Rows(i).FindControl("hidObjectID"), HiddenField).Value
            gv = CType(gvwlist.Rows(i).FindControl("gvwchild"), GridView)

            'Insert or Update Mapping 
            BOMain.ST_tblUserRights.DeleteRowbyKey(RoleID, ObjectID, Me.ddlCompany.SelectedValue)
            For j = 0 To gv.Rows.Count - 1
                IsInclude = CType(gv.Rows(j).FindControl("chkIsInclude"), CheckBox).Checked
                ActionTypeID = CType(gv.Rows(j).FindControl("hidActionTypeID"), HiddenField).Value

                If IsInclude Then
                    IsInclude = False
                    BOMain.ST_tblUserRights.InsertRow(RoleID, ObjectID, ActionTypeID, True, Me.ddlCompany.SelectedValue)
                End If

            Next
        Next
    End Sub
    Protected Sub btnShow_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Display()

    End Sub
    Protected Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ClearText()
    End Sub
#End Region

#Region "Private Method"

    Private Sub FillParentObject(ByVal pCompanyID As Long)
        Dim BO_Obj As New BO_CompanyObject
        Dim dt As DataTable

        ddlParent.Items.Clear()
        ' The "Select" item has value 0, the same placeholder value Display tests for on ddlRole.
        ddlParent.Items.Add(New ListItem("Select", 0))
        dt = BO_Obj.ST_CompanyObject.GetParentbyCompany(pCompanyID)
        ddlParent.DataTextField = "ObjectTitle"
        ddlParent.DataValueField = "ObjectID"
        ddlParent.DataSource = dt
        ddlParent.DataBind()
    End Sub

    Protected Sub gvwlist_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvwlist.RowDataBound
        Dim obid As Long
        Dim gv As GridView
        Dim dt As DataTable
        If e.Row.RowType = DataControlRowType.DataRow Then

            ' Reads the object ID from the hidden field already bound in this row, then builds its
            ' nested actions grid.
            obid = CType(e.Row.FindControl("hidObjectID"), HiddenField).Value
            gv = CType(e.Row.FindControl("gvwChild"), GridView)

            dt = CreateDetailDatatable()

            ' The first merge loads the company's actions for this object. The second merge adds
            ' the role's stored rights, and because the table is keyed, a row with the same
            ' RoleID, ObjectID and ActionTypeID updates the existing row instead of adding
            ' another.
            dt.Merge(BOCompObject.ST_CompanyObject.GetDatabyCompanyForMappingDetail(RoleID, obid, Me.ddlCompany.SelectedValue))
            dt.Merge(BOMain.ST_tblUserRights.GetDatabyRole(RoleID, obid, Me.ddlCompany.SelectedValue))

            gv.DataSource = dt
            gv.DataBind()

        End If
    End Sub
    ''' <summary>
    ''' Builds the empty, keyed shape that gvwlist_RowDataBound merges into.
    ''' </summary>
    Private Function CreateDetailDatatable() As DataTable
        Dim dt As New DataTable()
        dt.Columns.Clear()
        dt.Columns.Add("RoleID", GetType(Long))
        dt.Columns.Add("ObjectID", GetType(Long))
        dt.Columns.Add("ActionTypeID", GetType(Integer))
        dt.Columns.Add("ActionTypeTitle", GetType(String))
        dt.Columns.Add("CompanyID", GetType(Integer))
        dt.Columns.Add("IsInclude", GetType(Boolean))


        ' Pk(2) declares three elements, indexes 0 to 2, for the composite key that lets Merge
        ' match rights to actions.
        Dim pk(2) As DataColumn
        pk(0) = dt.Columns("RoleID")
        pk(1) = dt.Columns("ObjectID")
        pk(2) = dt.Columns("ActionTypeID")
        dt.PrimaryKey = pk

        Return dt
    End Function

    ''' <summary>
    ''' A new company invalidates both the parent list and the role list, so both are rebuilt with
    ''' "Select" (value 0) first, and the old company's grid is emptied so that Save cannot store it.
    ''' </summary>
    Protected Sub ddlCompany_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddlCompany.SelectedIndexChanged
        FillParentObject(ddlCompany.SelectedValue)
        Dim ST_Role As New BO_Role
        Dim dtRole As New DataTable()
        ddlRole.Items.Clear()
        ddlRole.Items.Add(New ListItem("Select", 0))
        dtRole = ST_Role.ST_tblRole.GetDatabyCompany(ddlCompany.SelectedValue)
        ddlRole.DataSource = dtRole
        ddlRole.DataTextField = "RoleTitle"
        ddlRole.DataValueField = "RoleID"
        ddlRole.DataBind()
        ClearText()
    End Sub


#End Region

End Class
