<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Advanced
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Advanced))
        Me.TaskMgrButton = New System.Windows.Forms.Button()
        Me.EventViewButton = New System.Windows.Forms.Button()
        Me.MsInfoButton = New System.Windows.Forms.Button()
        Me.RegEditButton = New System.Windows.Forms.Button()
        Me.MMCButton = New System.Windows.Forms.Button()
        Me.ALRIROSave = New System.Windows.Forms.Button()
        Me.QRCodeButton = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmdButton = New System.Windows.Forms.Button()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TaskMgrButton
        '
        Me.TaskMgrButton.BackColor = System.Drawing.Color.Firebrick
        Me.TaskMgrButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TaskMgrButton.Font = New System.Drawing.Font("Britannic Bold", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TaskMgrButton.ForeColor = System.Drawing.Color.White
        Me.TaskMgrButton.Location = New System.Drawing.Point(6, 45)
        Me.TaskMgrButton.Name = "TaskMgrButton"
        Me.TaskMgrButton.Size = New System.Drawing.Size(161, 30)
        Me.TaskMgrButton.TabIndex = 2
        Me.TaskMgrButton.Text = "Task Manager"
        Me.TaskMgrButton.UseVisualStyleBackColor = False
        '
        'EventViewButton
        '
        Me.EventViewButton.BackColor = System.Drawing.Color.Firebrick
        Me.EventViewButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EventViewButton.Font = New System.Drawing.Font("Britannic Bold", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventViewButton.ForeColor = System.Drawing.Color.White
        Me.EventViewButton.Location = New System.Drawing.Point(6, 114)
        Me.EventViewButton.Name = "EventViewButton"
        Me.EventViewButton.Size = New System.Drawing.Size(161, 27)
        Me.EventViewButton.TabIndex = 4
        Me.EventViewButton.Text = "Event Viewer"
        Me.EventViewButton.UseVisualStyleBackColor = False
        '
        'MsInfoButton
        '
        Me.MsInfoButton.BackColor = System.Drawing.Color.Firebrick
        Me.MsInfoButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MsInfoButton.Font = New System.Drawing.Font("Britannic Bold", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MsInfoButton.ForeColor = System.Drawing.Color.White
        Me.MsInfoButton.Location = New System.Drawing.Point(6, 147)
        Me.MsInfoButton.Name = "MsInfoButton"
        Me.MsInfoButton.Size = New System.Drawing.Size(161, 27)
        Me.MsInfoButton.TabIndex = 5
        Me.MsInfoButton.Text = "MSInfo 32"
        Me.MsInfoButton.UseVisualStyleBackColor = False
        '
        'RegEditButton
        '
        Me.RegEditButton.BackColor = System.Drawing.Color.Firebrick
        Me.RegEditButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RegEditButton.Font = New System.Drawing.Font("Britannic Bold", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegEditButton.ForeColor = System.Drawing.Color.White
        Me.RegEditButton.Location = New System.Drawing.Point(6, 180)
        Me.RegEditButton.Name = "RegEditButton"
        Me.RegEditButton.Size = New System.Drawing.Size(161, 27)
        Me.RegEditButton.TabIndex = 6
        Me.RegEditButton.Text = "RegEdit"
        Me.RegEditButton.UseVisualStyleBackColor = False
        '
        'MMCButton
        '
        Me.MMCButton.BackColor = System.Drawing.Color.Firebrick
        Me.MMCButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MMCButton.Font = New System.Drawing.Font("Britannic Bold", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MMCButton.ForeColor = System.Drawing.Color.White
        Me.MMCButton.Location = New System.Drawing.Point(6, 213)
        Me.MMCButton.Name = "MMCButton"
        Me.MMCButton.Size = New System.Drawing.Size(161, 27)
        Me.MMCButton.TabIndex = 7
        Me.MMCButton.Text = "MMC"
        Me.MMCButton.UseVisualStyleBackColor = False
        '
        'ALRIROSave
        '
        Me.ALRIROSave.BackColor = System.Drawing.Color.Firebrick
        Me.ALRIROSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ALRIROSave.Font = New System.Drawing.Font("Britannic Bold", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ALRIROSave.ForeColor = System.Drawing.Color.White
        Me.ALRIROSave.Location = New System.Drawing.Point(6, 9)
        Me.ALRIROSave.Name = "ALRIROSave"
        Me.ALRIROSave.Size = New System.Drawing.Size(161, 30)
        Me.ALRIROSave.TabIndex = 1
        Me.ALRIROSave.Text = "Save ALRIRO Text"
        Me.ALRIROSave.UseVisualStyleBackColor = False
        '
        'QRCodeButton
        '
        Me.QRCodeButton.BackColor = System.Drawing.Color.Firebrick
        Me.QRCodeButton.Enabled = False
        Me.QRCodeButton.Font = New System.Drawing.Font("Britannic Bold", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QRCodeButton.ForeColor = System.Drawing.Color.White
        Me.QRCodeButton.Location = New System.Drawing.Point(6, 255)
        Me.QRCodeButton.Name = "QRCodeButton"
        Me.QRCodeButton.Size = New System.Drawing.Size(161, 30)
        Me.QRCodeButton.TabIndex = 7
        Me.QRCodeButton.Text = "Generate QR Code"
        Me.QRCodeButton.UseVisualStyleBackColor = False
        Me.QRCodeButton.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Desktop
        Me.Label2.Font = New System.Drawing.Font("Britannic Bold", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Window
        Me.Label2.Location = New System.Drawing.Point(-36, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(266, 55)
        Me.Label2.TabIndex = 71
        Me.Label2.Text = "Advanced"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CmdButton
        '
        Me.CmdButton.BackColor = System.Drawing.Color.Firebrick
        Me.CmdButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdButton.Font = New System.Drawing.Font("Britannic Bold", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdButton.ForeColor = System.Drawing.Color.White
        Me.CmdButton.Location = New System.Drawing.Point(6, 81)
        Me.CmdButton.Name = "CmdButton"
        Me.CmdButton.Size = New System.Drawing.Size(161, 27)
        Me.CmdButton.TabIndex = 3
        Me.CmdButton.Text = "CMD"
        Me.CmdButton.UseVisualStyleBackColor = False
        '
        'ResetButton
        '
        Me.ResetButton.BackColor = System.Drawing.Color.Firebrick
        Me.ResetButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetButton.Font = New System.Drawing.Font("Britannic Bold", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetButton.ForeColor = System.Drawing.Color.White
        Me.ResetButton.Location = New System.Drawing.Point(6, 246)
        Me.ResetButton.Name = "ResetButton"
        Me.ResetButton.Size = New System.Drawing.Size(161, 27)
        Me.ResetButton.TabIndex = 8
        Me.ResetButton.Text = "Reset PC Info"
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.ALRIROSave)
        Me.GroupBox1.Controls.Add(Me.CmdButton)
        Me.GroupBox1.Controls.Add(Me.ResetButton)
        Me.GroupBox1.Controls.Add(Me.TaskMgrButton)
        Me.GroupBox1.Controls.Add(Me.EventViewButton)
        Me.GroupBox1.Controls.Add(Me.MsInfoButton)
        Me.GroupBox1.Controls.Add(Me.MMCButton)
        Me.GroupBox1.Controls.Add(Me.RegEditButton)
        Me.GroupBox1.Controls.Add(Me.QRCodeButton)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 58)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(173, 281)
        Me.GroupBox1.TabIndex = 72
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Location = New System.Drawing.Point(-4, 58)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 100)
        Me.GroupBox2.TabIndex = 73
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Firebrick
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.Font = New System.Drawing.Font("Britannic Bold", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(6, 55)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(178, 30)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Disable on startup"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Firebrick
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Font = New System.Drawing.Font("Britannic Bold", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(6, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(178, 30)
        Me.Button1.TabIndex = 9
        Me.Button1.TabStop = False
        Me.Button1.Text = "Enable on startup"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Advanced
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(186, 341)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Advanced"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Advanced"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TaskMgrButton As Button
    Friend WithEvents EventViewButton As Button
    Friend WithEvents MsInfoButton As Button
    Friend WithEvents RegEditButton As Button
    Friend WithEvents MMCButton As Button
    Friend WithEvents ALRIROSave As Button
    Friend WithEvents QRCodeButton As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents CmdButton As Button
    Friend WithEvents ResetButton As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
End Class
