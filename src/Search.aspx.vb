Public Class Search
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Protected Sub btnSearch1_Click(sender As Object, e As EventArgs) Handles btnSearch1.Click

        ' Only an empty box is stopped; a box holding only spaces still redirects.
        If txtTagNameQuery.Text = "" Then

            MsgBox("Please enter a valid tag name and click on search")

        Else
            ' The dropdown value is the URL prefix and the typed tag is appended to it URL-encoded.
            Response.Redirect(ddlSearch1.SelectedValue + Server.UrlEncode(txtTagNameQuery.Text))

        End If


    End Sub

    Protected Sub btnSearch2_Click(sender As Object, e As EventArgs) Handles btnSearch2.Click

        ' The prefix is read from this button's own search type dropdown, ddlSearch2.
        Response.Redirect(ddlSearch2.SelectedValue + Server.UrlEncode(ddlTags.SelectedValue))

    End Sub

    Protected Sub txtTagNameQuery_TextChanged(sender As Object, e As EventArgs) Handles txtTagNameQuery.TextChanged

    End Sub

    Protected Sub btnFindPostcode_Click(sender As Object, e As EventArgs) Handles btnFindPostcode.Click


        ' The postcode is appended as typed to the lookup's query string.
        Response.Redirect("http://www.petrolprices.com/search.html?search=" + txtPostCode.Text)

    End Sub
End Class
