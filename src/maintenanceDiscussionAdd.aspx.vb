' Lets a signed-in user post a maintenance discussion entry. Page_Load sends anonymous visitors to
' the discussion listing. The submit handler writes one Maintenance_Discussion row through OleDb,
' tagged with the current membership user's key, and then reloads this page.
Imports System.Data.OleDb
Imports System.Configuration
Imports Microsoft.VisualBasic
Imports System.Web.Security
Imports System.Security.Cryptography
Imports System.Web
Imports System.Web.UI
Imports Microsoft.VisualBasic.FileIO.FileSystem

Public Class maintenanceDiscussionAdd
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If HttpContext.Current.User.Identity.IsAuthenticated = True Then

        Else
            Response.Redirect("maintenanceDiscussion.aspx")
        End If
    End Sub
    Protected Sub btnsubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnsubmit.Click
        Dim sql As String
        Dim conn As OleDbConnection
        Dim cmd As OleDbCommand
        ' OleDb binds parameters by position rather than by name, so the AddWithValue calls must
        ' keep the placeholders' order; the description box fills Title.
        sql = "INSERT INTO Maintenance_Discussion (Title,DateCreated,Website,UserIDFK) VALUES (@f1,@f2,@f3,@f4)"
        conn = New System.Data.OleDb.OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        cmd = New OleDbCommand(sql, conn)
        cmd.Parameters.AddWithValue("@f1", txtMaintenanceDescription.Text)
        ' The date is stored as day-first text, so the fifth of March becomes 05/03 followed by
        ' the year.
        cmd.Parameters.AddWithValue("@f2", Microsoft.VisualBasic.Now.Date.ToString("dd/MM/yyyy"))
        cmd.Parameters.AddWithValue("@f3", txtrelatedwebsite.Text)
        cmd.Parameters.AddWithValue("@f4", Membership.GetUser(User.Identity.Name).ProviderUserKey)
        conn.Open()
        cmd.ExecuteNonQuery()
        conn.Close()
        cmd.Dispose()
        conn.Dispose()
        Response.Redirect("maintenanceDiscussionAdd.aspx")
    End Sub

End Class
