Imports System.IO

''' <summary>
''' Shares the "programs" collection, so these tests run one at a time with the other program tests.
''' </summary>
<Collection("programs")>
Public Class DetailsTests
    ' Opens Quick View as the Details button does and returns the text shown for each node.
    Private Shared Function Shown(app As Program, ParamArray nodes() As String) As String()
        app.Drive.Raise("Main", "DetailsButton", "OnClick")
        ' Nodes are selected one at a time and the text box is read after each, so the array lines
        ' up with the node names given.
        Return nodes.Select(Function(node)
                                app.Drive.SelectNode("Details", "SystemInfoTree", node)
                                Return CStr(app.Drive.Value("Details", "SelectedText.Text"))
                            End Function).ToArray()
    End Function

    <Fact>
    Public Sub EachNodeShowsTheSeededMachine()
        Using app As New Program("ALRIRO PC Info.exe")
            ' text(0) is the OS node and text(7) the services node, in this order.
            Dim text = Shown(app, "OSInfoNode", "ProcessorNode", "RAMNode", "driveNode", "networkNode", "otherNode", "InstalledSoftwareNode", "ServicesNode")
            Assert.StartsWith("Operating System     = ", text(0))
            Assert.Contains("Processor Type       = Intel(R) Core(TM) i5-8500 CPU @ 3.00GHz" & vbNewLine &
                            "Processor Description= Intel64 Family 6 Model 158 Stepping 10" & vbNewLine &
                            "Processor Speed      = 3000MHz", text(1))
            Assert.StartsWith("Total RAM            = ", text(2))
            ' Only ready drives are counted, so a drive without media adds nothing to the expected
            ' number.
            Dim fixedDrives = DriveInfo.GetDrives().Count(Function(d) d.IsReady AndAlso d.DriveType = DriveType.Fixed)
            Assert.Contains("Fixed drives         = " & fixedDrives & vbNewLine, text(3))
            Assert.Contains("Local IP Address     = " & LocalIP() & vbNewLine, text(4))
            Assert.Contains("System Manufacturer  = Dell Inc." & vbNewLine & "Bios Vendor          = Dell Inc. BIOS" & vbNewLine &
                            "Mobo Manufacturer    = Dell Inc. Board" & vbNewLine & "Mobo Name            = 0WR7PY", text(5))
            ' One line a DisplayName, "&" written "And"; the Uninstall subkey without a DisplayName gives no line.
            Assert.Equal({"7-Zip 19.00 (x64)", "Google Chrome", "Microsoft Office Home And Business 2019", "Notepad++ (64-bit x64)"},
                         text(6).Split({vbNewLine}, StringSplitOptions.RemoveEmptyEntries).OrderBy(Function(s) s))
            ' One service per line in sorted order with no trailing break, since splitting with
            ' None would leave an empty last entry.
            Assert.Equal(Directory.GetFiles("/etc/init.d").Select(AddressOf Path.GetFileName).OrderBy(Function(s) s), text(7).Split({vbNewLine}, StringSplitOptions.None))
        End Using
    End Sub

    <Fact>
    Public Sub DnsServersAreJoinedByCommas()
        Dim resolv = File.ReadAllText("/etc/resolv.conf")
        ' A second nameserver is appended so that more than one server is listed and the comma
        ' separator is exercised.
        File.AppendAllText("/etc/resolv.conf", "nameserver 127.0.0.1" & vbLf)
        Try
            Dim servers = File.ReadAllLines("/etc/resolv.conf").Where(Function(l) l.StartsWith("nameserver ")).Select(Function(l) l.Substring(11).Trim())
            Using app As New Program("ALRIRO PC Info.exe")
                ' The DNS line closes the network text, with servers in resolv.conf order and
                ' joined by ", ".
                Assert.EndsWith("DNS Servers          = " & String.Join(", ", servers) & vbNewLine, Shown(app, "networkNode")(0))
            End Using
        Finally
            ' The original file is written back even when an assert fails, so later tests see the
            ' machine's own resolvers.
            File.WriteAllText("/etc/resolv.conf", resolv)
        End Try
    End Sub
End Class
