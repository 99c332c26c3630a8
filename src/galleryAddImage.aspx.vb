' Lets a signed-in member upload a picture with a description. On submit, getSuffix takes the
' upload's extension and IsImageSuffix checks it against the installed image decoders. A file that
' passes is saved under Pictures with a GUID name, then a row linking it to the member is inserted
' into Images.
Imports System.Data.OleDb
Imports System.Configuration
Imports System.Web.Security
Imports System.Drawing.Imaging
Public Class galleryAddImage
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Anonymous visitors are sent back to gallery.aspx before they can use the form.
        If HttpContext.Current.User.Identity.IsAuthenticated = False Then
            Response.Redirect("gallery.aspx")
        End If
    End Sub

    Protected Sub btnsubmit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnsubmit.Click
        ' A new GUID name keeps uploads with the same original name from overwriting each other;
        ' only the extension is kept.
        Dim newFileName As String = Guid.NewGuid.ToString & getSuffix(fupimage.FileName)
        If fupimage.HasFile = True AndAlso IsImageSuffix(getSuffix(fupimage.FileName).ToString()) Then
            fupimage.SaveAs(Server.MapPath("Pictures") & "/" & newFileName)
        Else
            ClientScript.RegisterStartupScript(Me.GetType(), "noimage", "alert('Sorry, you have not attached an image or / and a simple description');", True)
            Exit Sub
        End If
        'SQL query
        Dim strSQL As String = "INSERT INTO Images (ImageLink,ImageDescription,DateUploaded,TimeUploaded,UserIDFK) VALUES (@f1,@f2,@f3,@f4,@f5)"

        'defining connection settings 
        Dim objconnection As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        ' OleDb matches parameters by position, so they must be added in the same order as the
        ' placeholders.
        Dim objcommand As New OleDbCommand(strSQL, objconnection)

        'Adding parameters to objcommand
        objcommand.Parameters.AddWithValue("@f1", "Pictures/" & newFileName)
        objcommand.Parameters.AddWithValue("@f2", txtimagedescription.Text)
        ' Date and time are stored as text: day/month/year, and the current culture's short time.
        objcommand.Parameters.AddWithValue("@f3", Now.Date.ToString("dd/MM/yyyy"))
        objcommand.Parameters.AddWithValue("@f4", DateTime.Now.ToString("t"))
        objcommand.Parameters.AddWithValue("@f5", Membership.GetUser(User.Identity.Name).ProviderUserKey)


        objconnection.Open()
        objcommand.ExecuteNonQuery()
        objconnection.Close()

        objcommand.Dispose()
        objconnection.Dispose()
        ' Reloading the page gives an empty form for the next upload.
        Response.Redirect("galleryAddImage.aspx")
    End Sub

    Public Function getSuffix(ByVal fn As String)
        ' Only the part after the last dot is kept, so "a.b.png" gives ".png" and a name with no
        ' dot, such as "photo", gives ".photo".
        Dim parts() As String = fn.Split(New [Char]() {"."c})
        Dim ext As String = parts(parts.Length - 1)
        Return "." & ext

    End Function

    Private Function IsImageSuffix(ByVal suffix As String) As Boolean
        For Each codec As ImageCodecInfo In ImageCodecInfo.GetImageDecoders()
            For Each pattern As String In codec.FilenameExtension.Split(";"c)
                ' Decoder patterns look like "*.JPG;*.JPEG", so trimming the star leaves ".JPG",
                ' which matches ".jpg" because case is ignored.
                If String.Equals(pattern.Trim().TrimStart("*"c), suffix, StringComparison.OrdinalIgnoreCase) Then
                    Return True
                End If
            Next
        Next
        Return False
    End Function
    Protected Sub btnclear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclear.Click
        txtimagedescription.Text = ""
    End Sub
End Class
