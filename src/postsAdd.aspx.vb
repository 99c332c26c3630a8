' Shows a discussion's average rating to signed-in users and lets them add a post or rate the
' discussion, using the OleDb database named by the "ConnectionString" setting. Page_Load sends
' anonymous users to posts.aspx, reads the average for the query-string id from PostsRatingQuery,
' and picks a smiley or angry image from it. btnpost_Click inserts a post. btnRate_Click deletes
' the user's earlier rating for the discussion, then inserts the new one. Both buttons redirect
' back here with the same id, so the next load recomputes the average.
Imports System.Data.OleDb
Imports System.Configuration
Imports System.Web.Configuration
Imports System.Web.HttpContext
Imports System.Web
Imports System.Web.Security


Public Class postsAdd
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim cmdDisplaypost As OleDbCommand
        Dim conDisplaypostReader As OleDbConnection
        Dim readpostsRattings As OleDbDataReader
        Dim strSQL As String
        Dim AverageRating As Single

        'if the user is not logged in then redirect to posts page
        If HttpContext.Current.User.Identity.IsAuthenticated Then
            'display normally
        Else
            ' This pairs with posts.aspx, which sends signed-in users here, so each user lands on
            ' one of the two pages for the same discussion id.
            Response.Redirect("posts.aspx?id=" & Request.QueryString("id"))
        End If


        strSQL = "SELECT * FROM PostsRatingQuery WHERE DiscussionID=@f1"

        conDisplaypostReader = New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)

        conDisplaypostReader.Open()

        cmdDisplaypost = New OleDbCommand(strSQL, conDisplaypostReader)
        ' OleDb binds parameters by position, not by name, so the order of the AddWithValue calls
        ' must match the placeholders in the SQL.
        cmdDisplaypost.Parameters.AddWithValue("@f1", Request.QueryString("id"))

        readpostsRattings = cmdDisplaypost.ExecuteReader()

        ' Only the first row is used, and the query is expected to give one aggregate row per
        ' discussion. If no row comes back, reading the column throws and the catch sets the label
        ' to "0".
        readpostsRattings.Read()

        Try
            ' A NULL average, where there are no ratings, leaves the label's existing text as it
            ' is.
            If Not IsDBNull(readpostsRattings("AvgOfRating")) Then
                lblAverageRatings.Text = CStr(readpostsRattings("AvgOfRating"))
            End If
        Catch ex As Exception
            lblAverageRatings.Text = "0"
        End Try

        readpostsRattings.Close()
        conDisplaypostReader.Close()
        cmdDisplaypost.Dispose()
        conDisplaypostReader.Dispose()


        'check if user is signed in 
        If HttpContext.Current.User.Identity.IsAuthenticated Then
            'load the page
        Else
            'redirect tp start page
            Response.Redirect("postsAdd.aspx")
        End If

        ' CInt rounds to the nearest whole number, with ties going to even. A label of "2.6"
        ' becomes 3 and shows the smiley face, while "2.5" becomes 2 and shows the angry face.
        AverageRating = CInt(lblAverageRatings.Text)
        If AverageRating >= 3 Then
            imgSmileyFace.Visible = True
            imgAngryFace.Visible = False
        Else
            imgAngryFace.Visible = True
            imgSmileyFace.Visible = False
        End If


    End Sub

    Protected Sub btnpost_Click(sender As Object, e As EventArgs) Handles btnpost.Click

        ' When the text box is empty, a message box is shown and nothing is written.
        If txtpost.Text = "" Then
            MsgBox("You have not entered a post, please check and try again")
        Else


            Dim strSQL As String
            Dim conAddPost As OleDbConnection
            Dim cmdAddPost As OleDbCommand

            'if the user is loged in :
            strSQL = "INSERT INTO Posts (PostBody,DatePosted,TimePosted,UserIDFK,DiscussionIDFK) VALUES (@f1,@f2,@f3,@f4,@f5)"

            conAddPost = New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)

            cmdAddPost = New OleDbCommand(strSQL, conAddPost)
            cmdAddPost.Parameters.AddWithValue("@f1", txtpost.Text)
            ' The date and time are stored as separate formatted strings: day/month/year, and the
            ' current culture's short time pattern.
            cmdAddPost.Parameters.AddWithValue("@f2", Now.Date.ToString("dd/MM/yyyy"))
            cmdAddPost.Parameters.AddWithValue("@f3", DateTime.Now.ToString("t"))
            ' The user is identified by the membership provider's key for the signed-in name.
            cmdAddPost.Parameters.AddWithValue("@f4", Membership.GetUser(User.Identity.Name).ProviderUserKey)
            cmdAddPost.Parameters.AddWithValue("@f5", Request.QueryString("id"))
            conAddPost.Open()
            cmdAddPost.ExecuteNonQuery()

            conAddPost.Close()

            cmdAddPost.Dispose()
            conAddPost.Dispose()

            'redirect
            Response.Redirect("postsAdd.aspx?id=" & Request.QueryString("id"))

        End If


    End Sub

    Protected Sub txtpost_TextChanged(sender As Object, e As EventArgs) Handles txtpost.TextChanged

    End Sub

    Protected Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    Protected Sub btnRate_Click(sender As Object, e As EventArgs) Handles btnRate.Click

        Dim strSQLDelete As String
        Dim conDelete As OleDbConnection
        Dim cmdDelete As OleDbCommand

        Dim conAddRatings As OleDbConnection
        Dim cmdAddRatings As OleDbCommand
        Dim strSQLInsert As String

        ' Deleting first keeps at most one rating per user per discussion, so a new rating
        ' replaces the old one instead of adding to the average twice.
        strSQLDelete = "DELETE FROM UserRatingPosts WHERE Username=@f1 AND DiscussionID=@f2"

        conDelete = New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)

        conDelete.Open()

        cmdDelete = New OleDbCommand(strSQLDelete, conDelete)

        ' OleDb ignores parameter names and binds values in the order they are added: the user
        ' key, then the discussion id.
        cmdDelete.Parameters.AddWithValue("@f1", Membership.GetUser(User.Identity.Name).ProviderUserKey)
        cmdDelete.Parameters.AddWithValue("@f3", Request.QueryString("id"))


        cmdDelete.ExecuteNonQuery()
        conDelete.Close()

        cmdDelete.Dispose()
        conDelete.Dispose()

        strSQLInsert = "INSERT INTO UserRatingPosts (Rating,Username,DiscussionID) VALUES (@f1,@f2,@f3)"

        conAddRatings = New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)

        conAddRatings.Open()

        cmdAddRatings = New OleDbCommand(strSQLInsert, conAddRatings)

        ' This is the value the user picked on the rating control.
        cmdAddRatings.Parameters.AddWithValue("@f1", Rating1.CurrentRating)
        cmdAddRatings.Parameters.AddWithValue("@f2", Membership.GetUser(User.Identity.Name).ProviderUserKey)
        cmdAddRatings.Parameters.AddWithValue("@f3", Request.QueryString("id"))

        cmdAddRatings.ExecuteNonQuery()
        conAddRatings.Close()

        cmdAddRatings.Dispose()
        conAddRatings.Dispose()

        ' The redirect reloads the page, so Page_Load recomputes the average and the face image
        ' with the new rating included.
        Response.Redirect("postsAdd.aspx?id=" & Request.QueryString("id"))


    End Sub
End Class
