' Serves the signed-in view of one image, chosen by the "id" query value, where a user can comment
' on, tag and like it. On load, anonymous visitors are sent to imageComments.aspx. For signed-in
' users, load checks whether they already liked the image, shows either the like button or the
' liked image, then fills in the like total. Each button handler writes rows through its own OleDb
' connection and then redirects back here with the same id, so Page_Load runs again and shows the
' new state. Writes that record a user store the current member's ProviderUserKey.
Imports System.Data.OleDb
Imports System
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Configuration
Imports System.Web.Security
Imports System.Net.Mail


Public Class imageAddComments
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' imageComments.aspx sends signed-in users back here, so the two pages route each visitor
        ' by sign-in state. Response.Redirect with one argument ends the request, so the queries
        ' below never run for anonymous users.
        If HttpContext.Current.User.Identity.IsAuthenticated = True Then

        Else
            Response.Redirect("imageComments.aspx?id=" & Request.QueryString("id"))
        End If


        'Is user already in table
        imgLike.Visible = False

        Dim command4 As OleDbCommand
        Dim connection4 As OleDbConnection
        Dim reader4 As OleDbDataReader

        Dim sql4 As String


        ' OleDb binds parameters by position, not by name, so the AddWithValue calls must follow
        ' the order of the ? placeholders: user first, then image.
        sql4 = "SELECT * FROM Image_Likes WHERE UserID = @f1 AND ImageIDFK = @f2"
        connection4 = New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)

        command4 = New OleDbCommand(sql4, connection4)

        command4.Parameters.AddWithValue("@f1", Membership.GetUser(User.Identity.Name).ProviderUserKey)
        command4.Parameters.AddWithValue("@f2", Request.Params("id"))

        connection4.Open()
        reader4 = command4.ExecuteReader()

        ' Any matching row means this user already liked the image, so the button is hidden and a
        ' second like is not offered.
        If reader4.HasRows = True Then

            imgLike.Visible = True
            btnLike.Visible = False

        Else
            imgLike.Visible = False
            btnLike.Visible = True
        End If

        command4.Dispose()
        connection4.Close()
        connection4.Dispose()


        'Counts likes
        Dim command As OleDbCommand
        Dim connection As OleDbConnection
        Dim reader3 As OleDbDataReader

        Dim sql As String

        ' The like total comes from the first row's CountOfID; when there is no row or it is null
        ' the label keeps its markup text.
        sql = "SELECT * FROM Image_Likes_Query WHERE ImageID=@f20"
        connection = New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        connection.Open()

        command = New OleDbCommand(sql, connection)

        command.Parameters.AddWithValue("@f20", Request.Params("id"))

        reader3 = command.ExecuteReader()
        ' Only the first row is read, so the query is expected to return a single total per image.
        If reader3.Read() AndAlso IsDBNull(reader3("CountOfID")) = False Then
            lblTotalCounts.Text = CStr(reader3("CountOfID"))
        End If
        reader3.Close()
        connection.Close()
    End Sub


    Protected Sub btncomment_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btncomment.Click


        ' Only an exactly empty string is rejected; text made only of spaces is still inserted.
        If txtimagecomment.Text = "" Then
            MsgBox("You have not entered a comment, please check and try again.")
            Exit Sub
        End If

        Dim command As OleDbCommand
        Dim connection As OleDbConnection

        Dim sql As String

        sql = "INSERT INTO Image_Comments (CommentBody,DateUploaded,TimeUploaded,UserID,ImageID) VALUES (@f1,@f2,@f3,@f4,@f5)"

        connection = New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)

        command = New OleDbCommand(sql, connection)

        command.Parameters.AddWithValue("@f1", txtimagecomment.Text)
        ' The date is stored as day/month/year text rather than as a date value.
        command.Parameters.AddWithValue("@f2", DateAndTime.Now.Date.ToString("dd/MM/yyyy"))
        ' The "t" pattern is the current culture's short time, so the stored text can look like
        ' "14:05" or "2:05 PM" depending on server culture.
        command.Parameters.AddWithValue("@f3", DateTime.Now.ToString("t"))
        command.Parameters.AddWithValue("@f4", Membership.GetUser(User.Identity.Name).ProviderUserKey)
        command.Parameters.AddWithValue("@f5", Request.QueryString("id"))

        connection.Open()
        command.ExecuteNonQuery()

        connection.Close()
        command.Dispose()
        connection.Dispose()

        ' Redirecting after the insert reloads the page with a GET, so refreshing the browser does
        ' not post the comment a second time.
        Response.Redirect("imageAddComments.aspx?id=" & Request.QueryString("id"))

    End Sub

    Protected Sub btntagimage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btntagimage.Click
        Dim command3 As OleDbCommand
        Dim connection3 As OleDbConnection

        Dim sql3 As String

        sql3 = "INSERT INTO Image_Tags (ImageIDFK,TagIDFK) VALUES (@f1,@f2)"

        connection3 = New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)

        connection3.Open()
        ' One Image_Tags row is inserted per selected item, all over the one open connection. A
        ' new command is built each time so parameters do not pile up. With nothing selected, no
        ' rows are written.
        For Each item As ListItem In cbxtags.Items
            If item.Selected Then
                command3 = New OleDbCommand(sql3, connection3)

                command3.Parameters.AddWithValue("@f1", Request.QueryString("id"))
                command3.Parameters.AddWithValue("@f2", item.Value)

                command3.ExecuteNonQuery()

            End If
        Next
        connection3.Close()

        Response.Redirect("imageAddComments.aspx?id=" & Request.QueryString("id"))

    End Sub


    Protected Sub btnaddnewtag_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnaddnewtag.Click
        Dim command4 As OleDbCommand
        Dim connection4 As OleDbConnection

        Dim sql4 As String

        sql4 = "INSERT INTO Tags (TagName,UserIDFK) VALUES (@f1,@f2)"

        connection4 = New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        connection4.Open()

        command4 = New OleDbCommand(sql4, connection4)

        command4.Parameters.AddWithValue("@f1", txtnewtag.Text)
        command4.Parameters.AddWithValue("@f2", Membership.GetUser(User.Identity.Name).ProviderUserKey)

        command4.ExecuteNonQuery()

        Dim command2 As OleDbCommand
        Dim reader2 As OleDbDataReader

        Dim sql2 As String

        ' The new tag's key is taken to be the highest TagID in Tags after the insert, which
        ' depends on TagID growing with each new row.
        sql2 = "SELECT TOP 1 TagID FROM Tags ORDER BY TagID Desc"

        command2 = New OleDbCommand(sql2, connection4)

        reader2 = command2.ExecuteReader()

        reader2.Read()

        ' The first column of the row read is the TagID, which is passed as the tag key of the
        ' link below.
        Dim Result As Object = reader2.Item(0)

        Dim command3 As OleDbCommand

        Dim sql3 As String

        sql3 = "INSERT INTO Image_Tags (ImageIDFK,TagIDFK) VALUES (@f1,@f2)"

        command3 = New OleDbCommand(sql3, connection4)


        ' This links the tag just created to the current image, so a new tag is applied at once
        ' without a second step through the checkbox list.
        command3.Parameters.AddWithValue("@f1", Request.QueryString("id"))
        command3.Parameters.AddWithValue("@f2", Result)

        command3.ExecuteNonQuery()
        reader2.Close()
        connection4.Close()
        Response.Redirect("imageAddComments.aspx?id=" & Request.QueryString("id"))

    End Sub

    Protected Sub btnLike_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLike.Click
        ' These visibility changes are replaced on the reload after the redirect, when Page_Load
        ' sets both controls again from Image_Likes.
        imgLike.Visible = True
        btnLike.Visible = False

        Dim command As OleDbCommand
        Dim connection As OleDbConnection

        Dim sql As String

        sql = "INSERT INTO Image_Likes (ImageIDFK,UserID) VALUES (@f1,@f2)"

        connection = New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)

        command = New OleDbCommand(sql, connection)

        ' The order here is image then user, matching the column list in this INSERT, which is the
        ' reverse of the SELECT in Page_Load.
        command.Parameters.AddWithValue("@f1", Request.Params("id"))
        command.Parameters.AddWithValue("@f2", Membership.GetUser(User.Identity.Name).ProviderUserKey)

        connection.Open()
        command.ExecuteNonQuery()

        connection.Close()
        command.Dispose()
        connection.Dispose()

        Response.Redirect("imageAddComments.aspx?id=" & Request.QueryString("id"))

    End Sub



    ''' <summary>
    ''' Both selection handlers are empty, so selecting a row in either list does nothing on the
    ''' server.
    ''' </summary>
    Protected Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    Protected Sub GridView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles GridView1.SelectedIndexChanged

    End Sub
End Class
