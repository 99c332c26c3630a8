''' <summary>
''' Gallery listing page whose code-behind adds no load-time behaviour.
''' </summary>
Public Class maintenanceGallery
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
