Imports System.Net.Mail
Imports System.Text

Public Class WebForm1
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Protected Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Collects the form fields in a fixed order, one per line, as the plain-text message body.
        Dim EmailBody As New StringBuilder

        Dim email As SmtpClient = New SmtpClient
        Dim mail As New MailMessage


        email.EnableSsl = True
        ' The two-argument If uses the SMTP_HOST environment variable when it is set and falls
        ' back to the fixed host only when it returns Nothing.
        email.Host = If(Environment.GetEnvironmentVariable("SMTP_HOST"), "box888.bluehost.com")
        email.Port = 25
        email.Credentials = New System.Net.NetworkCredential("smtpuser@example.com", "YOUR_SMTP_PASSWORD")

        mail.CC.Add("copy@example.com")
        mail.From = New MailAddress("store@example.com")

        mail.Subject = "Test Email"

        ' AppendLine adds Environment.NewLine, so an empty textbox still leaves a blank line and
        ' every field keeps its line position.
        EmailBody.Append(txtFirstName.Text).AppendLine()
        EmailBody.Append(txtLastname.Text).AppendLine()
        EmailBody.Append(txtEmail.Text).AppendLine()
        EmailBody.Append(txtPhone.Text).AppendLine()
        EmailBody.Append(txtStreetAddr.Text).AppendLine()
        EmailBody.Append(txtCity.Text).AppendLine()
        EmailBody.Append(txtState.Text).AppendLine()
        EmailBody.Append(txtZip.Text).AppendLine()

        mail.Body = EmailBody.ToString

        Try
            ' The recipient is the typed address, added inside Try so that an empty or malformed
            ' value throws into the Catch below rather than out of the handler.
            mail.To.Add(txtEmail.Text)
            email.Send(mail)
        Catch ex As Exception
            MsgBox("The following exception occurred: " & ex.Message)
        End Try

        ' This runs whether or not sending succeeded, because the Catch does not return.
        MsgBox("Mail message sender ending")


    End Sub
End Class
