' Routes the maintenance landing page's discussion, gallery and videos buttons. Each click handler
' sends a signed-in user to the matching page for adding content and everyone else to the matching
' listing. Page_Load does nothing, so all behaviour comes from the clicks.
Imports System.Web

Public Class Maintenance
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
    Protected Sub btnmaintenance_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnmaintenance.Click
        ' Response.Redirect ends the response by default, so only one branch takes effect and
        ' nothing after it runs.
        If HttpContext.Current.User.Identity.IsAuthenticated = True Then
            Response.Redirect("maintenanceDiscussionAdd.aspx")
        Else
            Response.Redirect("maintenanceDiscussion.aspx")
        End If
    End Sub

    Protected Sub btnmaintenancegallery_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnmaintenancegallery.Click
        If HttpContext.Current.User.Identity.IsAuthenticated = True Then
            Response.Redirect("maintenanceGalleryAdd.aspx")
        Else
            Response.Redirect("maintenanceGallery.aspx")
        End If
    End Sub

    Protected Sub btnmaintenancevideos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnmaintenancevideos.Click
        If HttpContext.Current.User.Identity.IsAuthenticated = True Then
            Response.Redirect("VideosAdd.aspx")
        Else
            Response.Redirect("Videos.aspx")
        End If
    End Sub
End Class
