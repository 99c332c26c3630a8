' Sends signed-in visitors to imageAddComments.aspx with the same id, while anonymous visitors
' stay on this page, whose load code does nothing else.
Imports System.Data.OleDb
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Security
Imports System.Net.Mail


Public Class imageComments
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If HttpContext.Current.User.Identity.IsAuthenticated = True Then
            Response.Redirect("imageAddComments.aspx?id=" & Request.QueryString("id"))
            Exit Sub
        Else

        End If


    End Sub

End Class
