Imports System.IO

' What the stand-ins of stubs/ received, and their stop and start (stubs/setup.sh starts what is not running).
Public Module StandIns
    Public ReadOnly State As String = Environment.GetEnvironmentVariable("ALRIRO_STATE")
    Public ReadOnly Stubs As String = Path.GetFullPath(Path.Combine(Program.Folder, "../../../../stubs"))

    Public Function Received(folder As String) As String()
        Dim dir = Path.Combine(State, folder)
        If Not Directory.Exists(dir) Then Return {}
        Return Directory.GetFiles(dir).OrderBy(AddressOf File.GetLastWriteTimeUtc).Select(AddressOf File.ReadAllText).ToArray()
    End Function

    Public Function Started() As String()
        Dim log = Path.Combine(State, "started.log")
        Return If(File.Exists(log), File.ReadAllLines(log), {})
    End Function

    Public Sub StopServer(name As String)
        Process.GetProcessById(CInt(File.ReadAllText(Path.Combine(State, name & ".pid")))).Kill()
        Threading.Thread.Sleep(500)
    End Sub

    Public Sub StartServers()
        Process.Start("bash", "-c "". '" & Stubs & "/setup.sh'""").WaitForExit()
    End Sub

    Public Sub SaveNumbers(numbers As String)
        File.WriteAllText(Path.Combine(Program.Folder, "PCNumbersMain.txt"), numbers.Replace(" ", vbTab))
    End Sub
End Module
