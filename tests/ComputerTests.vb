''' <summary>
''' Tests that drive the SimpleAD form against computers described by text files in the SIMPLEAD_WMI
''' folder, where PC1 answers and PC2 is expected to fail to connect. Each test starts through
''' StartOnSales, selects result rows, clicks a menu item or raises a handler, then reads back what
''' changed in PC1's file, a saved export or a log. PC2 is used in every test for the failure path:
''' a "Failed to Connect" row, a "Connect to PC2 failed" message or a disabled menu. Value is the
''' shared way to read a property or registry value after a click.
''' </summary>
Public Class ComputerTests

    ''' <summary>
    ''' PC1's expected columns after the computer name, in the export header's order from OS to
    ''' Printer, so the nine entries line up with header cells 1 to 9.
    ''' </summary>
    Private Shared ReadOnly PC1Info As String() = {"Microsoft Windows 7 Professional", "Service Pack 1", "Intel(R) Core(TM) i5-2400 CPU @ 3.10GHz",
        "4GB", "C:100GB/40GB, D:500MB/0", "Intel(R) 82579LM Gigabit Network Connection (00:1A:2B:3C:4D:5E)", "NVIDIA Quadro 600",
        "Realtek High Definition Audio", "HP LaserJet 4250, Canon iR2520"}

    ''' <summary>
    ''' The click argument chooses what a double-click on a result opens (RDP by default, VNC in the
    ''' viewer test), and vncPath gives the program to start for VNC.
    ''' </summary>
    Private Shared Function StartOnSales(Optional ByVal click As String = "RDP", Optional ByVal vncPath As String = "") As Global.SimpleAD.SimpleAD
        Fixture.WmiCopy()
        Dim form = Fixture.Start(logOn:=False, click:=click, vncPath:=vncPath)
        Fixture.ClickNode(form, "Sales")
        Return form
    End Function

    ''' <summary>
    ''' Takes the last line in the computer's file that starts with "name=" and drops that prefix,
    ''' so "Win32Shutdown=5" gives "5". When several instances hold the name, the last one in the
    ''' file wins, and Last throws when no line matches.
    ''' </summary>
    Private Shared Function Value(ByVal computer As String, ByVal name As String) As String
        Return Fixture.WmiLines(computer).Last(Function(l) l.StartsWith(name & "=")).Substring(name.Length + 1)
    End Function

    ' System Info on PC1 and PC2, from the context menu; its rows by computer.
    Private Shared Function SystemInfo(ByVal form As Global.SimpleAD.SimpleAD) As Dictionary(Of String, ListViewItem)
        Fixture.SelectResults(form, "PC1", "PC2")
        form.SystemInfoToolStripMenuItem.PerformClick()
        ' Rows are keyed by their first column, the computer name, so a name that appears twice
        ' would make ToDictionary throw.
        Return form.lst_sysinfo.Items.Cast(Of ListViewItem).ToDictionary(Function(i) i.Text)
    End Function

    <Fact>
    Public Sub SystemInfoGivesARowPerComputer()
        Using form = StartOnSales()
            Dim rows = SystemInfo(form)
            Assert.True(form.PNLRemoteInfo.Visible)
            ' Skip(1) drops the first subitem, which is the computer name that keys the row.
            Assert.Equal(PC1Info, rows("PC1").SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Select(Function(s) s.Text))
            Assert.Equal({"PC2", "Failed to Connect"}, rows("PC2").SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
            Assert.True(form.ExportToExcelToolStripMenuItem.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ExportWritesTheCheckedRowsUnderTheirHeaders()
        Using form = StartOnSales()
            Dim rows = SystemInfo(form)
            For Each check As String In {"PC1", "PC2"}
                ' In VB the second "=" compares, so exactly one row is checked on each pass and
                ' the export should hold only that row.
                rows("PC1").Checked = check = "PC1"
                rows("PC2").Checked = check = "PC2"
                Dim file As String = IO.Path.Combine(Fixture.Temp, check & "-" & Guid.NewGuid.ToString("N") & ".xls")
                Fixture.Dialogs.Enqueue(Sub(dialog)
                                            For Each c As Control In dialog.Controls
                                                ' Every combo box whose text isn't "Excel Files"
                                                ' receives the target path, then Save is pressed.
                                                If c.GetType Is GetType(ComboBox) AndAlso c.Text <> "Excel Files" Then c.Text = file
                                            Next
                                            Fixture.Press(dialog, "Save")
                                        End Sub)
                form.ExportToExcelToolStripMenuItem.PerformClick()
                Dim lines As String() = IO.File.ReadAllLines(file)
                ' One header line plus one line for the single checked row: the unchecked computer
                ' must not be exported.
                Assert.Equal(2, lines.Length)
                Dim header As String() = lines(0).Split(vbTab)
                Assert.Equal({"Computer Name", "OS", "Service Pack", "CPU", "RAM", "Local Disks", "NIC", "Display", "Sound", "Printer"}, header)
                If check = "PC1" Then
                    Dim cells As String() = lines(1).Split(vbTab)
                    Assert.Equal("PC1", cells(0))
                    Assert.Equal("NVIDIA Quadro 600", cells(Array.IndexOf(header, "Display")))
                    Assert.Equal("HP LaserJet 4250, Canon iR2520", cells(Array.IndexOf(header, "Printer")))
                    Assert.Equal(PC1Info, cells.Skip(1))
                Else
                    ' The unreachable row has only two cells, and the file ends at its last filled
                    ' cell, so no tabs follow.
                    Assert.Equal("PC2" & vbTab & "Failed to Connect", lines(1))
                End If
            Next

            ' Cancel in the save dialog saves nothing over the last file.
            Dim last As String = form.FD_sysinfo.FileName
            ' With PC1 checked, a save would replace the PC2 export still named in FD_sysinfo, so
            ' the check below shows that Cancel wrote nothing.
            rows("PC1").Checked = True
            Fixture.Dialogs.Enqueue(Sub(dialog) Fixture.Press(dialog, "Cancel"))
            form.ExportToExcelToolStripMenuItem.PerformClick()
            Assert.Equal({"PC2" & vbTab & "Failed to Connect"}, IO.File.ReadAllLines(last).Skip(1))
        End Using
    End Sub

    <Fact>
    Public Sub PowerControlSendsTheShutdownFlags()
        Using form = StartOnSales()
            Fixture.SelectResults(form, "PC1")
            ' Flags are 0 log off, 1 shut down and 2 restart, plus 4 to force: forced shutdown
            ' 1+4=5, forced log off 4 and forced restart 2+4=6. Each click overwrites the same
            ' property, so Value sees only the latest flag.
            Dim items As New Dictionary(Of ToolStripMenuItem, String) From {
                {form.ForceToolStripMenuItem1, "5"}, {form.NonForceToolStripMenuItem1, "1"},
                {form.ForceToolStripMenuItem, "4"}, {form.NonForceToolStripMenuItem, "0"},
                {form.ForeToolStripMenuItem, "6"}, {form.NonForceToolStripMenuItem2, "2"}}
            For Each item In items
                item.Key.PerformClick()
                Assert.Equal(item.Value, Value("PC1", "Win32Shutdown"))
            Next

            Fixture.SelectResults(form, "PC2")
            form.ForceToolStripMenuItem1.PerformClick()
            ' The failed connection shows as a single message, not an exception escaping the
            ' click.
            Assert.Equal({"Connect to PC2 failed"}, Fixture.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub AutoLogInSetsAndClearsWinlogonThenRestarts()
        ' Registry values appear in PC1's file as "hive\key\name", where hive 80000002 is
        ' HKEY_LOCAL_MACHINE, and the trailing backslash lets the value name be appended.
        Const winlogon As String = "80000002\SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon\"
        Const notice As String = "80000002\SOFTWARE\Microsoft\Windows\CurrentVersion\policies\system\"
        Using form = StartOnSales()
            Fixture.SelectResults(form, "PC1")
            ' Cancel at the user name sets nothing and restarts nothing.
            Dim untouched As String() = Fixture.WmiLines("PC1")
            Fixture.Dialogs.Enqueue(Sub(box) Fixture.Press(box, "Cancel"))
            Fixture.Dialogs.Enqueue(Sub(box) Fixture.Press(box, "Cancel"))
            form.TurnOnToolStripMenuItem.PerformClick()
            ' Drops any handler the click didn't use, so it can't answer a later dialog.
            Fixture.Dialogs.Clear()
            Assert.Equal(untouched, Fixture.WmiLines("PC1"))

            Fixture.TypeIn("desk", "Desk-Passw0rd")
            form.TurnOnToolStripMenuItem.PerformClick()
            ' Turning on sets auto logon with the typed user and password in domain simplead,
            ' empties the legal notice caption and text, and forces a restart (2+4=6).
            Assert.Equal({"1", "desk", "simplead", "Desk-Passw0rd", "", "", "6"},
                         {Value("PC1", winlogon & "AutoAdminLogon"), Value("PC1", winlogon & "DefaultUserName"), Value("PC1", winlogon & "DefaultDomainName"),
                          Value("PC1", winlogon & "DefaultPassword"), Value("PC1", notice & "legalnoticecaption"), Value("PC1", notice & "legalnoticetext"),
                          Value("PC1", "Win32Shutdown")})

            Dim file As String = IO.Path.Combine(Environment.GetEnvironmentVariable("SIMPLEAD_WMI"), "PC1.txt")
            ' Blanking the recorded flag means the 6 checked next must come from turning off, not
            ' from the earlier restart.
            IO.File.WriteAllText(file, IO.File.ReadAllText(file).Replace("Win32Shutdown=6", "Win32Shutdown="))
            form.TurnOffToolStripMenuItem.PerformClick()
            ' Turning off empties AutoAdminLogon, the user and the password but keeps the domain,
            ' then restarts with 6 again.
            Assert.Equal({"", "", "simplead", "", "6"},
                         {Value("PC1", winlogon & "AutoAdminLogon"), Value("PC1", winlogon & "DefaultUserName"), Value("PC1", winlogon & "DefaultDomainName"),
                          Value("PC1", winlogon & "DefaultPassword"), Value("PC1", "Win32Shutdown")})

            Fixture.SelectResults(form, "PC2")
            form.TurnOffToolStripMenuItem.PerformClick()
            Fixture.TypeIn("desk", "Desk-Passw0rd")
            form.TurnOnToolStripMenuItem.PerformClick()
            ' Each action on PC2 gives its own message: off needs no typed credentials and on
            ' does, yet both fail at the connection.
            Assert.Equal({"Connect to PC2 failed", "Connect to PC2 failed"}, Fixture.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ClearPrinterQueueCancelsTheChosenPrintersJobs()
        Using form = StartOnSales()
            Fixture.SelectResults(form, "PC1")
            ' The printer submenu is filled when the pointer enters the computer item, so the
            ' handler is raised by name before the submenu is read.
            Fixture.Raise(form, "ComputerToolStripMenuItem2_MouseEnter", form.ComputerToolStripMenuItem2, EventArgs.Empty)
            Dim printers = form.ClearPrinterQueaToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).ToList
            Assert.Equal({"HP LaserJet 4250", "Canon iR2520"}, printers.Select(Function(p) p.Text))
            Assert.True(form.ClearPrinterQueaToolStripMenuItem.Enabled)
            printers(0).PerformClick()
            Dim lines As String() = Fixture.WmiLines("PC1")
            ' In PC1's file each printer's JobCount line follows its Name line: only the clicked
            ' printer drops to 0 and the other keeps 2.
            Assert.Equal("JobCount=0", lines(Array.IndexOf(lines, "Name=HP LaserJet 4250") + 1))
            Assert.Equal("JobCount=2", lines(Array.IndexOf(lines, "Name=Canon iR2520") + 1))

            Fixture.SelectResults(form, "PC2")
            Fixture.Raise(form, "ComputerToolStripMenuItem2_MouseEnter", form.ComputerToolStripMenuItem2, EventArgs.Empty)
            ' For an unreachable computer the submenu stays disabled.
            Assert.False(form.ClearPrinterQueaToolStripMenuItem.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub RemoteDesktopAndTheCDriveReachTheirPrograms()
        Dim log As String = IO.Path.Combine(Fixture.Temp, "stubs-" & Guid.NewGuid.ToString("N") & ".log")
        ' The test expects each launched program's command line to appear in the log named by
        ' SIMPLEAD_STUB_LOG.
        Environment.SetEnvironmentVariable("SIMPLEAD_STUB_LOG", log)
        Using form = StartOnSales()
            ' With no row selected, a double-click only shows "Please Select An Item".
            Fixture.SelectResults(form)
            Fixture.Raise(form, "lstResults_DoubleClick", form.lstResults, EventArgs.Empty)
            Assert.Equal({"Please Select An Item"}, Fixture.Messages)

            Fixture.SelectResults(form, "PC1")
            Fixture.Raise(form, "lstResults_DoubleClick", form.lstResults, EventArgs.Empty)
            Assert.Equal({"mstsc.exe /v PC1"}, Fixture.WaitForLines(log))

            ' Deleting the log means WaitForLines sees only the line from opening the C drive.
            IO.File.Delete(log)
            form.OpenCDriveToolStripMenuItem.PerformClick()
            ' Mono splits the arguments by POSIX shell rules, where a backslash escapes the next character, so
            ' \\PC1\c$ reaches the program as \PC1c$.
            Assert.Equal({"explorer.exe \PC1c$"}, Fixture.WaitForLines(log))
            ' Still only the earlier message, so opening the C drive adds none.
            Assert.Single(Fixture.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub VncOpensTheViewerAtTheVncPath()
        Dim log As String = IO.Path.Combine(Fixture.Temp, "vnc-" & Guid.NewGuid.ToString("N") & ".log")
        Dim viewer As String = IO.Path.Combine(Fixture.Temp, "viewer")
        ' A shell script that appends its arguments to the log, made runnable with chmod, so the
        ' line shows what the viewer was given.
        IO.File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$*"" >> '" & log & "'" & vbLf)
        Process.Start("chmod", "+x " & viewer).WaitForExit()
        Using form = StartOnSales(click:="VNC", vncPath:=viewer)
            Fixture.SelectResults(form, "PC1")
            Fixture.Raise(form, "lstResults_DoubleClick", form.lstResults, EventArgs.Empty)
            ' The viewer receives just the computer name as its argument.
            Assert.Equal({"PC1"}, Fixture.WaitForLines(log))
        End Using
    End Sub

End Class
