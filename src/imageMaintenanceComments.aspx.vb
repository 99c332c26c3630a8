' Page code-behind with an empty load handler, so nothing runs at load.
Imports System
Public Class imageMaintenanceComments
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub


End Class
