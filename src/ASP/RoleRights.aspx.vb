' Builds the control tree of an admin page for assigning action rights to roles. A panel holds
' company, role and category drop-downs, each with a required-field validator, plus a Show button,
' an outer grid of objects with a nested per-row grid of action checkboxes, and Save and Cancel
' buttons. The constructor fills the shared resource and dependency fields once.
' FrameworkInitialize then runs on each request: it sets the string resource pointer, registers
' the content template for the master page's placeholder, and attaches the file dependencies. The
' click handlers it wires and the control fields it assigns are inherited from RoleRights.
Imports System.Globalization
Imports System.Collections.Specialized
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class adminpanel_rolerights_aspx
    Inherits RoleRights

    ''' <summary>
    ''' Becomes True after the first constructor runs, so the string resource read and the
    ''' dependency wrapping happen once and every later instance reuses the shared values.
    ''' </summary>
    Private Shared __initialized As Boolean

    ''' <summary>
    ''' Shared string resource for the page. FrameworkInitialize hands it to
    ''' SetStringResourcePointer, and CreateResourceBasedLiteralControl then cuts static markup out
    ''' of it by offset and length.
    ''' </summary>
    Private Shared __stringResource As Object

    ''' <summary>
    ''' Wrapped list of the six files this page depends on. It is attached to every request in
    ''' FrameworkInitialize, so a change to any of those files invalidates the built page.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/AdminPanel/RoleRights.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' VB array bounds are inclusive, so dependencies(5) has six slots, indices 0 to 5, and
            ' each one is filled below.
            Dim dependencies(5) As String
            dependencies(0) = "~/AdminPanel/RoleRights.aspx"
            dependencies(1) = "~/AdminPanel/AdminMenu.ascx"
            dependencies(2) = "~/AdminPanel/AdminMenu.ascx.vb"
            dependencies(3) = "~/AdminPanel/mstAdmin.master"
            dependencies(4) = "~/AdminPanel/mstAdmin.master.vb"
            dependencies(5) = "~/AdminPanel/RoleRights.aspx.vb"
            __fileDependencies = GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' ScriptTimeout is measured in seconds. It is set on every construction, not only the
        ' first, because it applies to the current request's server object rather than to shared
        ' state.
        Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False stops handlers from being bound to page events by method name. Every handler
    ''' must be attached explicitly, as the AddHandler calls on the three buttons are.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control3() As SessionParameter
        ' At select time this reads Session("CompanyID"), converts it to Int32 and passes it as
        ' pCompanyID to the data source's select method.
        Dim sessionParam As New SessionParameter()
        sessionParam.SessionField = "CompanyID"
        sessionParam.Name = "pCompanyID"
        sessionParam.Type = TypeCode.Int32
        Return sessionParam
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control2(ByVal __ctrl As ParameterCollection)
        Dim sessionParam As SessionParameter = __BuildControl__control3()
        __ctrl.Add(sessionParam)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlodsList() As ObjectDataSource
        Dim ods As New ObjectDataSource()
        ' The builder assigns the inherited field before configuring the control, so base-class
        ' code can reach it by field. Every builder below that has a matching field follows the
        ' same pattern.
        odsList = ods
        ods.ID = "odsList"
        ods.SelectMethod = "GetDatabyCompany"
        ' The '+' is reflection syntax for a nested type, so GetDatabyCompany is looked up on
        ' ST_tblRoleDataTable declared inside BO_Role.
        ods.TypeName = "BO_Role+ST_tblRoleDataTable"
        __BuildControl__control2(ods.SelectParameters)
        Return ods
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhidFormMode() As HiddenField
        Dim hid As New HiddenField()
        hidFormMode = hid
        hid.ID = "hidFormMode"
        Return hid
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControllblError() As Label
        Dim lbl As New Label()
        lblError = lbl
        ' The theme skin is applied before the property assignments, so the explicit values set
        ' below take precedence over the skin's values.
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lblError"
        lbl.CssClass = "all"
        lbl.ForeColor = System.Drawing.Color.Red
        CType(lbl, IAttributeAccessor).SetAttribute("Style", "font-weight: bold")
        ' The label starts hidden, and a Visible=False control renders nothing, so error text
        ' appears only once code makes the label visible.
        lbl.Visible = False
        Return lbl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlLabel2() As Label
        Dim lbl As New Label()
        Label2 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label2"
        lbl.Text = "Company :"
        Return lbl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control5() As ListItem
        Dim item As New ListItem()
        ' The placeholder value "0" equals RFVCompany's InitialValue, so leaving "Select Company"
        ' selected counts as no selection.
        item.Value = "0"
        item.Text = "Select Company"
        Return item
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control4(ByVal __ctrl As ListItemCollection)
        Dim item As ListItem = __BuildControl__control5()
        __ctrl.Add(item)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlddlCompany() As DropDownList
        Dim ddl As New DropDownList()
        ddlCompany = ddl
        ddl.ApplyStyleSheetSkin(Me)
        ddl.ID = "ddlCompany"
        ' AppendDataBoundItems keeps the "Select Company" item at index 0 when the rows from
        ' odsCompany are bound. Without it, binding would replace the list contents.
        ddl.AppendDataBoundItems = True
        ddl.CssClass = "all"
        ' The list binds to odsCompany by ID. That source is added to the same panel, so the ID
        ' resolves within the same naming container.
        ddl.DataSourceID = "odsCompany"
        ddl.DataTextField = "CompanyTitle"
        ddl.DataValueField = "CompanyID"
        ddl.Width = New Unit(150.0, UnitType.Pixel)
        ' The form posts back every time the selected company changes, not only when a button is
        ' pressed.
        ddl.AutoPostBack = True
        __BuildControl__control4(ddl.Items)
        Return ddl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlRFVCompany() As RequiredFieldValidator
        Dim rfv As New RequiredFieldValidator()
        RFVCompany = rfv
        rfv.ApplyStyleSheetSkin(Me)
        rfv.ID = "RFVCompany"
        rfv.ControlToValidate = "ddlCompany"
        rfv.CssClass = "all"
        rfv.Display = ValidatorDisplay.Dynamic
        rfv.ErrorMessage = "*"
        ' The validator fails while the selected value still equals "0". For example, if the user
        ' leaves "Select Company" chosen, the value is "0", so the page is invalid and "*" is
        ' shown. Dynamic display takes no layout space while the value is valid.
        rfv.InitialValue = "0"
        Return rfv
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlodsCompany() As ObjectDataSource
        Dim ods As New ObjectDataSource()
        odsCompany = ods
        ods.ID = "odsCompany"
        ' GetDataForDropDown takes no parameters. Its rows must expose CompanyTitle and CompanyID,
        ' because ddlCompany's text and value fields name those columns.
        ods.SelectMethod = "GetDataForDropDown"
        ods.TypeName = "BO_Company+tblCompanyDataTable"
        Return ods
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControllbl_Role() As Label
        Dim lbl As New Label()
        lbl_Role = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lbl_Role"
        lbl.Text = "Role :"
        Return lbl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control7() As ListItem
        Dim item As New ListItem()
        item.Value = "0"
        item.Text = "Select Role"
        Return item
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control6(ByVal __ctrl As ListItemCollection)
        Dim item As ListItem = __BuildControl__control7()
        __ctrl.Add(item)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlddlRole() As DropDownList
        Dim ddl As New DropDownList()
        ddlRole = ddl
        ddl.ApplyStyleSheetSkin(Me)
        ddl.ID = "ddlRole"
        ' ddlRole is given no DataSourceID, so its rows come from code-driven binding.
        ' AppendDataBoundItems keeps "Select Role" above the bound items.
        ddl.AppendDataBoundItems = True
        ddl.Width = New Unit(250.0, UnitType.Pixel)
        __BuildControl__control6(ddl.Items)
        Return ddl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlRF1() As RequiredFieldValidator
        Dim rfv As New RequiredFieldValidator()
        RF1 = rfv
        rfv.ApplyStyleSheetSkin(Me)
        rfv.ID = "RF1"
        rfv.ControlToValidate = "ddlRole"
        rfv.ErrorMessage = "*"
        ' The role validator fails while the list still sits on the "Select Role" item, whose
        ' value is "0".
        rfv.InitialValue = "0"
        Return rfv
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlLabel1() As Label
        Dim lbl As New Label()
        Label1 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label1"
        lbl.Text = "Category :"
        Return lbl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control9() As ListItem
        Dim item As New ListItem()
        item.Value = "0"
        item.Text = "Select Category"
        Return item
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control8(ByVal __ctrl As ListItemCollection)
        Dim item As ListItem = __BuildControl__control9()
        __ctrl.Add(item)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlddlParent() As DropDownList
        Dim ddl As New DropDownList()
        ddlParent = ddl
        ddl.ApplyStyleSheetSkin(Me)
        ddl.ID = "ddlParent"
        ddl.AppendDataBoundItems = True
        ddl.Width = New Unit(250.0, UnitType.Pixel)
        ' The "Select Category" item with value "0" is the only static entry. rfv_Parent rejects
        ' it through InitialValue "0".
        __BuildControl__control8(ddl.Items)
        Return ddl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlrfv_Parent() As RequiredFieldValidator
        Dim rfv As New RequiredFieldValidator()
        rfv_Parent = rfv
        rfv.ApplyStyleSheetSkin(Me)
        rfv.ID = "rfv_Parent"
        rfv.ControlToValidate = "ddlParent"
        rfv.ErrorMessage = "*"
        rfv.InitialValue = "0"
        Return rfv
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlbtnShow() As Button
        Dim btn As New Button()
        btnShow = btn
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "btnShow"
        btn.Text = "Show"
        ' Show keeps the default CausesValidation and has no validation group, so all three
        ' required-field validators must pass before btnShow_Click proceeds normally.
        AddHandler btn.Click, AddressOf btnShow_Click
        Return btn
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control13() As TextBox
        Dim txt As New TextBox()
        ' Setting TemplateControl to the page makes this control, inside a grid template, resolve
        ' its template-related lookups against this page.
        txt.TemplateControl = Me
        txt.ApplyStyleSheetSkin(Me)
        txt.ID = "TextBox1"
        Return txt
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control12(ByVal __ctrl As Control)
        Dim txt As TextBox
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        txt = __BuildControl__control13()
        parser.AddParsedSubObject(txt)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control15() As Label
        Dim lbl As New Label()
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lblObjectTitle"
        AddHandler lbl.DataBinding, AddressOf __DataBinding__control15
        Return lbl
    End Function

    Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        ' The data item is the current grid row. When it is Nothing, the label keeps its existing
        ' text instead of being assigned.
        If Me.Page.GetDataItem() IsNot Nothing Then
            ' Convert.ToString turns DBNull into an empty string, so a row with no title produces
            ' a blank label rather than an error.
            target.Text = Convert.ToString(Me.Eval("ObjectTitle"), CultureInfo.CurrentCulture)
        End If
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control16() As HiddenField
        Dim hid As New HiddenField()
        hid.TemplateControl = Me
        hid.ID = "hidObjectID"
        AddHandler hid.DataBinding, AddressOf __DataBinding__control16
        Return hid
    End Function

    Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HiddenField = CType(sender, HiddenField)
        If Me.Page.GetDataItem() IsNot Nothing Then
            ' ObjectID is stored as text in a hidden field, so it survives the postback and can be
            ' read back by __ExtractValues__control14 or by code walking the rows.
            target.Value = Convert.ToString(Me.Eval("ObjectID"), CultureInfo.CurrentCulture)
        End If
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control14(ByVal __ctrl As Control)
        Dim lbl As Label
        Dim hid As HiddenField
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        lbl = __BuildControl__control15()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                                    "))
        hid = __BuildControl__control16()
        parser.AddParsedSubObject(hid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
    End Sub

    <DebuggerNonUserCode()> _
    Public Function __ExtractValues__control14(ByVal __container As Control) As IOrderedDictionary
        Dim values As OrderedDictionary
        Dim hid As HiddenField
        Dim lbl As Label = CType(__container.FindControl("lblObjectTitle"), Label)
        hid = CType(__container.FindControl("hidObjectID"), HiddenField)
        values = New OrderedDictionary()
        If lbl IsNot Nothing Then
            values("ObjectTitle") = lbl.Text
        End If
        If hid IsNot Nothing Then
            values("ObjectID") = hid.Value
        End If
        Return values
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control11() As TemplateField
        Dim field As New TemplateField()
        ' The edit template has no extractor, so a row in edit mode returns no values from this
        ' column.
        field.EditItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control12), Nothing)
        ' Pairing the item builder with __ExtractValues__control14 lets the grid pull ObjectTitle
        ' and ObjectID back out of rendered rows.
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control14), New ExtractTemplateValuesMethod(AddressOf __ExtractValues__control14))
        field.HeaderText = "Options"
        Return field
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control19() As TextBox
        Dim txt As New TextBox()
        txt.TemplateControl = Me
        txt.ApplyStyleSheetSkin(Me)
        txt.ID = "TextBox2"
        Return txt
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control18(ByVal __ctrl As Control)
        Dim txt As TextBox
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        txt = __BuildControl__control19()
        parser.AddParsedSubObject(txt)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control23() As BoundField
        Dim field As New BoundField()
        ' This column shows each action's title from the ActionTypeTitle field of the nested
        ' grid's data.
        field.DataField = "ActionTypeTitle"
        field.HeaderText = "Actions"
        Return field
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control26() As CheckBox
        Dim chk As New CheckBox()
        chk.TemplateControl = Me
        chk.ApplyStyleSheetSkin(Me)
        chk.ID = "CheckBox1"
        Return chk
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control25(ByVal __ctrl As Control)
        Dim chk As CheckBox
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        chk = __BuildControl__control26()
        parser.AddParsedSubObject(chk)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control28() As CheckBox
        Dim chk As New CheckBox()
        chk.TemplateControl = Me
        chk.ApplyStyleSheetSkin(Me)
        chk.ID = "chkIsInclude"
        AddHandler chk.DataBinding, AddressOf __DataBinding__control28
        Return chk
    End Function

    Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As CheckBox = CType(sender, CheckBox)
        If Me.Page.GetDataItem() IsNot Nothing Then
            ' CBool needs IsInclude to hold a Boolean-convertible value. A DBNull in that column
            ' makes the conversion throw while the row is being bound.
            target.Checked = CBool(Me.Eval("IsInclude"))
        End If
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control29() As HiddenField
        Dim hid As New HiddenField()
        hid.TemplateControl = Me
        hid.ID = "hidActionTypeID"
        AddHandler hid.DataBinding, AddressOf __DataBinding__control29
        Return hid
    End Function

    Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HiddenField = CType(sender, HiddenField)
        If Me.Page.GetDataItem() IsNot Nothing Then
            ' ActionTypeID is stored as text alongside the checkbox, so code reading each nested
            ' row can pair the checked state with its action.
            target.Value = Convert.ToString(Me.Eval("ActionTypeID"), CultureInfo.CurrentCulture)
        End If
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control27(ByVal __ctrl As Control)
        Dim chk As CheckBox
        Dim hid As HiddenField
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        chk = __BuildControl__control28()
        parser.AddParsedSubObject(chk)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        hid = __BuildControl__control29()
        parser.AddParsedSubObject(hid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
    End Sub

    <DebuggerNonUserCode()> _
    Public Function __ExtractValues__control27(ByVal __container As Control) As IOrderedDictionary
        Dim values As OrderedDictionary
        Dim chk As CheckBox = CType(__container.FindControl("chkIsInclude"), CheckBox)
        Dim hid As HiddenField = CType(__container.FindControl("hidActionTypeID"), HiddenField)
        values = New OrderedDictionary()
        If chk IsNot Nothing Then
            values("IsInclude") = chk.Checked
        End If
        If hid IsNot Nothing Then
            values("ActionTypeID") = hid.Value
        End If
        Return values
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control24() As TemplateField
        Dim field As New TemplateField()
        ' The edit template contains only CheckBox1, with no binding or extractor. In edit mode
        ' this column supplies no values.
        field.EditItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control25), Nothing)
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control27), New ExtractTemplateValuesMethod(AddressOf __ExtractValues__control27))
        Return field
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control22(ByVal __ctrl As DataControlFieldCollection)
        ' Column order inside each nested grid: the action title first, then the include checkbox
        ' with its hidden ID.
        Dim boundColumn As BoundField = __BuildControl__control23()
        __ctrl.Add(boundColumn)
        Dim templateColumn As TemplateField = __BuildControl__control24()
        __ctrl.Add(templateColumn)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control21() As GridView
        Dim gvw As New GridView()
        gvw.TemplateControl = Me
        gvw.ApplyStyleSheetSkin(Me)
        ' A separate gvwChild is created inside each outer row's Actions cell. The repeated ID
        ' stays unique because each row is its own naming container. No data source is set here,
        ' so each instance is bound by code.
        gvw.ID = "gvwChild"
        gvw.AutoGenerateColumns = False
        ' The nested header is hidden. The outer column already shows the "Actions" header, so the
        ' nested rows read as part of that cell.
        gvw.ShowHeader = False
        __BuildControl__control22(gvw.Columns)
        Return gvw
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control20(ByVal __ctrl As Control)
        Dim gvw As GridView
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        gvw = __BuildControl__control21()
        parser.AddParsedSubObject(gvw)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control17() As TemplateField
        Dim field As New TemplateField()
        field.EditItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control18), Nothing)
        ' The outer Actions item template has no extractor. Checkbox states have to be read by
        ' walking each row's gvwChild rows, for example with FindControl("chkIsInclude") and
        ' FindControl("hidActionTypeID").
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control20), Nothing)
        field.HeaderText = "Actions"
        Return field
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control10(ByVal __ctrl As DataControlFieldCollection)
        Dim optionsColumn As TemplateField = __BuildControl__control11()
        __ctrl.Add(optionsColumn)
        Dim actionsColumn As TemplateField = __BuildControl__control17()
        __ctrl.Add(actionsColumn)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlgvwlist() As GridView
        Dim gvw As New GridView()
        gvwlist = gvw
        gvw.ApplyStyleSheetSkin(Me)
        gvw.ID = "gvwlist"
        ' With AutoGenerateColumns off, the outer grid shows exactly two columns, Options and then
        ' Actions, whatever fields the bound rows contain.
        gvw.AutoGenerateColumns = False
        gvw.Height = New Unit(96.0, UnitType.Pixel)
        gvw.Width = New Unit(288.0, UnitType.Pixel)
        __BuildControl__control10(gvw.Columns)
        Return gvw
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlbtnSave() As Button
        Dim btn As New Button()
        btnSave = btn
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "btnSave"
        btn.Text = "Save"
        btn.Width = New Unit(60.0, UnitType.Pixel)
        ' Save also keeps the default CausesValidation, so the three drop-downs must be off their
        ' "0" placeholders before btnSave_Click proceeds normally.
        AddHandler btn.Click, AddressOf btnSave_Click
        Return btn
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlbtnCancel() As Button
        Dim btn As New Button()
        btnCancel = btn
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "btnCancel"
        btn.Text = "Cancel"
        ' Cancel keeps the default CausesValidation, so the same three validators also run when
        ' Cancel is clicked.
        AddHandler btn.Click, AddressOf btnCancel_Click
        Return btn
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlpnlMain() As Panel
        Dim pnl As New Panel()
        pnlMain = pnl
        pnl.TemplateControl = Me
        pnl.ApplyStyleSheetSkin(Me)
        pnl.ID = "pnlMain"
        Dim listSource As ObjectDataSource
        Dim roleValidator As RequiredFieldValidator
        Dim categoryLabel As Label
        Dim categoryList As DropDownList
        Dim categoryValidator As RequiredFieldValidator
        Dim showButton As Button
        Dim listGrid As GridView
        Dim saveButton As Button
        Dim cancelButton As Button
        Dim formModeField As HiddenField
        Dim errorLabel As Label
        Dim companyLabel As Label
        Dim companyList As DropDownList
        Dim companyValidator As RequiredFieldValidator
        Dim companySource As ObjectDataSource
        Dim roleLabel As Label
        Dim roleList As DropDownList
        Dim parser As IParserAccessor
        pnl.Width = New Unit(625.0, UnitType.Pixel)
        parser = pnl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <table>" & vbCrLf & "            <tr>" & vbCrLf & "                <td style=""text-align: center; height: 115px;"">" & vbCrLf & "                    &nbsp;&nbsp;"))
        listSource = __BuildControlodsList()
        parser.AddParsedSubObject(listSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        formModeField = __BuildControlhidFormMode()
        parser.AddParsedSubObject(formModeField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <table style=""width: 100%"">" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td colspan=""3"" style=""text-align: center"">" & vbCrLf & "                                "))
        errorLabel = __BuildControllblError()
        parser.AddParsedSubObject(errorLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td style=""text-align: right"">" & vbCrLf & "                                "))
        companyLabel = __BuildControlLabel2()
        parser.AddParsedSubObject(companyLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""text-align: left"">" & vbCrLf & "                                "))
        companyList = __BuildControlddlCompany()
        parser.AddParsedSubObject(companyList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        companyValidator = __BuildControlRFVCompany()
        parser.AddParsedSubObject(companyValidator)
        companySource = __BuildControlodsCompany()
        parser.AddParsedSubObject(companySource)
        ' This emits 296 characters of static markup, starting at offset 0 of the shared string
        ' resource. The role block's call continues at offset 296 for 297 characters, so the two
        ' slices are consecutive.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 296, True))
        roleLabel = __BuildControllbl_Role()
        parser.AddParsedSubObject(roleLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""text-align: left"">" & vbCrLf & "                                "))
        roleList = __BuildControlddlRole()
        parser.AddParsedSubObject(roleList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        roleValidator = __BuildControlRF1()
        parser.AddParsedSubObject(roleValidator)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(296, 297, True))
        categoryLabel = __BuildControlLabel1()
        parser.AddParsedSubObject(categoryLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""text-align: left"">" & vbCrLf & "                                "))
        categoryList = __BuildControlddlParent()
        parser.AddParsedSubObject(categoryList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        categoryValidator = __BuildControlrfv_Parent()
        parser.AddParsedSubObject(categoryValidator)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 5px; text-align: left"">" & vbCrLf & "                                "))
        showButton = __BuildControlbtnShow()
        parser.AddParsedSubObject(showButton)
        parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td>" & vbCrLf & "                    &nbsp;"))
        listGrid = __BuildControlgvwlist()
        parser.AddParsedSubObject(listGrid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td style=""text-align: center; height: 30px;"">" & vbCrLf & "                    "))
        saveButton = __BuildControlbtnSave()
        parser.AddParsedSubObject(saveButton)
        cancelButton = __BuildControlbtnCancel()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "    "))
        Return pnl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        Dim pnl As Panel
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        pnl = __BuildControlpnlMain()
        parser.AddParsedSubObject(pnl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As adminpanel_rolerights_aspx)
        ' The relative name resolves against ~/AdminPanel/RoleRights.aspx, giving
        ' ~/AdminPanel/mstAdmin.master, which matches dependency 3. It is set during
        ' FrameworkInitialize, which runs before PreInit, the last point a master page may be
        ' assigned.
        __ctrl.MasterPageFile = "mstAdmin.master"
        ' Culture is initialized before any content is built, so overrides of InitializeCulture
        ' take effect for the whole request.
        InitializeCulture()
        ' The key must match a ContentPlaceHolder ID in the master page. The template is built
        ' later, when the master page instantiates its placeholders.
        AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
    End Sub

    <DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' The resource pointer has to be set before the tree is built, because the resource-based
        ' literal controls in pnlMain read their markup through it.
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        AddWrappedFileDependencies(__fileDependencies)
        ' ValidateInput turns on request validation, so form, query or cookie values with
        ' markup-like content raise an exception when they are read.
        Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()> _
    Public Overrides Function GetTypeHashCode() As Integer
        ' The constant identifies the page type. ASP.NET uses it when checking view state posted
        ' back to this page, so it has to stay fixed while the control tree keeps the same shape.
        Return 2099657182
    End Function

    <DebuggerNonUserCode()> _
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        ' Entry point for each request. It defers entirely to the base page's lifecycle, which
        ' calls FrameworkInitialize and then the event stages.
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
