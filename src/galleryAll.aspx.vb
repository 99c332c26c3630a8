Imports System.Web.HttpContext

Public Class gallery
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Members go to the image upload page; guests stay on this listing.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'A check to see if user is authenticated (logged in).
        If Current.User.Identity.IsAuthenticated = True Then
            'Send logged-in users on to the page for adding images.
            Response.Redirect("galleryAddImage.aspx")
        Else

        End If

    End Sub

    Protected Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub
End Class
