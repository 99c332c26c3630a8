Imports Xunit

Public Class SiteTests
    <Fact>
    Public Sub HomePageRendersThroughTheMasterPage()
        ' One guest request checks page content, the forum link, and the master page's Log In
        ' link.
        Dim html = New Browser().Get("Default.aspx")
        Assert.Contains("Latest Discussions", html)
        Assert.Contains("href=""discussionForum.aspx""", html)
        Assert.Contains(">Log In</a>", html)
    End Sub
End Class
