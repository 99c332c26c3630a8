Imports System.Text.RegularExpressions
Imports System.Xml.Linq
Imports Xunit

Public Class DiscussionTests
    ''' <summary>Adds a discussion on discussionAdd.aspx and returns its id.</summary>
    Public Shared Function AddDiscussion(b As Browser, title As String) As String
        b.Get("discussionAdd.aspx")
        b.Click("btnsubmit", "txtmaintenancedescription", title)
        ' Finds the id in the postsAdd link whose text is the title. It gives "" when the page
        ' shown after the post has no such link, which is what the callers assert against.
        Return Regex.Match(b.Html, "postsAdd\.aspx\?id=(\d+)"">" & Regex.Escape(title) & "<").Groups(1).Value
    End Function

    <Fact>
    Public Sub AddedDiscussionsAreListedEverywhere()
        ' Unique names and titles let the assertions find this run's rows among whatever the
        ' database already holds.
        Dim alice = Register(Unique("alice"))
        Dim tyres = Unique("Tyre pressures ")
        Dim colour = Unique("Best X6 colour ")
        Assert.NotEqual("", AddDiscussion(alice, tyres))
        Assert.NotEqual("", AddDiscussion(alice, colour))
        ' The first title is still on the page shown after the second post, so that page lists
        ' earlier additions too.
        Assert.Contains(tyres, alice.Html)

        Dim guest As New Browser()
        guest.Get("discussionForum.aspx")
        Assert.Contains(">" & tyres & "<", guest.Html)
        Assert.Contains(">" & colour & "<", guest.Html)
        ' Default.aspx is only asserted to show the later title, colour.
        guest.Get("Default.aspx")
        Assert.Contains(">" & colour & "<", guest.Html)

        Dim rss = XDocument.Parse(guest.Get("rssDiscussion.aspx"))
        Dim items = rss.Descendants("item").ToList()
        ' The feed must hold one item per posts.aspx link on the forum page, not just this run's
        ' two, and the tyres item must link to posts.aspx.
        Assert.Equal(Regex.Matches(guest.Get("discussionForum.aspx"), "posts\.aspx\?id=").Count, items.Count)
        Assert.Contains(items, Function(i) i.Element("title").Value = tyres AndAlso i.Element("link").Value.Contains("posts.aspx?id="))

        ' An empty title: the alert, nothing added.
        Dim before = Regex.Matches(alice.Get("discussionAdd.aspx"), "postsAdd\.aspx\?id=").Count
        ' The variable before counts the postsAdd links on discussionAdd.aspx; an empty title must
        ' leave that count unchanged.
        alice.Click("btnsubmit", "txtmaintenancedescription", "")
        Assert.Contains("alert('Sorry, you have not entered a comment", alice.Html)
        Assert.Equal(before, Regex.Matches(alice.Get("discussionAdd.aspx"), "postsAdd\.aspx\?id=").Count)
    End Sub

    <Fact>
    Public Sub PostsAndRatingsOfADiscussion()
        Dim name = Unique("alice")
        Dim alice = Register(name)
        Dim id = AddDiscussion(alice, Unique("Tyre pressures "))
        alice.Get("postsAdd.aspx?id=" & id)
        alice.Click("btnpost", "txtpost", "36 psi front")
        alice.Click("btnpost", "txtpost", "41 psi rear")
        ' (?s) lets .* cross lines. The pattern needs the two posts in order, each followed by the
        ' author's name.
        Assert.Matches("(?s)36 psi front.*>" & name & "<.*41 psi rear.*>" & name & "<", alice.Html)

        ' An empty post: the prompt, nothing added.
        alice.Click("btnpost", "txtpost", "")
        Assert.Contains("alert(""You have not entered a post, please check and try again"");", alice.Html)
        ' Two PostBodyLabel entries show that the empty post added nothing to the two posts above.
        Assert.Equal(2, Regex.Matches(alice.Get("postsAdd.aspx?id=" & id), "PostBodyLabel").Count)

        Dim guest As New Browser()
        guest.Get("posts.aspx?id=" & id)
        Assert.Matches("(?s)36 psi front.*>" & name & "<.*41 psi rear", guest.Html)

        ' Rate with nothing chosen stores the toolkit's default, 3.
        alice.Click("btnRate")
        Assert.Contains("lblAverageRatings"">3<", alice.Html)
        ' A second rating by the same member replaces the first: the average is 4, not (3 + 4) / 2
        ' = 3.5.
        alice.Click("btnRate", "Rating1", "4")
        Assert.Contains("lblAverageRatings"">4<", alice.Html)
        Assert.Contains("Smiley face", alice.Html)
        Dim bob = Register(Unique("bob"))
        bob.Get("postsAdd.aspx?id=" & id)
        bob.Click("btnRate", "Rating1", "1")
        ' Bob's 1 with Alice's 4 averages (4 + 1) / 2 = 2.5, and the page now shows the angry face
        ' instead of the smiley one.
        Assert.Contains("lblAverageRatings"">2.5<", bob.Html)
        Assert.Contains("Angry face", bob.Html)
        Assert.DoesNotContain("Smiley face", bob.Html)
        alice.Click("btnRate", "Rating1", "2")
        ' Alice's change to 2 replaces her 4 again: (2 + 1) / 2 = 1.5.
        Assert.Contains("lblAverageRatings"">1.5<", alice.Html)

        ' The member's own lists and counts.
        bob.Click("btnpost", "txtpost", "bob was here")
        ' Bob's post on the same discussion must not appear in Alice's list, which still holds her
        ' two posts.
        alice.Get("userPostsAdded.aspx?UserID=" & name)
        Assert.Equal(2, Regex.Matches(alice.Html, "PostBodyLabel").Count)
        Assert.DoesNotContain("bob was here", alice.Html)
        alice.Get("userDiscussionsAdded.aspx?UserID=" & name)
        Assert.Equal(1, Regex.Matches(alice.Html, "TitleHyperLink").Count)
        alice.Get("UserProfile.aspx")
        ' The profile counts agree with the lists: two posts and one discussion.
        Assert.Contains("lblpostsAdded"">2<", alice.Html)
        Assert.Contains("lbldiscussionsadded"">1<", alice.Html)
    End Sub

    <Fact>
    Public Sub GuestsAndMembersAreSentToTheirPages()
        Dim guest As New Browser()
        guest.Get("discussionAdd.aspx")
        ' A guest asking for the add page lands on the forum; a member asking for the forum lands
        ' on the add page.
        Assert.EndsWith("/discussionForum.aspx", guest.Url.AbsolutePath)
        Dim alice = Register(Unique("alice"))
        alice.Get("discussionForum.aspx")
        Assert.EndsWith("/discussionAdd.aspx", alice.Url.AbsolutePath)

        ' The pages that guests reach from the home page send members on with the same id.
        alice.Get("posts.aspx?id=7")
        Assert.Equal("/postsAdd.aspx?id=7", alice.Url.PathAndQuery)
        guest.Get("maintenancePostsAdd.aspx?id=7")
        Assert.Equal("/maintenancePosts.aspx?id=7", guest.Url.PathAndQuery)
        guest.Get("postsAdd.aspx?id=7")
        Assert.Equal("/posts.aspx?id=7", guest.Url.PathAndQuery)
        guest.Get("imageAddComments.aspx?id=7")
        Assert.Equal("/imageComments.aspx?id=7", guest.Url.PathAndQuery)
    End Sub
End Class
