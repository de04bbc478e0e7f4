Option Compare Text

Imports System.ServiceProcess
Imports System.IO
Imports Microsoft.VisualBasic.ApplicationServices
Imports System
Imports System.Collections.Generic
Imports System.Linq
Imports Microsoft.Win32
Imports System.Threading
Imports System.Text
Imports System.Net

Public Class Main
    Public Declare Function SetProcessWorkingSetSize Lib "kernel32.dll" (ByVal process As IntPtr, ByVal minimumWorkingSetSize As Integer, ByVal maximumWorkingSetSize As Integer) As Integer

    Private blank As String = 0

    Public Shared Downuri As String
    Public Shared Downtburi As String

    Private appPath As String = My.Application.Info.DirectoryPath 'Creates an Application 'Info string to store the directory path of the application
    Private Timer2 As New System.Timers.Timer(60000)


    Public Sub FlushMemory()
        Try

            System.GC.Collect()
            System.GC.WaitForPendingFinalizers()
            If (Environment.OSVersion.Platform = PlatformID.Win32NT) Then
                SetProcessWorkingSetSize(Process.GetCurrentProcess().Handle, -1, -1)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Public Function WinInfo() As String
        Dim osText As String = "Operating System     = " & My.Computer.Info.OSFullName & vbNewLine &
                "Windows version      = " & My.Computer.Info.OSVersion & vbNewLine &
                "Windows Directory    = " & Environment.GetEnvironmentVariable("WINDIR") & vbNewLine &
                "System Directory     = " & Environment.SystemDirectory & vbNewLine &
                "Temp Directory       = " & My.Computer.FileSystem.SpecialDirectories.Temp & vbNewLine
        Return osText
    End Function

    Public Function RamInfo() As String
        Dim meminfo As String

        Dim TotalMem As String = LSet(My.Computer.Info.TotalPhysicalMemory / (1024 ^ 3), 5)
        Dim FreeMem As String = LSet(My.Computer.Info.AvailablePhysicalMemory / (1024 ^ 3), 5)
        Dim FreeVirtMem As String = LSet(My.Computer.Info.AvailableVirtualMemory / (1024 ^ 3), 5)
        Dim Virtmem As String = LSet(My.Computer.Info.TotalVirtualMemory / (1024 ^ 3), 5)
        Dim UsedMem As String = LSet(TotalMem - FreeMem, 5)

        meminfo = "Total RAM            = " & TotalMem & " GB" & vbNewLine &
            "Free RAM             = " & FreeMem & " GB" & vbNewLine &
            "RAM used             = " & UsedMem & " GB" & vbNewLine &
            "Virtual Memory       = " & Virtmem & " GB" & vbNewLine &
            "Free Virtual Memory  = " & FreeVirtMem & " GB" & vbNewLine

        Return meminfo
    End Function

    Public Function CpuInfo() As String
        Dim cpuText As String

        Dim ProcessorName As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Hardware\Description\System\CentralProcessor\0", "ProcessorNameString", vbNullString)

        Dim ProcessorSpeed As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\HARDWARE\DESCRIPTION\SYSTEM\CentralProcessor\0", "~MHz", vbNullString)
        Dim ProcessorDesc As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\HARDWARE\DESCRIPTION\System\CentralProcessor\0", "Identifier", vbNullString)
        Dim ProcessorCount As String = Environment.ProcessorCount

        cpuText = "Number of Processors = " & ProcessorCount & vbNewLine &
           "Active Processor     = " & blank & vbNewLine &
           "Processor Type       = " & ProcessorName & vbNewLine &
           "Processor Description= " & ProcessorDesc & vbNewLine &
           "Processor Speed      = " & ProcessorSpeed & "MHz" & vbNewLine

        Return cpuText

    End Function

    Public Function DriveStuff() As String
        Dim allDrives() As DriveInfo = DriveInfo.GetDrives()
        'Initialize strings to 0
        Dim driveText As String
        Dim FixedDrive As String = 0
        Dim CDDrives As String = 0
        Dim RemovableDrives As String = 0
        Dim NetDrives As String = 0
        Dim RamDrives As String = 0
        'Iterate through each drive in the array
        For Each d As DriveInfo In allDrives
            'Check to see if drive is ready 
            If (d.IsReady) Then
                'Set variables to apropriate GigaBytes
                Dim FreeCGigs As String = LSet(d.TotalFreeSpace / (1024 ^ 3), 7)
                Dim TotalCGigs As String = LSet(d.TotalSize / (1024 ^ 3), 7)

                'Check for fixed drives with drive letter C:\ 
                If d.DriveType = DriveType.Fixed AndAlso d.Name = "C:\" Then
                    driveText = driveText & "Free C Drive Space   = " & FreeCGigs & " GB" & vbNewLine &
                        "Total C Drive Space  = " & TotalCGigs & " GB" & vbNewLine

                End If
                'Increments variables if drives are attached
                If d.DriveType = DriveType.Fixed Then FixedDrive = FixedDrive + 1
                If d.DriveType = DriveType.CDRom Then CDDrives = CDDrives + 1
                If d.DriveType = DriveType.Removable Then RemovableDrives = RemovableDrives + 1
                If d.DriveType = DriveType.Network Then NetDrives = NetDrives + 1
                If d.DriveType = DriveType.Ram Then RamDrives = RamDrives + 1
            End If
        Next
        'Prepare variables into text strings
        driveText = driveText & "Removable drives     = " & RemovableDrives & vbNewLine &
            "Fixed drives         = " & FixedDrive & vbNewLine &
            "CDROM drives         = " & CDDrives & vbNewLine &
            "RAM drives           = " & RamDrives & vbNewLine &
            "Network drives       = " & NetDrives & vbNewLine

        Return driveText

    End Function

    Public Function NetworkStuff() As String
        'Declare a GatewayAddresses collection and initialize it to Null
        Dim colGatewayAddresses As System.Net.NetworkInformation.GatewayIPAddressInformationCollection = Nothing
        'Set local host machine name
        Dim hostname As String = System.Net.Dns.GetHostName
        'IPv4 address grab
        Dim localAddress As IPAddress = Array.Find(System.Net.Dns.GetHostEntry(hostname).AddressList, Function(a) a.AddressFamily = Net.Sockets.AddressFamily.InterNetwork)
        'Get all network interfaces on host machine
        Dim adapters As System.Net.NetworkInformation.NetworkInterface() = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()


        'Build first lines of string
        Dim netinfo As String = "Computername         = " & System.Environment.MachineName & vbNewLine &
            "User name            = " & System.Environment.UserName & vbNewLine &
            "Local IP Address     = " & localAddress.ToString() + vbNewLine &
            "Gateway              = "

        'Loop through network interfaces and take information
        For Each adapter As System.Net.NetworkInformation.NetworkInterface In adapters
            colGatewayAddresses = adapter.GetIPProperties.GatewayAddresses
            For Each oGateway As System.Net.NetworkInformation.GatewayIPAddressInformation In colGatewayAddresses
                'Filter out bad gateway information
                If (Not oGateway.Address.ToString().Contains("0.0.0.0")) AndAlso (Not oGateway.Address.ToString().Contains("::")) Then
                    'Add Gateway address to Network information string
                    netinfo = netinfo + oGateway.Address.ToString() + vbCrLf

                End If
            Next
        Next
        'Set new collection
        Dim dnsAdapters As System.Net.NetworkInformation.NetworkInterface() = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
        Dim dnsAddresses As System.Net.NetworkInformation.IPAddressCollection
        'Add Text lines to network information string
        netinfo = netinfo & "DNS Servers          = "
        Dim i As Integer = 0
        'Loop through DNS servers in network adapter
        For Each dnsAdapter As System.Net.NetworkInformation.NetworkInterface In dnsAdapters
            'Check to make sure adapter is up
            If dnsAdapter.OperationalStatus = System.Net.NetworkInformation.OperationalStatus.Up Then
                dnsAddresses = dnsAdapter.GetIPProperties.DnsAddresses
                For Each aAddress As System.Net.IPAddress In dnsAddresses
                    'Weed out bad information
                    If Not aAddress.ToString().Contains("fec") Then
                        'Add DNS server address to Network information string
                        If i >= 1 Then netinfo = netinfo & ", " & aAddress.ToString() Else netinfo = netinfo + aAddress.ToString()
                        i = i + 1
                    End If
                Next
            End If
        Next
        'Return network information string with extra line
        netinfo = netinfo + vbNewLine
        Return netinfo
    End Function

    Public Function OtherStuff() As String
        Dim otherinfo As String
        Dim KeyBoardType As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\HARDWARE\DESCRIPTION\System\MultifunctionAdapter\0\KeyboardController\0\KeyboardPeripheral\0", "Identifier", vbNullString)

        Dim PCBrand As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\HARDWARE\DESCRIPTION\System\BIOS", "SystemManufacturer", vbNullString)

        otherinfo = "Keyboard Type        = " & KeyBoardType & vbNewLine &
            "Functionkeys         = " & blank & vbNewLine &
            "PC Brand             = " & PCBrand

        Return otherinfo

    End Function

    Public Function InstalledApp() As String
        'creates an integer named appCounter and sets it to 0.
        Dim appCounter As Integer = 0
        'creates the regkey
        Dim regKey As Microsoft.Win32.RegistryKey
        'names a string that will be used one line down by our subkey for the app.
        Dim SubKeyName As String
        'Searches the Local Machine registery under Software under the MS entery for whatever version of windows is being worked for the specific uninstall entries.
        Const SubKey As String = "Software\Microsoft\Windows\CurrentVersion\Uninstall"
        'Opens each uninstall subkey from the local machine registry
        Dim uninstKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(SubKey)
        For Each uninstKeyName As String In uninstKey.GetSubKeyNames()
            regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(SubKey & "\" & uninstKeyName)


            'An If statement to ignore all the junk that is certain to be outside of the breadth of our uses.
            If regKey.GetValueNames().Contains("DisplayName") Then
                SubKeyName = CStr(regKey.GetValue("DisplayName"))
                If appCounter >= 1 Then InstalledApp = InstalledApp & vbNewLine & SubKeyName Else InstalledApp = InstalledApp & SubKeyName
            End If
            regKey.Close()
            appCounter = appCounter + 1
        Next
        uninstKey.Close()
        InstalledApp = Replace(InstalledApp, "&", "And")
        'returns the list of installed software
        Return InstalledApp
    End Function

    Public Function NTServ()
        'Declare iCounter

        Dim iCounter As Integer
        iCounter = 0

        'Loop through each service on the system and add its name.
        For Each service As System.ServiceProcess.ServiceController In System.ServiceProcess.ServiceController.GetServices()
            If iCounter >= 1 Then NTServ += (vbNewLine & service.DisplayName) Else NTServ += service.DisplayName
            iCounter += 1
        Next

    End Function

    Public Function saveData() As String
        Dim saveinfotext As String = "PC ID                = " & PCnumText.Text & vbNewLine &
            "Company ID           = " & CompanyNum.Text & vbNewLine &
            "Locale               = " & LocaleNum.Text & vbNewLine &
            "Assets ID            = " & AssetNum.Text & vbNewLine &
            Replace(WinInfo(), vbNewLine, "*0D*0A") &
            Replace(NetworkStuff(), vbNewLine, "*0D*0A") &
            Replace(CpuInfo(), vbNewLine, "*0D*0A") &
            Replace(RamInfo(), vbNewLine, "*0D*0A") &
            Replace(DriveStuff(), vbNewLine, "*0D*0A") &
            Replace(OtherStuff(), vbNewLine, "*0D*0A") & vbNewLine &
            " Installed Software   =" & Replace(InstalledApp(), vbNewLine, "|| ") & vbNewLine &
             " NT Services          =" & Replace(NTServ(), vbNewLine, "|| ")

        saveinfotext = Replace(saveinfotext, vbNewLine, "%0D%0A")
        Return saveinfotext

    End Function

    Public Sub SvrSend_Click(sender As Object, e As EventArgs) Handles SvrSend.Click
        SendToServer()
    End Sub

    Public Function SendToServer()
        Cursor = Cursors.WaitCursor

        'Sends the information from newly completed configuration to the server for ultimate processing.
        Dim failed As Boolean = False

        'Rule checking for configuration
        If PCnumText.Enabled = True Then
            MsgBox("Please save the configuration and try again", MsgBoxStyle.Exclamation, "Updater")
        ElseIf (My.Settings.EditConfig) < 1 Then
            MsgBox("Please update the ALRIRO machine configuration", MsgBoxStyle.Exclamation, "Updater")
        ElseIf PCnumText.Text = "" Then
            MsgBox("Please add your ALRIRO PC number", MsgBoxStyle.Exclamation, "Updater")
        Else

            'Perform Wait
            System.Threading.Thread.Sleep(3000)

            'Create Client/Server Connection
            Dim WebReq As System.Net.WebRequest = WebRequest.Create("http://audit.alriro.example")

            'Set method for connection
            WebReq.Method = "POST"

            'Write data with UTF8 encoding
            Dim FormData As Byte() = System.Text.Encoding.UTF8.GetBytes(GetDataString)

            'Set content as www-form-urlencoded for web page to display and the size of the post
            WebReq.ContentType = "application/x-www-form-urlencoded"
            WebReq.ContentLength = FormData.Length

            Try
                'Send the data to the server
                Dim WPage As System.IO.Stream = WebReq.GetRequestStream()
                WPage.Write(FormData, 0, FormData.Length)
                WPage.Close()
                'An error status from the server throws here and counts as a failed transmission
                WebReq.GetResponse().Close()

            Catch

                'If transmission fails, set failed to true
                failed = True
            Finally

                'If transmission is successful, display success and reset status label.
                If failed = False Then
                    Label4.Text = "Completed"
                    MsgBox("Success! The configuration was uploaded to the server with no errors!",
                        MsgBoxStyle.Information, "Updater")

                    'If transmission fails for whatever reason, display error and reset status label.
                ElseIf failed = True Then
                    Label4.Text = "Waiting..."
                    MsgBox("Uh Oh! Something went wrong " & vbNewLine &
                        "If the issue continues, please reach out to a ALRIRO Technician",
                        MsgBoxStyle.Critical, "Updater")
                End If
            End Try
        End If
        Cursor = Me.DefaultCursor
    End Function
    'Creates function used to build a post string
    Public Function GetDataString() As String
        Label4.Text = "Attempting to connect"

        Dim FinalString As String = "PC ID                = " & PCnumText.Text & vbNewLine &
            " Company ID           = " & CompanyNum.Text & vbNewLine &
            " Locale               = " & LocaleNum.Text & vbNewLine &
            " Assets ID            = " & AssetNum.Text & vbNewLine &
            Replace(WinInfo(), vbNewLine, "*0D*0A") &
            Replace(NetworkStuff(), vbNewLine, "*0D*0A") &
            Replace(CpuInfo(), vbNewLine, "*0D*0A") &
            Replace(RamInfo(), vbNewLine, "*0D*0A") &
            Replace(DriveStuff(), vbNewLine, "*0D*0A") &
            Replace(OtherStuff(), vbNewLine, "*0D*0A") & vbNewLine &
            " Installed Software   = " & Replace(InstalledApp(), vbNewLine, "|| ") & vbNewLine &
            " NT Services          = " & Replace(NTServ(), vbNewLine, "|| ")

        FinalString = Replace(FinalString, vbNewLine, "*0D*0A")
        FinalString = "FHNdata=" & WebUtility.UrlEncode(FinalString)
        Return FinalString

    End Function

    Private Sub AdvancedButton_Click(sender As Object, e As EventArgs) Handles AdvancedButton.Click
        'Declares a New Advanced form, and opens the Advanced form.
        Dim AdvancedForm As New Advanced
        AdvancedForm.Show()
    End Sub

    Private Sub DetailsButton_Click(sender As Object, e As EventArgs) Handles DetailsButton.Click
        Dim DetailsForm As New Details
        DetailsForm.Show()
    End Sub

    Private Sub ContactButton_Click(sender As Object, e As EventArgs) Handles ContactButton.Click
        'Declares a contact form then opens in a new window.
        Dim contactWindow As New ContactForm
        contactWindow.Show()
    End Sub

    Private Sub EditConfigButton_Click(sender As Object, e As EventArgs) Handles EditConfigButton.Click
        'If the edit button is clicked, the text boxes become enabled so support has access to change information.
        PCnumText.Enabled = True
        CompanyNum.Enabled = True
        LocaleNum.Enabled = True
        AssetNum.Enabled = True
    End Sub

    Private Sub SaveChangesButton_Click(sender As Object, e As EventArgs) Handles SaveChangesButton.Click
        'The checks to see if the info is correct then saves any changes made to the machine configuration.

        'These four lines remove any spaces from the input boxes if a tech accidentally puts any spaces into the registration boxes.
        PCnumText.Text = Replace(PCnumText.Text, " ", "")
        CompanyNum.Text = Replace(CompanyNum.Text, " ", "")
        LocaleNum.Text = Replace(LocaleNum.Text, " ", "")
        AssetNum.Text = Replace(AssetNum.Text, " ", "")

        If PCnumText.Enabled = False Then
            MsgBox("Configuration already saved!", MsgBoxStyle.Information, "Updater")
            Exit Sub
        ElseIf PCnumText.Text = "0000" Then
            MsgBox("Please enter a valid PC number", MsgBoxStyle.Exclamation, "Updater")
            Exit Sub
        End If
        My.Settings.PCNum = PCnumText.Text
        My.Settings.CompanyNum = CompanyNum.Text
        My.Settings.LocaleNum = LocaleNum.Text
        My.Settings.AssetNum = AssetNum.Text
        My.Settings.EditConfig = 1
        My.Settings.Save()

        Dim writer As New System.IO.StreamWriter("PCNumbers.txt")
        Dim writerMain As New System.IO.StreamWriter(appPath & "\PCNumbersMain.txt")
        writer.Write(My.Settings.PCNum & vbTab & My.Settings.CompanyNum & vbTab &
            My.Settings.LocaleNum & vbTab & My.Settings.AssetNum)
        writer.Close()

        writerMain.Write(My.Settings.PCNum & vbTab & My.Settings.CompanyNum & vbTab &
            My.Settings.LocaleNum & vbTab & My.Settings.AssetNum)

        writerMain.Close()

        MsgBox("Configuration has been updated successfully", MsgBoxStyle.Information, "Updater")
        PCnumText.Enabled = False
        CompanyNum.Enabled = False
        LocaleNum.Enabled = False
        AssetNum.Enabled = False
    End Sub



    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Makes sure the PC numbers file exists
        Dim TempFileStream As New FileStream("PCNumbers.txt", FileMode.OpenOrCreate, FileAccess.Write)
        TempFileStream.Close()

        'Loads a path for the application input file
        Dim applicationFile = My.Application.Info.DirectoryPath

        'Starts a timer that clears memory every 60000ms

        AddHandler Timer2.Elapsed, AddressOf clearMem

            Timer2.Enabled = True

        'Checks the Load directory for the Main PCNumbers

        If File.Exists(applicationFile & "\PCNumbersMain.txt") = False Then
            Dim TempFileStream2 As New FileStream(applicationFile & "\PCNumbersMain.txt", FileMode.OpenOrCreate, FileAccess.Write)
            TempFileStream2.Close()

            'Writes data from the MY.settings to the streamer
            Dim writerMain As New StreamWriter(applicationFile & "\PCNumbersMain.txt")
            writerMain.Write(My.Settings.PCNum & vbTab & My.Settings.CompanyNum & vbTab &
            My.Settings.LocaleNum & vbTab & My.Settings.AssetNum)
            writerMain.Close()

        End If

        'Takes data from specific files

        If File.Exists(applicationFile & "\PCNumbersMain.txt") = True Then
            'Opens a reader on the main PC numbers file
            Dim reader As New StreamReader(applicationFile & "\PCNumbersMain.txt")
            Dim readerstring As String = reader.ReadLine()

            'Splits files at the TAB between system variables so we can get each variable into the text boxes as separate entities.
            'An empty file, or a line of fewer than four, leaves the settings as they are.
            If readerstring IsNot Nothing AndAlso readerstring.Split(vbTab).Length >= 4 Then
                My.Settings.PCNum = readerstring.Split(vbTab)(0)
                My.Settings.CompanyNum = readerstring.Split(vbTab)(1)
                My.Settings.LocaleNum = readerstring.Split(vbTab)(2)
                My.Settings.AssetNum = readerstring.Split(vbTab)(3)
                My.Settings.Save()
            End If

            'Closing the Stream keeps errors from arising when the software tries to edit one of the open files.
            reader.Close()
        End If

        If AutoUpdater() = False Then
            Label1.Text = "Copyright" & Chr(169) & " ALRIRO " & DateTime.Today.Year.ToString()
            Label3.Text = "Version: " & Application.ProductVersion.Substring(0, 5)


            'disables the text boxes if the config has already been completed this acts as a security measure for the program.
            PCnumText.Enabled = False
            PCnumText.Text = My.Settings.PCNum
            CompanyNum.Enabled = False
            CompanyNum.Text = My.Settings.CompanyNum
            LocaleNum.Enabled = False
            LocaleNum.Text = My.Settings.LocaleNum
            AssetNum.Enabled = False
            AssetNum.Text = My.Settings.AssetNum
        End If


    End Sub

    Private Sub LogoBox_Click(sender As Object, e As EventArgs) Handles LogoBox.Click
        'Opens the company website so the logo is click accessable
        Process.Start("http://www.alriro.example")
    End Sub

    'Allows hover tooltip for help information
    Private Sub HelpHover(sender As Object, e As EventArgs) Handles Label5.MouseHover
        Dim helpTip As New ToolTip() With {
            .ToolTipTitle = "What's this?",
            .UseFading = True,
            .UseAnimation = True,
            .IsBalloon = True,
            .ShowAlways = True,
            .AutoPopDelay = 20000,
            .InitialDelay = 250
            }
        'Builds the help hover tooltip
        helpTip.SetToolTip(Label5, Chr(149) & " Your PC Number is located on the" & vbNewLine &
                          " ALRIRO sticker on your computer." & vbNewLine & vbNewLine &
                          Chr(149) & " Please contact ALRIRO Support for your " & vbNewLine &
                          "customer, locale, or asset number" & vbNewLine & "if it is not already indicated.")
    End Sub

    Public Function AutoUpdater() As Boolean
        Dim destfile As String = "version.txt"

        'URL's for Server Information
        Dim VersionURI As String = "http://www.alriro.example/downloads/PCInfoVersion.html"
        Downuri = "http://www.alriro.example/downloads/PCInfoUpdate.exe"
        Downtburi = "http://www.alriro.example/downloads/PCInfoTBUpdate.exe"
        'Creates the updater request
        Dim request As System.Net.HttpWebRequest =
               System.Net.HttpWebRequest.Create(VersionURI)

        Dim response As System.Net.HttpWebResponse
        Try
            response = request.GetResponse
        Catch ex As WebException
            'Without the update server the program starts as it is
            Return False
        End Try
        Dim sr As System.IO.Stream = response.GetResponseStream

        Dim readbuffer As Byte() = New Byte(100000) {}

        Dim buffremaining As Integer = readbuffer.Length

        Dim bytesread As Integer = 0
        Dim read As Integer

        While buffremaining > 0
            read = sr.Read(readbuffer, bytesread, buffremaining)

            If read = 0 Then
                Exit While
            End If

            bytesread = bytesread + read
            buffremaining = buffremaining - read
        End While

        Dim fs As IO.FileStream = New IO.FileStream(destfile, IO.FileMode.OpenOrCreate, IO.FileAccess.Write)
        fs.Write(readbuffer, 0, bytesread)
        sr.Close()
        fs.Close()

        'Reads the stream from the request
        Dim readStream As StreamReader = New StreamReader(destfile)
        Dim NewVersion As New Version(readStream.ReadToEnd.Trim())
        readStream.Close()
        'Starts updates if the version reads older.
        If NewVersion > New Version(Application.ProductVersion) Then
            MsgBox("An Update is required to use PC Info and will begin shortly, the application must be restarted once update is complete.", MsgBoxStyle.Exclamation, "Update")
            Thread.Sleep(3000)
            'updates files, in place of the .old files of an earlier update
            File.Delete(appPath + "\PCInfoTaskBar.exe.old")
            File.Delete(appPath + "\ALRIRO PC Info.exe.old")
            My.Computer.FileSystem.RenameFile(appPath + "\PCInfoTaskBar.exe",
                                              "PCInfoTaskBar.exe.old")

            My.Computer.FileSystem.RenameFile(appPath + "\ALRIRO PC Info.exe",
                                  "ALRIRO PC Info.exe.old")


            My.Computer.Network.DownloadFile(Downtburi, appPath +
                 "\PCInfoTaskBar.exe")
            My.Computer.Network.DownloadFile(Downuri, appPath +
                 "\ALRIRO PC Info.exe", "", "", True, 500, True)
            MsgBox("The Update completed successfully! Please restart the application.", MsgBoxStyle.Information, "Update")
            End
        Else
            AutoUpdater = False
        End If
    End Function

    Private Sub Main_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    Public Function clearMem()
        FlushMemory()
    End Function

End Class
