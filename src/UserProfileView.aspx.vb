' Loads the profile row whose Username matches the Username query-string value and copies each
' non-null column into the page's controls. Page_Load opens the connection, runs a parameterised
' select, reads only the first row, and fills labels, an image and two text boxes. Label text is
' HTML-encoded; the image URL and text-box values are assigned unencoded. The Finally block closes
' the reader, if one was created, and then the connection, whichever way the method leaves.
Imports System.Data.OleDb
Imports System.Configuration
Public Class UserProfileView
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim strSelect As String = "SELECT * FROM UserProfile WHERE Username=@19"

        Dim conn As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        ' Opened before the Try, so the Finally block only ever closes a connection that has
        ' opened.
        conn.Open()

        ' Starts as Nothing so the Finally block can tell whether ExecuteReader returned a reader.
        Dim dr As OleDbDataReader = Nothing
        Try
            Dim com As New OleDbCommand(strSelect, conn)

            ' OleDb binds parameters by position, so this value fills the single placeholder in
            ' the select whatever its name.
            com.Parameters.AddWithValue("@f1", Request.QueryString("Username"))
            dr = com.ExecuteReader()
            ' Only the first matching row is read, so one profile per username is assumed. With no
            ' matching row the labels stay empty.
            If Not dr.Read() Then
                Exit Sub
            End If
            ' Every column is checked with IsDBNull first because CType of DBNull to String
            ' throws; a null column leaves its control unchanged.
            If Not IsDBNull(dr("FirstName")) Then
                lblfirstname.Text = Server.HtmlEncode(CType(dr("FirstName"), String))
            End If
            If Not IsDBNull(dr("LastName")) Then
                lbllastname.Text = Server.HtmlEncode(CType(dr("LastName"), String))
            End If
            If Not IsDBNull(dr("DOB")) Then
                lbldob.Text = Server.HtmlEncode(CType(dr("DOB"), String))
            End If
            If Not IsDBNull(dr("UserImage")) Then
                ' Not HTML-encoded; the stored value is used directly as the image source.
                imgprofilepicture.ImageUrl = CType(dr("UserImage"), String)
            End If
            If Not IsDBNull(dr("Address1")) Then
                lbladdress1.Text = Server.HtmlEncode(CType(dr("Address1"), String))
            End If
            If Not IsDBNull(dr("Address2")) Then
                lbladdress2.Text = Server.HtmlEncode(CType(dr("Address2"), String))
            End If
            If Not IsDBNull(dr("Town")) Then
                lbltown.Text = Server.HtmlEncode(CType(dr("Town"), String))
            End If
            If Not IsDBNull(dr("City")) Then
                lblcity.Text = Server.HtmlEncode(CType(dr("City"), String))
            End If
            ' The City value fills a second label as well.
            If Not IsDBNull(dr("City")) Then
                lblcity2.Text = Server.HtmlEncode(CType(dr("City"), String))
            End If
            If Not IsDBNull(dr("Postcode")) Then
                lblpostcode.Text = Server.HtmlEncode(CType(dr("Postcode"), String))
            End If
            If Not IsDBNull(dr("TelNo")) Then
                lbltelno.Text = Server.HtmlEncode(CType(dr("TelNo"), String))
            End If
            If Not IsDBNull(dr("AboutMe")) Then
                ' Text boxes get the raw text; the TextBox control encodes its own value when it
                ' renders.
                txtaboutme.Text = CType(dr("AboutMe"), String)
            End If
            If Not IsDBNull(dr("X6CarsDriven")) Then
                txtexperience.Text = CType(dr("X6CarsDriven"), String)
            End If
            If Not IsDBNull(dr("FavouriteColour")) Then
                lblfavouritecolour.Text = Server.HtmlEncode(CType(dr("FavouriteColour"), String))
            End If
            If Not IsDBNull(dr("MaxSpeedDriven")) Then
                lblmaxspeeddriven.Text = Server.HtmlEncode(CType(dr("MaxSpeedDriven"), String))
            End If
            If Not IsDBNull(dr("PreferedFuel")) Then
                lblpreferedfuel.Text = Server.HtmlEncode(CType(dr("PreferedFuel"), String))
            End If
            If Not IsDBNull(dr("PreferedLitre")) Then
                lblpreferedlitre.Text = Server.HtmlEncode(CType(dr("PreferedLitre"), String))
            End If
            If Not IsDBNull(dr("Gender")) Then
                lblgender.Text = Server.HtmlEncode(CType(dr("Gender"), String))
            End If
            If Not IsDBNull(dr("RegistrationDate")) Then
                lblregistrationdate.Text = Server.HtmlEncode(CType(dr("RegistrationDate"), String))
            End If
        Finally
            ' Runs on Exit Sub and on any exception after the open as well.
            If dr IsNot Nothing Then dr.Close()
            ' Closed last, after the reader that depends on it.
            conn.Close()
        End Try


    End Sub

End Class
