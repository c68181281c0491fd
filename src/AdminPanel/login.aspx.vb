''' <summary>
''' Stand-in for the larger program's sign-in. It marks the session as an admin's when the user
''' name and password match the admin account in web.config.
''' </summary>
Public Class AdminLogin
    Inherits System.Web.UI.Page

    Protected txtUser As TextBox
    Protected txtPassword As TextBox
    Protected lblError As Label

    Protected Sub btnLogin_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If txtUser.Text = ConfigurationManager.AppSettings("AdminUser") AndAlso txtPassword.Text = ConfigurationManager.AppSettings("AdminPassword") Then
            Session("IsAdminUser") = "yes"
            Response.Redirect("RoleRights.aspx")
        Else
            lblError.Text = "Wrong user name or password."
        End If
    End Sub

End Class
