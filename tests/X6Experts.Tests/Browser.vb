Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the running site (SITE_URL) as a browser does: GET, postback of a page's form with its
''' hidden fields and the clicked button's name, cookies and redirects.
''' </summary>
Public Class Browser
    Public Shared ReadOnly Root As New Uri(If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8181/"))
    Private ReadOnly _client As HttpClient
    Public Property Url As Uri
    Public Property Html As String = ""

    ''' <summary>Where the last answer redirected to, when redirects are not followed.</summary>
    Public Property Location As Uri

    Public Sub New(Optional followRedirects As Boolean = True)
        _client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = followRedirects})
        _client.Timeout = TimeSpan.FromMinutes(5)
    End Sub

    Public Function [Get](path As String) As String
        Return Send(New HttpRequestMessage(HttpMethod.Get, New Uri(Root, path)))
    End Function

    Private Function Send(request As HttpRequestMessage) As String
        Dim response = _client.Send(request)
        Url = response.RequestMessage.RequestUri
        Location = response.Headers.Location
        Html = response.Content.ReadAsStringAsync().Result
        Assert.False(Html.Contains("Application Exception"), Url.ToString() & ": " & Regex.Match(Html, "exceptionMessage"">([^<]*)").Groups(1).Value)
        Return Html
    End Function

    ''' <summary>The form name of the control whose ID is given (or a full name itself), as rendered.</summary>
    Public Function Name(id As String) As String
        If id.Contains("$") Then Return id
        Dim m = Regex.Match(Html, "name=""([^""]*\$" & Regex.Escape(id) & ")""")
        Assert.True(m.Success, "no control " & id & " on " & Url.ToString())
        Return m.Groups(1).Value
    End Function

    ''' <summary>
    ''' Posts the page back: its hidden fields, the given values by control ID, the clicked button
    ''' and any files (control ID, file name, bytes).
    ''' </summary>
    Public Function Click(button As String, ParamArray values As Object()) As String
        Dim form As New MultipartFormDataContent()
        For Each m As Match In Regex.Matches(Html, "<input type=""hidden"" name=""([^""]*)"" id=""[^""]*"" value=""([^""]*)""")
            If m.Groups(1).Value = "__EVENTTARGET" Then Continue For
            form.Add(New StringContent(WebUtility.HtmlDecode(m.Groups(2).Value)), m.Groups(1).Value)
        Next
        Dim i As Integer = 0
        While i < values.Length
            If i + 2 < values.Length AndAlso TypeOf values(i + 2) Is Byte() Then
                form.Add(New ByteArrayContent(CType(values(i + 2), Byte())), Name(CStr(values(i))), CStr(values(i + 1)))
                i += 3
            Else
                form.Add(New StringContent(CStr(values(i + 1))), Name(CStr(values(i))))
                i += 2
            End If
        End While
        Dim link = Regex.Match(Html, "__doPostBack\((?:'|&#39;)([^'&]*\$" & Regex.Escape(button) & "(?:\$ctl\d+)?)(?:'|&#39;)")
        If link.Success Then
            form.Add(New StringContent(link.Groups(1).Value), "__EVENTTARGET")
        Else
            form.Add(New StringContent("x"), Name(button))
        End If
        Dim action = Regex.Match(Html, "<form [^>]*action=""([^""]*)""").Groups(1).Value
        Return Send(New HttpRequestMessage(HttpMethod.Post, New Uri(Url, WebUtility.HtmlDecode(action))) With {.Content = form})
    End Function
End Class

''' <summary>Members registered through the site's own Register page.</summary>
Public Module Members
    Public Function Register(name As String, Optional password As String = "secret1") As Browser
        Dim b As New Browser()
        b.Get("Account/Register.aspx")
        b.Click("StepNextButtonButton", "UserName", name, "Password", password, "ConfirmPassword", password)
        Return b
    End Function

    Public Function Unique(prefix As String) As String
        Return prefix & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function
End Module
