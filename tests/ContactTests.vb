Imports System.Drawing

''' <summary>
''' This class shares the "programs" collection, so its tests never run alongside the other program
''' tests.
''' </summary>
<Collection("programs")>
Public Class ContactTests
    ' Opens Contact Support as Main's button does, fills the form, sends it and returns the answer.
    Private Shared Function Send(app As Program, name As String, email As String, phone As String, problem As String) As String
        app.Drive.Raise("Main", "ContactButton", "OnClick")
        app.Drive.SetText("ContactForm", "nameBox", name)
        app.Drive.SetText("ContactForm", "emailBox", email)
        app.Drive.SetText("ContactForm", "phoneBox", phone)
        app.Drive.SetText("ContactForm", "Problem", problem)
        app.Drive.Raise("ContactForm", "SendEmail", "OnClick")
        ' No title is given, so the text comes from whichever dialog the send raises.
        Return app.Drive.Answer(Nothing)
    End Function

    Private Shared Function Red(app As Program, label As String) As Boolean
        ' A flagged field is shown by its label's ForeColor turning red.
        Return CType(app.Drive.Value("ContactForm", label & ".ForeColor"), Color) = Color.Red
    End Function

    <Fact>
    Public Sub AFilledFormIsMailedAndCloses()
        SaveNumbers("8642 22 33 44")
        Using app As New Program("ALRIRO PC Info.exe")
            ' Counting the mail already received lets the test check only this send's message.
            ' Single fails if the send produced none or more than one.
            Dim before = Received("mail").Length
            Assert.Equal("Mail Sent", Send(app, "Ann Lee", "ann@example.com", "5555550100", "Printer jams"))
            Dim mail = Received("mail").Skip(before).Single()
            ' The ten phone digits are expected back as (555)555-0100 followed by " x".
            Assert.Contains("Name: Ann Lee" & vbNewLine & "Email: ann@example.com" & vbNewLine & "Phone: (555)555-0100 x" & vbNewLine & "Problem: Printer jams", mail)
            ' The mail also carries the report, with the PC number saved before start.
            Assert.Contains("PC ID                = 8642", mail)
            ' Closing may lag behind the send, so the test polls for up to ten seconds.
            Assert.True(Threading.SpinWait.SpinUntil(Function() Not app.Drive.IsOpen("ContactForm"), 10000))
        End Using
    End Sub

    <Fact>
    Public Sub MissingFieldsAndABadAddressAreMarkedAndNothingIsSent()
        Using app As New Program("ALRIRO PC Info.exe")
            Dim before = Received("mail").Length
            Assert.Equal("One or more of the required fields is missing", Send(app, "", "", "", ""))
            Assert.True({"nameLabel", "emailLabel", "phoneLabel", "problemLabel"}.All(Function(l) Red(app, l)))
            app.Drive.SetText("ContactForm", "nameBox", "Ann Lee")
            ' An address with no @ fails only the email check, so emailLabel stays red while
            ' nameLabel loses its red.
            app.Drive.SetText("ContactForm", "emailBox", "ann.example.com")
            app.Drive.SetText("ContactForm", "phoneBox", "5555550100")
            app.Drive.SetText("ContactForm", "Problem", "Printer jams")
            app.Drive.Raise("ContactForm", "SendEmail", "OnClick")
            Assert.Equal("Please enter a valid email address", app.Drive.Answer("Invalid Email"))
            Assert.True(Red(app, "emailLabel"))
            Assert.False(Red(app, "nameLabel"))
            ' Neither rejected attempt may reach the mail server.
            Assert.Equal(before, Received("mail").Length)
        End Using
    End Sub

    <Fact>
    Public Sub AFailedSendShowsTheErrorAndKeepsTheForm()
        Using app As New Program("ALRIRO PC Info.exe")
            ' With SMTP stopped, the answer must name the exception and the typed problem must
            ' survive. Finally restarts the servers so later tests find them running.
            StopServer("smtp")
            Try
                Assert.Contains("SmtpException", Send(app, "Ann Lee", "ann@example.com", "5555550100", "Printer jams"))
                Assert.Equal("Printer jams", app.Drive.Value("ContactForm", "Problem.Text"))
            Finally
                StartServers()
            End Try
        End Using
    End Sub
End Class
