' Stand-in for one member of My.Computer.Network, compiled in only where the build is not on Windows:
' DownloadFile with showUI True throws NullReferenceException inside Mono's own progress dialog,
' so that overload makes the same download without the dialog.
Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property Network As MonoNetwork
            Get
                Return New MonoNetwork()
            End Get
        End Property
    End Class

    Friend Class MonoNetwork
        Inherits Global.Microsoft.VisualBasic.Devices.Network

        Public Overloads Sub DownloadFile(address As String, destinationFileName As String, userName As String, password As String, showUI As Boolean, connectionTimeout As Integer, overwrite As Boolean)
            MyBase.DownloadFile(address, destinationFileName, userName, password, False, connectionTimeout, overwrite)
        End Sub
    End Class
End Namespace
