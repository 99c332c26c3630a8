Imports System.IO
Imports Xunit

Public Class ContactTests
    ''' <summary>
    ''' This is the folder of received messages, taken from MAIL_DIR. When the folder does not
    ''' exist, Received gives an empty list, so the counts start at zero.
    ''' </summary>
    Private Shared ReadOnly MailDir As String = Environment.GetEnvironmentVariable("MAIL_DIR")

    Private Shared Function Received() As String()
        Return If(Directory.Exists(MailDir), Directory.GetFiles(MailDir), {})
    End Function

    <Fact>
    Public Sub EnquiryIsSentByEmail()
        Dim before = Received().Length
        Dim b As New Browser()
        b.Get("ContactUs.aspx")
        b.Click("btnsubmitEnquiry", "txtemail", "bob@example.org", "txtenquiry", "When is the next meet?")
        Assert.Contains("lblsuccesserror"">Success<", b.Html)
        ' Taking the last name in sorted order as the newest message holds only while file names
        ' sort by time of arrival.
        Dim message = File.ReadAllText(Received().OrderBy(Function(f) f).Last())
        Assert.Equal(before + 1, Received().Length)
        Assert.Contains("X-Envelope-From: bob@example.org", message)
        Assert.Contains("X-Envelope-To: enquiries@northgate.example", message)
        Assert.Contains("Subject: Northgate Motors Contact Us Enquiry", message)
        Assert.Contains(vbCrLf & vbCrLf & "Email Address: bob@example.org" & vbCrLf & "Enquiry: When is the next meet?", message)

        ' An address that is not valid gets the error text and sends no message, so the count
        ' stays at before + 1.
        b.Click("btnsubmitEnquiry", "txtemail", "not an address", "txtenquiry", "Hello")
        Assert.Contains(">Sorry there was an error, please check and try again.<", b.Html)
        Assert.Equal(before + 1, Received().Length)

        ' Clear empties both boxes even though values are posted with the click: the email input
        ' has no value and the textarea is empty.
        b.Click("btnClearForm", "txtemail", "bob@example.org", "txtenquiry", "Hello")
        Dim email = Text.RegularExpressions.Regex.Match(b.Html, "<input [^>]*txtemail""[^>]*>")
        Assert.True(email.Success)
        Assert.DoesNotContain("value=", email.Value)
        Assert.Matches("<textarea [^>]*txtenquiry""[^>]*>\s*</textarea>", b.Html)
    End Sub
End Class
