Imports System.Drawing
Imports System.IO
Imports QRCoder

''' <summary>
''' xUnit runs tests that share the named collection "programs" one at a time, so these never
''' overlap the other program tests.
''' </summary>
<Collection("programs")>
Public Class AdvancedTests
    ' Starts ALRIRO PC Info with these numbers saved and opens Advanced as its button does.
    Private Shared Function OpenAdvanced(Optional numbers As String = "2468 22 33 44") As Program
        ' The numbers are saved before the program starts. The default's first number, 2468, is
        ' the PC ID that the save test expects back.
        SaveNumbers(numbers)
        Dim app As New Program("ALRIRO PC Info.exe")
        app.Drive.Raise("Main", "AdvancedButton", "OnClick")
        Return app
    End Function

    <Fact>
    Public Sub SaveAlriroTextWritesTheMainWindowsReportAndCancelWritesNothing()
        Dim target = Path.Combine(Path.GetTempPath(), "alriro-audit-test.txt")
        File.Delete(target)
        Using app = OpenAdvanced()
            app.Drive.Raise("Advanced", "ALRIROSave", "OnClick")
            ' SaveAs with Nothing cancels the save dialog, and the next assert checks that
            ' cancelling leaves no file behind.
            app.Drive.SaveAs(Nothing)
            Assert.False(File.Exists(target))
            app.Drive.Raise("Advanced", "ALRIROSave", "OnClick")
            app.Drive.SaveAs(target)
            ' The report is taken straight from Main's saveData, so the file is compared with what
            ' the main window produces rather than with a fixed text.
            Dim report = CStr(app.Drive.CallOn("Main", "", "saveData"))
            Assert.StartsWith("PC ID                = 2468%0D%0A", report)
            ' The saved file must hold the report followed by exactly one line break.
            Assert.Equal(report & Environment.NewLine, File.ReadAllText(target))
        End Using
    End Sub

    <Fact>
    Public Sub ResetSavesTheResetStateAndClosesTheProgram()
        Using app = OpenAdvanced()
            app.Drive.Raise("Advanced", "ResetButton", "OnClick")
            ' Two dialogs titled Reset PC Info come in turn, the warning first and then the
            ' restart notice, and the program must end after both are answered.
            Assert.StartsWith("This will erase", app.Drive.Answer("Reset PC Info"))
            Assert.StartsWith("The application has to restart", app.Drive.Answer("Reset PC Info"))
            Assert.True(app.Ended())
            ' After the reset each number reads "0000", the value that counts as unset.
            For Each name In {"PCNum", "CompanyNum", "LocaleNum", "AssetNum"}
                Assert.Equal("0000", app.Drive.Setting(name))
            Next
            Assert.Equal(0, app.Drive.Setting("EditConfig"))
        End Using
    End Sub

    <Fact>
    Public Sub EnableAndDisableOnStartupSetAndRemoveTheRunValue()
        Const Run = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Run"
        Using app = OpenAdvanced()
            app.Drive.Raise("Advanced", "Button1", "OnClick")
            app.Drive.Idle("Advanced")
            ' Folder's trailing slash is trimmed before the backslash is added. Button2 must then
            ' remove the value entirely, not blank it.
            Assert.Equal(Program.Folder.TrimEnd("/"c) & "\PCInfoTaskBar.exe", app.Drive.RegistryValue(Run, "PC Info"))
            app.Drive.Raise("Advanced", "Button2", "OnClick")
            app.Drive.Idle("Advanced")
            Assert.Null(app.Drive.RegistryValue(Run, "PC Info"))
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickOnTheTitleSwapsTheGroups()
        Using app = OpenAdvanced()
            ' Each double click flips which group box is visible, so a second click brings
            ' GroupBox1 back.
            app.Drive.Raise("Advanced", "Label2", "OnDoubleClick")
            app.Drive.Idle("Advanced")
            Assert.False(CBool(app.Drive.Value("Advanced", "GroupBox1.Visible")))
            Assert.True(CBool(app.Drive.Value("Advanced", "GroupBox2.Visible")))
            app.Drive.Raise("Advanced", "Label2", "OnDoubleClick")
            app.Drive.Idle("Advanced")
            Assert.True(CBool(app.Drive.Value("Advanced", "GroupBox1.Visible")))
        End Using
    End Sub

    <Fact>
    Public Sub ToolButtonsStartTheirTools()
        Using app = OpenAdvanced()
            For Each button In {"TaskMgrButton", "EventViewButton", "MsInfoButton", "RegEditButton", "MMCButton", "CmdButton"}
                app.Drive.Raise("Advanced", button, "OnClick")
            Next
            app.Drive.Idle("Advanced")
            ' The tools start as separate processes, so the test waits a second before reading
            ' what was started.
            Threading.Thread.Sleep(1000)
            ' Assert.Subset takes the superset first: all six tool entries, each with its trailing
            ' space, must be among the started commands, and other starts are allowed.
            Assert.Subset(Started().ToHashSet(), {"taskmgr.exe ", "eventvwr.exe ", "msinfo32.exe ", "Regedit.exe ", "mmc.exe ", "Cmd.exe "}.ToHashSet())
        End Using
    End Sub

    <Fact>
    Public Sub QRCodeWindowShowsTheSupportLinkOfTheSavedPcNumber()
        Using app = OpenAdvanced("1357 22 33 44")
            ' The handler is called directly, with no sender, rather than through a raised click.
            app.Drive.CallOn("Advanced", "", "QRCodeButton_Click", Nothing, EventArgs.Empty)
            Dim shown = CType(app.Drive.Value("QRForm", "QRImage.Image"), Bitmap)
            ' The expected image uses the same library, error-correction level Q and 6 pixels per
            ' module, built from the link for PC number 1357.
            Dim data = New QRCodeGenerator().CreateQrCode("https://support.example/login/admin/support/mdetail1.asp?id=1357", QRCodeGenerator.ECCLevel.Q)
            Dim expected = New QRCode(data).GetGraphic(6)
            Assert.Equal(expected.Size, shown.Size)
            ' Sampling every third pixel still touches each 6-pixel module several times.
            For x = 0 To expected.Width - 1 Step 3
                For y = 0 To expected.Height - 1 Step 3
                    Assert.Equal(expected.GetPixel(x, y), shown.GetPixel(x, y))
                Next
            Next
        End Using
    End Sub
End Class
