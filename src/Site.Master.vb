''' <summary>
''' Master page whose empty load handler adds no code-behind work to pages using it.
''' </summary>
Public Class Site
    Inherits System.Web.UI.MasterPage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
