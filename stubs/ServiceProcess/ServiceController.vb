' Stand-in for the Windows service manager (System.ServiceProcess), built in its place where the build
' is not on Windows: Mono's ServiceController.GetServices() throws NotImplementedException.
' Only what the programs call: GetServices() lists this machine's services (the scripts in /etc/init.d).
Public Class ServiceController
    Public Sub New(name As String)
        DisplayName = name
    End Sub

    Public ReadOnly Property DisplayName As String

    Public Shared Function GetServices() As ServiceController()
        Return IO.Directory.GetFiles("/etc/init.d").OrderBy(Function(f) f).Select(Function(f) New ServiceController(IO.Path.GetFileName(f))).ToArray()
    End Function
End Class
