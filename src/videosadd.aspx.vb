' Handles the add-video form: when both the video code and title boxes are filled, it inserts one
' row into the Videos table with the description, the current date and time as text, and the
' signed-in member's key, then reloads the page.
Imports System.Configuration
Imports System.Data.OleDb
Imports System.Web.Security
Public Class VideosAdd
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Protected Sub btnAddVideo_Click(sender As Object, e As EventArgs) Handles btnAddVideo.Click
        'First all, check if the two values inputed by the user are either null or not completed
        If txtvideid.Text = "" Or txtvideotitle.Text = "" Then
            MsgBox("Sorry, you have not added the correct video code or / and a title for the video")
        Else
            'User has entered the right credentials
            Dim addvideosQuery As String = "INSERT INTO Videos (VideoLink,VideoTitle,VideoDescription,DateUploaded,TimeUploaded,UsernameID) VALUES (@f1,@f2,@f3,@f4,@f5,@f6)"
            Dim conn As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
            conn.Open()
            Dim cmd As New OleDbCommand(addvideosQuery, conn)
            ' OleDb binds parameters by position, not by name, so these calls must stay in the
            ' same order as the columns in the query.
            cmd.Parameters.AddWithValue("@f1", txtvideid.Text)
            cmd.Parameters.AddWithValue("@f2", txtvideotitle.Text)
            cmd.Parameters.AddWithValue("@f3", txtvideodescription.Text)
            ' Date is stored as day/month/year text; time uses the current culture's short-time
            ' pattern.
            cmd.Parameters.AddWithValue("@f4", Now.Date.ToString("dd/MM/yyyy"))
            cmd.Parameters.AddWithValue("@f5", Date.Now.ToString("t"))
            cmd.Parameters.AddWithValue("@f6", Membership.GetUser(User.Identity.Name).ProviderUserKey)
            cmd.ExecuteNonQuery()
            conn.Close()
            cmd.Dispose()
            conn.Dispose()
            ' Redirecting reloads the page with a GET, which clears the form so a browser refresh
            ' does not repeat the insert.
            Response.Redirect("VideosAdd.aspx")
        End If

    End Sub
End Class
