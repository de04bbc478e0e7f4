<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.AssetNum = New System.Windows.Forms.TextBox()
        Me.LocaleNum = New System.Windows.Forms.TextBox()
        Me.CompanyNum = New System.Windows.Forms.TextBox()
        Me.PCnumText = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.SvrSend = New System.Windows.Forms.Button()
        Me.AdvancedButton = New System.Windows.Forms.Button()
        Me.DetailsButton = New System.Windows.Forms.Button()
        Me.ContactButton = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.EditConfigButton = New System.Windows.Forms.Button()
        Me.SaveChangesButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonsBox = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LogoBox = New System.Windows.Forms.PictureBox()
        Me.PCInfoIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.ButtonsBox.SuspendLayout()
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AssetNum
        '
        Me.AssetNum.Location = New System.Drawing.Point(107, 95)
        Me.AssetNum.Name = "AssetNum"
        Me.AssetNum.Size = New System.Drawing.Size(77, 22)
        Me.AssetNum.TabIndex = 56
        '
        'LocaleNum
        '
        Me.LocaleNum.Location = New System.Drawing.Point(107, 69)
        Me.LocaleNum.Name = "LocaleNum"
        Me.LocaleNum.Size = New System.Drawing.Size(77, 22)
        Me.LocaleNum.TabIndex = 55
        '
        'CompanyNum
        '
        Me.CompanyNum.Location = New System.Drawing.Point(107, 43)
        Me.CompanyNum.Name = "CompanyNum"
        Me.CompanyNum.Size = New System.Drawing.Size(77, 22)
        Me.CompanyNum.TabIndex = 54
        '
        'PCnumText
        '
        Me.PCnumText.Location = New System.Drawing.Point(107, 17)
        Me.PCnumText.Name = "PCnumText"
        Me.PCnumText.Size = New System.Drawing.Size(77, 22)
        Me.PCnumText.TabIndex = 53
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Britannic Bold", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(6, 45)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(90, 19)
        Me.Label13.TabIndex = 52
        Me.Label13.Text = "Company#"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Britannic Bold", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 71)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 19)
        Me.Label12.TabIndex = 51
        Me.Label12.Text = "Locale"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Britannic Bold", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 97)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 19)
        Me.Label11.TabIndex = 50
        Me.Label11.Text = "Asset#"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Britannic Bold", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 19)
        Me.Label10.TabIndex = 49
        Me.Label10.Text = "PC Number"
        '
        'SvrSend
        '
        Me.SvrSend.BackColor = System.Drawing.Color.Firebrick
        Me.SvrSend.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SvrSend.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SvrSend.Font = New System.Drawing.Font("Britannic Bold", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SvrSend.ForeColor = System.Drawing.SystemColors.Window
        Me.SvrSend.Location = New System.Drawing.Point(135, 148)
        Me.SvrSend.Name = "SvrSend"
        Me.SvrSend.Size = New System.Drawing.Size(144, 42)
        Me.SvrSend.TabIndex = 48
        Me.SvrSend.Text = "Send To Server"
        Me.SvrSend.UseVisualStyleBackColor = False
        '
        'AdvancedButton
        '
        Me.AdvancedButton.BackColor = System.Drawing.Color.Firebrick
        Me.AdvancedButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AdvancedButton.Font = New System.Drawing.Font("Britannic Bold", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdvancedButton.ForeColor = System.Drawing.SystemColors.Window
        Me.AdvancedButton.Location = New System.Drawing.Point(12, 75)
        Me.AdvancedButton.Name = "AdvancedButton"
        Me.AdvancedButton.Size = New System.Drawing.Size(102, 31)
        Me.AdvancedButton.TabIndex = 60
        Me.AdvancedButton.Text = "Advanced"
        Me.AdvancedButton.UseVisualStyleBackColor = False
        '
        'DetailsButton
        '
        Me.DetailsButton.BackColor = System.Drawing.Color.Firebrick
        Me.DetailsButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DetailsButton.Font = New System.Drawing.Font("Britannic Bold", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailsButton.ForeColor = System.Drawing.SystemColors.Window
        Me.DetailsButton.Location = New System.Drawing.Point(12, 112)
        Me.DetailsButton.Name = "DetailsButton"
        Me.DetailsButton.Size = New System.Drawing.Size(102, 30)
        Me.DetailsButton.TabIndex = 61
        Me.DetailsButton.Text = "Details"
        Me.DetailsButton.UseVisualStyleBackColor = False
        '
        'ContactButton
        '
        Me.ContactButton.BackColor = System.Drawing.Color.Firebrick
        Me.ContactButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ContactButton.Font = New System.Drawing.Font("Britannic Bold", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactButton.ForeColor = System.Drawing.SystemColors.Window
        Me.ContactButton.Location = New System.Drawing.Point(12, 148)
        Me.ContactButton.Name = "ContactButton"
        Me.ContactButton.Size = New System.Drawing.Size(102, 56)
        Me.ContactButton.TabIndex = 62
        Me.ContactButton.Text = "Contact Support"
        Me.ContactButton.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.AssetNum)
        Me.GroupBox1.Controls.Add(Me.PCnumText)
        Me.GroupBox1.Controls.Add(Me.LocaleNum)
        Me.GroupBox1.Controls.Add(Me.CompanyNum)
        Me.GroupBox1.Font = New System.Drawing.Font("Britannic Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(399, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(190, 138)
        Me.GroupBox1.TabIndex = 63
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ALRIRO Machine Configuration"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Help
        Me.Label5.Font = New System.Drawing.Font("Britannic Bold", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(113, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 14)
        Me.Label5.TabIndex = 57
        Me.Label5.Text = "What's this?"
        '
        'EditConfigButton
        '
        Me.EditConfigButton.BackColor = System.Drawing.Color.Firebrick
        Me.EditConfigButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EditConfigButton.Font = New System.Drawing.Font("Britannic Bold", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditConfigButton.ForeColor = System.Drawing.SystemColors.Window
        Me.EditConfigButton.Location = New System.Drawing.Point(135, 75)
        Me.EditConfigButton.Name = "EditConfigButton"
        Me.EditConfigButton.Size = New System.Drawing.Size(144, 31)
        Me.EditConfigButton.TabIndex = 64
        Me.EditConfigButton.Text = "Edit Config."
        Me.EditConfigButton.UseVisualStyleBackColor = False
        '
        'SaveChangesButton
        '
        Me.SaveChangesButton.BackColor = System.Drawing.Color.Firebrick
        Me.SaveChangesButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveChangesButton.Font = New System.Drawing.Font("Britannic Bold", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveChangesButton.ForeColor = System.Drawing.SystemColors.Window
        Me.SaveChangesButton.Location = New System.Drawing.Point(135, 112)
        Me.SaveChangesButton.Name = "SaveChangesButton"
        Me.SaveChangesButton.Size = New System.Drawing.Size(144, 30)
        Me.SaveChangesButton.TabIndex = 65
        Me.SaveChangesButton.Text = "Save Changes"
        Me.SaveChangesButton.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Britannic Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(399, 142)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 14)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "Label1"
        '
        'ButtonsBox
        '
        Me.ButtonsBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ButtonsBox.Controls.Add(Me.AdvancedButton)
        Me.ButtonsBox.Controls.Add(Me.SvrSend)
        Me.ButtonsBox.Controls.Add(Me.EditConfigButton)
        Me.ButtonsBox.Controls.Add(Me.ContactButton)
        Me.ButtonsBox.Controls.Add(Me.DetailsButton)
        Me.ButtonsBox.Controls.Add(Me.SaveChangesButton)
        Me.ButtonsBox.Location = New System.Drawing.Point(97, -20)
        Me.ButtonsBox.Name = "ButtonsBox"
        Me.ButtonsBox.Size = New System.Drawing.Size(296, 242)
        Me.ButtonsBox.TabIndex = 68
        Me.ButtonsBox.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Desktop
        Me.Label2.Font = New System.Drawing.Font("Britannic Bold", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Window
        Me.Label2.Location = New System.Drawing.Point(-6, -1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(398, 49)
        Me.Label2.TabIndex = 69
        Me.Label2.Text = "ALRIRO Support Menu"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Britannic Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(399, 156)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 14)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "Label3"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Britannic Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(399, 170)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 14)
        Me.Label4.TabIndex = 71
        Me.Label4.Text = "Waiting..."
        '
        'LogoBox
        '
        Me.LogoBox.BackColor = System.Drawing.SystemColors.Control
        Me.LogoBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LogoBox.Image = My.Resources.Resources.toplogo
        Me.LogoBox.InitialImage = Nothing
        Me.LogoBox.Location = New System.Drawing.Point(-3, 44)
        Me.LogoBox.Name = "LogoBox"
        Me.LogoBox.Size = New System.Drawing.Size(106, 146)
        Me.LogoBox.TabIndex = 67
        Me.LogoBox.TabStop = False
        '
        'PCInfoIcon
        '
        Me.PCInfoIcon.Icon = CType(resources.GetObject("PCInfoIcon.Icon"), System.Drawing.Icon)
        Me.PCInfoIcon.Text = "ALRIRO PC Info"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(603, 190)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ButtonsBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LogoBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ALRIRO PC Info"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ButtonsBox.ResumeLayout(False)
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AssetNum As System.Windows.Forms.TextBox
    Friend WithEvents LocaleNum As System.Windows.Forms.TextBox
    Friend WithEvents CompanyNum As System.Windows.Forms.TextBox
    Friend WithEvents PCnumText As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents SvrSend As System.Windows.Forms.Button
    Friend WithEvents AdvancedButton As System.Windows.Forms.Button
    Friend WithEvents DetailsButton As System.Windows.Forms.Button
    Friend WithEvents ContactButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents EditConfigButton As System.Windows.Forms.Button
    Friend WithEvents SaveChangesButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LogoBox As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonsBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PCInfoIcon As System.Windows.Forms.NotifyIcon

End Class
