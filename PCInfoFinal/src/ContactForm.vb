' Gathers a support request from the form, validates it and emails it with machine details over
' SMTP. Clicking send first resets the labels to white, then turns the label of each missing field
' red and stops. An email without "@" is also rejected. Otherwise the body is built from the
' fields, saved settings, Main's NetworkStuff output and the Windows account. The form closes only
' after a successful send; an exception is shown and the form stays open.
Option Compare Text
Imports System.Net.Mail
Imports System.Windows.Forms.TextBox
Public Class ContactForm
    Private Sub contactform_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With the mask, Text always holds the mask's literal characters, so the phone box's
        ' emptiness is tested by AssignedEditPositionCount rather than Text.
        phoneBox.Mask = "(000)000-0000"
    End Sub

    Private Sub SendEmail_Click(sender As Object, e As EventArgs) Handles SendEmail.Click
        Dim MainForm As Main = New Main()
        ' Resetting first clears red marks left by an earlier failed attempt once the user fills
        ' the field.
        nameLabel.ForeColor = Color.White
        emailLabel.ForeColor = Color.White
        phoneLabel.ForeColor = Color.White
        problemLabel.ForeColor = Color.White
        If nameBox.Text = "" Or emailBox.Text = "" Or phoneBox.MaskedTextProvider.AssignedEditPositionCount = 0 Or Problem.Text = "" Then
            MsgBox("One or more of the required fields is missing", MsgBoxStyle.Exclamation, "Missing Information")
            If nameBox.Text = "" Then
                nameLabel.ForeColor = Color.Red
            End If

            If emailBox.Text = "" Then
                emailLabel.ForeColor = Color.Red
            End If

            If phoneBox.MaskedTextProvider.AssignedEditPositionCount = 0 Then
                phoneLabel.ForeColor = Color.Red
            End If

            If Problem.Text = "" Then
                problemLabel.ForeColor = Color.Red
            End If
            Exit Sub

        End If
        If emailBox.Text.Contains("@") = False Then
            MsgBox("Please enter a valid email address", MsgBoxStyle.Exclamation, "Invalid Email")
            emailLabel.ForeColor = Color.Red
            Exit Sub
        End If

        ' The " x" separator is added even when extBox is empty, giving for example "(555)123-4567
        ' x".
        Dim text As String = "Name: " + nameBox.Text + vbNewLine + "Email: " + emailBox.Text + vbNewLine + "Phone: " + phoneBox.Text + " x" + extBox.Text + vbNewLine + "Problem: " + Problem.Text + vbNewLine + vbNewLine + "-------------------------------------------------------------------------------" + vbNewLine + "PC ID                = " + My.Settings.PCNum + vbNewLine + "Company ID           = " + My.Settings.CompanyNum + vbNewLine + MainForm.NetworkStuff() + vbNewLine + "Domain: " + Security.Principal.WindowsIdentity.GetCurrent().Name + vbNewLine
        Try
            Dim SmtpMail As New System.Net.Mail.SmtpClient
            Dim eMail As System.Net.Mail.MailMessage = New System.Net.Mail.MailMessage
            SmtpMail.UseDefaultCredentials = False
            SmtpMail.Credentials = New System.Net.NetworkCredential("SupportRequest@helpdesk.example", "SMTP_PASSWORD_PLACEHOLDER")
            SmtpMail.Port = 587
            SmtpMail.EnableSsl = True
            SmtpMail.Host = "smtp.helpdesk.example"
            eMail = New System.Net.Mail.MailMessage()
            eMail.From = New System.Net.Mail.MailAddress("No-Reply@noreply.example")
            eMail.To.Add("supportRequest@helpdesk.example")
            eMail.Subject = "Request From " + Environment.UserDomainName
            eMail.IsBodyHtml = False
            eMail.Body = text
            ' Send blocks the form until the server answers; if it throws, the Dispose calls and
            ' Close are skipped and control goes to the Catch.
            SmtpMail.Send(eMail)
            eMail.Dispose()
            SmtpMail.Dispose()
            MsgBox("Mail Sent")
            Me.Close()

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub


End Class
