' The users list of the portal's admin area (admin/passwordresetportal/users/default.aspx): the
' start of the edit page, which it opens for the user clicked.
Public Class admin_passwordresetportal_users_default
    Inherits System.Web.UI.Page

    Protected UsersGrid As Global.System.Web.UI.WebControls.GridView

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        AddHandler UsersGrid.RowCommand, AddressOf UsersGrid_RowCommand
        If Page.IsPostBack = False Then
            Passwordstate.Common.QuerySessionStatus(Page.Request.Url.AbsolutePath)
            UsersGrid.DataSource = PasswordResetPortal.User.QueryUsers()
            UsersGrid.DataBind()
        End If
    End Sub

    ' The clicked user's key values (DataKeyNames) go to Session for edit.aspx.
    Private Sub UsersGrid_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs)
        Dim keys As System.Collections.Specialized.IOrderedDictionary = UsersGrid.DataKeys(CInt(e.CommandArgument)).Values
        Session("ForUserID") = keys("UserID").ToString()
        Session("ForFirstName") = keys("FirstName").ToString()
        Session("ForSurname") = keys("Surname").ToString()
        Response.Redirect("edit.aspx")
    End Sub
End Class
