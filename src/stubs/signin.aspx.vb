' Stand-in for the application's sign-in and for the password list page that sends a user
' without permission here: it puts both values from its query string into the session.
Public Class stubs_signin
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Session("UserID") = Request.QueryString("UserID")
        Session("PasswordListID") = Request.QueryString("PasswordListID")
        Response.Redirect("/insufficientpermissions3.aspx")
    End Sub
End Class
