' Runs as a hidden form whose tray icon offers to open a separate viewer program, to upload an
' audit of this machine, or to exit. The reporting functions each build a block of "Label = value"
' lines from My.Computer, the registry, DriveInfo, the network interfaces and the service list.
' GetDataString joins those blocks behind four identifiers kept in My.Settings and form-encodes
' them as one field. SendToServer first syncs those identifiers with a tab-separated file beside
' the executable and then posts that body. A one-minute timer meanwhile calls FlushMemory to
' collect garbage and trim the working set.
Imports System.Net
Imports System.Net.NetworkInformation
Imports Microsoft.Win32
Imports System.Environment
Imports System.IO
Imports System.Threading
Imports System.Timers


Public Class PCInfoTB
    ''' <summary>
    ''' Built in Form1_Load and attached to PCInfoIcon; because the menu item fields are WithEvents,
    ''' assigning new items to them there is what connects their Handles clauses.
    ''' </summary>
    Dim contextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItemExit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemShow As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemAudit As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' Win32 call used only by FlushMemory, which passes the current process handle with -1 for
    ''' both sizes.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("kernel32.dll",
                            EntryPoint:="SetProcessWorkingSetSize",
                            ExactSpelling:=True,
                            CharSet:=System.Runtime.InteropServices.CharSet.Ansi,
                            SetLastError:=True)>
    Public Shared Function SetProcessWorkingSetSize(ByVal process As System.IntPtr,
                                                    ByVal minimumWorkingSetSize As Integer,
                                                    ByVal maximumWorkingSetSize As Integer) As Integer
    End Function

    ''' <summary>
    ''' Holds the string "0" through implicit conversion and is printed as the value of the "Active
    ''' Processor" and "Functionkeys" lines.
    ''' </summary>
    Dim blank As String = 0
    ''' <summary>
    ''' Directory of the running executable; both the viewer program and PCNumbersMain.txt are
    ''' looked up here.
    ''' </summary>
    Dim appPath As String = My.Application.Info.DirectoryPath
    ''' <summary>
    ''' Fires every 60000 ms (one minute) and repeats; its Elapsed event is raised on a thread-pool
    ''' thread, so FlushMemory does not run on the UI thread.
    ''' </summary>
    Dim Timer2 As New Timers.Timer(60000)
    ''' <summary>
    ''' Sets up the timer and tray menu, then hides the form so the app lives only in the
    ''' notification area.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' FlushMemory takes no parameters; VB's relaxed delegate conversion lets it handle Elapsed
        ' anyway.
        AddHandler Timer2.Elapsed, AddressOf FlushMemory
        Timer2.Enabled = True
        contextMenu1 = New System.Windows.Forms.ContextMenu()

        'Initialize menuitems
        Me.MenuItemExit = New System.Windows.Forms.MenuItem()
        Me.MenuItemShow = New System.Windows.Forms.MenuItem()
        Me.MenuItemAudit = New System.Windows.Forms.MenuItem()
        ' Initialize the menu items
        Me.MenuItemShow.Index = 0
        Me.MenuItemShow.Text = "Show"
        contextMenu1.MenuItems.Add(Me.MenuItemShow)
        Me.MenuItemAudit.Index = 0
        Me.MenuItemAudit.Text = "Audit"
        contextMenu1.MenuItems.Add(Me.MenuItemAudit)

        Me.MenuItemExit.Index = 1
        Me.MenuItemExit.Text = "Exit"
        contextMenu1.MenuItems.Add(Me.MenuItemExit)

        ' The menu is attached before the icon is made visible, so it is in place the first time
        ' the icon can be right-clicked.
        PCInfoIcon.ContextMenu = contextMenu1
        Me.Hide()
        PCInfoIcon.Visible = True

    End Sub
    Private Sub PCInfoIcon_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles PCInfoIcon.MouseDoubleClick
        ' End stops this process at once without closing events, so the tray icon is disposed
        ' first: it disappears once the viewer starts.
        Process.Start(appPath + "\ALRIRO PC Info.exe")
        PCInfoIcon.Dispose()
        End
    End Sub
    ''' <summary>
    ''' Disposes the tray icon before End for the same reason as the double-click handler: End skips
    ''' closing events that would remove it.
    ''' </summary>
    Private Sub MenuItemExit_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MenuItemExit.Click
        PCInfoIcon.Dispose()
        End

    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so the menu stays blocked through SendToServer's three-second sleep
    ''' and the HTTP round trip.
    ''' </summary>
    Private Sub MenuItemAudit_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MenuItemAudit.Click
        SendToServer()
    End Sub
    ''' <summary>
    ''' Same steps as double-clicking the icon: start the viewer, remove the icon, stop this
    ''' process.
    ''' </summary>
    Private Sub MenuItemShow_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MenuItemShow.Click
        Process.Start(appPath + "\ALRIRO PC Info.exe")
        PCInfoIcon.Dispose()
        End
    End Sub

    ''' <summary>
    ''' Called by Timer2 each minute; every exception is swallowed, so a failed tick is silent and
    ''' the next tick simply tries again.
    ''' </summary>
    Public Sub FlushMemory()
        Try
            'Force garbage collection.
            GC.Collect()
            ' Objects with finalizers survive the first collection until their finalizers run;
            ' waiting here lets that memory be released before the working set is trimmed.
            GC.WaitForPendingFinalizers()

            'Check for Win32NT-based operating system
            If Environment.OSVersion.Platform = PlatformID.Win32NT Then
                'Set the maximum working set size to minus one to free all 
                'unused memory. Setting both parameters to minus one purges as 
                'much memory as possible.
                SetProcessWorkingSetSize(Process.GetCurrentProcess().Handle,
                                         -1,
                                         -1)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Five lines, each ending in vbCrLf; GetDataString later turns those breaks into *0D*0A
    ''' markers.
    ''' </summary>
    Public Function WinInfo() As String
        Dim winText As String
        winText = "Operating System     = " & My.Computer.Info.OSFullName & vbCrLf &
          "Windows version      = " & My.Computer.Info.OSVersion & vbCrLf &
          "Windows Directory    = " & GetEnvironmentVariable("WINDIR") & vbCrLf &
          "System Directory     = " & Environment.SystemDirectory & vbCrLf &
          "Temp Directory       = " & My.Computer.FileSystem.SpecialDirectories.Temp & vbCrLf
        Return winText

    End Function

    ''' <summary>
    ''' Byte counts are divided by 1073741824 (2^30) and LSet pads or cuts the result to five
    ''' characters, e.g. 17054040064 bytes gives 15.8828125, shown as "15.88".
    ''' </summary>
    Public Function RamInfo() As String
        Dim ramText As String
        Dim Total_Physical_Memory = LSet(My.Computer.Info.TotalPhysicalMemory / 1073741824, 5)
        Dim Free_Physical_Memory = LSet(My.Computer.Info.AvailablePhysicalMemory / 1073741824, 5)
        Dim Free_Virtual_Memory = LSet(My.Computer.Info.AvailableVirtualMemory / 1073741824, 5)
        Dim Total_Virtual_Memory = LSet(My.Computer.Info.TotalVirtualMemory / 1073741824, 5)
        ' Subtracts the already-cut five-character strings, which VB converts back to numbers,
        ' e.g. "15.5 " minus "7.25 " gives 8.25, shown as "8.25 ".
        Dim RAM_Used = LSet(Total_Physical_Memory - Free_Physical_Memory, 5)
        ramText = "Total RAM            = " & Total_Physical_Memory & " GB" & vbCrLf &
        "Free RAM             = " & Free_Physical_Memory & " GB" & vbCrLf &
        "RAM used             = " & RAM_Used & " GB" & vbCrLf &
        "Virtual Memory       = " & Total_Virtual_Memory & " GB" & vbCrLf &
        "Free Virtual Memory  = " & Free_Virtual_Memory & " GB" & vbCrLf
        Return ramText
    End Function

    ''' <summary>
    ''' Reads only the key of processor 0; a missing registry value comes back as Nothing and prints
    ''' as an empty value after the label.
    ''' </summary>
    Public Function CpuInfo() As String
        Dim cpu_info As String
        Dim processorName As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Hardware\Description\System\CentralProcessor\0", "ProcessorNameString", Nothing)
        ' ~MHz is stored as a number and becomes text through the String declaration.
        Dim speed As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\HARDWARE\DESCRIPTION\SYSTEM\CentralProcessor\0", "~MHz", Nothing)
        Dim description As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\HARDWARE\DESCRIPTION\System\CentralProcessor\0", "Identifier", Nothing)
        ' ProcessorCount is the number of logical processors visible to the process.
        Dim processorCount As String = Environment.ProcessorCount
        cpu_info = "Number of Processors = " & processorCount & vbCrLf &
      "Active Processor     = " & blank & vbCrLf &
      "Processor Type       = " & processorName & vbCrLf &
                    "Processor Description= " & description & vbCrLf &
      "Processor Speed      = " & speed & "MHz" & vbCrLf
        Return cpu_info
    End Function

    ''' <summary>
    ''' Reports space only for C:\ and counts every ready drive by type; drives that are not ready
    ''' are neither reported nor counted.
    ''' </summary>
    Public Function DriveStuff() As String
        Dim allDrives() As DriveInfo = DriveInfo.GetDrives()        ' setting up our array right here
        Dim drive As DriveInfo
        Dim driveout As String
        ' The counters are strings starting at "0"; each "+ 1.0" converts to a number and back, so
        ' "1" becomes "2".
        Dim FHD As String = 0 'Fixed Hard Drives
        Dim CDRW As String = 0
        Dim REMD As String = 0
        Dim NETW As String = 0
        Dim RAMD As String = 0
        For Each drive In allDrives
            If (drive.IsReady = True) Then      'This says if the drive is ready do all this,  it checks drives that have media present, if it doesn't do this it can crash on empty CD, Floppy and other media drives

                ' Same GiB conversion as RamInfo, kept to seven characters.
                Dim Free_Space = LSet(drive.TotalFreeSpace / 1073741824, 7)
                Dim Total_Size = LSet(drive.TotalSize / 1073741824, 7)

                ' Only the fixed drive named exactly C:\ gets free and total lines; other fixed
                ' drives only add to the count below.
                If (drive.DriveType = DriveType.Fixed) AndAlso (drive.Name = "C:\") Then 'If Statement to seperate C: drive and other hard drives
                    driveout = driveout & "Free C Drive Space   = " & Free_Space & " GB" & vbCrLf &
                    "Total C Drive Space  = " & Total_Size & " GB" & vbCrLf

                End If
                If drive.DriveType = DriveType.Fixed Then
                    FHD = FHD + 1.0
                End If
                If drive.DriveType = DriveType.CDRom Then
                    CDRW = CDRW + 1.0
                End If
                If drive.DriveType = DriveType.Removable Then
                    REMD = REMD + 1.0

                End If

                If drive.DriveType = DriveType.Network Then
                    NETW = NETW + 1.0
                End If
                If drive.DriveType = DriveType.Ram Then
                    RAMD = RAMD + 1.0
                End If
            End If
        Next
        ' The counts follow the C drive lines; with no ready C:\ drive, driveout starts as Nothing
        ' and only the counts are returned.
        driveout = driveout & "Removable drives     = " & REMD & vbCrLf &
                    "Fixed drives         = " & FHD & vbCrLf &
                    "CDROM drives         = " & CDRW & vbCrLf &
                    "RAM drives           = " & RAMD & vbCrLf &
                    "Network drives       = " & NETW & vbCrLf
        Return driveout
    End Function

    ''' <summary>
    ''' Produces name, user, IPv4 address, gateways and DNS servers, with the DNS list closing the
    ''' block with one line break.
    ''' </summary>
    Public Function NetworkStuff() As String
        Dim networkText As String
        ' The first IPv4 address of the host entry, wherever the resolver lists it.
        Dim LocalIP As String = Array.Find(Dns.GetHostEntry(Dns.GetHostName()).AddressList, Function(a) a.AddressFamily = Sockets.AddressFamily.InterNetwork).ToString
        Dim Nics As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()
        Dim IPs As System.Net.NetworkInformation.IPAddressCollection
        Dim gateAddresses As System.Net.NetworkInformation.GatewayIPAddressInformationCollection = Nothing
        Dim gateAddress As System.Net.NetworkInformation.GatewayIPAddressInformation
        Dim nic As NetworkInterface
        Dim dnsAddress As System.Net.IPAddress

        Dim counter1 As Integer
        Dim counter As Integer

        networkText = "Computername         = " & Environment.MachineName & vbCrLf &
                               "User name            = " & Environment.UserName & vbCrLf &
                               "Local IP Address     = " & LocalIP & vbCrLf &
                               "Gateway              = "

        ' Gateways come from every interface whatever its status; each one accepted is followed by
        ' a line break, so a second gateway starts its own line with no label.
        For counter = 0 To Nics.Length - 1
            gateAddresses = Nics(counter).GetIPProperties.GatewayAddresses
            For Each gateAddress In gateAddresses
                If Not gateAddress.Address.ToString.Contains("0.0.0.0") AndAlso Not gateAddress.Address.ToString.Contains("::") Then
                    networkText = networkText & gateAddress.Address.ToString & vbCrLf
                End If
            Next
        Next

        Nics = NetworkInterface.GetAllNetworkInterfaces()
        networkText = networkText & "DNS Servers          = "
        counter1 = 0
        For Each nic In Nics
            ' See if it's OperationalStatus = Up.
            If (nic.OperationalStatus = OperationalStatus.Up) Then
                ' Get the collection of IPAddress objects.
                IPs = nic.GetIPProperties.DnsAddresses

                ' Display the IP addresses.
                For Each dnsAddress In IPs
                    ' Ignore the Ipv6-esque addresses
                    If Not dnsAddress.ToString.Contains("fec") Then
                        If counter1 >= 1 Then
                            networkText = networkText & ", " & dnsAddress.ToString
                        Else
                            networkText = networkText & dnsAddress.ToString
                        End If

                        counter1 = counter1 + 1
                    End If
                Next

            End If
        Next
        networkText = networkText & vbCrLf
        Return networkText
    End Function
    ''' <summary>
    ''' The last line has no trailing break; GetDataString adds one after this block.
    ''' </summary>
    Public Function OtherStuff() As String
        Dim otherText As String
        Dim Keyboard As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\HARDWARE\DESCRIPTION\System\MultifunctionAdapter\0\KeyboardController\0\KeyboardPeripheral\0", "Identifier", Nothing)
        Dim sys_manu As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\HARDWARE\DESCRIPTION\System\BIOS", "SystemManufacturer", Nothing)

        otherText = "Keyboard Type        = " & Keyboard & vbCrLf &
        "Functionkeys         = " & blank & vbCrLf &
                     "PC Brand             = " & sys_manu
        Return otherText
    End Function
    ''' <summary>
    ''' Lists the DisplayName of each uninstall entry under the machine's Uninstall key, one per
    ''' line.
    ''' </summary>
    Public Function InstalledApp() As String
        Dim Appstring As String
        Dim regkey As Microsoft.Win32.RegistryKey
        Dim displayname As String
        Dim counter As Integer = 0
        Dim subKeyName As String

        ' Opened read-only (False); each subkey is likewise opened read-only and closed at the end
        ' of its iteration.
        Dim uninstKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall", False)
        For Each subKeyName In uninstKey.GetSubKeyNames

            regkey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall\" & subKeyName, False)
            Dim valueNames As String() = regkey.GetValueNames

            If valueNames.Contains("DisplayName") Then

                displayname = CType(regkey.GetValue("DisplayName"), String)

                ' counter counts subkeys, not names, so every name is preceded by a break except
                ' one taken from the very first subkey.
                If counter >= 1 Then
                    Appstring = Appstring & vbCrLf & displayname
                Else
                    Appstring = Appstring & displayname
                End If

            End If
            counter = counter + 1
            regkey.Close()
        Next
        uninstKey.Close()
        ' Display names use "And" in place of "&".
        Appstring = Replace(Appstring, "&", "And")
        Return Appstring
    End Function
    ''' <summary>
    ''' Returns an Object; ntservs starts as Nothing and the first + with a string yields that
    ''' string, then each further display name is added on a new line.
    ''' </summary>
    Public Function NTServ()
        Dim ntservs
        Dim counter As Integer = 0
        For Each ntserv In System.ServiceProcess.ServiceController.GetServices
            If counter >= 1 Then
                ntservs = ntservs + (vbCrLf & ntserv.DisplayName)
            Else ntservs = ntservs + ntserv.DisplayName
            End If
            counter = counter + 1
        Next
        Return ntservs
    End Function
    ''' <summary>
    ''' Order matters: make sure the ID file exists, load it into the settings, then upload only
    ''' when the PC number is set.
    ''' </summary>
    Public Function SendToServer()
        Cursor = Cursors.WaitCursor
        If Not File.Exists(appPath + "\PCNumbersMain.txt") Then
            ' Creates an empty file; the StreamWriter opened next then writes the current four
            ' settings as one tab-separated line, so file and settings start out equal.
            Dim stream = New FileStream(appPath + "\PCNumbersMain.txt", FileMode.OpenOrCreate, FileAccess.Write)
            stream.Close()
            Dim writer As StreamWriter
            writer = New StreamWriter(appPath + "\PCNumbersMain.txt")
            writer.Write(My.Settings.PCnum & vbTab & My.Settings.CompanyNum & vbTab & My.Settings.LocalNum & vbTab & My.Settings.AssetNum)
            writer.Close()
        End If
        ' The file is read back and overwrites the settings, so edits to the file take priority.
        ' An empty file, or a first line of fewer than four tab-separated fields, leaves the settings as they are.
        If File.Exists(appPath + "\PCNumbersMain.txt") Then
            Dim reader = New StreamReader(appPath + "\PCNumbersMain.txt")
            Dim strFromInputFile As String
            strFromInputFile = reader.ReadLine()
            If strFromInputFile IsNot Nothing AndAlso strFromInputFile.Split(vbTab).Length >= 4 Then
                My.Settings.PCnum = strFromInputFile.Split(vbTab)(0)
                My.Settings.CompanyNum = strFromInputFile.Split(vbTab)(1)
                My.Settings.LocalNum = strFromInputFile.Split(vbTab)(2)
                My.Settings.AssetNum = strFromInputFile.Split(vbTab)(3)
                My.Settings.Save()
            End If
            reader.Close()
        End If
        Dim WebRequestFailed As Boolean = False
        ' "0000" is treated as an unset PC number, and nothing is sent in that case.
        If My.Settings.PCnum = "0000" Then
            MsgBox("Please add your ALRIRO PC number", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Updater")
        Else
            ' Sleeps on the UI thread for three seconds before building the request.
            Thread.Sleep(3000)
            Dim request = WebRequest.Create("http://audit.alriro.example")

            request.Method = "POST"
            ' Calling GetDataString gathers every report anew at upload time.
            Dim postByteArray() As Byte = System.Text.Encoding.UTF8.GetBytes(GetDataString)
            request.ContentType = "application/x-www-form-urlencoded"
            ' ContentLength must be the UTF-8 byte count, which can exceed the character count
            ' when names hold non-ASCII text.
            request.ContentLength = postByteArray.Length
            Dim dataStream As Stream
            Try
                dataStream = request.GetRequestStream()
                dataStream.Write(postByteArray, 0, postByteArray.Length)
                dataStream.Close()
                request.GetResponse().Close()
            Catch
                ' True here means opening or writing the request stream threw, or the server answered
                ' with an error status. Finally shows the failure message when it is set and the
                ' success message otherwise.
                WebRequestFailed = True
            Finally
                If Not WebRequestFailed Then
                    MsgBox("Success! The configuration was uploaded to the server with no errors!", MsgBoxStyle.Information, "Updater")
                ElseIf WebRequestFailed = True Then
                    MsgBox("Uh Oh! Something went wrong " & vbCrLf & "If the issue continues, please reach out to a Qualebex Technician", MsgBoxStyle.Critical, "Updater")
                End If
            End Try
        End If
        ' Restores the normal cursor after either branch: the missing-number message or the upload
        ' attempt.
        Cursor = DefaultCursor
    End Function
    Public Function GetDataString() As String
        ' The whole report goes in one form field, FHNdata. Software and service entries are
        ' joined with "|| " instead of line breaks.
        Dim DataString = "PC ID                = " & My.Settings.PCnum & vbCrLf &
               " Company ID           = " & My.Settings.CompanyNum & vbCrLf &
               " Locale               = " & My.Settings.LocalNum & vbCrLf &
               " Assets ID            = " & My.Settings.AssetNum & vbCrLf & Replace(WinInfo, vbCrLf, "*0D*0A") & Replace(NetworkStuff, vbCrLf, "*0D*0A") & Replace(CpuInfo, vbCrLf, "*0D*0A") & Replace(RamInfo, vbCrLf, "*0D*0A") & Replace(DriveStuff, vbCrLf, "*0D*0A") & Replace(OtherStuff, vbCrLf, "*0D*0A") & vbCrLf &
               " Installed Software   = " & Replace(InstalledApp, vbCrLf, "|| ") & vbCrLf &
               " NT Services          = " & Replace(NTServ(), vbCrLf, "|| ")
        ' Every line break left over, including the ones between the header lines, becomes the
        ' *0D*0A marker before the field is form-encoded, so the body has no raw line breaks. For
        ' example, "PC ID = 12" & vbCrLf becomes "PC+ID+%3D+12*0D*0A".
        DataString = Replace(DataString, vbCrLf, "*0D*0A")
        ' Only the value is URL-encoded; the FHNdata key and its "=" are added outside it so the
        ' server sees a single form field.
        DataString = "FHNdata=" & WebUtility.UrlEncode(DataString)


        Return DataString
    End Function

End Class
