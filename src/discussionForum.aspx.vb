Imports System.Web.HttpContext

Public Class discussionForum
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Members skip this read-only listing for the add page, which sends guests back here, so
    ''' neither loops.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'A check to see if user is authenticated (logged in).
        If Current.User.Identity.IsAuthenticated = True Then
            'Send logged-in users on to the page for adding discussions.
            Response.Redirect("discussionAdd.aspx")
        Else

        End If


    End Sub

    Protected Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

End Class
