Imports System.Data.OleDb

''' <summary>
''' Creates the account with the page's CreateUserWizard, gives the new member their UserProfile row
''' and signs them in.
''' </summary>
Public Class Register
    Inherits System.Web.UI.Page

    Protected Sub RegisterUser_CreatedUser(ByVal sender As Object, ByVal e As EventArgs) Handles RegisterUser.CreatedUser

        Dim conn As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        Dim cmd As New OleDbCommand("INSERT INTO UserProfile (Username,RegistrationDate) VALUES (@f1,@f2)", conn)
        cmd.Parameters.AddWithValue("@f1", RegisterUser.UserName)
        cmd.Parameters.AddWithValue("@f2", Now.Date.ToString("dd/MM/yyyy"))
        conn.Open()
        cmd.ExecuteNonQuery()
        conn.Close()
        cmd.Dispose()
        conn.Dispose()

        FormsAuthentication.SetAuthCookie(RegisterUser.UserName, False)
        Response.Redirect("~/UserProfile.aspx")

    End Sub

End Class
