' Emails contact-form enquiries: the submit handler builds a body from the visitor's address and
' enquiry, SendMail sends it over SSL, and lblsuccesserror reports the outcome; the clear button
' just empties both boxes.
Imports System.Net.Mail
Imports System.Text
Imports System.Net

Partial Public Class ContactUs
    Inherits System.Web.UI.Page

    Protected Sub btnsubmitEnquiry_Click(sender As Object, e As EventArgs) Handles btnsubmitEnquiry.Click

        'Section to add email together with enquiry and add to body of mail for send purposes.
        Dim EmailBuilder As New StringBuilder
        EmailBuilder.Append("Email Address: ")
        EmailBuilder.Append(txtemail.Text)
        EmailBuilder.AppendLine()
        EmailBuilder.Append("Enquiry: ")
        EmailBuilder.Append(txtenquiry.Text)
        Try
            SendMail("enquiries@northgate.example", EmailBuilder.ToString)

        Catch ex As Exception
            lblsuccesserror.Text = "Sorry there was an error, please check and try again."
        End Try
    End Sub

    Protected Sub SendMail(from As String, body As String)
        ' The visitor's typed address becomes the sender, so an empty or malformed address throws
        ' here and the Catch shows the error text.
        Dim mail As New MailMessage(txtemail.Text, "enquiries@northgate.example", "Northgate Motors Contact Us Enquiry", body)

        Dim client As New SmtpClient()
        client.Host = "smtp.live.com"
        client.EnableSsl = True
        Dim theCredentials As New Net.NetworkCredential("enquiries@northgate.example", "SMTP_PASSWORD_PLACEHOLDER")

        client.Credentials = theCredentials
        client.Send(mail)

        ' This is set only after Send returns, so a failure skips it.
        lblsuccesserror.Text = "Success"

    End Sub

    Protected Sub btnClearForm_Click(sender As Object, e As EventArgs) Handles btnClearForm.Click

        txtemail.Text = ""
        txtenquiry.Text = ""


    End Sub


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
