' Displays the signed-in user's profile. Anonymous visitors are redirected to the login page. On
' the first load, the page reads the user's UserProfile row into labels, text boxes and the
' picture. It then reads the user's discussion and post counts, opening and closing a separate
' connection for each of the three queries in turn. Four buttons redirect to the edit page or to
' gallery, post and discussion pages, passing the URL-encoded username as UserID.
Imports System.Data.OleDb
Imports System.Configuration


Public Class UserProfile
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Shared fields hold one value for the whole application, not one per request, so the most
    ''' recent first-time load by any user overwrites them. All three receive the same Username
    ''' value.
    ''' </summary>
    Public Shared UsernameCarry1 As String
    Public Shared UsernameCarry2 As String
    Public Shared UsernameCarry3 As String

    ''' <summary>
    ''' Runs on every request. The authentication check comes before any database work, and the
    ''' reads below happen only on the first, non-postback request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If System.Web.HttpContext.Current.User.Identity.IsAuthenticated Then
        Else

            ' Response.Redirect with one argument ends the response, so unauthenticated requests
            ' never reach the queries below.
            Response.Redirect("Account/Login.aspx")

            'Profile Detail Reading From DataBase
        End If
        ' A button postback skips the reloading, because every button handler below redirects away
        ' anyway.
        If Not IsPostBack Then
            Dim strSQL1 As String = "Select * FROM UserProfile WHERE Username=@19"
            Dim conAccess As New OleDb.OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
            conAccess.Open()
            Dim comAccess As New OleDb.OleDbCommand(strSQL1, conAccess)
            ' OleDb binds parameters by position, not by name, so this single value fills the
            ' query's single placeholder even though the names differ.
            comAccess.Parameters.AddWithValue("@f19", User.Identity.Name)
            Dim readerAccess As OleDbDataReader
            readerAccess = comAccess.ExecuteReader

            ' Only the first row for this username is used, and a row is expected to exist. Every
            ' field read below comes from that row.
            readerAccess.Read()

            ' Each column is checked for DBNull before CStr, because CStr on DBNull throws. A null
            ' column leaves its control showing the text set in the markup.
            If Not IsDBNull(readerAccess.Item("Username")) Then
                UsernameCarry1 = CStr(readerAccess.Item("Username"))
            End If

            If Not IsDBNull(readerAccess.Item("Username")) Then
                UsernameCarry2 = CStr(readerAccess.Item("Username"))
            End If
            If Not IsDBNull(readerAccess.Item("Username")) Then
                UsernameCarry3 = CStr(readerAccess.Item("Username"))
            End If
            

            If Not IsDBNull(readerAccess.Item("FirstName")) Then
                ' Profile text is HTML-encoded before it is placed in a label. For example, "<b>"
                ' is shown literally as text rather than rendered as bold.
                lblfirstname.Text = Server.HtmlEncode(CStr(readerAccess.Item("FirstName")))
            End If

            If Not IsDBNull(readerAccess.Item("LastName")) Then
                lbllastname.Text = Server.HtmlEncode(CStr(readerAccess.Item("LastName")))
            End If

            If Not IsDBNull(readerAccess.Item("DOB")) Then
                lbldob.Text = Server.HtmlEncode(CStr(readerAccess.Item("DOB")))
            End If

            If Not IsDBNull(readerAccess.Item("UserImage")) Then
                ' The stored UserImage value is used directly as the image URL.
                imgprofilepicture.ImageUrl = CStr(readerAccess.Item("UserImage"))
            End If

            If Not IsDBNull(readerAccess.Item("Address1")) Then
                lbladdress1.Text = Server.HtmlEncode(CStr(readerAccess.Item("Address1")))
            End If

            If Not IsDBNull(readerAccess.Item("Address2")) Then
                lbladdress2.Text = Server.HtmlEncode(CStr(readerAccess.Item("Address2")))
            End If

            If Not IsDBNull(readerAccess.Item("Town")) Then
                lbltown.Text = Server.HtmlEncode(CStr(readerAccess.Item("Town")))
            End If

            If Not IsDBNull(readerAccess.Item("City")) Then
                lblcity.Text = Server.HtmlEncode(CStr(readerAccess.Item("City")))
            End If

            If Not IsDBNull(readerAccess.Item("City")) Then
                ' City is shown in two places on the page, so both labels get the same encoded
                ' value.
                lblcity2.Text = Server.HtmlEncode(CStr(readerAccess.Item("City")))
            End If

            If Not IsDBNull(readerAccess.Item("Postcode")) Then
                lblpostcode.Text = Server.HtmlEncode(CStr(readerAccess.Item("Postcode")))
            End If

            If Not IsDBNull(readerAccess.Item("TelNo")) Then
                lbltelno.Text = Server.HtmlEncode(CStr(readerAccess.Item("TelNo")))
            End If

            If Not IsDBNull(readerAccess.Item("AboutMe")) Then
                ' AboutMe and X6CarsDriven go into text boxes as stored, without encoding.
                txtaboutme.Text = CStr(readerAccess.Item("AboutMe"))
            End If

            If Not IsDBNull(readerAccess.Item("X6CarsDriven")) Then
                txtexperience.Text = CStr(readerAccess.Item("X6CarsDriven"))
            End If

            If Not IsDBNull(readerAccess.Item("FavouriteColour")) Then
                lblfavouritecolour.Text = Server.HtmlEncode(CStr(readerAccess.Item("FavouriteColour")))
            End If

            If Not IsDBNull(readerAccess.Item("MaxSpeedDriven")) Then
                lblmaxspeeddriven.Text = Server.HtmlEncode(CStr(readerAccess.Item("MaxSpeedDriven")))
            End If

            If Not IsDBNull(readerAccess.Item("PreferedFuel")) Then
                lblpreferedfuel.Text = Server.HtmlEncode(CStr(readerAccess.Item("PreferedFuel")))
            End If

            If Not IsDBNull(readerAccess.Item("PreferedLitre")) Then
                lblpreferedlitre.Text = Server.HtmlEncode(CStr(readerAccess.Item("PreferedLitre")))
            End If

            If Not IsDBNull(readerAccess.Item("Gender")) Then
                lblgender.Text = Server.HtmlEncode(CStr(readerAccess.Item("Gender")))
            End If

            If Not IsDBNull(readerAccess.Item("RegistrationDate")) Then
                lblregistrationdate.Text = Server.HtmlEncode(CStr(readerAccess.Item("RegistrationDate")))
            End If
            ' The reader is closed before its connection. The next query opens a fresh connection
            ' rather than reusing this one.
            readerAccess.Close()
            conAccess.Close()


            'Discussions Count
            Dim strSQL2 As String = "SELECT * FROM DiscussionAddedCount WHERE UserName=@50"
            Dim conAccess2 As New OleDb.OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
            conAccess2.Open()
            Dim comAccess2 As New OleDb.OleDbCommand(strSQL2, conAccess2)
            comAccess2.Parameters.AddWithValue("@f50", User.Identity.Name)
            Dim readerAccess2 As OleDbDataReader
            readerAccess2 = comAccess2.ExecuteReader

            ' Only the first row whose UserName matches is read for the count; with no row the
            ' label keeps its markup text.
            If readerAccess2.Read() AndAlso Not IsDBNull(readerAccess2.Item("CountOfDiscussionID")) Then
                lbldiscussionsadded.Text = CStr(readerAccess2.Item("CountOfDiscussionID"))
            End If
            readerAccess2.Close()
            conAccess2.Close()
            'Count Posts Done
            Dim strSQL4 As String = "SELECT * FROM PostsQueryCount WHERE UserName=@f100"
            Dim conAccess4 As New OleDb.OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
            conAccess4.Open()
            Dim comAccess4 As New OleDb.OleDbCommand(strSQL4, conAccess4)
            comAccess4.Parameters.AddWithValue("@f100", User.Identity.Name)
            Dim readerAccess4 As OleDbDataReader
            readerAccess4 = comAccess4.ExecuteReader

            
            ' As with the discussion count, a missing row or a null CountOfPostID leaves
            ' lblpostsAdded unchanged. AndAlso ensures the column is not read when Read() returns
            ' False.
            If readerAccess4.Read() AndAlso Not IsDBNull(readerAccess4.Item("CountOfPostID")) Then
                lblpostsAdded.Text = CStr(readerAccess4.Item("CountOfPostID"))
            End If
            readerAccess4.Close()
            conAccess4.Close()

        End If
        

    End Sub

    Protected Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The edit page receives no query string, so it must identify the user on its own.
        Response.Redirect("UserProfileEdit.aspx")
    End Sub
    
  
    Protected Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' UrlEncode keeps usernames with spaces or symbols intact in the query string. For
        ' example, "a b&c" becomes "a+b%26c", so the "&" is not taken as a parameter separator.
        Response.Redirect("galleryAlbums.aspx?UserID=" + Server.UrlEncode(User.Identity.Name))
    End Sub

    Protected Sub btnuserPostsAdded_Click(sender As Object, e As EventArgs) Handles btnuserPostsAdded.Click
        ' Same redirect pattern as the gallery button, sending the encoded username as UserID to
        ' the posts list.
        Response.Redirect("userPostsAdded.aspx?UserID=" + Server.UrlEncode(User.Identity.Name))
    End Sub

    Protected Sub btnuserDiscussionsAdded_Click(sender As Object, e As EventArgs) Handles btnuserDiscussionsAdded.Click
        ' Same redirect pattern as the gallery button, sending the encoded username as UserID to
        ' the discussions list.
        Response.Redirect("userDiscussionsAdded.aspx?UserID=" + Server.UrlEncode(User.Identity.Name))
    End Sub
End Class
