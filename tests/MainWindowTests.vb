Imports System.IO

''' <summary>
''' Every class in the "programs" collection runs one after another under xUnit, never in parallel,
''' since all of them start programs from the same output folder, write the same PCNumbersMain.txt
''' and read the same recorded server state.
''' </summary>
<Collection("programs")>
Public Class MainWindowTests
    <Fact>
    Public Sub StartShowsSavedNumbersVersionAndYear()
        ' SaveNumbers turns the spaces into tabs, so the program reads four tab-separated fields:
        ' the first is shown as the PC number and the fourth as the asset number.
        SaveNumbers("1234 55 66 77")
        ' Value waits up to 40 s (400 tries of 100 ms) for the Main form to be shown before
        ' reading it, so no sleep is needed after the start.
        Using app As New Program("ALRIRO PC Info.exe")
            Assert.Equal("1234", app.Drive.Value("Main", "PCnumText.Text"))
            Assert.Equal("77", app.Drive.Value("Main", "AssetNum.Text"))
            Assert.Equal("Version: 1.0.0", app.Drive.Value("Main", "Label3.Text"))
            Assert.Equal("Copyright" & Chr(169) & " ALRIRO " & Date.Today.Year, app.Drive.Value("Main", "Label1.Text"))
            ' The memory flush runs every 60 s from the start.
            Assert.True(CBool(app.Drive.Value("Main", "Timer2.Enabled")))
            Assert.Equal(60000.0, app.Drive.Value("Main", "Timer2.Interval"))
        End Using
    End Sub

    ' Edit Config, type the numbers, Save Changes; returns the message that Save answers with.
    Private Shared Function EditAndSave(app As Program, pc As String, Optional company As String = "12") As String
        ' Raise only queues the click with BeginInvoke, but SetText uses Invoke on the same form
        ' thread, so the typing runs after the Edit Config handler has finished.
        app.Drive.Raise("Main", "EditConfigButton", "OnClick")
        app.Drive.SetText("Main", "PCnumText", pc)
        app.Drive.SetText("Main", "CompanyNum", company)
        ' Save is raised without waiting because its handler opens a modal box; Answer finds that
        ' box by the caption "Updater", clicks its first button and waits until the handler has
        ' run on.
        app.Drive.Raise("Main", "SaveChangesButton", "OnClick")
        Return app.Drive.Answer("Updater")
    End Function

    <Fact>
    Public Sub SaveChangesStoresTheNumbersAndLocksTheBoxes()
        SaveNumbers("1111 22 33 44")
        Using app As New Program("ALRIRO PC Info.exe")
            ' Spaces typed into the boxes are dropped: "98 76" is kept as 9876 and "5 4" as 54, on
            ' screen, in the settings and in both numbers files.
            Assert.Equal("Configuration has been updated successfully", EditAndSave(app, "98 76", "5 4"))
            Assert.Equal("9876", app.Drive.Value("Main", "PCnumText.Text"))
            Assert.False(CBool(app.Drive.Value("Main", "PCnumText.Enabled")))
            Assert.False(CBool(app.Drive.Value("Main", "AssetNum.Enabled")))
            ' Setting reloads the settings from disk before reading, so this checks what Save
            ' wrote and not only what the program holds in memory.
            Assert.Equal("9876", app.Drive.Setting("PCNum"))
            Assert.Equal(1, app.Drive.Setting("EditConfig"))
        End Using
        ' Checked after the program has ended: only the first two fields change, the 33 and 44
        ' written before the start are kept, and both files get the same line.
        Assert.Equal("9876" & vbTab & "54" & vbTab & "33" & vbTab & "44", File.ReadAllText(Path.Combine(Program.Folder, "PCNumbersMain.txt")))
        Assert.Equal("9876" & vbTab & "54" & vbTab & "33" & vbTab & "44", File.ReadAllText(Path.Combine(Program.Folder, "PCNumbers.txt")))
        ' A fresh start shows the saved company number again.
        Using app As New Program("ALRIRO PC Info.exe")
            Assert.Equal("54", app.Drive.Value("Main", "CompanyNum.Text"))
        End Using
    End Sub

    <Fact>
    Public Sub SaveChangesRefusesPcNumber0000AndASecondSave()
        SaveNumbers("1111 22 33 44")
        Using app As New Program("ALRIRO PC Info.exe")
            ' EditAndSave's default company "12" is used here; the PC number 0000 is refused, the
            ' boxes stay enabled and the saved PCNum is still 1111.
            Assert.Equal("Please enter a valid PC number", EditAndSave(app, "0000"))
            Assert.True(CBool(app.Drive.Value("Main", "PCnumText.Enabled")))
            Assert.Equal("1111", app.Drive.Setting("PCNum"))
            ' The boxes are still open after the refusal, so a corrected number saves without
            ' pressing Edit Config again, and a second Save is refused.
            app.Drive.SetText("Main", "PCnumText", "2222")
            app.Drive.Raise("Main", "SaveChangesButton", "OnClick")
            Assert.Equal("Configuration has been updated successfully", app.Drive.Answer("Updater"))
            app.Drive.Raise("Main", "SaveChangesButton", "OnClick")
            Assert.Equal("Configuration already saved!", app.Drive.Answer("Updater"))
        End Using
    End Sub

    <Fact>
    Public Sub SendToServerPostsTheReport()
        SaveNumbers("1111 22 33 44")
        Using app As New Program("ALRIRO PC Info.exe")
            EditAndSave(app, "4321")
            ' The audit server keeps one file per report it receives; counting them first lets
            ' Skip(before).Single() pick out exactly the report sent by this click, and fail if
            ' none or two arrive.
            Dim before = Received("audit").Length
            app.Drive.Raise("Main", "SvrSend", "OnClick")
            Assert.StartsWith("Success!", app.Drive.Answer("Updater"))
            Assert.Equal("Completed", app.Drive.Value("Main", "Label4.Text"))
            ' The report as the audit server reads it, its form encoding undone: a "+" in a name stays.
            Dim report = Net.WebUtility.UrlDecode(Received("audit").Skip(before).Single())
            ' The report is sent as the form field FHNdata, and its first entry is the PC ID just
            ' saved by EditAndSave, 4321.
            Assert.StartsWith("FHNdata=PC ID                = 4321*0D*0A Company ID", report)
            ' LocalIP is the host's first IPv4 address.
            Assert.Contains("Local IP Address     = " & LocalIP() & "*0D*0A", report)
            Assert.Contains("Processor Type       = Intel(R) Core(TM) i5-8500", report)
            Assert.Contains("Microsoft Office Home And Business 2019", report)
            Assert.Contains("Notepad++ (64-bit x64)", report)
        End Using
    End Sub

    <Fact>
    Public Sub SendToServerRefusesWithoutPostingAndReportsARejectedOrFailedPost()
        ' The leading space becomes an empty first field, so the program starts without a PC
        ' number.
        SaveNumbers(" 22 33 44")
        Using app As New Program("ALRIRO PC Info.exe")
            Dim before = Received("audit").Length
            ' SetSetting saves the setting inside the program's own domain; the next three clicks
            ' give the three refusals in turn: no PC number, EditConfig 0, and Edit Config pressed
            ' but not saved.
            app.Drive.SetSetting("EditConfig", 1)
            app.Drive.Raise("Main", "SvrSend", "OnClick")
            Assert.Equal("Please add your ALRIRO PC number", app.Drive.Answer("Updater"))
            app.Drive.SetSetting("EditConfig", 0)
            app.Drive.Raise("Main", "SvrSend", "OnClick")
            Assert.Equal("Please update the ALRIRO machine configuration", app.Drive.Answer("Updater"))
            app.Drive.Raise("Main", "EditConfigButton", "OnClick")
            app.Drive.Raise("Main", "SvrSend", "OnClick")
            Assert.Equal("Please save the configuration and try again", app.Drive.Answer("Updater"))
            ' None of the refusals posted a report.
            Assert.Equal(before, Received("audit").Length)
            EditAndSave(app, "4321")
            ' RejectReports puts a file where the audit folder was, so the server cannot keep the
            ' report and the post fails; Finally brings the folder back so later tests record
            ' reports again.
            RejectReports(True)
            Try
                app.Drive.Raise("Main", "SvrSend", "OnClick")
                Assert.StartsWith("Uh Oh! Something went wrong", app.Drive.Answer("Updater"))
            Finally
                RejectReports(False)
            End Try
            ' With the web server killed the post cannot be made, and the status label stays at
            ' "Waiting..."; StartServers in Finally starts again what is not running.
            StopServer("web")
            Try
                app.Drive.Raise("Main", "SvrSend", "OnClick")
                Assert.StartsWith("Uh Oh! Something went wrong", app.Drive.Answer("Updater"))
                Assert.Equal("Waiting...", app.Drive.Value("Main", "Label4.Text"))
            Finally
                StartServers()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LogoOpensTheCompanySite()
        Using app As New Program("ALRIRO PC Info.exe")
            ' Idle waits until the click handler has run, and the sleep then gives the process it
            ' started time to appear in started.log, which Started reads.
            app.Drive.Raise("Main", "LogoBox", "OnClick")
            app.Drive.Idle("Main")
            Threading.Thread.Sleep(1000)
            Assert.Contains("xdg-open http://www.alriro.example", Started())
        End Using
    End Sub

    <Fact>
    Public Sub WhatsThisGivesItsToolTipOnHover()
        Using app As New Program("ALRIRO PC Info.exe")
            app.Drive.Raise("Main", "Label5", "OnMouseHover")
            ' ToolTipOf reads the tip as "title: text" from the ToolTip among Label5's MouseEnter
            ' handlers; only the part before the first blank line is compared.
            Assert.Equal("What's this?: " & Chr(149) & " Your PC Number is located on the" & vbNewLine & " ALRIRO sticker on your computer.",
                         app.Drive.ToolTipOf("Main", "Label5").Split({vbNewLine & vbNewLine}, StringSplitOptions.None)(0))
        End Using
    End Sub
End Class
