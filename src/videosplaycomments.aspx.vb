Imports System.Configuration
Imports System.Data.OleDb
Imports System.Web.Security
Public Class VideosPlayComments
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Check if user is still logged in to the site
        If System.Web.HttpContext.Current.User.Identity.IsAuthenticated Then
        Else
            ' Redirect with one argument ends the response, so anonymous visitors never reach the
            ' view, like or count code below.
            Response.Redirect("Videos.aspx")
        End If

        'Each time the user opens the video, record one view

        Dim addviewsQuery As String = "INSERT INTO Video_Views_Stats (VideoID,DateViewed,TimeViewed) VALUES (@f1,@f2,@f3)"
        ' This runs on every load, postbacks from the Like and comment buttons included. Each load
        ' adds one row to Video_Views_Stats.
        Dim conn3 As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        conn3.Open()
        Dim cmd3 As New OleDbCommand(addviewsQuery, conn3)
        ' OleDb matches parameters by position, so their order must follow the VALUES list.
        cmd3.Parameters.AddWithValue("@f1", Request.Params("id"))
        cmd3.Parameters.AddWithValue("@f2", Now.Date.ToString("dd/MM/yyyy"))
        cmd3.Parameters.AddWithValue("@f3", Date.Now.ToString("t"))
        cmd3.ExecuteNonQuery()
        conn3.Close()
        cmd3.Dispose()
        conn3.Dispose()

        'Fetch the Number of views
        Dim viewscmdQuery As String = "SELECT * FROM VideoView WHERE VideoID=@f20"
        Dim conn4 As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        conn4.Open()
        Dim cmd4 As New OleDbCommand(viewscmdQuery, conn4)
        cmd4.Parameters.AddWithValue("@f20", Request.Params("id"))

        Dim dr4 As OleDbDataReader = cmd4.ExecuteReader

        ' When VideoView has no row for this id, or CountOfID is null, the label keeps its markup
        ' text.
        If dr4.Read() AndAlso IsDBNull(dr4.Item("CountOfID")) = False Then
            lblTotalViews.Text = dr4.Item("CountOfID")
        End If
        dr4.Close()
        conn4.Close()

        'Now we need to add logic to check if the user has already liked the current video or not (if then show the like button instead of the image button
        imgLike.Visible = False
        Dim likeCheckQuery As String = "SELECT * FROM Video_Likes WHERE UserID = @f1 AND VideoID = @f2"
        Dim conn5 As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        Dim cmd5 As New OleDbCommand(likeCheckQuery, conn5)
        ' Parameters are positional: UserID first, then VideoID, matching the WHERE clause.
        cmd5.Parameters.AddWithValue("@f1", Membership.GetUser(User.Identity.Name).ProviderUserKey)
        cmd5.Parameters.AddWithValue("@f2", Request.Params("id"))
        conn5.Open()
        Dim dr3 As OleDbDataReader = cmd5.ExecuteReader
        ' One like per member is kept by hiding the button once a Video_Likes row exists for this
        ' member and video.
        If dr3.HasRows Then
            imgLike.Visible = True
            btnLike.Visible = False
        Else
            imgLike.Visible = False
            btnLike.Visible = True
        End If
        cmd5.Dispose()
        conn5.Close()
        conn5.Dispose()

        'Finally, we would like to show to the user the number of likes on the current video
        Dim totalcountcmdQuery As String = "SELECT * FROM VideoLikesQuery WHERE VideoID=@f20"
        Dim conn2 As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        conn2.Open()
        Dim cmd2 As New OleDbCommand(totalcountcmdQuery, conn2)
        cmd2.Parameters.AddWithValue("@f20", Request.Params("id"))

        Dim dr2 As OleDbDataReader = cmd2.ExecuteReader

        ' As with the views count, no row for this id leaves the label's markup text.
        If dr2.Read() AndAlso IsDBNull(dr2.Item("CountOfID")) = False Then
            lblTotalCounts.Text = dr2.Item("CountOfID")
        End If
        dr2.Close()
        conn2.Close()

    End Sub

    Protected Sub btnAddComment_Click(sender As Object, e As EventArgs) Handles btnAddComment.Click
        'First all, check if the value inputed by the user is either null or not completed
        If txtAddVideoComment.Text = "" Then
            MsgBox("You have not entered a comment for this video, please check and try again")
        Else
            'User has entered the comment, adding to the DB
            Dim addcommentsQuery As String = "INSERT INTO Video_Comments (CommentBody,DateUploaded,TimeUploaded,UserID,VideoID) VALUES (@f1,@f2,@f3,@f4,@f5)"
            Dim conn As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
            conn.Open()
            Dim cmd As New OleDbCommand(addcommentsQuery, conn)
            cmd.Parameters.AddWithValue("@f1", txtAddVideoComment.Text)
            cmd.Parameters.AddWithValue("@f2", Now.Date.ToString("dd/MM/yyyy"))
            cmd.Parameters.AddWithValue("@f3", Date.Now.ToString("t"))
            cmd.Parameters.AddWithValue("@f4", Membership.GetUser(User.Identity.Name).ProviderUserKey)
            ' The id is taken from the query string, so the redirect below returns to the same
            ' video.
            cmd.Parameters.AddWithValue("@f5", Request.QueryString("id"))
            cmd.ExecuteNonQuery()
            conn.Close()
            cmd.Dispose()
            conn.Dispose()
            ' Redirecting after the insert means a refresh does not post the comment again.
            Response.Redirect("VideosPlayComments.aspx?id=" + Request.QueryString("id"))
        End If

    End Sub

    Protected Sub btnLike_Click(sender As Object, e As EventArgs) Handles btnLike.Click
        imgLike.Visible = True
        btnLike.Visible = False

        Dim addlikeQuery As String = "INSERT INTO Video_Likes (VideoID,UserID) VALUES (@f1,@f2)"
        Dim conn As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        Dim cmd As New OleDbCommand(addlikeQuery, conn)
        ' VideoID comes first, then UserID, the column order of the INSERT.
        cmd.Parameters.AddWithValue("@f1", Request.Params("id"))
        cmd.Parameters.AddWithValue("@f2", Membership.GetUser(User.Identity.Name).ProviderUserKey)
        conn.Open()
        cmd.ExecuteNonQuery()
        conn.Close()
        cmd.Dispose()
        conn.Dispose()
        ' After the redirect, Page_Load finds the stored like and shows the image instead of the
        ' button.
        Response.Redirect("VideosPlayComments.aspx?id=" + Request.QueryString("id"))
    End Sub
End Class
