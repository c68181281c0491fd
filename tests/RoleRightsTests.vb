''' <summary>The RoleRights page's jobs, run against the site that `bash run.sh test` serves.</summary>
Public Class RoleRightsTests

    ''' <summary>
    ''' Each test drives the RoleRights page through one Browser, starting at the sign-in.
    ''' ddlCompany posts back on change and reloads the role and category lists, so Show sets the
    ''' role and category only after that post, and sends them with the btnShow click. Grid gives
    ''' one line per object, such as "Customers: View* Add", where a star marks a ticked box.
    ''' </summary>
    Private ReadOnly Page As New Browser()

    ''' <summary>Signs in, chooses the company and the role, and shows the category's objects.</summary>
    Private Sub Show(ByVal company As String, ByVal role As String, ByVal category As String)
        Page.SignIn()
        Page.Choose("ddlCompany", company)
        Page.Form(Page.Name("ddlRole")) = role
        Page.Form(Page.Name("ddlParent")) = category
        Page.Click("btnShow")
    End Sub

    <Fact>
    Public Sub OnlyASignedInAdminOpensThePage()
        Page.Open("RoleRights.aspx")
        ' HttpClient follows redirects, so Address holds the last URI, and an unsigned visit is
        ' expected to end there.
        Assert.EndsWith("/AdminPanel/login.aspx", Page.Address.AbsolutePath)
        Page.SignIn()
        Assert.EndsWith("/AdminPanel/RoleRights.aspx", Page.Address.AbsolutePath)
        Assert.Equal({"Select Company", "Harbour Foods", "Summit Tools"}, Page.Options("ddlCompany"))
        Assert.Equal({"Select Role"}, Page.Options("ddlRole"))
        Assert.NotEmpty(Page.Names("btnShow"))
    End Sub

    <Fact>
    Public Sub ChoosingACompanyListsItsOwnRolesAndCategories()
        Show("1", "1", "10")
        Page.Choose("ddlCompany", "2")
        Assert.Empty(Page.Grid())
        Assert.Equal({"Select", "Cashier", "Owner"}, Page.Options("ddlRole"))
        Assert.Equal({"Select", "Billing"}, Page.Options("ddlParent"))
        Page.Choose("ddlCompany", "1")
        Assert.Equal({"Select", "Clerk", "Manager"}, Page.Options("ddlRole"))
        Assert.Equal({"Select", "Masters", "Reports"}, Page.Options("ddlParent"))
    End Sub

    <Fact>
    Public Sub ShowListsTheObjectsWithTheirActionsAndSavedTicks()
        Show("1", "1", "10")
        Assert.Equal({"Customers: View* Add Edit Delete", "Products: View Add Edit"}, Page.Grid())
        Assert.NotEmpty(Page.Names("btnSave"))
        ' Role 0 is the Select item, and showing with it is expected to empty the grid and hide
        ' both buttons.
        Page.Form(Page.Name("ddlRole")) = "0"
        Page.Click("btnShow")
        Assert.Empty(Page.Grid())
        Assert.Empty(Page.Names("btnSave"))
        Assert.Empty(Page.Names("btnCancel"))
    End Sub

    <Fact>
    Public Sub SaveStoresExactlyTheTickedActions()
        Show("1", "2", "10")
        Page.Tick("Customers", "Add", True)
        Page.Tick("Products", "View", True)
        Page.Click("btnSave")
        Assert.Equal("Data Saved Successfully", Page.Message())
        ' Show reads the rights back from the database, so the ticks show what Save stored rather
        ' than what the form posted.
        Page.Click("btnShow")
        Assert.Equal({"Customers: View Add* Edit Delete", "Products: View* Add Edit"}, Page.Grid())
        Page.Tick("Products", "View", False)
        Page.Click("btnSave")
        Page.Click("btnShow")
        Assert.Equal({"Customers: View Add* Edit Delete", "Products: View Add Edit"}, Page.Grid())
        Page.Form(Page.Name("ddlParent")) = "20"
        Page.Click("btnShow")
        Assert.Equal({"Sales Report: View* Print"}, Page.Grid())
    End Sub

    <Fact>
    Public Sub ASaveThatFailsIsRolledBackAndShowsTheError()
        Show("1", "1", "10")
        Page.Tick("Customers", "View", False)
        ' The second hidObjectID field in page order gets a non-numeric value, so the save is
        ' expected to fail. The Customers View tick cleared above must then come back, which shows
        ' that the whole save was rolled back.
        Page.Form(Page.Names("hidObjectID")(1)) = "abc"
        Page.Click("btnSave")
        Assert.Contains("abc", Page.Message())
        Page.Click("btnShow")
        Assert.Equal("Customers: View* Add Edit Delete", Page.Grid()(0))
    End Sub

    <Fact>
    Public Sub CancelEmptiesTheGrid()
        Show("1", "1", "10")
        Page.Click("btnCancel")
        Assert.Empty(Page.Grid())
    End Sub

End Class
