''' <summary>
''' Discussion listing page whose code-behind adds no behaviour of its own.
''' </summary>
Public Class maintenanceDiscussion
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
