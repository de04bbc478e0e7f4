Imports System.IO

<Collection("programs")>
Public Class MainWindowTests
    <Fact>
    Public Sub StartShowsSavedNumbersVersionAndYear()
        File.WriteAllText(Path.Combine(Program.Folder, "PCNumbersMain.txt"), "1234" & vbTab & "55" & vbTab & "66" & vbTab & "77")
        Using app As New Program("ALRIRO PC Info.exe")
            Assert.Equal("1234", app.Drive.Value("Main", "PCnumText.Text"))
            Assert.Equal("77", app.Drive.Value("Main", "AssetNum.Text"))
            Assert.Equal("Version: 1.0.0", app.Drive.Value("Main", "Label3.Text"))
            Assert.Equal("Copyright" & Chr(169) & " ALRIRO " & Date.Today.Year, app.Drive.Value("Main", "Label1.Text"))
        End Using
    End Sub
End Class
