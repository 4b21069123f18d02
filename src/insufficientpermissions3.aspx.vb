' Builds, on first load only, the page shown when the user lacks rights to the password list in
' Session("PasswordListID"). It saves the list details in session for an access request and picks
' which prompt panel to show. The button sends the user to the request search page.
Imports System.Data
Imports System.Data.SqlClient

Partial Class error_insufficientpermissions3
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Page.IsPostBack = False Then

            litHead.Text = System.Environment.NewLine & Passwordstate.Common.ReturnCSSStyling()

            ' The name is fetched without a permission check because this user has no rights to
            ' the list.
            Session("PasswordList") = Passwordstate.PasswordList.ReturnPasswordListNameWithoutPermissionCheck(CInt(Session("PasswordListID")))

            Dim dt As New DataTable
            Dim TotalPasswords As String = "0"

            dt = Passwordstate.PasswordList.QueryBasicPasswordListInfo(CStr(Session("PasswordListID")))

            If dt.Rows.Count <> 0 Then
                For Each row As DataRow In dt.Rows
                    ' TotalPasswords keeps the last row's value, while tree path and list name are
                    ' saved only from rows whose count is not zero.
                    TotalPasswords = row("TotalPasswords").ToString()

                    If row("TotalPasswords").ToString() <> "0" Then
                        Session("RequestAccessTreePath") = row("TreePath")
                        Session("RequestAccessPasswordList") = row("PasswordList")
                    End If
                Next
            Else
                ' No rows means the list was not found, and this one-argument redirect ends the
                ' response here.
                Response.Redirect("/passwords/shared/default.aspx")
            End If

            dt.Clear()
            dt.Dispose()
            dt = Nothing

            If Passwordstate.FeaturePermission.QueryFeaturesAccess("Request Access to Passwords", CStr(Session("UserID"))) = True Then
                RequestListAccessDiv1.Visible = True
                RequestListAccessDiv2.Visible = False
            Else
                RequestListAccessDiv1.Visible = False
                RequestListAccessDiv2.Visible = True
            End If

            ' A zero count overrides the feature check above, hiding both prompts and the button.
            If TotalPasswords = "0" Then
                RequestListAccessDiv1.Visible = False
                RequestListAccessDiv2.Visible = False
                NoPasswordsDiv.Visible = True
                RequestAccessButton.Visible = False
            End If

        End If

    End Sub

    Private Sub RequestAccessButton_Click(sender As Object, e As EventArgs) Handles RequestAccessButton.Click
        Response.Redirect("/passwords/shared/requestpasswordssearch.aspx")
    End Sub
End Class
