Imports System.IO

<Collection("programs")>
Public Class TrayTests
    ' Clicks Audit in the tray menu and returns the message it answers with.
    Private Shared Function Audit(app As Program) As String
        app.Drive.Raise("Form1", "MenuItemAudit", "OnClick")
        Return app.Drive.Answer("Updater")
    End Function

    <Fact>
    Public Sub AuditPostsTheSavedNumbers()
        SaveNumbers("7531 62 73 84")
        Using app As New Program("PCInfoTaskBar.exe")
            Dim before = Received("audit").Length
            Assert.StartsWith("Success!", Audit(app))
            Dim report = Received("audit").Skip(before).Single()
            Assert.StartsWith("FHNdata=PC%20ID%20%20%20%20%20%20%20%20%20%20%20%20%20%20%20%20=%207531*0D*0A%20Company%20ID%20%20%20%20%20%20%20%20%20%20%20=%2062*0D*0A", report)
            Assert.Contains("Assets%20ID%20%20%20%20%20%20%20%20%20%20%20%20=%2084*0D*0A", report)
            Assert.Contains("Processor%20Type%20%20%20%20%20%20%20=%20Intel(R)%20Core(TM)%20i5-8500", report)
            Assert.Contains("Google%20Chrome||%20", report.Replace("7-Zip%2019.00%20(x64)||%20", ""))
        End Using
    End Sub

    <Fact>
    Public Sub AuditRefusesPcNumber0000()
        SaveNumbers("0000 62 73 84")
        Using app As New Program("PCInfoTaskBar.exe")
            Dim before = Received("audit").Length
            Assert.Equal("Please add your ALRIRO PC number", Audit(app))
            Assert.Equal(before, Received("audit").Length)
        End Using
    End Sub

    <Fact>
    Public Sub AMissingNumbersFileIsWrittenFromTheSettings()
        File.Delete(Path.Combine(Program.Folder, "PCNumbersMain.txt"))
        Using app As New Program("PCInfoTaskBar.exe")
            For Each setting In {"PCnum", "CompanyNum", "LocalNum", "AssetNum"}
                app.Drive.SetSetting(setting, setting.Length.ToString())
            Next
            Assert.StartsWith("Success!", Audit(app))
        End Using
        Assert.Equal("5" & vbTab & "10" & vbTab & "8" & vbTab & "8", File.ReadAllText(Path.Combine(Program.Folder, "PCNumbersMain.txt")))
    End Sub

    <Fact>
    Public Sub ShowStartsAlriroPcInfoAndEnds()
        Dim xdotool = Sub(args As String) Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False}).WaitForExit()
        Dim tray = New ProcessStartInfo("mono", "PCInfoTaskBar.exe") With {.WorkingDirectory = Program.Folder, .UseShellExecute = False}
        tray.EnvironmentVariables("MONO_PATH") = Program.Folder
        Dim trayHost = If(Process.GetProcessesByName("trayer").Any(), Nothing, Process.Start("trayer", "--edge bottom --align right --widthtype pixel --width 100 --height 32"))
        Dim run = Process.Start(tray)
        Try
            ' Right-click the tray icon (right end of the tray host's panel), then click the menu's first item, Show.
            For i = 1 To 30
                If run.WaitForExit(1000) Then Exit For
                xdotool("search --name ^panel$ mousemove --window %1 87 16 click 3")
                xdotool("search --name ""^Menu PopUp$"" mousemove --window %1 20 10 click 1")
            Next
            Assert.True(run.HasExited)
            Dim shown = Process.Start(New ProcessStartInfo("xdotool", "search --sync --name ""^ALRIRO PC Info$""") With {.UseShellExecute = False})
            Assert.True(shown.WaitForExit(30000))
            Assert.Equal(0, shown.ExitCode)
        Finally
            Process.Start("bash", "-c ""pkill -f 'PC Info.exe$'; while pgrep -f 'PC Info.exe$'; do sleep 0.2; done""").WaitForExit()
            If Not run.HasExited Then run.Kill()
            If trayHost IsNot Nothing Then trayHost.Kill()
        End Try
    End Sub
End Class
