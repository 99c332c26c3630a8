Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' These tests cover registering, logging out and back in, editing a profile, and viewing profiles
''' as a member and as a guest.
''' </summary>
Public Class MemberTests
    ''' <summary>
    ''' Png is a small image payload, shared with other test classes. Uploads send these bytes, and
    ''' the stored file is compared back against them.
    ''' </summary>
    Public Shared ReadOnly Png As Byte() = Convert.FromBase64String("iVBORw0KGgoAAAANSUhEUgAAAAEAAAABCAAAAAA6fptVAAAACklEQVR4nGP4DwABAQEAsTj2FAAAAABJRU5ErkJggg==")

    <Fact>
    Public Sub RegisterLogOutAndLogInAgain()
        Dim name = Unique("alice")
        Dim b = Register(name)
        Assert.Contains(name & "</span>", b.Html)

        ' HeadLoginStatus logs the member out, so the Log In link shows again.
        b.Click("HeadLoginStatus")
        Assert.Contains(">Log In</a>", b.Html)

        b.Get("Account/Login.aspx")
        ' A wrong password leaves the browser logged out with an error. The retry below must use
        ' the password Register set.
        b.Click("LoginButton", "UserName", name, "Password", "wrong-one")
        Assert.Contains("Your login attempt was not successful", b.Html)
        Assert.Contains(">Log In</a>", b.Html)

        b.Click("LoginButton", "UserName", name, "Password", "secret1")
        Assert.Contains(name & "</span>", b.Html)
    End Sub

    <Fact>
    Public Sub ProfileShowsWhatTheEditPageSaves()
        Dim name = Unique("alice")
        Dim b = Register(name)
        b.Get("UserProfile.aspx")
        ' The join date is today's date in dd/MM/yyyy, so a run that crosses midnight after
        ' registering would not match.
        Assert.Contains(">" & Date.Now.ToString("dd/MM/yyyy") & "<", b.Html)
        Assert.Matches("lblpostsAdded"">0<", b.Html)
        Assert.Matches("lbldiscussionsadded"">0<", b.Html)

        ' Button1 leads from the profile to the edit form.
        b.Click("Button1")
        b.Click("btnsubmit", "txtfirstname", "Alice", "txtcity", "Leeds", "ddlpreferedFuel", "Diesel", "ddlgender", "Female",
                "fupprofilepicture", "me.png", Png)
        Assert.EndsWith("/UserProfile.aspx", b.Url.AbsolutePath)
        Assert.Contains(">Alice<", b.Html)
        Assert.Contains(">Leeds<", b.Html)
        Assert.Contains(">Diesel<", b.Html)
        Assert.Contains(">Female<", b.Html)
        ' The stored picture path is taken from the page, and its bytes are fetched with a plain
        ' HttpClient that has no login cookies. They must equal Png exactly.
        Dim picture = Regex.Match(b.Html, "src=""(UserProfileImages/[^""]+\.png)""").Groups(1).Value
        Assert.Equal(Png, New Net.Http.HttpClient().GetByteArrayAsync(New Uri(Browser.Root, picture)).Result)

        ' A file that is no picture: the other fields save, the picture stays.
        b.Click("Button1")
        ' The ampersand in the colour checks that the value is HTML-encoded when it is shown.
        b.Click("btnsubmit", "txtfirstname", "Alicia", "txtcity", "York", "txtfavcarcolour", "Black & White", "fupprofilepicture", "notes.txt", New Byte() {65, 66})
        Assert.Contains(">Alicia<", b.Html)
        Assert.Contains(">York<", b.Html)
        Assert.Contains(picture, b.Html)
        Assert.Contains(">Black &amp; White<", b.Html)

        ' Anyone sees a member's profile, shown as text; a name with no profile shows an empty one.
        Dim guest As New Browser()
        guest.Get("UserProfileView.aspx?Username=" & name)
        Assert.Contains(">Alicia<", guest.Html)
        Assert.Contains(">York<", guest.Html)
        Assert.Contains(">Black &amp; White<", guest.Html)
        ' A user name with no profile still renders the page and its heading.
        guest.Get("UserProfileView.aspx?Username=" & Unique("nobody"))
        Assert.Contains("<h2>Member Profile</h2>", guest.Html)
    End Sub

    <Fact>
    Public Sub GuestIsSentFromOwnProfileToLogin()
        Dim guest As New Browser()
        guest.Get("UserProfile.aspx")
        Assert.EndsWith("/Account/Login.aspx", guest.Url.AbsolutePath)
    End Sub
End Class
