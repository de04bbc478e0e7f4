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

    ' The audit stand-in answers 500 while it cannot keep a report: here a file takes its folder's place.
    Public Sub RejectReports(reject As Boolean)
        Dim folder = Path.Combine(State, "audit")
        If reject Then
            Directory.CreateDirectory(folder)
            Directory.Move(folder, folder & ".kept")
            File.WriteAllText(folder, "")
        Else
            File.Delete(folder)
            Directory.Move(folder & ".kept", folder)
        End If
    End Sub

    ' The host's address that the programs give as its local IP: its first IPv4 one.
    Public Function LocalIP() As String
        Return Net.Dns.GetHostEntry(Net.Dns.GetHostName()).AddressList.First(Function(a) a.AddressFamily = Net.Sockets.AddressFamily.InterNetwork).ToString()
    End Function

    Public Sub SaveNumbers(numbers As String)
        File.WriteAllText(Path.Combine(Program.Folder, "PCNumbersMain.txt"), numbers.Replace(" ", vbTab))
    End Sub
End Module
