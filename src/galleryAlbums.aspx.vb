''' <summary>
''' Page whose load handler and ListView1 selection handler are both empty, so its markup alone
''' drives it.
''' </summary>
Public Class galleryAlbums
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Protected Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub
End Class
