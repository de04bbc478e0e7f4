<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Details
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim OSinfo As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Operating System")
        Dim CPUinfo As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Processor")
        Dim RAMinfo As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Memory")
        Dim driveinfo As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Drives")
        Dim networkinfo As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Network")
        Dim otherinfo As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Other")
        Dim sysinfo As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("System Information", New System.Windows.Forms.TreeNode() {OSinfo, CPUinfo, RAMinfo, driveinfo, networkinfo, otherinfo})
        Dim instSoft As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Installed Software")
        Dim sysservice As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Windows Services")
        Dim sysinfo2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("", New System.Windows.Forms.TreeNode() {sysinfo, instSoft, sysservice})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Details))
        Me.SystemInfoTree = New System.Windows.Forms.TreeView()
        Me.SelectedText = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'SystemInfoTree
        '
        Me.SystemInfoTree.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SystemInfoTree.Location = New System.Drawing.Point(0, 0)
        Me.SystemInfoTree.Name = "SystemInfoTree"
        OSinfo.Name = "OSInfoNode"
        OSinfo.Text = "Operating System"
        CPUinfo.Name = "ProcessorNode"
        CPUinfo.Text = "Processor"
        RAMinfo.Name = "RAMNode"
        RAMinfo.Text = "Memory"
        driveinfo.Name = "driveNode"
        driveinfo.Text = "Drives"
        networkinfo.Name = "networkNode"
        networkinfo.Text = "Network"
        otherinfo.Name = "otherNode"
        otherinfo.Text = "Other"
        sysinfo.Checked = True
        sysinfo.Name = "SystemInfoTop"
        sysinfo.Text = "System Information"
        instSoft.Name = "InstalledSoftwareNode"
        instSoft.Text = "Installed Software"
        sysservice.Name = "ServicesNode"
        sysservice.Text = "Windows Services"
        sysinfo2.Checked = True
        sysinfo2.Name = "SystemInfoNode"
        sysinfo2.Text = ""
        Me.SystemInfoTree.Nodes.AddRange(New System.Windows.Forms.TreeNode() {sysinfo2})
        Me.SystemInfoTree.Size = New System.Drawing.Size(410, 358)
        Me.SystemInfoTree.TabIndex = 10
        '
        'SelectedText
        '
        Me.SelectedText.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectedText.Location = New System.Drawing.Point(416, 0)
        Me.SelectedText.Name = "SelectedText"
        Me.SelectedText.Size = New System.Drawing.Size(586, 358)
        Me.SelectedText.TabIndex = 11
        Me.SelectedText.Text = ""
        '
        'Details
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1002, 361)
        Me.Controls.Add(Me.SelectedText)
        Me.Controls.Add(Me.SystemInfoTree)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Details"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quick View"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SystemInfoTree As TreeView
    Friend WithEvents SelectedText As RichTextBox
End Class
