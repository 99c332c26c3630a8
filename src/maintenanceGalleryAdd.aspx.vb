' Accepts an image and a description from a signed-in user and records them in Maintenance_Images.
' The submit handler asks imageSuffix to decode the upload and choose an extension. Only if that
' succeeds does it save the file under Pictures with a GUID name and insert a row with the
' relative path, day, time and uploader key. Anonymous visitors go to gallery.aspx on load.
Imports System.Data.OleDb
Imports System.Configuration
Imports Microsoft.VisualBasic
Imports System.Web.Security
Imports System.Security.Cryptography
Imports System.Web
Imports System.Web.UI
Imports Microsoft.VisualBasic.FileIO.FileSystem
Public Class maintenanceGalleryAdd
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If HttpContext.Current.User.Identity.IsAuthenticated = True Then

        Else
            Response.Redirect("gallery.aspx")
        End If

    End Sub

    Protected Sub btnsubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnsubmit.Click
        Dim fileName As String
        Dim suffix As String = Nothing
        If fupimage.HasFile Then
            suffix = imageSuffix(fupimage)
        End If
        ' suffix stays Nothing when no file was posted or the bytes don't decode as an image,
        ' which leads to the alert.
        If suffix IsNot Nothing Then
            ' A fresh GUID gives each saved file a unique name, whatever the client called it.
            fileName = Guid.NewGuid.ToString() & suffix
            If fupimage.HasFile Then
                fupimage.SaveAs(Server.MapPath("Pictures") & "/" & fileName)
            End If
            Dim sql As String
            Dim connection As OleDbConnection
            sql = "INSERT INTO Maintenance_Images (ImageLink,ImageDescription,DateUploaded,TimeUploaded,UserIDFK) VALUES (@f1,@f2,@f3,@f4,@f5)"
            connection = New System.Data.OleDb.OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
            connection.Open()
            Dim command As OleDbCommand
            command = New OleDbCommand(sql, connection)
            command.Parameters.AddWithValue("@f1", "Pictures/" & fileName)
            command.Parameters.AddWithValue("@f2", txtimagedescription.Text)
            command.Parameters.AddWithValue("@f3", Now.Date.ToString("dd/MM/yyyy"))
            command.Parameters.AddWithValue("@f4", Date.Now.ToString("t"))
            command.Parameters.AddWithValue("@f5", Membership.GetUser(User.Identity.Name).ProviderUserKey)

            command.ExecuteNonQuery()
            connection.Close()
            command.Dispose()
            connection.Dispose()
            ' Redirecting after the insert means a refresh re-requests the page rather than
            ' posting the upload again.
            Response.Redirect("maintenanceGalleryAdd.aspx")
        Else
            ClientScript.RegisterStartupScript(Me.GetType(), "noimage", "alert('Sorry, you have not attached an image or / and a simple description');", True)
        End If
    End Sub
    ''' <summary>
    ''' Returns the text after the last dot, with a dot prepended: "a.b.png" gives ".png", while
    ''' "photo" has no dot and gives ".photo".
    ''' </summary>
    Public Function getSuffix(ByVal fn As String)
        Dim parts() As String = fn.Split(".")
        Dim ext As String = parts(parts.Length - 1)
        Return "." & ext
    End Function
    Private Function imageSuffix(ByVal upload As System.Web.UI.WebControls.FileUpload) As String
        Dim stream As System.IO.Stream = upload.FileContent
        Try
            ' FromStream throws ArgumentException for data it cannot decode; the catch below
            ' absorbs it and the function returns Nothing.
            Using img As System.Drawing.Image = System.Drawing.Image.FromStream(stream)
                For Each codec As System.Drawing.Imaging.ImageCodecInfo In System.Drawing.Imaging.ImageCodecInfo.GetImageDecoders()
                    ' The decoder matching the image's real format supplies the allowed
                    ' extensions. JPEG bytes named photo.jpeg keep ".jpeg", but the same bytes
                    ' named photo.png get the first listed extension, ".jpg".
                    If codec.FormatID = img.RawFormat.Guid Then
                        Dim suffix As String = CStr(getSuffix(upload.FileName))
                        Dim known() As String = codec.FilenameExtension.Split(";"c)
                        For Each ext As String In known
                            If String.Equals(ext.Trim().TrimStart("*"c), suffix, StringComparison.OrdinalIgnoreCase) Then
                                Return suffix
                            End If
                        Next
                        Return known(0).Trim().TrimStart("*"c).ToLowerInvariant()
                    End If
                Next
            End Using
        Catch ex As ArgumentException
        Finally
            ' Rewinds the upload stream whether or not decoding succeeded, so later reads start at
            ' the first byte.
            stream.Position = 0
        End Try
        Return Nothing
    End Function
End Class
