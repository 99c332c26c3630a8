' Lets the signed-in user view and edit their row in the UserProfile table, keyed by the
' authenticated user name. On the first request Page_Load copies each non-null column into its
' form control. On submit, btnsubmit_Click writes every control back in one UPDATE. If an uploaded
' file has an extension that an installed GDI+ image decoder accepts, the click also saves the
' file under a new GUID name and stores its relative path. getsuffix and isimagesuffix decide
' whether the upload counts as an image.
Imports System.Data.OleDb
Imports System.Drawing.Imaging

Public Class UserProfileEdit
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Load runs before the click handler, so filling the controls on postbacks too would
        ' overwrite the user's edits before btnsubmit_Click reads them.
        If Not IsPostBack Then
            Dim SQLstring As String = "SELECT * FROM UserProfile WHERE Username=@f20"
            Dim dbconnection As OleDbConnection = New OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
            dbconnection.Open()
            Dim dBCommand As OleDbCommand = New OleDbCommand(SQLstring, dbconnection)
            dBCommand.Parameters.AddWithValue("@f20", User.Identity.Name)
            Dim dataReader As OleDbDataReader = dBCommand.ExecuteReader
            ' Only the first row returned for the user name is read.
            dataReader.Read()
            ' Each column is copied only when it is not null, so null columns leave the control at
            ' its markup default. For the dropdowns, the stored text must match one of the list's
            ' values.
            If Not IsDBNull(dataReader("Title")) Then
                ddltitle.SelectedValue = CStr(dataReader("Title"))
            End If
            If Not IsDBNull(dataReader("FirstName")) Then
                txtfirstname.Text = CStr(dataReader("FirstName"))
            End If
            If Not IsDBNull(dataReader("LastName")) Then
                txtlastname.Text = CStr(dataReader("LastName"))
            End If
            If Not IsDBNull(dataReader("DOB")) Then
                txtage1.Text = CStr(dataReader("DOB"))
            End If
            If Not IsDBNull(dataReader("Address1")) Then
                txtaddress1.Text = CStr(dataReader("Address1"))
            End If
            If Not IsDBNull(dataReader("Address2")) Then
                txtaddress2.Text = CStr(dataReader("Address2"))
            End If
            If Not IsDBNull(dataReader("Town")) Then
                txttown.Text = CStr(dataReader("Town"))
            End If
            If Not IsDBNull(dataReader("City")) Then
                txtcity.Text = CStr(dataReader("City"))
            End If
            If Not IsDBNull(dataReader("Postcode")) Then
                txtpostcode.Text = CStr(dataReader("Postcode"))
            End If
            If Not IsDBNull(dataReader("TelNo")) Then
                txttelephoneno.Text = CStr(dataReader("TelNo"))
            End If
            If Not IsDBNull(dataReader("AboutMe")) Then
                txtdescription.Text = CStr(dataReader("AboutMe"))
            End If
            If Not IsDBNull(dataReader("X6CarsDriven")) Then
                txtexperience.Text = CStr(dataReader("X6CarsDriven"))
            End If
            If Not IsDBNull(dataReader("FavouriteColour")) Then
                txtfavcarcolour.Text = CStr(dataReader("FavouriteColour"))
            End If
            If Not IsDBNull(dataReader("MaxSpeedDriven")) Then
                txtmaxspeeddriven.Text = CStr(dataReader("MaxSpeedDriven"))
            End If
            If Not IsDBNull(dataReader("PreferedFuel")) Then
                ddlpreferedFuel.SelectedValue = CStr(dataReader("PreferedFuel"))
            End If
            If Not IsDBNull(dataReader("PreferedLitre")) Then
                txtlitre.Text = CStr(dataReader("PreferedLitre"))
            End If
            If Not IsDBNull(dataReader("Gender")) Then
                ddlgender.SelectedValue = CStr(dataReader("Gender"))
            End If
            If Not IsDBNull(dataReader("UserImage")) Then
                ' UserImage holds a path relative to the site, such as
                ' "UserProfileImages/<guid>.png", as written by btnsubmit_Click.
                UserProfilePictureEdit.ImageUrl = CStr(dataReader("UserImage"))
            End If
            dataReader.Close()
            dbconnection.Close()

        End If

    End Sub

    Protected Sub btnsubmit_Click(sender As Object, e As EventArgs) Handles btnsubmit.Click

        Dim fn As String = ""
        ' The upload counts only when a file was posted and its last dot-separated part is a
        ' decoder extension. For example, "car.exe" gives ".exe", which fails, so the update keeps
        ' the old picture.
        Dim hasimage As Boolean = fupprofilepicture.HasFile AndAlso isimagesuffix(CStr(getsuffix(fupprofilepicture.FileName)))
        If hasimage Then
            ' A fresh GUID plus the client's extension names the stored file, so uploads from
            ' different users or repeated uploads do not collide. The rest of the client file name
            ' is dropped.
            fn = CStr(Guid.NewGuid.ToString & getsuffix(fupprofilepicture.FileName))
            If fupprofilepicture.HasFile Then
                fupprofilepicture.SaveAs(Server.MapPath("UserProfileImages") & "/" & fn)
            End If
        End If

        Dim SQLstring As String
        ' The two statements differ only in UserImage; without a valid upload, that column is left
        ' unchanged.
        If hasimage Then
            SQLstring = "UPDATE UserProfile SET Title=@f2, FirstName=@f3, LastName=@f4, DOB=@f5, Address1=@f6, Address2=@f7, Town=@f8, City=@f9, Postcode=@f10, TelNo=@f11, AboutMe=@f12, X6CarsDriven=@f13, FavouriteColour=@f14, MaxSpeedDriven=@f15, PreferedFuel=@f16, PreferedLitre=@f17, Gender=@f18, UserImage=@f19 WHERE Username=@f20"
        Else
            SQLstring = "UPDATE UserProfile SET Title=@f2, FirstName=@f3, LastName=@f4, DOB=@f5, Address1=@f6, Address2=@f7, Town=@f8, City=@f9, Postcode=@f10, TelNo=@f11, AboutMe=@f12, X6CarsDriven=@f13, FavouriteColour=@f14, MaxSpeedDriven=@f15, PreferedFuel=@f16, PreferedLitre=@f17, Gender=@f18 WHERE Username=@f20"
        End If

        Dim dbconnection As OleDbConnection = New OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        dbconnection.Open()
        Dim dBCommand As OleDbCommand = New OleDbCommand(SQLstring, dbconnection)
        ' OleDb binds parameters by the order they are added, not by name. These calls must follow
        ' the placeholder order in SQLstring, with @f19 added only when the statement contains it
        ' and @f20 always last.
        dBCommand.Parameters.AddWithValue("@f2", ddltitle.SelectedValue)
        dBCommand.Parameters.AddWithValue("@f3", txtfirstname.Text)
        dBCommand.Parameters.AddWithValue("@f4", txtlastname.Text)
        dBCommand.Parameters.AddWithValue("@f5", txtage1.Text)
        dBCommand.Parameters.AddWithValue("@f6", txtaddress1.Text)
        dBCommand.Parameters.AddWithValue("@f7", txtaddress2.Text)
        dBCommand.Parameters.AddWithValue("@f8", txttown.Text)
        dBCommand.Parameters.AddWithValue("@f9", txtcity.Text)
        dBCommand.Parameters.AddWithValue("@f10", txtpostcode.Text)
        dBCommand.Parameters.AddWithValue("@f11", txttelephoneno.Text)
        dBCommand.Parameters.AddWithValue("@f12", txtdescription.Text)
        dBCommand.Parameters.AddWithValue("@f13", txtexperience.Text)
        dBCommand.Parameters.AddWithValue("@f14", txtfavcarcolour.Text)
        dBCommand.Parameters.AddWithValue("@f15", txtmaxspeeddriven.Text)
        dBCommand.Parameters.AddWithValue("@f16", ddlpreferedFuel.SelectedValue)
        dBCommand.Parameters.AddWithValue("@f17", txtlitre.Text)
        dBCommand.Parameters.AddWithValue("@f18", ddlgender.SelectedValue)
        If hasimage Then
            ' The stored value uses the same folder name passed to Server.MapPath above, so
            ' Page_Load can use it directly as an image URL.
            dBCommand.Parameters.AddWithValue("@f19", "UserProfileImages/" & fn)
        End If

        dBCommand.Parameters.AddWithValue("@f20", User.Identity.Name)
        dBCommand.ExecuteNonQuery()
        dbconnection.Close()
        dBCommand.Dispose()
        dbconnection.Dispose()

        ' After the update, the browser goes to the profile page. That page's fresh GET reloads
        ' the saved values rather than resubmitting the form.
        Response.Redirect("UserProfile.aspx")

    End Sub

    ''' <summary>
    ''' Returns the text after the last dot, with a leading dot: "my.photo.png" splits into
    ''' {"my","photo","png"} and gives ".png". The result is typed Object, so callers wrap it in
    ''' CStr.
    ''' </summary>
    Public Function getsuffix(ByVal fn As String) As Object
        Dim strArray As String() = fn.Split("."c)
        Dim lastValue As String = strArray(strArray.Length - 1)
        Return "." & lastValue
    End Function

    ''' <summary>
    ''' Compares the suffix with every file pattern of every installed image decoder, ignoring case.
    ''' </summary>
    Private Function isimagesuffix(ByVal suffix As String) As Boolean
        For Each codec As ImageCodecInfo In ImageCodecInfo.GetImageDecoders()
            For Each pattern As String In codec.FilenameExtension.Split(";"c)
                ' A decoder pattern such as "*.PNG" is trimmed of spaces and the star to ".PNG".
                ' That matches ".png" from getsuffix, so the loop stops at the first match.
                If String.Equals(pattern.Trim().TrimStart("*"c), suffix, StringComparison.OrdinalIgnoreCase) Then
                    Return True
                End If
            Next
        Next
        Return False
    End Function

    Protected Sub txtexperience_TextChanged(sender As Object, e As EventArgs) Handles txtexperience.TextChanged

    End Sub
End Class
