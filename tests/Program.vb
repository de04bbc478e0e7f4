Imports System.IO
Imports System.Threading

' Starts one of the two programs as its user does, in an application domain of its own inside the
' test process, from the output folder as its folder and working folder; Drive reaches its windows.
Public Class Program
    Implements IDisposable

    Public Shared ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
    Public ReadOnly Drive As Driver
    Private ReadOnly domain As AppDomain
    Private ReadOnly runner As Thread

    Public Sub New(exe As String)
        Environment.CurrentDirectory = Folder
        Dim setup As New AppDomainSetup With {.ApplicationBase = Folder, .ConfigurationFile = Path.Combine(Folder, exe & ".config")}
        domain = AppDomain.CreateDomain(exe, Nothing, setup)
        runner = New Thread(Sub() domain.ExecuteAssembly(Path.Combine(Folder, exe)))
        runner.SetApartmentState(ApartmentState.STA)
        runner.IsBackground = True
        runner.Start()
        Drive = CType(domain.CreateInstanceAndUnwrap(GetType(Driver).Assembly.FullName, GetType(Driver).FullName), Driver)
    End Sub

    ' True when the program's message loop has ended within the time given.
    Public Function Ended(Optional seconds As Integer = 10) As Boolean
        Return runner.Join(seconds * 1000)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Mono may hang in removing the tray icon once the tray program's loop ends: that thread is left behind.
        If runner.IsAlive Then Drive.Quit()
        Ended(2)
    End Sub
End Class
