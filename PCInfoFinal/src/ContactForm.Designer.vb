<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ContactForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ContactForm))
        Me.SendEmail = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.supportBox = New System.Windows.Forms.GroupBox()
        Me.phoneBox = New System.Windows.Forms.MaskedTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.extBox = New System.Windows.Forms.RichTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Problem = New System.Windows.Forms.RichTextBox()
        Me.emailBox = New System.Windows.Forms.RichTextBox()
        Me.problemLabel = New System.Windows.Forms.Label()
        Me.phoneLabel = New System.Windows.Forms.Label()
        Me.emailLabel = New System.Windows.Forms.Label()
        Me.nameBox = New System.Windows.Forms.RichTextBox()
        Me.nameLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.supportBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'SendEmail
        '
        Me.SendEmail.BackColor = System.Drawing.Color.Firebrick
        Me.SendEmail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SendEmail.Font = New System.Drawing.Font("Britannic Bold", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SendEmail.ForeColor = System.Drawing.SystemColors.Window
        Me.SendEmail.Location = New System.Drawing.Point(150, 438)
        Me.SendEmail.Name = "SendEmail"
        Me.SendEmail.Size = New System.Drawing.Size(139, 56)
        Me.SendEmail.TabIndex = 63
        Me.SendEmail.Text = "Send Support Request"
        Me.SendEmail.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Desktop
        Me.Label2.Font = New System.Drawing.Font("Britannic Bold", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Window
        Me.Label2.Location = New System.Drawing.Point(0, -1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(476, 74)
        Me.Label2.TabIndex = 70
        Me.Label2.Text = "      Contact Support"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Desktop
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Image = My.Resources.Resources.Doge
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(49, 46)
        Me.PictureBox1.TabIndex = 72
        Me.PictureBox1.TabStop = False
        '
        'supportBox
        '
        Me.supportBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.supportBox.Controls.Add(Me.phoneBox)
        Me.supportBox.Controls.Add(Me.Label8)
        Me.supportBox.Controls.Add(Me.extBox)
        Me.supportBox.Controls.Add(Me.Label7)
        Me.supportBox.Controls.Add(Me.Problem)
        Me.supportBox.Controls.Add(Me.emailBox)
        Me.supportBox.Controls.Add(Me.problemLabel)
        Me.supportBox.Controls.Add(Me.phoneLabel)
        Me.supportBox.Controls.Add(Me.emailLabel)
        Me.supportBox.Controls.Add(Me.nameBox)
        Me.supportBox.Controls.Add(Me.nameLabel)
        Me.supportBox.Controls.Add(Me.Label1)
        Me.supportBox.Controls.Add(Me.SendEmail)
        Me.supportBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.supportBox.Location = New System.Drawing.Point(-9, 58)
        Me.supportBox.Name = "supportBox"
        Me.supportBox.Size = New System.Drawing.Size(435, 510)
        Me.supportBox.TabIndex = 73
        Me.supportBox.TabStop = False
        '
        'phoneBox
        '
        Me.phoneBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.phoneBox.Location = New System.Drawing.Point(124, 249)
        Me.phoneBox.Name = "phoneBox"
        Me.phoneBox.Size = New System.Drawing.Size(130, 24)
        Me.phoneBox.TabIndex = 71
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Britannic Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label8.Location = New System.Drawing.Point(177, 407)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(203, 23)
        Me.Label8.TabIndex = 75
        Me.Label8.Text = "Fields marked with * are required"
        '
        'extBox
        '
        Me.extBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.extBox.Location = New System.Drawing.Point(304, 249)
        Me.extBox.Name = "extBox"
        Me.extBox.Size = New System.Drawing.Size(76, 23)
        Me.extBox.TabIndex = 72
        Me.extBox.Text = ""
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Britannic Bold", 15.25!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label7.Location = New System.Drawing.Point(260, 249)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 23)
        Me.Label7.TabIndex = 73
        Me.Label7.Text = "Ext"
        '
        'Problem
        '
        Me.Problem.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.Problem.Location = New System.Drawing.Point(124, 288)
        Me.Problem.Name = "Problem"
        Me.Problem.Size = New System.Drawing.Size(256, 116)
        Me.Problem.TabIndex = 73
        Me.Problem.Text = ""
        '
        'emailBox
        '
        Me.emailBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.emailBox.Location = New System.Drawing.Point(124, 212)
        Me.emailBox.Name = "emailBox"
        Me.emailBox.Size = New System.Drawing.Size(256, 23)
        Me.emailBox.TabIndex = 70
        Me.emailBox.Text = ""
        '
        'problemLabel
        '
        Me.problemLabel.AutoSize = True
        Me.problemLabel.BackColor = System.Drawing.Color.Transparent
        Me.problemLabel.Font = New System.Drawing.Font("Britannic Bold", 15.25!)
        Me.problemLabel.ForeColor = System.Drawing.Color.White
        Me.problemLabel.Location = New System.Drawing.Point(17, 288)
        Me.problemLabel.Name = "problemLabel"
        Me.problemLabel.Size = New System.Drawing.Size(96, 23)
        Me.problemLabel.TabIndex = 69
        Me.problemLabel.Text = "Problem*"
        '
        'phoneLabel
        '
        Me.phoneLabel.AutoSize = True
        Me.phoneLabel.Font = New System.Drawing.Font("Britannic Bold", 15.25!)
        Me.phoneLabel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.phoneLabel.Location = New System.Drawing.Point(17, 249)
        Me.phoneLabel.Name = "phoneLabel"
        Me.phoneLabel.Size = New System.Drawing.Size(77, 23)
        Me.phoneLabel.TabIndex = 68
        Me.phoneLabel.Text = "Phone*"
        '
        'emailLabel
        '
        Me.emailLabel.AutoSize = True
        Me.emailLabel.Font = New System.Drawing.Font("Britannic Bold", 15.25!)
        Me.emailLabel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.emailLabel.Location = New System.Drawing.Point(17, 212)
        Me.emailLabel.Name = "emailLabel"
        Me.emailLabel.Size = New System.Drawing.Size(70, 23)
        Me.emailLabel.TabIndex = 67
        Me.emailLabel.Text = "Email*"
        '
        'nameBox
        '
        Me.nameBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nameBox.Location = New System.Drawing.Point(124, 173)
        Me.nameBox.Name = "nameBox"
        Me.nameBox.Size = New System.Drawing.Size(256, 23)
        Me.nameBox.TabIndex = 66
        Me.nameBox.Text = ""
        '
        'nameLabel
        '
        Me.nameLabel.AutoSize = True
        Me.nameLabel.Font = New System.Drawing.Font("Britannic Bold", 15.25!)
        Me.nameLabel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.nameLabel.Location = New System.Drawing.Point(17, 173)
        Me.nameLabel.Name = "nameLabel"
        Me.nameLabel.Size = New System.Drawing.Size(70, 23)
        Me.nameLabel.TabIndex = 65
        Me.nameLabel.Text = "Name*"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Britannic Bold", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label1.Location = New System.Drawing.Point(17, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(329, 115)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "Phone: (555)555-0100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Mon-Thurs: 8 a.m to 5 p.m" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Fri: 8 a.m to 4 p.m" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sat and Sun: Closed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Emergency Support Available 24/7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ContactForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ClientSize = New System.Drawing.Size(421, 564)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.supportBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ContactForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ContactForm"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.supportBox.ResumeLayout(False)
        Me.supportBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SendEmail As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents supportBox As GroupBox
    Friend WithEvents nameLabel As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents nameBox As RichTextBox
    Friend WithEvents extBox As RichTextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Problem As RichTextBox
    Friend WithEvents emailBox As RichTextBox
    Friend WithEvents problemLabel As Label
    Friend WithEvents phoneLabel As Label
    Friend WithEvents emailLabel As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents phoneBox As MaskedTextBox
End Class
