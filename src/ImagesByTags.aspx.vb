' Shows a heading naming the tag from the TagName query value, HTML-encoded so it renders as text.
Imports System
Public Class ImagesByTags
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblInfo.Text = "Below are the Images which have the following tag: " & Server.HtmlEncode(Request.QueryString("TagName"))
    End Sub

End Class
