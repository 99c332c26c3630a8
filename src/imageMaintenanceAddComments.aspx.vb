' Code-behind for a maintenance image page where the signed-in member comments on, tags and likes
' the image named by the id request value. Page_Load runs on every request. It shows either the
' like button or the like image by looking for this user's row in Image_Likes_Maintenance, then
' shows a like count. Each click handler writes rows through its own OleDb connection, keyed by
' that id and the member's provider key. Most handlers then redirect back here with the same id,
' so Page_Load runs again and shows the change.
Imports System
Imports System.Data.OleDb
Imports System.Configuration
Imports System.Web.Security
Imports System.Web.UI.WebControls

Public Class imageMaintenanceAddComments
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        imgLike.Visible = False

        ' ///////////////////////////////////// check if logged in user has already liked the maintenance image /////////////////////////////////////////////
        Dim likeCheck As String = "SELECT * FROM Image_Likes_Maintenance WHERE UserID = @f1 AND Image_Likes_Maintenance = @f2"
        Dim likeCheckConnection As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        Dim likeCheckCommand As New OleDbCommand(likeCheck, likeCheckConnection)

        ' OleDb matches parameters by the order they are added, not by their names, so these must
        ' stay in the same order as @f1 and @f2 in the query. GetUser needs a signed-in member
        ' whose provider key identifies them in each table written here.
        likeCheckCommand.Parameters.AddWithValue("@f1", Membership.GetUser(User.Identity.Name).ProviderUserKey)
        ' Request.Params also searches form, cookie and server values, while the handlers below
        ' read QueryString; both give the same id when it is in the URL.
        likeCheckCommand.Parameters.AddWithValue("@f2", Request.Params("id"))
        likeCheckConnection.Open()

        Dim reader As OleDbDataReader = likeCheckCommand.ExecuteReader()

        ' A matching row means this user already liked the image, so the like image replaces the
        ' button and this page offers no second like.
        If reader.HasRows Then
            imgLike.Visible = True
            btnLike.Visible = False
        Else
            imgLike.Visible = False
            btnLike.Visible = True
        End If

        likeCheckCommand.Dispose()
        likeCheckConnection.Close()
        likeCheckConnection.Dispose()

        ' ////////////////////////////////////// show the total number of likes for a particular maintenance image ////////////////////////////////////////////
        Dim sql2 As String = "SELECT * FROM ImageLikeMaintenance WHERE MaintenanceImageID=@f20"
        Dim con2 As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        con2.Open()
        Dim cmd2 As New OleDbCommand(sql2, con2)
        cmd2.Parameters.AddWithValue("@f20", Request.Params("id"))

        Dim reader2 As OleDbDataReader = cmd2.ExecuteReader()

        ' Only the first row is read. No row or a null count leaves the label's markup text in
        ' place.
        If reader2.Read() AndAlso Not IsDBNull(reader2("CountOfID")) Then
            lblTotalCounts.Text = reader2("CountOfID")
        End If
        reader2.Close()
        con2.Close()

    End Sub


    Protected Sub btncomment_Click(sender As Object, e As EventArgs) Handles btncomment.Click
        ' Only an exactly empty box is refused, so whitespace-only text passes and is stored. On
        ' refusal, the alert runs on the returned page and nothing is inserted.
        If txtimagecomment.Text = "" Then
            ClientScript.RegisterStartupScript(Me.GetType(), "noComment", "alert('You have not entered a comment, please check and try again.');", True)
        Else
            Dim sql As String = "INSERT INTO Maintenance_Image_Comments (CommentBody,DateUploaded,TimeUploaded,UserID,ImageID) VALUES (@f1,@f2,@f3,@f4,@f5)"
            Dim con As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
            Dim cmd As New OleDbCommand(sql, con)

            cmd.Parameters.AddWithValue("@f1", txtimagecomment.Text)
            ' Date and time are stored as text: the date as day/month/year with two-digit day and
            ' month, and the time in the current culture's short time pattern.
            cmd.Parameters.AddWithValue("@f2", Now.Date.ToString("dd/MM/yyyy"))
            cmd.Parameters.AddWithValue("@f3", Date.Now.ToString("t"))
            cmd.Parameters.AddWithValue("@f4", Membership.GetUser(User.Identity.Name).ProviderUserKey)
            cmd.Parameters.AddWithValue("@f5", Request.QueryString("id"))

            con.Open()
            cmd.ExecuteNonQuery()
            con.Close()
            cmd.Dispose()
            con.Dispose()
            ' Redirecting reloads the page by GET with the same id, so refreshing the browser does
            ' not post the comment again.
            Response.Redirect("imageMaintenanceAddComments.aspx?id=" + Request.QueryString("id"))
        End If
    End Sub

    Protected Sub btntagimage_Click(sender As Object, e As EventArgs) Handles btntagimage.Click
        Dim sql As String = "INSERT INTO Maintenance_Image_Tags (MaintenanceImageIDFK,TagIDFK) VALUES (@f1,@f2)"
        Dim con As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)

        con.Open()

        ' One link row is inserted per checked tag, each with a fresh command on the shared open
        ' connection; with nothing checked, no row is written. No redirect follows, so the page
        ' renders from this postback.
        For Each item As ListItem In cbxtagsMaintenance.Items
            If item.Selected = True Then
                Dim cmd As New OleDbCommand(sql, con)
                cmd.Parameters.AddWithValue("@f1", Request.QueryString("id"))
                cmd.Parameters.AddWithValue("@f2", item.Value)
                cmd.ExecuteNonQuery()
            End If
        Next
        con.Close()

    End Sub

    Protected Sub btnaddnewtag_Click(sender As Object, e As EventArgs) Handles btnaddnewtag.Click
        Dim sql As String = "INSERT INTO Tags (TagName,UserIDFK) VALUES (@f1,@f2)"
        Dim con As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        con.Open()
        Dim cmd As New OleDbCommand(sql, con)
        cmd.Parameters.AddWithValue("@f1", txtnewtag.Text)
        cmd.Parameters.AddWithValue("@f2", Membership.GetUser(User.Identity.Name).ProviderUserKey)
        cmd.ExecuteNonQuery()

        ' The highest TagID is read back and used as the new tag's id for the link row, so this
        ' select must run after the insert above.
        Dim findTag As New OleDbCommand("SELECT TOP 1 TagID FROM Tags ORDER BY TagID Desc", con)
        Dim result As OleDbDataReader = findTag.ExecuteReader
        result.Read()

        ' result(0) is the TagID column; Read must have returned a row for this to succeed.
        Dim tagID As Object = result(0)

        Dim sql2 As String = "INSERT INTO Maintenance_Image_Tags (MaintenanceImageIDFK,TagIDFK) VALUES (@f1,@f2)"
        Dim cmd2 As New OleDbCommand(sql2, con)
        cmd2.Parameters.AddWithValue("@f1", Request.QueryString("id"))
        cmd2.Parameters.AddWithValue("@f2", tagID)
        cmd2.ExecuteNonQuery()
        result.Close()
        con.Close()

        Response.Redirect("imageMaintenanceAddComments.aspx?id=" + Request.QueryString("id"))

    End Sub

    Protected Sub btnLike_Click(sender As Object, e As EventArgs) Handles btnLike.Click
        imgLike.Visible = True
        btnLike.Visible = False
        ' Column Image_Likes_Maintenance holds the image id, matching the lookup in Page_Load.
        Dim sql As String = "INSERT INTO Image_Likes_Maintenance (Image_Likes_Maintenance,UserID) VALUES (@f1,@f2)"
        Dim con As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        Dim cmd As New OleDbCommand(sql, con)
        cmd.Parameters.AddWithValue("@f1", Request.Params("id"))
        cmd.Parameters.AddWithValue("@f2", Membership.GetUser(User.Identity.Name).ProviderUserKey)
        con.Open()
        cmd.ExecuteNonQuery()
        con.Close()
        cmd.Dispose()
        con.Dispose()
        Response.Redirect("imageMaintenanceAddComments.aspx?id=" + Request.QueryString("id"))
    End Sub

    Protected Sub GridView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles GridView1.SelectedIndexChanged

    End Sub
End Class
