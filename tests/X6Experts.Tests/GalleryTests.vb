Imports System.Text.RegularExpressions
Imports Xunit

Public Class GalleryTests
    ''' <summary>
    ''' These are the upload's bytes. The test later downloads the stored .jpg and expects exactly
    ''' these bytes back.
    ''' </summary>
    Public Shared ReadOnly Jpeg As Byte() = Convert.FromBase64String("/9j/4AAQSkZJRgABAQEASABIAAD/2wBDAP//////////////////////////////////////////////////////////////////////////////////////wgALCAABAAEBAREA/8QAFBABAAAAAAAAAAAAAAAAAAAAAP/aAAgBAQABPxA=")

    ''' <summary>Uploads a picture on the given page and returns the id its list links to.</summary>
    Public Shared Function Upload(b As Browser, page As String, link As String, file As String, bytes As Byte(), description As String) As String
        b.Get(page)
        b.Click("btnsubmit", "fupimage", file, bytes, "txtimagedescription", description)
        ' Expects the list's link to be followed directly by an img whose alt is the description.
        ' The description is not escaped, so it must hold no regex metacharacters. Gives "" when
        ' no such link exists, as for a refused upload.
        Return Regex.Match(b.Html, link & "\?id=(\d+)""><img src=""[^""]*"" alt=""" & description & """").Groups(1).Value
    End Function

    ''' <summary>Ticks the tag's check box in the named CheckBoxList and clicks btntagimage.</summary>
    Public Shared Sub TickTag(b As Browser, list As String, tag As String)
        ' Finds the CheckBoxList item by its label text. Group 1 is the box's form name, ending
        ' like $cbxtags$0, and group 2 is its value; both are posted as one field pair.
        Dim box = Regex.Match(b.Html, "name=""([^""]*\$" & list & "\$\d+)"" value=""(\d+)"" /><label for=""[^""]*"">" & tag & "</label>")
        b.Click("btntagimage", box.Groups(1).Value, box.Groups(2).Value)
    End Sub

    <Fact>
    Public Sub UploadLikeCommentTagAndSearch()
        Dim name = Unique("alice")
        Dim alice = Register(name)
        Dim front = Upload(alice, "galleryAddImage.aspx", "imageAddComments\.aspx", "front.png", MemberTests.Png, "Front view")
        Dim rear = Upload(alice, "galleryAddImage.aspx", "imageAddComments\.aspx", "rear.jpg", Jpeg, "Rear view")
        Assert.NotEqual("", front)
        Assert.NotEqual("", rear)
        ' A file that is no picture: the alert, nothing added.
        Assert.Equal("", Upload(alice, "galleryAddImage.aspx", "imageAddComments\.aspx", "notes.txt", New Byte() {65, 66}, "Notes"))
        Assert.Contains("alert('Sorry, you have not attached an image", alice.Html)
        Dim guest As New Browser()
        ' Both pictures must show in the public gallery and on Alice's albums page.
        For Each page In {"gallery.aspx", "galleryAlbums.aspx?UserID=" & name}
            guest.Get(page)
            Assert.Contains("imageComments.aspx?id=" & front & """", guest.Html)
            Assert.Contains("imageComments.aspx?id=" & rear & """", guest.Html)
        Next
        ' The last page loaded is the albums page. Its .jpg src is fetched with a plain client and
        ' must match the uploaded bytes exactly.
        Dim jpegUrl = Regex.Match(guest.Html, "src=""(Pictures/[^""]+\.jpg)""").Groups(1).Value
        Assert.Equal(Jpeg, New Net.Http.HttpClient().GetByteArrayAsync(New Uri(Browser.Root, jpegUrl)).Result)
        guest.Get("Default.aspx")
        Assert.Contains("imageComments.aspx?id=" & rear & """", guest.Html)

        ' For a member, imageComments.aspx sends them on to the add-comments page with the same
        ' id.
        alice.Get("imageComments.aspx?id=" & front)
        Assert.Equal("/imageAddComments.aspx?id=" & front, alice.Url.PathAndQuery)

        ' Tag "night" on the rear view, then work on the front view.
        alice.Get("imageAddComments.aspx?id=" & rear)
        alice.Click("btnaddnewtag", "txtnewtag", "night")
        alice.Get("imageAddComments.aspx?id=" & front)
        ' One like from Alice gives a total of 1. After a reload, the page shows "You like this"
        ' and the Like button is gone, so a second like is not offered.
        alice.Click("btnLike")
        Assert.Contains("lblTotalCounts"">1<", alice.Html)
        Assert.Contains("You like this", alice.Get("imageAddComments.aspx?id=" & front))
        Assert.DoesNotContain("btnLike", alice.Html)
        alice.Click("btncomment", "txtimagecomment", "Great angle")
        Assert.Matches("Great angle</td><td><a href=""UserProfileView.aspx\?Username=" & name & """>", alice.Html)
        ' An empty comment gives the alert. The guest view later shows "Great angle" just once, so
        ' nothing was added.
        alice.Click("btncomment", "txtimagecomment", "")
        Assert.Contains("alert(""You have not entered a comment", alice.Html)
        ' Adding "front" here shows it as an option on the page. "night" was made on the rear
        ' view, appears here as a tick box, and is attached by TickTag.
        alice.Click("btnaddnewtag", "txtnewtag", "front")
        Assert.Matches("<option value=""\d+"">front</option>", alice.Html)
        TickTag(alice, "cbxtags", "night")
        Assert.Matches("<option value=""\d+"">night</option>", alice.Html)

        guest.Get("imageComments.aspx?id=" & front)
        Assert.Equal(1, Regex.Matches(guest.Html, "Great angle").Count)
        ' (?s) lets .* cross lines; the front option must come before the night option.
        Assert.Matches("(?s)>front</option>.*>night</option>", guest.Html)
        Assert.Contains("LikesLabel"">1<", guest.Html)
        Assert.DoesNotContain("btnLike", guest.Html)

        ' Search by typed and by picked tag; an empty box stays with the prompt.
        guest.Get("Search.aspx")
        ' ddlSearch1 picks the results page that the typed tag goes to. The front view matches and
        ' the rear view does not.
        guest.Click("btnSearch1", "ddlSearch1", "ImagesByTags.aspx?TagName=", "txtTagNameQuery", "front")
        Assert.EndsWith("/ImagesByTags.aspx", guest.Url.AbsolutePath)
        Assert.Contains("imageComments.aspx?id=" & front & """", guest.Html)
        Assert.DoesNotContain("imageComments.aspx?id=" & rear & """", guest.Html)
        guest.Get("Search.aspx")
        ' btnSearch2 uses ddlSearch2 and the tag picked in ddlTags. ddlSearch1 is set to another
        ' page, and the result still lands on ImagesByTags.aspx.
        guest.Click("btnSearch2", "ddlSearch1", "maintenanceImagesByTags.aspx?TagName=", "ddlSearch2", "ImagesByTags.aspx?TagName=", "ddlTags", "night")
        Assert.EndsWith("/ImagesByTags.aspx", guest.Url.AbsolutePath)
        Assert.Contains("TagName=night", guest.Url.Query)
        Assert.Contains("imageComments.aspx?id=" & rear & """", guest.Html)
        guest.Get("Search.aspx")
        ' An empty tag box keeps the guest on Search.aspx with the alert.
        guest.Click("btnSearch1", "txtTagNameQuery", "")
        Assert.EndsWith("/Search.aspx", guest.Url.AbsolutePath)
        Assert.Contains("alert(""Please enter a valid tag name", guest.Html)
    End Sub

    <Fact>
    Public Sub PostcodeGoesToThePetrolPriceSearch()
        ' Redirects are not followed, so Location holds the outside address and no request goes to
        ' that site.
        Dim b As New Browser(followRedirects:=False)
        b.Get("Search.aspx")
        b.Click("btnFindPostcode", "txtPostCode", "NE1 4ST")
        ' The check stops at NE1, so how the rest of the postcode and its space appear in the URL
        ' is left open.
        Assert.StartsWith("http://www.petrolprices.com/search.html?search=NE1", b.Location.ToString())
    End Sub
End Class
