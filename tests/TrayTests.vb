Imports System.IO

''' <summary>
''' Shares the "programs" collection, so it never runs in parallel with the window and update tests
''' that use the same folder, numbers file and servers.
''' </summary>
<Collection("programs")>
Public Class TrayTests
    ' Clicks Audit in the tray menu and returns the message it answers with.
    Private Shared Function Audit(app As Program) As String
        ' Form1 is the tray program's form; Answer waits for the "Updater" box that the Audit
        ' handler opens and returns its message.
        app.Drive.Raise("Form1", "MenuItemAudit", "OnClick")
        Return app.Drive.Answer("Updater")
    End Function

    <Fact>
    Public Sub AuditPostsTheSavedNumbers()
        ' The report takes its numbers from PCNumbersMain.txt: 7531, 62 and 84 are sent as the PC,
        ' Company and Assets IDs.
        SaveNumbers("7531 62 73 84")
        Using app As New Program("PCInfoTaskBar.exe")
            Dim before = Received("audit").Length
            Assert.StartsWith("Success!", Audit(app))
            Dim report = Net.WebUtility.UrlDecode(Received("audit").Skip(before).Single())
            Assert.StartsWith("FHNdata=PC ID                = 7531*0D*0A Company ID           = 62*0D*0A", report)
            Assert.Contains("Assets ID            = 84*0D*0A", report)
            Assert.Contains("Local IP Address     = " & LocalIP() & "*0D*0A", report)
            Assert.Contains("Processor Type       = Intel(R) Core(TM) i5-8500", report)
            ' The installed programs are joined by "|| ", whatever order the registry lists them in; a "+" in a name stays.
            Dim apps = report.Split({"Installed Software   = ", "*0D*0A NT Services"}, StringSplitOptions.None)(1)
            ' The split above keeps the text between "Installed Software   = " and the next entry;
            ' splitting it on "|| " without empty pieces and sorting makes the check independent
            ' of the order the registry gives.
            Assert.Equal({"7-Zip 19.00 (x64)", "Google Chrome", "Microsoft Office Home And Business 2019", "Notepad++ (64-bit x64)"},
                         apps.Split({"|| "}, StringSplitOptions.RemoveEmptyEntries).OrderBy(Function(a) a))
        End Using
    End Sub

    <Fact>
    Public Sub AuditRefusesPcNumber0000AndReportsARejectedPost()
        SaveNumbers("0000 62 73 84")
        Using app As New Program("PCInfoTaskBar.exe")
            Dim before = Received("audit").Length
            ' 0000 is refused before anything is posted, so the number of stored reports stays the
            ' same.
            Assert.Equal("Please add your ALRIRO PC number", Audit(app))
            Assert.Equal(before, Received("audit").Length)
            ' The second Audit gets past the number check and fails only at the post, so the
            ' numbers file is read again on each Audit and not only at start.
            SaveNumbers("7531 62 73 84")
            RejectReports(True)
            Try
                Assert.StartsWith("Uh Oh! Something went wrong", Audit(app))
            Finally
                RejectReports(False)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AMissingNumbersFileIsWrittenFromTheSettings()
        ' With no numbers file, the program writes one from the settings; each setting is given
        ' the length of its own name, so the file must read 5, 10, 8 and 8.
        File.Delete(Path.Combine(Program.Folder, "PCNumbersMain.txt"))
        Using app As New Program("PCInfoTaskBar.exe")
            For Each setting In {"PCnum", "CompanyNum", "LocalNum", "AssetNum"}
                app.Drive.SetSetting(setting, setting.Length.ToString())
            Next
            Assert.StartsWith("Success!", Audit(app))
        End Using
        Assert.Equal("5" & vbTab & "10" & vbTab & "8" & vbTab & "8", File.ReadAllText(Path.Combine(Program.Folder, "PCNumbersMain.txt")))
    End Sub

    ''' <summary>
    ''' Returns xdotool's exit code; for a search, 0 means a matching window was found.
    ''' </summary>
    Private Shared Function Xdotool(args As String) As Integer
        Dim run = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False})
        run.WaitForExit()
        Return run.ExitCode
    End Function

    ' Runs the tray program as its own process beside a tray host and repeats these xdotool clicks until
    ' it ends; then says whether ALRIRO PC Info's window shows within the seconds given.
    Private Shared Function ClickTrayIcon(seconds As Integer, ParamArray clicks() As String) As Boolean
        ' The tray program runs here as a real mono process, not in a domain, so that xdotool's
        ' clicks reach its tray icon; MONO_PATH lets it load the assemblies from the output
        ' folder.
        Dim tray = New ProcessStartInfo("mono", "PCInfoTaskBar.exe") With {.WorkingDirectory = Program.Folder, .UseShellExecute = False}
        tray.EnvironmentVariables("MONO_PATH") = Program.Folder
        ' A tray host is started only when no trayer is running, and only a host started here is
        ' killed afterwards.
        Dim trayHost = If(Process.GetProcessesByName("trayer").Any(), Nothing, Process.Start("trayer", "--edge bottom --align right --widthtype pixel --width 100 --height 32"))
        Dim run = Process.Start(tray)
        Try
            ' Up to 30 rounds: each waits a second for the tray program to end, then replays all
            ' the clicks; the assert below requires that it has ended.
            For i = 1 To 30
                If run.WaitForExit(1000) Then Exit For
                Array.ForEach(clicks, Sub(c) Xdotool(c))
            Next
            Assert.True(run.HasExited)
            For i = 1 To seconds
                ' Then the window titled exactly "ALRIRO PC Info" is looked for once a second, up
                ' to the given number of seconds.
                If Xdotool("search --name ""^ALRIRO PC Info$""") = 0 Then Return True
                Threading.Thread.Sleep(1000)
            Next
            Return False
        Finally
            ' Every "PC Info.exe" process left by the clicks is killed and waited for, so the next
            ' test does not start with a window already open.
            Process.Start("bash", "-c ""pkill -f 'PC Info.exe$'; while pgrep -f 'PC Info.exe$'; do sleep 0.2; done""").WaitForExit()
            If Not run.HasExited Then run.Kill()
            If trayHost IsNot Nothing Then trayHost.Kill()
        End Try
    End Function

    ' The tray icon sits at the right end of the tray host's panel; its menu holds Show, Audit and Exit.
    Const RightClickIcon = "search --name ^panel$ mousemove --window %1 87 16 click 3"

    <Fact>
    Public Sub ShowStartsAlriroPcInfoAndEnds()
        ' After the right click, a click at 20,10 in the menu picks Show.
        Assert.True(ClickTrayIcon(30, RightClickIcon, "search --name ""^Menu PopUp$"" mousemove --window %1 20 10 click 1"))
    End Sub

    <Fact>
    Public Sub DoubleClickStartsAlriroPcInfoAndEnds()
        ' A double left click on the icon starts the window without the menu.
        Assert.True(ClickTrayIcon(30, "search --name ^panel$ mousemove --window %1 87 16 click --repeat 2 1"))
    End Sub

    <Fact>
    Public Sub ExitEnds()
        ' A click at 20,52 picks Exit, so the program ends and no window appears: False after 3
        ' seconds.
        Assert.False(ClickTrayIcon(3, RightClickIcon, "search --name ""^Menu PopUp$"" mousemove --window %1 20 52 click 1"))
    End Sub
End Class
