Imports System.Text.RegularExpressions
Imports Xunit

Public Class VideoTests
    <Fact>
    Public Sub AddWatchLikeAndComment()
        Dim name = Unique("alice")
        Dim alice = Register(name)
        Dim title = Unique("Launch ")
        alice.Get("VideosAdd.aspx")
        ' The video code abc123XYZ_0 reappears later in the YouTube embed URL. The new video's id
        ' is read from the member's list by its title.
        alice.Click("btnAddVideo", "txtvideid", "abc123XYZ_0", "txtvideotitle", title, "txtvideodescription", "Zero to sixty")
        Dim id = Regex.Match(alice.Html, "VideosPlayComments\.aspx\?id=(\d+)"">" & title & "<").Groups(1).Value
        Assert.NotEqual("", id)
        Dim count = Regex.Matches(alice.Html, "VideoTitleHyperLink").Count
        ' A short code with an empty title must raise the alert and must not add a title link,
        ' which the before-and-after counts confirm.
        alice.Click("btnAddVideo", "txtvideid", "abc", "txtvideotitle", "")
        Assert.Contains("alert(""Sorry, you have not added the correct video code", alice.Html)
        Assert.Equal(count, Regex.Matches(alice.Get("VideosAdd.aspx"), "VideoTitleHyperLink").Count)

        Dim guest As New Browser()
        Assert.Contains("VideoPlay.aspx?id=" & id & """>" & title & "<", guest.Get("Videos.aspx"))
        guest.Get("VideoPlay.aspx?id=" & id)
        ' Each guest load of VideoPlay adds one view: the first load shows 1, and the reload below
        ' shows 2. Likes stay at 0 until the member likes it.
        Assert.Contains("lblTotalViews"">1<", guest.Html)
        Assert.Contains("lblTotalCounts"">0<", guest.Html)
        Assert.Contains("src='https://www.youtube.com/embed/abc123XYZ_0'", guest.Html)
        Assert.Contains("lblTotalViews"">2<", guest.Get("VideoPlay.aspx?id=" & id))

        alice.Get("VideosPlayComments.aspx?id=" & id)
        alice.Click("btnLike")
        Assert.Contains("lblTotalCounts"">1<", alice.Html)
        ' After one like the count is 1 and the button is gone, so a member likes a video once.
        Assert.DoesNotContain("btnLike", alice.Get("VideosPlayComments.aspx?id=" & id))
        alice.Click("btnAddComment", "txtAddVideoComment", "Nice launch")
        ' The comment must appear before the commenter's name, on the member page and on the guest
        ' page.
        Assert.Matches("(?s)Nice launch.*>" & name & "<", alice.Html)
        guest.Get("VideoPlay.aspx?id=" & id)
        Assert.Contains("lblTotalCounts"">1<", guest.Html)
        Assert.Matches("(?s)Nice launch.*>" & name & "<", guest.Html)

        guest.Get("VideosPlayComments.aspx?id=" & id)
        ' A guest opening the member comments page is sent back to the video list.
        Assert.EndsWith("/Videos.aspx", guest.Url.AbsolutePath)
    End Sub
End Class
