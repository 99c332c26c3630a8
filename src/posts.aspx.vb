Imports System.Web

Public Class posts
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Signed-in members never see this page; they go to postsAdd.aspx, which sends anonymous
    ''' visitors back here.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'if the user is lohhed in then redirect to add page 
        If HttpContext.Current.User.Identity.IsAuthenticated Then
            Response.Redirect("postsAdd.aspx?id=" & Request.QueryString("id"))
        Else
            'display normally
        End If

    End Sub

    Protected Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub
End Class
