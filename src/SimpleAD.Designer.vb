Partial Class SimpleAD
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SimpleAD))
        Me.TreeAD = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.UserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BatchAddItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CleanUpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ResetPasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenUserHomeDirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SendMessageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ComputerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SystemInformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RefreshPolicyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenPCCDriveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteStoredProfilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PNLADResult = New System.Windows.Forms.Panel
        Me.lstResults = New System.Windows.Forms.ListView
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.PNLCreateUser2 = New System.Windows.Forms.Panel
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.MaskedTextBox2 = New System.Windows.Forms.MaskedTextBox
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.chk_cgroups = New System.Windows.Forms.CheckedListBox
        Me.cb_cusername = New System.Windows.Forms.ComboBox
        Me.PNLCreateUser = New System.Windows.Forms.Panel
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_csname = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_cfname = New System.Windows.Forms.TextBox
        Me.BtnAdd = New System.Windows.Forms.Button
        Me.Prog_ListComputer = New System.Windows.Forms.ProgressBar
        Me.lbl_results = New System.Windows.Forms.ToolStripStatusLabel
        Me.TT_user = New System.Windows.Forms.ToolTip(Me.components)
        Me.PNLRemoteInfo = New System.Windows.Forms.Panel
        Me.lst_sysinfo = New System.Windows.Forms.ListView
        Me.clh0 = New System.Windows.Forms.ColumnHeader
        Me.clh1 = New System.Windows.Forms.ColumnHeader
        Me.clh2 = New System.Windows.Forms.ColumnHeader
        Me.clh3 = New System.Windows.Forms.ColumnHeader
        Me.clh4 = New System.Windows.Forms.ColumnHeader
        Me.clh5 = New System.Windows.Forms.ColumnHeader
        Me.clh6 = New System.Windows.Forms.ColumnHeader
        Me.clh7 = New System.Windows.Forms.ColumnHeader
        Me.clh8 = New System.Windows.Forms.ColumnHeader
        Me.clh9 = New System.Windows.Forms.ColumnHeader
        Me.Label4 = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ComputerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SystemInformationToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportToExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UtilsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UserToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AddToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportToExcelToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PasswordExpiersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportToExcelToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.FD_sysinfo = New System.Windows.Forms.SaveFileDialog
        Me.PNLSearch = New System.Windows.Forms.Panel
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.lstsr = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtsearch = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.PNLADInfo = New System.Windows.Forms.Panel
        Me.CB_pwdmustchange = New System.Windows.Forms.CheckBox
        Me.L_acclocked = New System.Windows.Forms.Label
        Me.CB_pwdNexpires = New System.Windows.Forms.CheckBox
        Me.CB_enabled = New System.Windows.Forms.CheckBox
        Me.lb_grpmember = New System.Windows.Forms.ListBox
        Me.lb_grpmember_ = New System.Windows.Forms.ListBox
        Me.B_detailsCanc = New System.Windows.Forms.Button
        Me.RB_inetOff = New System.Windows.Forms.RadioButton
        Me.RB_inetOn = New System.Windows.Forms.RadioButton
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.B_detailsadd = New System.Windows.Forms.Button
        Me.TB_script = New System.Windows.Forms.TextBox
        Me.TB_hletter = New System.Windows.Forms.TextBox
        Me.TB_uname = New System.Windows.Forms.TextBox
        Me.TB_sname = New System.Windows.Forms.TextBox
        Me.TB_fname = New System.Windows.Forms.TextBox
        Me.lbllogoncount = New System.Windows.Forms.Label
        Me.lbllogontimestamp = New System.Windows.Forms.Label
        Me.lblaccupdate = New System.Windows.Forms.Label
        Me.lblhdrivepath = New System.Windows.Forms.Label
        Me.lblprofile = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.CM_PC = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ComputerToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.SystemInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShutDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShutDownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ForceToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.NonForceToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.LogOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ForceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NonForceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RestartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ForeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NonForceToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.AutoLogInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TurnOnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TurnOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenCDriveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WakeUpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SoftwareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InstallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SechduleDefragToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearPrinterQueaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PNLADResult.SuspendLayout()
        Me.PNLCreateUser2.SuspendLayout()
        Me.PNLCreateUser.SuspendLayout()
        Me.PNLRemoteInfo.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.PNLSearch.SuspendLayout()
        Me.PNLADInfo.SuspendLayout()
        Me.CM_PC.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeAD
        '
        Me.TreeAD.AllowDrop = True
        Me.TreeAD.HideSelection = False
        Me.TreeAD.ImageIndex = 10
        Me.TreeAD.ImageList = Me.ImageList1
        Me.TreeAD.Location = New System.Drawing.Point(12, 53)
        Me.TreeAD.Name = "TreeAD"
        Me.TreeAD.SelectedImageIndex = 9
        Me.TreeAD.Size = New System.Drawing.Size(217, 493)
        Me.TreeAD.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "online.ico")
        Me.ImageList1.Images.SetKeyName(1, "offline.ico")
        Me.ImageList1.Images.SetKeyName(2, "root.ico")
        Me.ImageList1.Images.SetKeyName(3, "Computer_ico_6.ico")
        Me.ImageList1.Images.SetKeyName(4, "users.ico")
        Me.ImageList1.Images.SetKeyName(5, "changepass.ico")
        Me.ImageList1.Images.SetKeyName(6, "find.ico")
        Me.ImageList1.Images.SetKeyName(7, "lock.ico")
        Me.ImageList1.Images.SetKeyName(8, "shutdown.ico")
        Me.ImageList1.Images.SetKeyName(9, "open.ico")
        Me.ImageList1.Images.SetKeyName(10, "close.ico")
        '
        'UserToolStripMenuItem
        '
        Me.UserToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.UserToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToolStripMenuItem, Me.BatchAddItem, Me.FindToolStripMenuItem, Me.CleanUpToolStripMenuItem, Me.ResetPasswordToolStripMenuItem, Me.OpenUserHomeDirToolStripMenuItem, Me.SendMessageToolStripMenuItem})
        Me.UserToolStripMenuItem.Name = "UserToolStripMenuItem"
        Me.UserToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.UserToolStripMenuItem.Text = "User"
        '
        'AddToolStripMenuItem
        '
        Me.AddToolStripMenuItem.Name = "AddToolStripMenuItem"
        Me.AddToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.AddToolStripMenuItem.Text = "Add"
        '
        'BatchAddItem
        '
        Me.BatchAddItem.Name = "BatchAddItem"
        Me.BatchAddItem.Size = New System.Drawing.Size(183, 22)
        Me.BatchAddItem.Text = "Batch Add"
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.FindToolStripMenuItem.Text = "Find"
        '
        'CleanUpToolStripMenuItem
        '
        Me.CleanUpToolStripMenuItem.Name = "CleanUpToolStripMenuItem"
        Me.CleanUpToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.CleanUpToolStripMenuItem.Text = "Clean Up"
        '
        'ResetPasswordToolStripMenuItem
        '
        Me.ResetPasswordToolStripMenuItem.Name = "ResetPasswordToolStripMenuItem"
        Me.ResetPasswordToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ResetPasswordToolStripMenuItem.Text = "Reset Password"
        '
        'OpenUserHomeDirToolStripMenuItem
        '
        Me.OpenUserHomeDirToolStripMenuItem.Name = "OpenUserHomeDirToolStripMenuItem"
        Me.OpenUserHomeDirToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.OpenUserHomeDirToolStripMenuItem.Text = "Open User Home Dir"
        '
        'SendMessageToolStripMenuItem
        '
        Me.SendMessageToolStripMenuItem.Name = "SendMessageToolStripMenuItem"
        Me.SendMessageToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.SendMessageToolStripMenuItem.Text = "Send Message"
        '
        'ComputerToolStripMenuItem
        '
        Me.ComputerToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SystemInformationToolStripMenuItem, Me.RefreshPolicyToolStripMenuItem1, Me.OpenPCCDriveToolStripMenuItem, Me.DeleteStoredProfilesToolStripMenuItem})
        Me.ComputerToolStripMenuItem.Name = "ComputerToolStripMenuItem"
        Me.ComputerToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.ComputerToolStripMenuItem.Text = "Computer"
        '
        'SystemInformationToolStripMenuItem
        '
        Me.SystemInformationToolStripMenuItem.Name = "SystemInformationToolStripMenuItem"
        Me.SystemInformationToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.SystemInformationToolStripMenuItem.Text = "System Information"
        '
        'RefreshPolicyToolStripMenuItem1
        '
        Me.RefreshPolicyToolStripMenuItem1.Name = "RefreshPolicyToolStripMenuItem1"
        Me.RefreshPolicyToolStripMenuItem1.Size = New System.Drawing.Size(186, 22)
        Me.RefreshPolicyToolStripMenuItem1.Text = "Refresh Policy"
        '
        'OpenPCCDriveToolStripMenuItem
        '
        Me.OpenPCCDriveToolStripMenuItem.Name = "OpenPCCDriveToolStripMenuItem"
        Me.OpenPCCDriveToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.OpenPCCDriveToolStripMenuItem.Text = "Open PC C Drive"
        '
        'DeleteStoredProfilesToolStripMenuItem
        '
        Me.DeleteStoredProfilesToolStripMenuItem.Name = "DeleteStoredProfilesToolStripMenuItem"
        Me.DeleteStoredProfilesToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.DeleteStoredProfilesToolStripMenuItem.Text = "Delete Stored Profiles"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'PNLADResult
        '
        Me.PNLADResult.Controls.Add(Me.lstResults)
        Me.PNLADResult.Location = New System.Drawing.Point(248, 49)
        Me.PNLADResult.Name = "PNLADResult"
        Me.PNLADResult.Size = New System.Drawing.Size(612, 497)
        Me.PNLADResult.TabIndex = 7
        Me.PNLADResult.Visible = False
        '
        'lstResults
        '
        Me.lstResults.LargeImageList = Me.ImageList2
        Me.lstResults.Location = New System.Drawing.Point(3, 4)
        Me.lstResults.Name = "lstResults"
        Me.lstResults.ShowItemToolTips = True
        Me.lstResults.Size = New System.Drawing.Size(606, 490)
        Me.lstResults.SmallImageList = Me.ImageList1
        Me.lstResults.TabIndex = 1
        Me.TT_user.SetToolTip(Me.lstResults, """hello""")
        Me.lstResults.UseCompatibleStateImageBehavior = False
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "")
        Me.ImageList2.Images.SetKeyName(4, "")
        Me.ImageList2.Images.SetKeyName(5, "disabled.jpg")
        Me.ImageList2.Images.SetKeyName(6, "")
        Me.ImageList2.Images.SetKeyName(7, "")
        Me.ImageList2.Images.SetKeyName(8, "")
        Me.ImageList2.Images.SetKeyName(9, "")
        Me.ImageList2.Images.SetKeyName(10, "")
        Me.ImageList2.Images.SetKeyName(11, "")
        '
        'PNLCreateUser2
        '
        Me.PNLCreateUser2.Controls.Add(Me.Button3)
        Me.PNLCreateUser2.Controls.Add(Me.Button2)
        Me.PNLCreateUser2.Controls.Add(Me.Label9)
        Me.PNLCreateUser2.Controls.Add(Me.Label8)
        Me.PNLCreateUser2.Controls.Add(Me.MaskedTextBox2)
        Me.PNLCreateUser2.Controls.Add(Me.MaskedTextBox1)
        Me.PNLCreateUser2.Controls.Add(Me.Label7)
        Me.PNLCreateUser2.Controls.Add(Me.Label6)
        Me.PNLCreateUser2.Controls.Add(Me.chk_cgroups)
        Me.PNLCreateUser2.Controls.Add(Me.cb_cusername)
        Me.PNLCreateUser2.Location = New System.Drawing.Point(248, 49)
        Me.PNLCreateUser2.Name = "PNLCreateUser2"
        Me.PNLCreateUser2.Size = New System.Drawing.Size(612, 497)
        Me.PNLCreateUser2.TabIndex = 12
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(389, 290)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 9
        Me.Button3.Text = "&Cancel"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(308, 290)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "&Add"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(92, 237)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(98, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Re-Enter Password"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(92, 210)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Password"
        '
        'MaskedTextBox2
        '
        Me.MaskedTextBox2.Location = New System.Drawing.Point(274, 237)
        Me.MaskedTextBox2.Name = "MaskedTextBox2"
        Me.MaskedTextBox2.Size = New System.Drawing.Size(190, 20)
        Me.MaskedTextBox2.TabIndex = 5
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Location = New System.Drawing.Point(274, 210)
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(190, 20)
        Me.MaskedTextBox1.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(92, 110)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Group Membership"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(92, 79)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "User Name"
        '
        'chk_cgroups
        '
        Me.chk_cgroups.FormattingEnabled = True
        Me.chk_cgroups.Location = New System.Drawing.Point(274, 110)
        Me.chk_cgroups.Name = "chk_cgroups"
        Me.chk_cgroups.Size = New System.Drawing.Size(190, 94)
        Me.chk_cgroups.TabIndex = 1
        '
        'cb_cusername
        '
        Me.cb_cusername.FormattingEnabled = True
        Me.cb_cusername.Location = New System.Drawing.Point(274, 71)
        Me.cb_cusername.Name = "cb_cusername"
        Me.cb_cusername.Size = New System.Drawing.Size(190, 21)
        Me.cb_cusername.TabIndex = 0
        '
        'PNLCreateUser
        '
        Me.PNLCreateUser.Controls.Add(Me.BtnCancel)
        Me.PNLCreateUser.Controls.Add(Me.Label3)
        Me.PNLCreateUser.Controls.Add(Me.txt_csname)
        Me.PNLCreateUser.Controls.Add(Me.Label2)
        Me.PNLCreateUser.Controls.Add(Me.Label1)
        Me.PNLCreateUser.Controls.Add(Me.txt_cfname)
        Me.PNLCreateUser.Controls.Add(Me.BtnAdd)
        Me.PNLCreateUser.Location = New System.Drawing.Point(905, 53)
        Me.PNLCreateUser.Name = "PNLCreateUser"
        Me.PNLCreateUser.Size = New System.Drawing.Size(612, 497)
        Me.PNLCreateUser.TabIndex = 8
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(319, 246)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 6
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(152, 154)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(188, 25)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Create a New User"
        '
        'txt_csname
        '
        Me.txt_csname.Location = New System.Drawing.Point(319, 210)
        Me.txt_csname.Name = "txt_csname"
        Me.txt_csname.Size = New System.Drawing.Size(100, 20)
        Me.txt_csname.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(316, 194)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 14)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Surname"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(152, 194)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 14)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "First Name"
        '
        'txt_cfname
        '
        Me.txt_cfname.Location = New System.Drawing.Point(155, 210)
        Me.txt_cfname.Name = "txt_cfname"
        Me.txt_cfname.Size = New System.Drawing.Size(100, 20)
        Me.txt_cfname.TabIndex = 1
        '
        'BtnAdd
        '
        Me.BtnAdd.Location = New System.Drawing.Point(155, 246)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(75, 23)
        Me.BtnAdd.TabIndex = 0
        Me.BtnAdd.Text = "&Next"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'Prog_ListComputer
        '
        Me.Prog_ListComputer.Location = New System.Drawing.Point(2049, 128)
        Me.Prog_ListComputer.Name = "Prog_ListComputer"
        Me.Prog_ListComputer.Size = New System.Drawing.Size(230, 23)
        Me.Prog_ListComputer.TabIndex = 10
        Me.Prog_ListComputer.Visible = False
        '
        'lbl_results
        '
        Me.lbl_results.Name = "lbl_results"
        Me.lbl_results.Size = New System.Drawing.Size(0, 17)
        Me.lbl_results.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PNLRemoteInfo
        '
        Me.PNLRemoteInfo.Controls.Add(Me.lst_sysinfo)
        Me.PNLRemoteInfo.Controls.Add(Me.Label4)
        Me.PNLRemoteInfo.Location = New System.Drawing.Point(248, 49)
        Me.PNLRemoteInfo.Name = "PNLRemoteInfo"
        Me.PNLRemoteInfo.Size = New System.Drawing.Size(612, 497)
        Me.PNLRemoteInfo.TabIndex = 8
        '
        'lst_sysinfo
        '
        Me.lst_sysinfo.CheckBoxes = True
        Me.lst_sysinfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clh0, Me.clh1, Me.clh2, Me.clh3, Me.clh4, Me.clh5, Me.clh6, Me.clh7, Me.clh8, Me.clh9})
        Me.lst_sysinfo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lst_sysinfo.GridLines = True
        Me.lst_sysinfo.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lst_sysinfo.Location = New System.Drawing.Point(8, 29)
        Me.lst_sysinfo.Name = "lst_sysinfo"
        Me.lst_sysinfo.Size = New System.Drawing.Size(596, 464)
        Me.lst_sysinfo.TabIndex = 1
        Me.lst_sysinfo.UseCompatibleStateImageBehavior = False
        Me.lst_sysinfo.View = System.Windows.Forms.View.Details
        '
        'clh0
        '
        Me.clh0.Text = "Computer Name"
        '
        'clh1
        '
        Me.clh1.Text = "OS"
        '
        'clh2
        '
        Me.clh2.Text = "Service Pack"
        '
        'clh3
        '
        Me.clh3.Text = "CPU"
        '
        'clh4
        '
        Me.clh4.Text = "RAM"
        '
        'clh5
        '
        Me.clh5.Text = "Local Disks"
        '
        'clh6
        '
        Me.clh6.Text = "Network"
        '
        'clh7
        '
        Me.clh7.Text = "Display"
        '
        'clh8
        '
        Me.clh8.Text = "Sound"
        '
        'clh9
        '
        Me.clh9.Text = "Printers"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(274, 25)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Remote System Information"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComputerToolStripMenuItem1, Me.UtilsToolStripMenuItem, Me.UserToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(2426, 24)
        Me.MenuStrip1.TabIndex = 9
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ComputerToolStripMenuItem1
        '
        Me.ComputerToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SystemInformationToolStripMenuItem1})
        Me.ComputerToolStripMenuItem1.Name = "ComputerToolStripMenuItem1"
        Me.ComputerToolStripMenuItem1.Size = New System.Drawing.Size(73, 20)
        Me.ComputerToolStripMenuItem1.Text = "Computer"
        '
        'SystemInformationToolStripMenuItem1
        '
        Me.SystemInformationToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportToExcelToolStripMenuItem})
        Me.SystemInformationToolStripMenuItem1.Name = "SystemInformationToolStripMenuItem1"
        Me.SystemInformationToolStripMenuItem1.Size = New System.Drawing.Size(178, 22)
        Me.SystemInformationToolStripMenuItem1.Text = "System Information"
        '
        'ExportToExcelToolStripMenuItem
        '
        Me.ExportToExcelToolStripMenuItem.Enabled = False
        Me.ExportToExcelToolStripMenuItem.Name = "ExportToExcelToolStripMenuItem"
        Me.ExportToExcelToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.ExportToExcelToolStripMenuItem.Text = "Export to Excel"
        Me.ExportToExcelToolStripMenuItem.Visible = False
        '
        'UtilsToolStripMenuItem
        '
        Me.UtilsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SearchToolStripMenuItem})
        Me.UtilsToolStripMenuItem.Name = "UtilsToolStripMenuItem"
        Me.UtilsToolStripMenuItem.Size = New System.Drawing.Size(42, 20)
        Me.UtilsToolStripMenuItem.Text = "Utils"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.SearchToolStripMenuItem.Text = "Search"
        '
        'UserToolStripMenuItem1
        '
        Me.UserToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToolStripMenuItem1, Me.DeleteToolStripMenuItem, Me.InformationToolStripMenuItem, Me.PasswordExpiersToolStripMenuItem})
        Me.UserToolStripMenuItem1.Name = "UserToolStripMenuItem1"
        Me.UserToolStripMenuItem1.Size = New System.Drawing.Size(42, 20)
        Me.UserToolStripMenuItem1.Text = "User"
        '
        'AddToolStripMenuItem1
        '
        Me.AddToolStripMenuItem1.Name = "AddToolStripMenuItem1"
        Me.AddToolStripMenuItem1.Size = New System.Drawing.Size(158, 22)
        Me.AddToolStripMenuItem1.Text = "Add"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'InformationToolStripMenuItem
        '
        Me.InformationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportToExcelToolStripMenuItem1})
        Me.InformationToolStripMenuItem.Name = "InformationToolStripMenuItem"
        Me.InformationToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.InformationToolStripMenuItem.Text = "Information"
        '
        'ExportToExcelToolStripMenuItem1
        '
        Me.ExportToExcelToolStripMenuItem1.Name = "ExportToExcelToolStripMenuItem1"
        Me.ExportToExcelToolStripMenuItem1.Size = New System.Drawing.Size(150, 22)
        Me.ExportToExcelToolStripMenuItem1.Text = "Export to Excel"
        '
        'PasswordExpiersToolStripMenuItem
        '
        Me.PasswordExpiersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportToExcelToolStripMenuItem2})
        Me.PasswordExpiersToolStripMenuItem.Name = "PasswordExpiersToolStripMenuItem"
        Me.PasswordExpiersToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.PasswordExpiersToolStripMenuItem.Text = "Password Expiry"
        '
        'ExportToExcelToolStripMenuItem2
        '
        Me.ExportToExcelToolStripMenuItem2.Name = "ExportToExcelToolStripMenuItem2"
        Me.ExportToExcelToolStripMenuItem2.Size = New System.Drawing.Size(150, 22)
        Me.ExportToExcelToolStripMenuItem2.Text = "Export to Excel"
        '
        'FD_sysinfo
        '
        Me.FD_sysinfo.FileName = "Inventory.xls"
        Me.FD_sysinfo.Filter = "Excel Files|*.xls"
        '
        'PNLSearch
        '
        Me.PNLSearch.Controls.Add(Me.ComboBox1)
        Me.PNLSearch.Controls.Add(Me.lstsr)
        Me.PNLSearch.Controls.Add(Me.Button1)
        Me.PNLSearch.Controls.Add(Me.txtsearch)
        Me.PNLSearch.Controls.Add(Me.Label5)
        Me.PNLSearch.Location = New System.Drawing.Point(1767, 321)
        Me.PNLSearch.Name = "PNLSearch"
        Me.PNLSearch.Size = New System.Drawing.Size(600, 462)
        Me.PNLSearch.TabIndex = 11
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"All", "Users", "Computers"})
        Me.ComboBox1.Location = New System.Drawing.Point(266, 9)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(156, 21)
        Me.ComboBox1.TabIndex = 4
        '
        'lstsr
        '
        Me.lstsr.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lstsr.Location = New System.Drawing.Point(8, 33)
        Me.lstsr.Name = "lstsr"
        Me.lstsr.Size = New System.Drawing.Size(589, 429)
        Me.lstsr.TabIndex = 3
        Me.lstsr.UseCompatibleStateImageBehavior = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Type"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "AD Location"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(504, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Search"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtsearch
        '
        Me.txtsearch.Location = New System.Drawing.Point(90, 10)
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(113, 20)
        Me.txtsearch.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 15.75!)
        Me.Label5.Location = New System.Drawing.Point(8, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 25)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Search"
        '
        'PNLADInfo
        '
        Me.PNLADInfo.Controls.Add(Me.CB_pwdmustchange)
        Me.PNLADInfo.Controls.Add(Me.L_acclocked)
        Me.PNLADInfo.Controls.Add(Me.CB_pwdNexpires)
        Me.PNLADInfo.Controls.Add(Me.CB_enabled)
        Me.PNLADInfo.Controls.Add(Me.lb_grpmember)
        Me.PNLADInfo.Controls.Add(Me.lb_grpmember_)
        Me.PNLADInfo.Controls.Add(Me.B_detailsCanc)
        Me.PNLADInfo.Controls.Add(Me.RB_inetOff)
        Me.PNLADInfo.Controls.Add(Me.RB_inetOn)
        Me.PNLADInfo.Controls.Add(Me.Label27)
        Me.PNLADInfo.Controls.Add(Me.Label24)
        Me.PNLADInfo.Controls.Add(Me.B_detailsadd)
        Me.PNLADInfo.Controls.Add(Me.TB_script)
        Me.PNLADInfo.Controls.Add(Me.TB_hletter)
        Me.PNLADInfo.Controls.Add(Me.TB_uname)
        Me.PNLADInfo.Controls.Add(Me.TB_sname)
        Me.PNLADInfo.Controls.Add(Me.TB_fname)
        Me.PNLADInfo.Controls.Add(Me.lbllogoncount)
        Me.PNLADInfo.Controls.Add(Me.lbllogontimestamp)
        Me.PNLADInfo.Controls.Add(Me.lblaccupdate)
        Me.PNLADInfo.Controls.Add(Me.lblhdrivepath)
        Me.PNLADInfo.Controls.Add(Me.lblprofile)
        Me.PNLADInfo.Controls.Add(Me.Label20)
        Me.PNLADInfo.Controls.Add(Me.Label19)
        Me.PNLADInfo.Controls.Add(Me.Label18)
        Me.PNLADInfo.Controls.Add(Me.Label17)
        Me.PNLADInfo.Controls.Add(Me.Label16)
        Me.PNLADInfo.Controls.Add(Me.Label15)
        Me.PNLADInfo.Controls.Add(Me.Label14)
        Me.PNLADInfo.Controls.Add(Me.Label13)
        Me.PNLADInfo.Controls.Add(Me.Label12)
        Me.PNLADInfo.Controls.Add(Me.Label11)
        Me.PNLADInfo.Controls.Add(Me.Label21)
        Me.PNLADInfo.Location = New System.Drawing.Point(1147, 80)
        Me.PNLADInfo.Name = "PNLADInfo"
        Me.PNLADInfo.Size = New System.Drawing.Size(602, 462)
        Me.PNLADInfo.TabIndex = 20
        Me.PNLADInfo.Visible = False
        '
        'CB_pwdmustchange
        '
        Me.CB_pwdmustchange.AutoSize = True
        Me.CB_pwdmustchange.Location = New System.Drawing.Point(255, 265)
        Me.CB_pwdmustchange.Name = "CB_pwdmustchange"
        Me.CB_pwdmustchange.Size = New System.Drawing.Size(188, 17)
        Me.CB_pwdmustchange.TabIndex = 41
        Me.CB_pwdmustchange.Text = "Password must change next logon"
        Me.CB_pwdmustchange.UseVisualStyleBackColor = True
        '
        'L_acclocked
        '
        Me.L_acclocked.AutoSize = True
        Me.L_acclocked.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_acclocked.ForeColor = System.Drawing.Color.Red
        Me.L_acclocked.Location = New System.Drawing.Point(327, 18)
        Me.L_acclocked.Name = "L_acclocked"
        Me.L_acclocked.Size = New System.Drawing.Size(113, 13)
        Me.L_acclocked.TabIndex = 40
        Me.L_acclocked.Text = "Account is Locked"
        Me.L_acclocked.Visible = False
        '
        'CB_pwdNexpires
        '
        Me.CB_pwdNexpires.AutoSize = True
        Me.CB_pwdNexpires.Location = New System.Drawing.Point(192, 288)
        Me.CB_pwdNexpires.Name = "CB_pwdNexpires"
        Me.CB_pwdNexpires.Size = New System.Drawing.Size(141, 17)
        Me.CB_pwdNexpires.TabIndex = 38
        Me.CB_pwdNexpires.Text = "Password Never Expires"
        Me.CB_pwdNexpires.UseVisualStyleBackColor = True
        '
        'CB_enabled
        '
        Me.CB_enabled.AutoSize = True
        Me.CB_enabled.Location = New System.Drawing.Point(192, 265)
        Me.CB_enabled.Name = "CB_enabled"
        Me.CB_enabled.Size = New System.Drawing.Size(65, 17)
        Me.CB_enabled.TabIndex = 36
        Me.CB_enabled.Text = "Enabled"
        Me.CB_enabled.UseVisualStyleBackColor = True
        '
        'lb_grpmember
        '
        Me.lb_grpmember.FormattingEnabled = True
        Me.lb_grpmember.Location = New System.Drawing.Point(192, 312)
        Me.lb_grpmember.Name = "lb_grpmember"
        Me.lb_grpmember.Size = New System.Drawing.Size(129, 43)
        Me.lb_grpmember.Sorted = True
        Me.lb_grpmember.TabIndex = 30
        '
        'lb_grpmember_
        '
        Me.lb_grpmember_.Enabled = False
        Me.lb_grpmember_.FormattingEnabled = True
        Me.lb_grpmember_.Location = New System.Drawing.Point(216, 312)
        Me.lb_grpmember_.Name = "lb_grpmember_"
        Me.lb_grpmember_.Size = New System.Drawing.Size(129, 43)
        Me.lb_grpmember_.TabIndex = 35
        Me.lb_grpmember_.Visible = False
        '
        'B_detailsCanc
        '
        Me.B_detailsCanc.Location = New System.Drawing.Point(273, 384)
        Me.B_detailsCanc.Name = "B_detailsCanc"
        Me.B_detailsCanc.Size = New System.Drawing.Size(75, 23)
        Me.B_detailsCanc.TabIndex = 34
        Me.B_detailsCanc.Text = "Cancel"
        Me.B_detailsCanc.UseVisualStyleBackColor = True
        '
        'RB_inetOff
        '
        Me.RB_inetOff.AutoSize = True
        Me.RB_inetOff.Checked = True
        Me.RB_inetOff.Location = New System.Drawing.Point(255, 361)
        Me.RB_inetOff.Name = "RB_inetOff"
        Me.RB_inetOff.Size = New System.Drawing.Size(66, 17)
        Me.RB_inetOff.TabIndex = 33
        Me.RB_inetOff.TabStop = True
        Me.RB_inetOff.Text = "Disabled"
        Me.RB_inetOff.UseVisualStyleBackColor = True
        '
        'RB_inetOn
        '
        Me.RB_inetOn.AutoSize = True
        Me.RB_inetOn.Location = New System.Drawing.Point(192, 361)
        Me.RB_inetOn.Name = "RB_inetOn"
        Me.RB_inetOn.Size = New System.Drawing.Size(64, 17)
        Me.RB_inetOn.TabIndex = 32
        Me.RB_inetOn.Text = "Enabled"
        Me.RB_inetOn.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(17, 363)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(81, 13)
        Me.Label27.TabIndex = 31
        Me.Label27.Text = "Internet Access"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(17, 269)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(80, 13)
        Me.Label24.TabIndex = 28
        Me.Label24.Text = "Account Status"
        '
        'B_detailsadd
        '
        Me.B_detailsadd.Location = New System.Drawing.Point(192, 384)
        Me.B_detailsadd.Name = "B_detailsadd"
        Me.B_detailsadd.Size = New System.Drawing.Size(75, 23)
        Me.B_detailsadd.TabIndex = 27
        Me.B_detailsadd.Text = "Update"
        Me.B_detailsadd.UseVisualStyleBackColor = True
        '
        'TB_script
        '
        Me.TB_script.Location = New System.Drawing.Point(192, 99)
        Me.TB_script.Name = "TB_script"
        Me.TB_script.Size = New System.Drawing.Size(129, 20)
        Me.TB_script.TabIndex = 26
        '
        'TB_hletter
        '
        Me.TB_hletter.Location = New System.Drawing.Point(192, 126)
        Me.TB_hletter.Name = "TB_hletter"
        Me.TB_hletter.Size = New System.Drawing.Size(129, 20)
        Me.TB_hletter.TabIndex = 25
        '
        'TB_uname
        '
        Me.TB_uname.Enabled = False
        Me.TB_uname.Location = New System.Drawing.Point(192, 72)
        Me.TB_uname.Name = "TB_uname"
        Me.TB_uname.Size = New System.Drawing.Size(129, 20)
        Me.TB_uname.TabIndex = 24
        '
        'TB_sname
        '
        Me.TB_sname.Location = New System.Drawing.Point(192, 45)
        Me.TB_sname.Name = "TB_sname"
        Me.TB_sname.Size = New System.Drawing.Size(129, 20)
        Me.TB_sname.TabIndex = 23
        '
        'TB_fname
        '
        Me.TB_fname.Location = New System.Drawing.Point(192, 18)
        Me.TB_fname.Name = "TB_fname"
        Me.TB_fname.Size = New System.Drawing.Size(129, 20)
        Me.TB_fname.TabIndex = 22
        '
        'lbllogoncount
        '
        Me.lbllogoncount.AutoSize = True
        Me.lbllogoncount.Location = New System.Drawing.Point(189, 238)
        Me.lbllogoncount.Name = "lbllogoncount"
        Me.lbllogoncount.Size = New System.Drawing.Size(45, 13)
        Me.lbllogoncount.TabIndex = 20
        Me.lbllogoncount.Text = "Label21"
        '
        'lbllogontimestamp
        '
        Me.lbllogontimestamp.AutoSize = True
        Me.lbllogontimestamp.Location = New System.Drawing.Point(189, 212)
        Me.lbllogontimestamp.Name = "lbllogontimestamp"
        Me.lbllogontimestamp.Size = New System.Drawing.Size(45, 13)
        Me.lbllogontimestamp.TabIndex = 19
        Me.lbllogontimestamp.Text = "Label21"
        '
        'lblaccupdate
        '
        Me.lblaccupdate.AutoSize = True
        Me.lblaccupdate.Location = New System.Drawing.Point(376, 182)
        Me.lblaccupdate.Name = "lblaccupdate"
        Me.lblaccupdate.Size = New System.Drawing.Size(45, 13)
        Me.lblaccupdate.TabIndex = 18
        Me.lblaccupdate.Text = "Label21"
        Me.lblaccupdate.Visible = False
        '
        'lblhdrivepath
        '
        Me.lblhdrivepath.AutoSize = True
        Me.lblhdrivepath.Location = New System.Drawing.Point(189, 156)
        Me.lblhdrivepath.Name = "lblhdrivepath"
        Me.lblhdrivepath.Size = New System.Drawing.Size(45, 13)
        Me.lblhdrivepath.TabIndex = 17
        Me.lblhdrivepath.Text = "Label21"
        '
        'lblprofile
        '
        Me.lblprofile.AutoSize = True
        Me.lblprofile.Location = New System.Drawing.Point(189, 182)
        Me.lblprofile.Name = "lblprofile"
        Me.lblprofile.Size = New System.Drawing.Size(45, 13)
        Me.lblprofile.TabIndex = 16
        Me.lblprofile.Text = "Label21"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(17, 313)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(101, 13)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = "Group Memberships"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(17, 238)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(68, 13)
        Me.Label19.TabIndex = 9
        Me.Label19.Text = "Logon Count"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(259, 182)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(111, 13)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "Account was updated"
        Me.Label18.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(17, 212)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(114, 13)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "Last Logon Timestamp"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(17, 102)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(67, 13)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Logon Script"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(17, 183)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(61, 13)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Profile Path"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(17, 156)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 13)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Home Drive Path"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(17, 129)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(93, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Home Drive Letter"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(17, 75)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(55, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Username"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(17, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(49, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Surname"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(17, 21)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(57, 13)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "First Name"
        '
        'CM_PC
        '
        Me.CM_PC.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComputerToolStripMenuItem2})
        Me.CM_PC.Name = "ContextMenuStrip1"
        Me.CM_PC.Size = New System.Drawing.Size(129, 26)
        '
        'ComputerToolStripMenuItem2
        '
        Me.ComputerToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SystemInfoToolStripMenuItem, Me.ShutDToolStripMenuItem, Me.AutoLogInToolStripMenuItem, Me.OpenCDriveToolStripMenuItem, Me.WakeUpToolStripMenuItem, Me.SoftwareToolStripMenuItem, Me.SechduleDefragToolStripMenuItem, Me.ClearPrinterQueaToolStripMenuItem})
        Me.ComputerToolStripMenuItem2.Name = "ComputerToolStripMenuItem2"
        Me.ComputerToolStripMenuItem2.Size = New System.Drawing.Size(128, 22)
        Me.ComputerToolStripMenuItem2.Text = "Computer"
        '
        'SystemInfoToolStripMenuItem
        '
        Me.SystemInfoToolStripMenuItem.Name = "SystemInfoToolStripMenuItem"
        Me.SystemInfoToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.SystemInfoToolStripMenuItem.Text = "System Info"
        '
        'ShutDToolStripMenuItem
        '
        Me.ShutDToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShutDownToolStripMenuItem, Me.LogOffToolStripMenuItem, Me.RestartToolStripMenuItem})
        Me.ShutDToolStripMenuItem.Name = "ShutDToolStripMenuItem"
        Me.ShutDToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.ShutDToolStripMenuItem.Text = "Power Control"
        '
        'ShutDownToolStripMenuItem
        '
        Me.ShutDownToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ForceToolStripMenuItem1, Me.NonForceToolStripMenuItem1})
        Me.ShutDownToolStripMenuItem.Name = "ShutDownToolStripMenuItem"
        Me.ShutDownToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.ShutDownToolStripMenuItem.Text = "Shut Down"
        '
        'ForceToolStripMenuItem1
        '
        Me.ForceToolStripMenuItem1.Name = "ForceToolStripMenuItem1"
        Me.ForceToolStripMenuItem1.Size = New System.Drawing.Size(131, 22)
        Me.ForceToolStripMenuItem1.Text = "Force"
        '
        'NonForceToolStripMenuItem1
        '
        Me.NonForceToolStripMenuItem1.Name = "NonForceToolStripMenuItem1"
        Me.NonForceToolStripMenuItem1.Size = New System.Drawing.Size(131, 22)
        Me.NonForceToolStripMenuItem1.Text = "Non-Force"
        '
        'LogOffToolStripMenuItem
        '
        Me.LogOffToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ForceToolStripMenuItem, Me.NonForceToolStripMenuItem})
        Me.LogOffToolStripMenuItem.Name = "LogOffToolStripMenuItem"
        Me.LogOffToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.LogOffToolStripMenuItem.Text = "Log Off"
        '
        'ForceToolStripMenuItem
        '
        Me.ForceToolStripMenuItem.Name = "ForceToolStripMenuItem"
        Me.ForceToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.ForceToolStripMenuItem.Text = "Force"
        '
        'NonForceToolStripMenuItem
        '
        Me.NonForceToolStripMenuItem.Name = "NonForceToolStripMenuItem"
        Me.NonForceToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.NonForceToolStripMenuItem.Text = "Non-Force"
        '
        'RestartToolStripMenuItem
        '
        Me.RestartToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ForeToolStripMenuItem, Me.NonForceToolStripMenuItem2})
        Me.RestartToolStripMenuItem.Name = "RestartToolStripMenuItem"
        Me.RestartToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.RestartToolStripMenuItem.Text = "Restart"
        '
        'ForeToolStripMenuItem
        '
        Me.ForeToolStripMenuItem.Name = "ForeToolStripMenuItem"
        Me.ForeToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.ForeToolStripMenuItem.Text = "Force"
        '
        'NonForceToolStripMenuItem2
        '
        Me.NonForceToolStripMenuItem2.Name = "NonForceToolStripMenuItem2"
        Me.NonForceToolStripMenuItem2.Size = New System.Drawing.Size(131, 22)
        Me.NonForceToolStripMenuItem2.Text = "Non-Force"
        '
        'AutoLogInToolStripMenuItem
        '
        Me.AutoLogInToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TurnOnToolStripMenuItem, Me.TurnOffToolStripMenuItem})
        Me.AutoLogInToolStripMenuItem.Name = "AutoLogInToolStripMenuItem"
        Me.AutoLogInToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.AutoLogInToolStripMenuItem.Text = "Auto Log in"
        '
        'TurnOnToolStripMenuItem
        '
        Me.TurnOnToolStripMenuItem.Name = "TurnOnToolStripMenuItem"
        Me.TurnOnToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.TurnOnToolStripMenuItem.Text = "Turn On"
        '
        'TurnOffToolStripMenuItem
        '
        Me.TurnOffToolStripMenuItem.Name = "TurnOffToolStripMenuItem"
        Me.TurnOffToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.TurnOffToolStripMenuItem.Text = "Turn Off"
        '
        'OpenCDriveToolStripMenuItem
        '
        Me.OpenCDriveToolStripMenuItem.Name = "OpenCDriveToolStripMenuItem"
        Me.OpenCDriveToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.OpenCDriveToolStripMenuItem.Text = "Open C drive"
        '
        'WakeUpToolStripMenuItem
        '
        Me.WakeUpToolStripMenuItem.Enabled = False
        Me.WakeUpToolStripMenuItem.Name = "WakeUpToolStripMenuItem"
        Me.WakeUpToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.WakeUpToolStripMenuItem.Text = "Wake Up"
        '
        'SoftwareToolStripMenuItem
        '
        Me.SoftwareToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InstallToolStripMenuItem, Me.RemoveToolStripMenuItem})
        Me.SoftwareToolStripMenuItem.Enabled = False
        Me.SoftwareToolStripMenuItem.Name = "SoftwareToolStripMenuItem"
        Me.SoftwareToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.SoftwareToolStripMenuItem.Text = "Software"
        '
        'InstallToolStripMenuItem
        '
        Me.InstallToolStripMenuItem.Name = "InstallToolStripMenuItem"
        Me.InstallToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.InstallToolStripMenuItem.Text = "Install"
        '
        'RemoveToolStripMenuItem
        '
        Me.RemoveToolStripMenuItem.Name = "RemoveToolStripMenuItem"
        Me.RemoveToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.RemoveToolStripMenuItem.Text = "Remove"
        '
        'SechduleDefragToolStripMenuItem
        '
        Me.SechduleDefragToolStripMenuItem.Enabled = False
        Me.SechduleDefragToolStripMenuItem.Name = "SechduleDefragToolStripMenuItem"
        Me.SechduleDefragToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.SechduleDefragToolStripMenuItem.Text = "Sechdule Defrag"
        '
        'ClearPrinterQueaToolStripMenuItem
        '
        Me.ClearPrinterQueaToolStripMenuItem.Name = "ClearPrinterQueaToolStripMenuItem"
        Me.ClearPrinterQueaToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.ClearPrinterQueaToolStripMenuItem.Text = "Clear Printer Queue"
        '
        'SimpleAD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(2426, 597)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TreeAD)
        Me.Controls.Add(Me.Prog_ListComputer)
        Me.Controls.Add(Me.PNLCreateUser)
        Me.Controls.Add(Me.PNLSearch)
        Me.Controls.Add(Me.PNLADInfo)
        Me.Controls.Add(Me.PNLCreateUser2)
        Me.Controls.Add(Me.PNLADResult)
        Me.Controls.Add(Me.PNLRemoteInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "SimpleAD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Simple AD"
        Me.PNLADResult.ResumeLayout(False)
        Me.PNLCreateUser2.ResumeLayout(False)
        Me.PNLCreateUser2.PerformLayout()
        Me.PNLCreateUser.ResumeLayout(False)
        Me.PNLCreateUser.PerformLayout()
        Me.PNLRemoteInfo.ResumeLayout(False)
        Me.PNLRemoteInfo.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.PNLSearch.ResumeLayout(False)
        Me.PNLSearch.PerformLayout()
        Me.PNLADInfo.ResumeLayout(False)
        Me.PNLADInfo.PerformLayout()
        Me.CM_PC.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
