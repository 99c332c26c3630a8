''' <summary>
''' Page whose Load handler is empty, so no code-behind logic runs on load.
''' </summary>
Public Class maintenancePosts
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
