' Shows a tree of system-information categories and, when a node is selected, fills the
' SelectedText box with that category's report. Most reports come from methods on a Main instance
' created along with this form. The BIOS summary is read from the registry once, when the fields
' initialize. Option Compare Text makes the node-name cases below match regardless of letter case.
Option Compare Text
Public Class Details
    Private Mainform As New Main

    ''' <summary>
    ''' A value that is absent comes back as Nothing, and &amp; treats Nothing as an empty string,
    ''' so otherInfo then shows a blank after the equals sign.
    ''' </summary>
    Private SysMan As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\HARDWARE\DESCRIPTION\System\BIOS", "SystemManufacturer", Nothing)
    Private BiosVendor As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\HARDWARE\DESCRIPTION\System\BIOS", "BiosVendor", Nothing)
    Private MoboMan As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\HARDWARE\DESCRIPTION\System\BIOS", "baseboardManufacturer", Nothing)
    Private MoboName As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\HARDWARE\DESCRIPTION\System\BIOS", "baseboardproduct", Nothing)
    ''' <summary>
    ''' Field initializers run in order, so the four registry values above are already read when
    ''' this text is built.
    ''' </summary>
    Private otherInfo As String = "System Manufacturer  = " & SysMan & vbNewLine & "Bios Vendor          = " & BiosVendor & vbNewLine & "Mobo Manufacturer    = " & MoboMan & vbNewLine & "Mobo Name            = " & MoboName

    Private Sub Details_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the label text changes; the node's Name, which the selection handler matches on,
        ' stays the same.
        Me.SystemInfoTree.TopNode.Text = Environment.MachineName
    End Sub

    Private Sub SystemInfoTree_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles SystemInfoTree.AfterSelect
        Select Case SystemInfoTree.SelectedNode.Name
            Case "OsInfoNode"
                SelectedText.ScrollToCaret()
                SelectedText.Text = Mainform.WinInfo()
            Case "ProcessorNode"
                SelectedText.ScrollToCaret()
                SelectedText.Text = Mainform.CpuInfo()
            Case "RAMNode"
                SelectedText.ScrollToCaret()
                SelectedText.Text = Mainform.RamInfo()
            Case "driveNode"
                SelectedText.ScrollToCaret()
                SelectedText.Text = Mainform.DriveStuff()
            Case "networkNode"
                SelectedText.ScrollToCaret()
                SelectedText.Text = Mainform.NetworkStuff()
            Case "otherNode"
                SelectedText.ScrollToCaret()
                ' Reuses the text built at construction rather than reading the registry again.
                SelectedText.Text = otherInfo
            Case "InstalledSoftwareNode"
                SelectedText.ScrollToCaret()
                SelectedText.Text = Mainform.InstalledApp()
            Case "ServicesNode"
                SelectedText.ScrollToCaret()
                SelectedText.Text = Mainform.NTServ()
        End Select
    End Sub
End Class
