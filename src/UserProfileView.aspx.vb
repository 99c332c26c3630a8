Imports System.Data.OleDb
Imports System.Configuration
Public Class UserProfileView
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' OLE DB binds parameters by position, not by name, so the value added below fills this
        ' placeholder even though the names differ.
        Dim strSelect As String = "SELECT * FROM UserProfile WHERE Username=@19"

        Dim conn As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        conn.Open()

        Dim com As New OleDbCommand(strSelect, conn)

        com.Parameters.AddWithValue("@f1", Request.QueryString("Username"))
        Dim dr As OleDbDataReader = com.ExecuteReader()
        ' Only the first matching row is read, so one profile per username is assumed.
        dr.Read()
        ' A NULL column is skipped, so that control keeps whatever text its markup gives it.
        If Not IsDBNull(dr("FirstName")) Then
            lblfirstname.Text = CType(dr("FirstName"), String)
        End If
        If Not IsDBNull(dr("LastName")) Then
            lbllastname.Text = CType(dr("LastName"), String)
        End If
        If Not IsDBNull(dr("DOB")) Then
            lbldob.Text = CType(dr("DOB"), String)
        End If
        If Not IsDBNull(dr("UserImage")) Then
            ' The stored value is used as-is for the image URL.
            imgprofilepicture.ImageUrl = CType(dr("UserImage"), String)
        End If
        If Not IsDBNull(dr("Address1")) Then
            lbladdress1.Text = CType(dr("Address1"), String)
        End If
        If Not IsDBNull(dr("Address2")) Then
            lbladdress2.Text = CType(dr("Address2"), String)
        End If
        If Not IsDBNull(dr("Town")) Then
            lbltown.Text = CType(dr("Town"), String)
        End If
        If Not IsDBNull(dr("City")) Then
            lblcity.Text = CType(dr("City"), String)
        End If
        ' City fills a second label as well, so any change to how City is shown must cover both.
        If Not IsDBNull(dr("City")) Then
            lblcity2.Text = CType(dr("City"), String)
        End If
        If Not IsDBNull(dr("Postcode")) Then
            lblpostcode.Text = CType(dr("Postcode"), String)
        End If
        If Not IsDBNull(dr("TelNo")) Then
            lbltelno.Text = CType(dr("TelNo"), String)
        End If
        If Not IsDBNull(dr("AboutMe")) Then
            txtaboutme.Text = CType(dr("AboutMe"), String)
        End If
        If Not IsDBNull(dr("X6CarsDriven")) Then
            txtexperience.Text = CType(dr("X6CarsDriven"), String)
        End If
        If Not IsDBNull(dr("FavouriteColour")) Then
            lblfavouritecolour.Text = CType(dr("FavouriteColour"), String)
        End If
        If Not IsDBNull(dr("MaxSpeedDriven")) Then
            lblmaxspeeddriven.Text = CType(dr("MaxSpeedDriven"), String)
        End If
        If Not IsDBNull(dr("PreferedFuel")) Then
            lblpreferedfuel.Text = CType(dr("PreferedFuel"), String)
        End If
        If Not IsDBNull(dr("PreferedLitre")) Then
            lblpreferedlitre.Text = CType(dr("PreferedLitre"), String)
        End If
        If Not IsDBNull(dr("Gender")) Then
            lblgender.Text = CType(dr("Gender"), String)
        End If
        If Not IsDBNull(dr("RegistrationDate")) Then
            lblregistrationdate.Text = CType(dr("RegistrationDate"), String)
        End If
        dr.Close()
        conn.Close()


    End Sub

End Class
