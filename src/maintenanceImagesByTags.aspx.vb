''' <summary>
''' Shows the TagName query-string value, HTML-encoded, in an info label introducing the maintenance
''' images carrying that tag.
''' </summary>
Public Class MaintenanceImagesByTags
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblInfo.Text = "Below are the Maintenance Images which have the following tag: " & Server.HtmlEncode(Request.QueryString("TagName"))
    End Sub

End Class
