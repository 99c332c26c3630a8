Imports System.Data.OleDb
Imports System.Configuration

Public Class VideoPlay
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' This runs on every request, postbacks included, so each load adds another view row.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '
        ' adding into the database
        '
        Dim str As String = "INSERT INTO Video_Views_Stats (VideoID,DateViewed,TimeViewed) VALUES (@f1,@f2,@f3)"
        Dim conn As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        conn.Open()
        Dim com As New OleDbCommand(str, conn)
        ' Request.Params searches the query string, form, cookies and server variables, so id can
        ' come from any of them.
        com.Parameters.AddWithValue("@f1", Request.Params("id"))
        ' Date and time are stored as text. Day comes before month, and "t" gives the current
        ' culture's short time, such as 14:05 or 2:05 PM.
        com.Parameters.AddWithValue("@f2", Now.Date.ToString("dd/MM/yyyy"))
        com.Parameters.AddWithValue("@f3", DateTime.Now.ToString("t"))
        com.ExecuteNonQuery()
        conn.Close()
        'The Dispose() method can be used to prevent Microsoft Access error messages when deleting a database. 
        'Close a connection before you destroy the Connection object.
        com.Dispose()
        conn.Dispose()
        '
        'gathering views
        '
        Dim strSelect As String = "SELECT * FROM VideoView WHERE VideoID=@f20"
        Dim conn2 As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        conn2.Open()
        Dim com2 As New OleDbCommand(strSelect, conn2)
        ' OLE DB ignores placeholder names, so reusing @f20 here and below works because only
        ' order matters.
        com2.Parameters.AddWithValue("@f20", Request.Params("id"))
        Dim dr2 As OleDbDataReader = com2.ExecuteReader()
        ' No row or a NULL count leaves the label with its markup text.
        If dr2.Read() AndAlso Not IsDBNull(dr2("CountOfID")) Then
            lblTotalViews.Text = CType(dr2("CountOfID"), String)
        End If
        dr2.Close()
        conn2.Close()
        '
        'gathering likes
        '
        Dim strSelectLikes As String = "SELECT * FROM VideoLikesQuery WHERE VideoID=@f20"
        Dim conn3 As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        conn3.Open()
        Dim com3 As New OleDbCommand(strSelectLikes, conn3)
        com3.Parameters.AddWithValue("@f20", Request.Params("id"))
        Dim dr3 As OleDbDataReader = com3.ExecuteReader()
        If dr3.Read() AndAlso Not IsDBNull(dr3("CountOfID")) Then
            lblTotalCounts.Text = CType(dr3("CountOfID"), String)
        End If
        dr3.Close()
        conn3.Close()
    End Sub

End Class
