Imports System.Data.OleDb
Imports System.Web.HttpContext
Imports System.Web.Security

Public Class discussionAdd
    Inherits System.Web.UI.Page


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'A check to see if user is authenticated (logged in).
        If Current.User.Identity.IsAuthenticated = False Then
            'Send the user back to the forum page if they are not logged in.
            Response.Redirect("discussionForum.aspx")
        End If

    End Sub

    Protected Sub btnsubmit_Click(sender As Object, e As EventArgs) Handles btnsubmit.Click

        'Validation
        If txtmaintenancedescription.Text = "" Then

            ' An empty comment only shows a browser alert and nothing is inserted.
            ClientScript.RegisterStartupScript(Me.GetType(), "NoComment", "alert('Sorry, you have not entered a comment, please check and try again');", True)

        Else

            'SQL Insert that inserts latest discussion details into existing database.
            Dim query As String = "INSERT INTO Discussion " &
                "(Title,DateCreated,UserIDFK) " &
                "VALUES (@f1,@f2,@f3)"

            Dim connection As New OleDb.OleDbConnection(
               System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)

            Dim command As New OleDbCommand(query, connection)


            ' OLE DB binds parameters by position, not name, so these must stay in the same order
            ' as the VALUES list.
            command.Parameters.AddWithValue("@f1", txtmaintenancedescription.Text)
            ' Stored as day/month/year text with the time dropped.
            command.Parameters.AddWithValue("@f2", Now.Date.ToString("dd/MM/yyyy"))
            ' Page_Load redirects guests, so a logged-in member always owns the new row.
            command.Parameters.AddWithValue("@f3", Membership.GetUser(User.Identity.Name).ProviderUserKey)


            connection.Open()
            command.ExecuteNonQuery()
            connection.Close()

            command.Dispose()
            connection.Dispose()

            ' Reloading with a fresh request clears the box and stops a browser refresh reposting
            ' the insert.
            Response.Redirect("discussionAdd.aspx")

        End If



    End Sub

End Class
