' Lets a signed-in user post to, and rate, the maintenance discussion named by the id query-string
' value. Page_Load shows the discussion's average rating from a view and picks a smiley or angry
' image. It sends unauthenticated visitors to the read-only page before any button handler runs.
' Both handlers write through OleDb and then redirect back with the same id, so the page reloads
' with fresh data.
Imports System.Data.OleDb
Imports System.Security.Principal
Imports System.Web.Security
Imports System.Web
Imports System.Configuration

Public Class maintenancePostsAdd
    Inherits System.Web.UI.Page

    Protected Sub btnmaintenancepost_Click(sender As Object, e As EventArgs) Handles btnmaintenancepost.Click
        If txtmaintenancepost.Text = "" Then
            MsgBox("You have not entered a post, please check and try again")
        Else
            Dim maintenancePostAdd As String = "INSERT INTO Maintenance_Posts (PostBody,DatePosted,TimePosted,UserIDFK,MaintenanceDisIDFK) VALUES (@f1,@f2,@f3,@f4,@f5)"

            Dim connection As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
            Dim command As New OleDbCommand(maintenancePostAdd, connection)

            ' OleDb binds parameters by the order they are added, not by their names, so these
            ' must follow the column order in the INSERT.
            command.Parameters.AddWithValue("@f1", txtmaintenancepost.Text)
            command.Parameters.AddWithValue("@f2", Now.Date.ToString("dd/MM/yyyy"))
            command.Parameters.AddWithValue("@f3", DateTime.Now.ToString("t"))
            command.Parameters.AddWithValue("@f4", Membership.GetUser(User.Identity.Name).ProviderUserKey)
            command.Parameters.AddWithValue("@f5", Request.QueryString("id"))

            connection.Open()
            command.ExecuteNonQuery()
            connection.Close()

            command.Dispose()
            connection.Dispose()

            ' Redirecting after the insert reloads the page with a GET, so refreshing the browser
            ' does not post the same text again.
            Response.Redirect("maintenancePostsAdd.aspx?id=" & Request.QueryString("id"))
        End If
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim viewAvgRatings As String = "SELECT * FROM AverageRatingsByMaintenancePosts WHERE MaintenanceDiscussionID=@f1"
        Dim connection As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        connection.Open()
        Dim command As New OleDbCommand(viewAvgRatings, connection)
        command.Parameters.AddWithValue("@f1", Request.QueryString("id"))
        Dim reader As OleDbDataReader = command.ExecuteReader
        ' If the discussion has no row, Read returns False and the field access below throws,
        ' which the Catch turns into a rating of 0.
        reader.Read()

        Try
            If IsDBNull(reader("AvgOfRating")) = False Then
                lblAverageRatings.Text = reader("AvgOfRating")
            End If
        Catch ex As Exception
            lblAverageRatings.Text = 0
        End Try
        reader.Close()
        connection.Close()

        If HttpContext.Current.User.Identity.IsAuthenticated Then
            'Student Is logged in
        Else
            ' Response.Redirect ends the response, so for anonymous users the image logic and any
            ' button click handler on this postback never run.
            Response.Redirect("maintenancePosts.aspx?id=" & Request.QueryString("id")) 'If student not authenticated, send them to the read-only page
        End If

        ' CInt rounds to the nearest whole number, halves to even: an average of 2.6 becomes 3 and
        ' shows the smiley, while 2.5 becomes 2 and shows the angry face.
        Dim number As Single = CInt(lblAverageRatings.Text)

        If number >= 3 Then
            imgSmileyFace.Visible = True
            imgAngryFace.Visible = False
        Else
            imgAngryFace.Visible = True
            imgSmileyFace.Visible = False
        End If

    End Sub

    Protected Sub btnRate_Click(sender As Object, e As EventArgs) Handles btnRate.Click

        'This will remove the user's previous vote if they have done a 
        'previous vote so they cannot vote more than once.

        Dim delete As String = "DELETE FROM UserRatingMaintenancePosts WHERE Username=@f1 AND MaintenanceDiscussionID=@f2"
        Dim deleteConnection As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        deleteConnection.Open()
        Dim deletecommand As New OleDbCommand(delete, deleteConnection)
        deletecommand.Parameters.AddWithValue("@f1", Membership.GetUser(User.Identity.Name).ProviderUserKey)
        ' Parameters bind by position, so this value fills the MaintenanceDiscussionID placeholder
        ' whatever its name.
        deletecommand.Parameters.AddWithValue("@f3", Request.QueryString("id"))
        deletecommand.ExecuteNonQuery()

        deleteConnection.Close()
        deletecommand.Dispose()
        deleteConnection.Dispose()

        Dim addRating As String = "INSERT INTO UserRatingMaintenancePosts (Rating,Username,MaintenanceDiscussionID) VALUES (@f1,@f2,@f3)"
        Dim connection As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        connection.Open()
        Dim command As New OleDbCommand(addRating, connection)
        ' This runs only after the delete has finished, so the user's earlier rating for this
        ' discussion is replaced rather than added to.
        command.Parameters.AddWithValue("@f1", Rating1.CurrentRating)
        command.Parameters.AddWithValue("@f2", Membership.GetUser(User.Identity.Name).ProviderUserKey)
        command.Parameters.AddWithValue("@f3", Request.QueryString("id"))
        command.ExecuteNonQuery()

        connection.Close()
        command.Dispose()
        connection.Dispose()

        ' Reloading through a redirect makes Page_Load recompute the average with the new rating
        ' included.
        Response.Redirect("maintenancePostsAdd.aspx?id=" & Request.QueryString("id"))

    End Sub

End Class
