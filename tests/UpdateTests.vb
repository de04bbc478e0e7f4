Imports System.IO

''' <summary>
''' Shares the "programs" collection because these tests change the files that the web server hands
''' to every program test.
''' </summary>
<Collection("programs")>
Public Class UpdateTests
    ''' <summary>
    ''' The web server serves this folder; the version file and the program files written here are
    ''' what the programs download.
    ''' </summary>
    Private Shared ReadOnly Downloads As String = Path.Combine(State, "downloads")

    <Fact>
    Public Sub ANewerVersionReplacesBothProgramsAndEnds()
        ' The update runs on a fresh temporary copy of the built files, so the output folder's
        ' programs stay as they are for other tests.
        Dim folder = Path.Combine(Path.GetTempPath(), "alriro-update-test")
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        For Each f In Directory.GetFiles(Path.Combine(Stubs, "../out"))
            File.Copy(f, Path.Combine(folder, Path.GetFileName(f)))
        Next
        ' An earlier update left its .old files behind.
        File.WriteAllText(Path.Combine(folder, "ALRIRO PC Info.exe.old"), "earlier")
        File.WriteAllText(Path.Combine(folder, "PCInfoTaskBar.exe.old"), "earlier")
        File.WriteAllText(Path.Combine(Downloads, "PCInfoVersion.html"), "1.0.0.1")
        File.WriteAllText(Path.Combine(Downloads, "PCInfoUpdate.exe"), "served ALRIRO PC Info")
        File.WriteAllText(Path.Combine(Downloads, "PCInfoTBUpdate.exe"), "served PCInfoTaskBar")
        Try
            Dim run = Process.Start(New ProcessStartInfo("mono", """ALRIRO PC Info.exe""") With {.WorkingDirectory = folder, .UseShellExecute = False})
            ' The program's own process ends with End; until then its "Update" messages are answered.
            For i = 1 To 60
                If run.WaitForExit(1000) Then Exit For
                ' Each second until the program ends, up to 60, Return is pressed in every window
                ' titled "Update".
                Process.Start(New ProcessStartInfo("xdotool", "search --name ^Update$ key --window %@ Return") With {.UseShellExecute = False}).WaitForExit()
            Next
            Assert.True(run.HasExited)
            ' Both running executables were renamed to .old over the earlier leftovers, keeping
            ' the built bytes, and the served files took their names.
            Assert.Equal(File.ReadAllBytes(Path.Combine(Program.Folder, "ALRIRO PC Info.exe")), File.ReadAllBytes(Path.Combine(folder, "ALRIRO PC Info.exe.old")))
            Assert.Equal(File.ReadAllBytes(Path.Combine(Program.Folder, "PCInfoTaskBar.exe")), File.ReadAllBytes(Path.Combine(folder, "PCInfoTaskBar.exe.old")))
            Assert.Equal("served ALRIRO PC Info", File.ReadAllText(Path.Combine(folder, "ALRIRO PC Info.exe")))
            Assert.Equal("served PCInfoTaskBar", File.ReadAllText(Path.Combine(folder, "PCInfoTaskBar.exe")))
        Finally
            File.WriteAllText(Path.Combine(Downloads, "PCInfoVersion.html"), "1.0.0.0")
            File.Delete(Path.Combine(Downloads, "PCInfoUpdate.exe"))
            File.Delete(Path.Combine(Downloads, "PCInfoTBUpdate.exe"))
        End Try
    End Sub

    <Fact>
    Public Sub TheSameVersionLeavesTheProgramsAndStartsTheWindow()
        Using app As New Program("ALRIRO PC Info.exe")
            Assert.Equal("ALRIRO PC Info", app.Drive.Value("Main", "Text"))
        End Using
        Assert.Empty(Directory.GetFiles(Program.Folder, "*.old"))
        Assert.True(File.Exists(Path.Combine(Program.Folder, "PCInfoTaskBar.exe")))
    End Sub

    <Fact>
    Public Sub AShortVersionOrAnUnreachableServerStartsTheWindow()
        SaveNumbers("1234 55 66 77")
        ' A version of only two parts, and then a stopped web server, each still lead to the
        ' window with the saved numbers and no update.
        File.WriteAllText(Path.Combine(Downloads, "PCInfoVersion.html"), "1.0")
        Try
            Using app As New Program("ALRIRO PC Info.exe")
                Assert.Equal("1234", app.Drive.Value("Main", "PCnumText.Text"))
            End Using
            StopServer("web")
            Using app As New Program("ALRIRO PC Info.exe")
                Assert.Equal("1234", app.Drive.Value("Main", "PCnumText.Text"))
            End Using
        Finally
            File.WriteAllText(Path.Combine(Downloads, "PCInfoVersion.html"), "1.0.0.0")
            StartServers()
        End Try
        Assert.Empty(Directory.GetFiles(Program.Folder, "*.old"))
    End Sub
End Class
