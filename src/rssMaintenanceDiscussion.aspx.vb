''' <summary>
''' Code-behind for the maintenance discussion RSS page, with an empty load handler.
''' </summary>
Public Class rssMaintenanceDiscussion
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
