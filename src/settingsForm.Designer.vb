<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class settingsForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RBVNC = New System.Windows.Forms.RadioButton()
        Me.RBRDP = New System.Windows.Forms.RadioButton()
        Me.RBPYes = New System.Windows.Forms.RadioButton()
        Me.RBPno = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TB_inetgroup = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.PNLUser = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.RBlogonNo = New System.Windows.Forms.RadioButton()
        Me.RBlogonYes = New System.Windows.Forms.RadioButton()
        Me.TB_domcont = New System.Windows.Forms.TextBox()
        Me.PNLdomain = New System.Windows.Forms.Panel()
        Me.TB_domain = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.PNLUser.SuspendLayout()
        Me.PNLdomain.SuspendLayout()
        Me.SuspendLayout()
        '
        'RBVNC
        '
        Me.RBVNC.AutoCheck = False
        Me.RBVNC.AutoSize = True
        Me.RBVNC.Location = New System.Drawing.Point(151, 192)
        Me.RBVNC.Name = "RBVNC"
        Me.RBVNC.Size = New System.Drawing.Size(47, 17)
        Me.RBVNC.TabIndex = 6
        Me.RBVNC.TabStop = True
        Me.RBVNC.Text = "VNC"
        Me.RBVNC.UseVisualStyleBackColor = True
        '
        'RBRDP
        '
        Me.RBRDP.AutoCheck = False
        Me.RBRDP.AutoSize = True
        Me.RBRDP.Location = New System.Drawing.Point(19, 192)
        Me.RBRDP.Name = "RBRDP"
        Me.RBRDP.Size = New System.Drawing.Size(48, 17)
        Me.RBRDP.TabIndex = 5
        Me.RBRDP.TabStop = True
        Me.RBRDP.Text = "RDP"
        Me.RBRDP.UseVisualStyleBackColor = True
        '
        'RBPYes
        '
        Me.RBPYes.AutoCheck = False
        Me.RBPYes.AutoSize = True
        Me.RBPYes.Location = New System.Drawing.Point(19, 143)
        Me.RBPYes.Name = "RBPYes"
        Me.RBPYes.Size = New System.Drawing.Size(43, 17)
        Me.RBPYes.TabIndex = 3
        Me.RBPYes.TabStop = True
        Me.RBPYes.Text = "Yes"
        Me.RBPYes.UseVisualStyleBackColor = True
        '
        'RBPno
        '
        Me.RBPno.AutoCheck = False
        Me.RBPno.AutoSize = True
        Me.RBPno.Location = New System.Drawing.Point(151, 143)
        Me.RBPno.Name = "RBPno"
        Me.RBPno.Size = New System.Drawing.Size(39, 17)
        Me.RBPno.TabIndex = 4
        Me.RBPno.TabStop = True
        Me.RBPno.Text = "No"
        Me.RBPno.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(19, 182)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 13)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Internet Group"
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"Username", "Prompt"})
        Me.ComboBox4.Location = New System.Drawing.Point(144, 120)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(95, 21)
        Me.ComboBox4.TabIndex = 5
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(22, 159)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(103, 20)
        Me.TextBox4.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(19, 143)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Logon  Script"
        '
        'TB_inetgroup
        '
        Me.TB_inetgroup.FormattingEnabled = True
        Me.TB_inetgroup.Location = New System.Drawing.Point(22, 198)
        Me.TB_inetgroup.Name = "TB_inetgroup"
        Me.TB_inetgroup.Size = New System.Drawing.Size(103, 21)
        Me.TB_inetgroup.TabIndex = 7
        '
        'ComboBox6
        '
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(22, 242)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(103, 21)
        Me.ComboBox6.TabIndex = 8
        '
        'PNLUser
        '
        Me.PNLUser.Controls.Add(Me.ComboBox6)
        Me.PNLUser.Controls.Add(Me.Label13)
        Me.PNLUser.Controls.Add(Me.TB_inetgroup)
        Me.PNLUser.Controls.Add(Me.Label12)
        Me.PNLUser.Controls.Add(Me.ComboBox4)
        Me.PNLUser.Controls.Add(Me.TextBox4)
        Me.PNLUser.Controls.Add(Me.Label11)
        Me.PNLUser.Controls.Add(Me.TextBox3)
        Me.PNLUser.Controls.Add(Me.Label10)
        Me.PNLUser.Controls.Add(Me.ComboBox3)
        Me.PNLUser.Controls.Add(Me.Label14)
        Me.PNLUser.Controls.Add(Me.ComboBox2)
        Me.PNLUser.Controls.Add(Me.ComboBox1)
        Me.PNLUser.Controls.Add(Me.Label15)
        Me.PNLUser.Controls.Add(Me.Label16)
        Me.PNLUser.Location = New System.Drawing.Point(25, 9)
        Me.PNLUser.Name = "PNLUser"
        Me.PNLUser.Size = New System.Drawing.Size(260, 266)
        Me.PNLUser.TabIndex = 36
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(19, 225)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(107, 13)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Colour Printing Group"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(22, 120)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(103, 20)
        Me.TextBox3.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(19, 104)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(126, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Home Folder Server Path"
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(22, 80)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(103, 21)
        Me.ComboBox3.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(19, 64)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(93, 13)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Home Drive Letter"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"Surname", "Prompt"})
        Me.ComboBox2.Location = New System.Drawing.Point(144, 36)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(95, 21)
        Me.ComboBox2.TabIndex = 2
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"First Name", "Prompt"})
        Me.ComboBox1.Location = New System.Drawing.Point(22, 36)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(103, 21)
        Me.ComboBox1.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(19, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(60, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "User Name"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(4, 5)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(129, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Create New User Settings"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(210, 293)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 35
        Me.Button1.Text = "Next"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "VNC | *.exe"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(204, 193)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(29, 16)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "...."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'RBlogonNo
        '
        Me.RBlogonNo.AutoSize = True
        Me.RBlogonNo.Location = New System.Drawing.Point(151, 241)
        Me.RBlogonNo.Name = "RBlogonNo"
        Me.RBlogonNo.Size = New System.Drawing.Size(39, 17)
        Me.RBlogonNo.TabIndex = 9
        Me.RBlogonNo.TabStop = True
        Me.RBlogonNo.Text = "No"
        Me.RBlogonNo.UseVisualStyleBackColor = True
        '
        'RBlogonYes
        '
        Me.RBlogonYes.AutoSize = True
        Me.RBlogonYes.Location = New System.Drawing.Point(19, 241)
        Me.RBlogonYes.Name = "RBlogonYes"
        Me.RBlogonYes.Size = New System.Drawing.Size(43, 17)
        Me.RBlogonYes.TabIndex = 8
        Me.RBlogonYes.TabStop = True
        Me.RBlogonYes.Text = "Yes"
        Me.RBlogonYes.UseVisualStyleBackColor = True
        '
        'TB_domcont
        '
        Me.TB_domcont.Location = New System.Drawing.Point(19, 90)
        Me.TB_domcont.Name = "TB_domcont"
        Me.TB_domcont.Size = New System.Drawing.Size(100, 20)
        Me.TB_domcont.TabIndex = 2
        '
        'PNLdomain
        '
        Me.PNLdomain.Controls.Add(Me.Button2)
        Me.PNLdomain.Controls.Add(Me.RBlogonNo)
        Me.PNLdomain.Controls.Add(Me.RBlogonYes)
        Me.PNLdomain.Controls.Add(Me.RBPno)
        Me.PNLdomain.Controls.Add(Me.TB_domcont)
        Me.PNLdomain.Controls.Add(Me.RBPYes)
        Me.PNLdomain.Controls.Add(Me.RBRDP)
        Me.PNLdomain.Controls.Add(Me.TB_domain)
        Me.PNLdomain.Controls.Add(Me.RBVNC)
        Me.PNLdomain.Controls.Add(Me.Label17)
        Me.PNLdomain.Controls.Add(Me.Label18)
        Me.PNLdomain.Controls.Add(Me.Label19)
        Me.PNLdomain.Controls.Add(Me.Label20)
        Me.PNLdomain.Controls.Add(Me.Label21)
        Me.PNLdomain.Controls.Add(Me.Label22)
        Me.PNLdomain.Location = New System.Drawing.Point(25, 9)
        Me.PNLdomain.Name = "PNLdomain"
        Me.PNLdomain.Size = New System.Drawing.Size(260, 266)
        Me.PNLdomain.TabIndex = 34
        '
        'TB_domain
        '
        Me.TB_domain.Location = New System.Drawing.Point(19, 47)
        Me.TB_domain.Name = "TB_domain"
        Me.TB_domain.Size = New System.Drawing.Size(100, 20)
        Me.TB_domain.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(16, 216)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(141, 13)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "Log on screen when starting"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(16, 166)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(67, 13)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "RDP or VNC"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(16, 123)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(110, 13)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "Ping PC's when listing"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(16, 74)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(90, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Domain Controller"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(16, 30)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(74, 13)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Domain Name"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(4, 13)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(123, 13)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Active Directory Settings"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(25, 293)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 37
        Me.Button3.Text = "Back"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'settingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(303, 325)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PNLdomain)
        Me.Controls.Add(Me.PNLUser)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "settingsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Simple AD Settings"
        Me.PNLUser.ResumeLayout(False)
        Me.PNLUser.PerformLayout()
        Me.PNLdomain.ResumeLayout(False)
        Me.PNLdomain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RBVNC As System.Windows.Forms.RadioButton
    Friend WithEvents RBRDP As System.Windows.Forms.RadioButton
    Friend WithEvents RBPYes As System.Windows.Forms.RadioButton
    Friend WithEvents RBPno As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TB_inetgroup As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents PNLUser As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents RBlogonNo As System.Windows.Forms.RadioButton
    Friend WithEvents RBlogonYes As System.Windows.Forms.RadioButton
    Friend WithEvents TB_domcont As System.Windows.Forms.TextBox
    Friend WithEvents PNLdomain As System.Windows.Forms.Panel
    Friend WithEvents TB_domain As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
