Imports System.Text.RegularExpressions
Imports System.Xml.Linq
Imports Xunit

''' <summary>
''' Each test drives the maintenance pages as a registered member and as a fresh Browser with no
''' login. Titles and names are built with Unique, and the regex checks find rows by those values.
''' </summary>
Public Class MaintenanceTests
    <Fact>
    Public Sub LandingButtonsSendGuestsAndMembersToTheirPages()
        Dim guest As New Browser()
        Dim member = Register(Unique("alice"))
        ' Each array holds a landing button id, the page a guest should reach, and the page a
        ' member should reach. The same button sends a member to the matching Add page instead.
        For Each pair In {({"btnmaintenance", "/maintenanceDiscussion.aspx", "/maintenanceDiscussionAdd.aspx"}),
                          ({"btnmaintenancegallery", "/maintenanceGallery.aspx", "/maintenanceGalleryAdd.aspx"}),
                          ({"btnmaintenancevideos", "/Videos.aspx", "/VideosAdd.aspx"})}
            ' The landing page is loaded again on every pass because the previous click left each
            ' browser on another page.
            guest.Get("Maintenance.aspx")
            guest.Click(pair(0))
            Assert.Equal(pair(1), guest.Url.AbsolutePath)
            member.Get("Maintenance.aspx")
            member.Click(pair(0))
            Assert.Equal(pair(2), member.Url.AbsolutePath)
        Next
    End Sub

    <Fact>
    Public Sub DiscussionWithWebsitePostsAndRatings()
        Dim alice = Register(Unique("alice"))
        Dim title = Unique("Oil change ")
        alice.Get("maintenanceDiscussionAdd.aspx")
        alice.Click("btnsubmit", "txtMaintenanceDescription", title, "txtrelatedwebsite", "https://example.org/oil")
        ' The post id is read from the member's list, where the title links to the Add version of
        ' the posts page. Every later URL in this test is built from this id.
        Dim id = Regex.Match(alice.Html, "maintenancePostsAdd\.aspx\?id=(\d+)"">" & title & "<").Groups(1).Value
        Assert.Matches(title & "</a></td>\s*<td><a [^>]*href=""https://example.org/oil""", alice.Html)
        Dim guest As New Browser()
        guest.Get("maintenanceDiscussion.aspx")
        ' The guest list links the same id to the read-only maintenancePosts page and shows the
        ' website as the link text.
        Assert.Matches("maintenancePosts\.aspx\?id=" & id & """>" & title & "</a></td>\s*<td><a [^>]*>https://example.org/oil<", guest.Html)
        ' XDocument.Parse needs the feed to be well-formed XML. The item is found by its title,
        ' and its link must end with the guest posts URL for this id.
        Dim rss = XDocument.Parse(guest.Get("rssMaintenanceDiscussion.aspx"))
        Assert.Contains(rss.Descendants("item"), Function(i) i.Element("title").Value = title AndAlso i.Element("link").Value.EndsWith("maintenancePosts.aspx?id=" & id))

        alice.Get("maintenancePostsAdd.aspx?id=" & id)
        alice.Click("btnmaintenancepost", "txtmaintenancepost", "Use 5W-30")
        alice.Click("btnmaintenancepost", "txtmaintenancepost", "Change the filter too")
        ' The (?s) option lets .* cross line breaks, so this also checks that the two posts appear
        ' in the order they were sent.
        Assert.Matches("(?s)Use 5W-30.*Change the filter too", alice.Html)
        guest.Get("maintenancePosts.aspx?id=" & id)
        Assert.Matches("(?s)" & title & ".*Use 5W-30.*Change the filter too", guest.Html)

        ' Two members rate once each, so the expected average is (5 + 2) / 2 = 3.5. That value
        ' only appears if bob's rating is added to alice's rather than replacing it.
        alice.Click("btnRate", "Rating1", "5")
        Dim bob = Register(Unique("bob"))
        bob.Get("maintenancePostsAdd.aspx?id=" & id)
        bob.Click("btnRate", "Rating1", "2")
        Assert.Contains("lblAverageRatings"">3.5<", bob.Html)
        ' At an average of 3.5 the page must show the smiley face and not the angry one.
        Assert.Contains("Smiley face", bob.Html)
        Assert.DoesNotContain("Angry face", bob.Html)
    End Sub

    <Fact>
    Public Sub PhotoGalleryLikesCommentsAndTags()
        Dim alice = Register(Unique("alice"))
        ' Both uploads send the same Png bytes, but the second gives them a .jpg name. The photo
        ' id must be non-empty because later URLs are built from it.
        Dim photo = GalleryTests.Upload(alice, "maintenanceGalleryAdd.aspx", "imageMaintenanceAddComments\.aspx", "air.png", MemberTests.Png, "Air filter")
        Dim other = GalleryTests.Upload(alice, "maintenanceGalleryAdd.aspx", "imageMaintenanceAddComments\.aspx", "pads.jpg", MemberTests.Png, "Brake pads")
        Assert.NotEqual("", photo)
        Dim guest As New Browser()
        Assert.Contains("imageMaintenanceComments.aspx?id=" & photo & """", guest.Get("maintenanceGallery.aspx"))
        ' A PNG named .jpg is stored under the suffix of what it is.
        Assert.Matches("imageMaintenanceComments\.aspx\?id=" & other & """><img src=""Pictures/[^""]+\.png""", guest.Html)

        ' A text file: the alert, nothing added.
        Dim count = Regex.Matches(alice.Get("maintenanceGalleryAdd.aspx"), "ImageHyperLink").Count
        ' The number of ImageHyperLink entries is counted before this text upload and again after
        ' it, to show that nothing was stored.
        alice.Click("btnsubmit", "fupimage", "notes.txt", New Byte() {65, 66}, "txtimagedescription", "Notes")
        Assert.Contains("alert('Sorry, you have not attached an image", alice.Html)
        Assert.Equal(count, Regex.Matches(alice.Get("maintenanceGalleryAdd.aspx"), "ImageHyperLink").Count)

        alice.Get("imageMaintenanceAddComments.aspx?id=" & other)
        ' Tagging the other photo with pads first creates that tag, so it can later be ticked for
        ' photo.
        alice.Click("btnaddnewtag", "txtnewtag", "pads")
        alice.Get("imageMaintenanceAddComments.aspx?id=" & photo)
        ' A like moves the count from 0 to 1, and on reload the button is gone, so a member can
        ' like a photo only once.
        alice.Click("btnLike")
        Assert.Contains("lblTotalCounts"">1<", alice.Html)
        Assert.DoesNotContain("btnLike", alice.Get("imageMaintenanceAddComments.aspx?id=" & photo))
        alice.Click("btncomment", "txtimagecomment", "Replace yearly")
        Assert.Contains("Replace yearly", alice.Html)
        alice.Click("btnaddnewtag", "txtnewtag", "filters")
        GalleryTests.TickTag(alice, "cbxtagsMaintenance", "pads")
        alice.Get("imageMaintenanceAddComments.aspx?id=" & photo)
        ' Both the newly typed filters tag and the ticked pads tag must now be listed for photo.
        Assert.Matches("(?s)>filters</option>.*>pads</option>", alice.Html)

        guest.Get("imageMaintenanceComments.aspx?id=" & photo)
        Assert.Contains("Replace yearly", guest.Html)
        Assert.Contains("LikesLabel"">1<", guest.Html)
        guest.Get("Search.aspx")
        ' The dropdown value is the target page's URL prefix, and the query text fills TagName.
        ' Searching for filters must find photo but not other, which carries only pads.
        guest.Click("btnSearch1", "ddlSearch1", "maintenanceImagesByTags.aspx?TagName=", "txtTagNameQuery", "filters")
        Assert.EndsWith("/maintenanceImagesByTags.aspx", guest.Url.AbsolutePath)
        Assert.Contains("imageMaintenanceComments.aspx?id=" & photo & """", guest.Html)
        Assert.DoesNotContain("imageMaintenanceComments.aspx?id=" & other & """", guest.Html)
    End Sub
End Class
