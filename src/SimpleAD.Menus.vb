Imports System.DirectoryServices
Partial Public Class SimpleAD
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' All panels are hidden so that the caller can show exactly one.
    ''' </summary>
    Sub hidepanels()
        PNLRemoteInfo.Hide()
        PNLADResult.Hide()
        PNLCreateUser.Hide()
        PNLSearch.Hide()
        PNLCreateUser2.Hide()
        PNLADInfo.Hide()
    End Sub

    Private Sub SystemInformationToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SystemInformationToolStripMenuItem1.Click

        Dim computers As String = ""
        'hide current panels
        hidepanels()
        'show panel remote information
        PNLRemoteInfo.Show()

        'force refresh 
        Me.Update()
        'if this is not the first time, clear previous information
        If lst_sysinfo.Items.Count <> 0 Then
            ' Cancel keeps the existing rows and skips the scan, and the results list is left
            ' untouched.
            If MsgBox("Clear current information", MsgBoxStyle.OkCancel, "Remote System Information") <> MsgBoxResult.Ok Then
                Exit Sub
            Else
                'clear current information
                lst_sysinfo.Items.Clear()
            End If
        End If

        'loop through selected items and add select items to string
        For Each itm In lstResults.SelectedItems
            ' Only items tagged "computer" are collected, and users are skipped. Every selected
            ' item needs a Tag.
            If itm.Tag.ToString = "computer" Then
                ' This builds a leading comma, for example ",PC1,PC2", which TrimStart removes
                ' afterwards.
                computers = (computers & "," & itm.Text)
            End If
        Next

        'remove comma from begining of string
        computers = computers.TrimStart(",")
        'clear results listview
        lstResults.Clear()
        'if there is no value, exit, else get system information
        If computers = "" Then

        Else
            'pass string of computers to be scanned for system information
            sysinfo(computers)
        End If


    End Sub

    Private Sub ExportToExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        Dim diff As Integer
        Dim i, c As Integer

        'open excel and create a new instance of excel
        Dim xlsApp As Microsoft.Office.Interop.Excel.Application
        Dim xlsBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlsSheet As Microsoft.Office.Interop.Excel.Worksheet


        Try
            ' Creating the application throws when Excel is not installed, and the export stops
            ' there.
            xlsApp = New Microsoft.Office.Interop.Excel.Application

        Catch ex As Exception
            MsgBox("Microsoft Excel is Required", MsgBoxStyle.Critical, "MS Excel Required")
            Exit Sub
        End Try
        'add a workbook then a worksheet
        xlsBook = xlsApp.Workbooks.Add()
        Try
            ' Excel collections are 1-based, so this is the first sheet of the new workbook.
            xlsSheet = xlsBook.Worksheets(1)

            'add header row
            xlsSheet.Cells(1, 1).Value = "Computer Name"
            xlsSheet.Cells(1, 2).Value = "OS"
            xlsSheet.Cells(1, 3).Value = "Service Pack"
            xlsSheet.Cells(1, 4).Value = "CPU"
            xlsSheet.Cells(1, 5).Value = "RAM"
            xlsSheet.Cells(1, 6).Value = "Local Disks"
            xlsSheet.Cells(1, 7).Value = "NIC"
            xlsSheet.Cells(1, 8).Value = "Display"
            xlsSheet.Cells(1, 9).Value = "Sound"
            xlsSheet.Cells(1, 10).Value = "Printer"

            'loop through listview to get required information
            For i = 1 To lst_sysinfo.Items.Count
                If lst_sysinfo.Items(i - 1).Checked = True Then
                    ' Checked items are packed into consecutive sheet rows. For example, if item 2 is
                    ' unchecked, diff is 1 and item 3 goes to row 3 (3 + 1 - 1) instead of row 4.
                    xlsSheet.Cells(i + 1 - diff, 1).Value = lst_sysinfo.Items(i - 1).Text
                    'tests to see if host was connected
                    If lst_sysinfo.Items(i - 1).SubItems(1).Text = "Failed to Connect" Then
                        xlsSheet.Cells(i + 1 - diff, 2).Value = "Failed to Connect"
                        ' A failed host still takes a row, so diff is left alone and only the name and
                        ' status columns are written.
                        Continue For
                    End If
                    'add the rest of the columns
                    For c = 1 To 9
                        ' Subitem c goes to column c + 1, which keeps column 1 for the name. Each
                        ' checked item needs subitems up to index 9.
                        xlsSheet.Cells(i + 1 - diff, c + 1).Value = lst_sysinfo.Items(i - 1).SubItems(c).Text
                    Next

                Else
                    'add 1 to difference counter, this is used when a line was skipped, or the row number needs to be adjusted
                    'for example if line 3 is not generated, line 3 should output as line 4 as line 2 already occupies line 2.
                    diff = diff + 1

                End If


            Next

            'resize the columns so all data is shown
            xlsSheet.Cells.EntireColumn.AutoFit()

            'present a save dialog to allow user to save the file
            FD_sysinfo.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments


            ' Cancel saves nothing; Excel is closed all the same.
            If FD_sysinfo.ShowDialog() = DialogResult.OK Then
                ' With alerts off, SaveAs replaces an existing file without Excel asking first.
                xlsApp.DisplayAlerts = False

                'save the file to user entered location and name
                xlsSheet.SaveAs(FD_sysinfo.FileName)
            End If

            'close excel application
            xlsBook.Close()

            xlsApp.Application.Quit()
            xlsSheet = Nothing
            xlsBook = Nothing
            xlsApp = Nothing
        Catch
            'if application is forcibly closed, close excel application
            xlsBook.Close()

            ' On any failure the workbook is closed and Excel quit, so no hidden Excel process is
            ' left running.
            xlsApp.Application.Quit()
            xlsSheet = Nothing
            xlsBook = Nothing
            xlsApp = Nothing
        End Try

    End Sub

    Private Sub ShowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        hidepanels()
        PNLRemoteInfo.Show()
    End Sub

    Private Sub ShowToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click, Button3.Click, B_detailsCanc.Click
        hidepanels()
        PNLADResult.Show()
    End Sub

    Private Sub ShowToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        hidepanels()
        PNLCreateUser.Show()
    End Sub

    Private Sub LstVRI_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lst_sysinfo.ColumnClick

    End Sub

    Private Sub LstVRI_ColumnReordered(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnReorderedEventArgs) Handles lst_sysinfo.ColumnReordered
        MsgBox("")
    End Sub

    Public Function checkCount(ByVal container As Object)

        ' Returning True means nothing is selected and the caller should stop. The container must
        ' expose SelectedItems.
        If container.SelectedItems.Count = 0 Then
            MsgBox("Please Select An Item", MsgBoxStyle.Exclamation, "Simple AD: General")
            Return True
        End If
        Return False

    End Function


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'when search button is clicked 
        adsearch(txtsearch.Text)

    End Sub

    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToolStripMenuItem.Click


        'hide current panels
        hidepanels()
        'show search panel
        PNLSearch.Show()
    End Sub

    Private Sub AddToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddToolStripMenuItem1.Click
        hidepanels()
        PNLCreateUser.Show()
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        'get firstname and lastname
        Dim fname, lname As String
        fname = txt_cfname.Text
        lname = txt_csname.Text

        ' Both names are needed, for the user's name and for the Substring(0, 1) below.
        If fname = "" Or lname = "" Then
            MsgBox("Please Fill In All Fields", MsgBoxStyle.Exclamation, "Simple AD: Create User")
            Exit Sub
        End If

        'hide panels, add possible usernames, and find groups
        hidepanels()
        cb_cusername.Items.Add(fname & lname)
        cb_cusername.Items.Add(fname & "." & lname)
        cb_cusername.Items.Add(lname & fname)
        ' For first name Ann and last name Lee the suggestions are AnnLee, Ann.Lee, LeeAnn, ALee
        ' and AnnL.
        cb_cusername.Items.Add(fname.Substring(0, 1) & lname)
        cb_cusername.Items.Add(fname & lname.Substring(0, 1))
        findgroups()
        PNLCreateUser2.Show()

    End Sub

    Private Sub SystemInfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SystemInfoToolStripMenuItem.Click
        Dim computers As String = ""

        'hide panels and display system information panel
        hidepanels()
        PNLRemoteInfo.Show()
        'force update (it was hanging without this)
        Me.Update()
        'if this is not the first time, clear previous information
        If lst_sysinfo.Items.Count <> 0 Then
            ' Cancel keeps the existing rows and skips the scan.
            If MsgBox("Clear current information", MsgBoxStyle.OkCancel, "Remote System Information") <> MsgBoxResult.Ok Then
                Exit Sub
            Else
                'clear current information
                lst_sysinfo.Items.Clear()
            End If
        End If

        'add computers that are selected to a variable
        For Each itm In lstResults.SelectedItems
            ' Only items tagged "computer" are collected, and every selected item needs a Tag.
            If itm.Tag.ToString = "computer" Then
                computers = (computers & "," & itm.Text)
            End If
        Next

        'trims the extra "," from the begining of the string
        computers = computers.TrimStart(",")


        'clear results listview
        lstResults.Clear()
        'if there is information continue with getting information
        If computers = "" Then
        Else
            sysinfo(computers)
        End If
    End Sub

    Private Sub ShutDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShutDToolStripMenuItem.Click

    End Sub

    Sub powercontrol(ByVal power_down As Int32)
        Dim itm
        ' No tag check is made here, so every selected item is sent the same code.
        For Each itm In lstResults.SelectedItems
            logoff(itm.Text, power_down)
        Next
    End Sub

    ''' <summary>
    ''' The codes are Win32Shutdown flags: 0 logoff, 1 shutdown, 2 reboot, and adding 4 forces the
    ''' action.
    ''' </summary>
    Sub logoff(ByVal pcname, ByVal typelogoff)
        '0 non-force logoff
        '1 non-force shutdown
        '2 non-force reboot 
        '4 force logoff
        '5 force shutdown
        '6 force reboot 

        Dim objOS As WbemScripting.SWbemObject
        Dim objOSSet As WbemScripting.SWbemObjectSet

        Try
            ' The (Shutdown) privilege in the moniker is required for shutdown and reboot.
            ' Primary=true limits the call to the running operating system.
            objOSSet = GetObject("winmgmts:{(Shutdown)}//" & pcname & "/root/cimv2").ExecQuery("select * from Win32_OperatingSystem where Primary=true")
            For Each objOS In objOSSet
                objOS.Win32Shutdown(typelogoff)
            Next

        Catch
            ' A failure is reported per computer and the loop in the caller moves on to the next
            ' one.
            MsgBox("Connect to " & pcname & " failed", MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub ForceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ForceToolStripMenuItem.Click
        ' 4 is logoff (0) plus the force flag (4).
        powercontrol(4)
    End Sub

    Private Sub NonForceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NonForceToolStripMenuItem.Click
        powercontrol(0)
    End Sub

    Private Sub ForceToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ForceToolStripMenuItem1.Click
        ' 5 is shutdown (1) plus the force flag.
        powercontrol(5)
    End Sub

    Private Sub NonForceToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NonForceToolStripMenuItem1.Click
        powercontrol(1)
    End Sub

    Private Sub ForeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ForeToolStripMenuItem.Click
        ' 6 is reboot (2) plus the force flag.
        powercontrol(6)
    End Sub

    Private Sub NonForceToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NonForceToolStripMenuItem2.Click
        powercontrol(2)
    End Sub

    Private Sub lstResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstResults.Click
        'if there isnt something selected, exit
        If checkCount(sender) Then

        Else

            'if the selected object is a computer then show the system information submenu
            If sender.SelectedItems(0).Tag.ToString = "computer" Then
                ' Only the first selected item decides whether the computer menu is shown.
                ComputerToolStripMenuItem1.Visible = True
            Else
                'else set visibility to false (i.e user)
                ComputerToolStripMenuItem1.Visible = False
            End If
        End If
    End Sub

    'when selecting auto logon
    Private Sub TurnOnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TurnOnToolStripMenuItem.Click
        Dim username As String
        Dim password As String
        'get username and password to be used in auto logon
        username = InputBox("Enter Username you wish to use", "SimpleAD : Auto Logon")
        ' Cancel gives an empty name, and no computer is changed or restarted.
        If username = "" Then Exit Sub
        password = InputBox("Enter Password you wish to use", "SimpleAD : Auto Logon")

        'send selected computers to have autlogon configured
        For Each itm In lstResults.SelectedItems
            Try
                ' The same username and password from the two prompts go to every selected computer.
                autoLogon(itm.Text, username, password)
                'log off computer
                logoff(itm.Text, 6)
            Catch
                ' A computer that can't be reached is reported and the loop moves on.
                MsgBox("Connect to " & itm.Text & " failed", MsgBoxStyle.Information)
            End Try

        Next
    End Sub

    Private Sub OpenCDriveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenCDriveToolStripMenuItem.Click

        'open explorer to show the c drive
        For Each itm In lstResults.SelectedItems

            Try
                ' The c$ administrative share opens only for accounts with administrator rights on
                ' the remote computer.
                System.Diagnostics.Process.Start("explorer.exe", "\\" & itm.text & "\c$")
            Catch
                MsgBox("Problem openning remote drive", MsgBoxStyle.Critical)
            End Try
        Next
    End Sub

    Private Sub TurnOffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TurnOffToolStripMenuItem.Click
        Dim reg, regloc As Object
        Dim strvalue As Object

        'loop through to firts get the alue of the previous pc and domain
        For Each itm In lstResults.SelectedItems
            Try
                strvalue = ""
                reg = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & itm.text & "\root\default:StdRegProv")


                regloc = "SYSTEM\CurrentControlSet\Control\ComputerName\ComputerName"
                ' -2147483646 is &H80000002, HKEY_LOCAL_MACHINE for StdRegProv.
                reg.GetStringValue(-2147483646, regloc, "ComputerName", strvalue)


                regloc = "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon"
                reg.SetStringValue(-2147483646, regloc, "AutoAdminLogon", "")

                reg.SetStringValue(-2147483646, regloc, "DefaultUserName", "")


                ' Only the first label of the domain is written, for example "corp.example.com" gives
                ' "corp". domain must be set before this runs.
                reg.SetStringValue(-2147483646, regloc, "DefaultDomainName", domain.Split(".")(0))

                reg.SetStringValue(-2147483646, regloc, "DefaultPassword", "")

                regloc = "SOFTWARE\Microsoft\Windows\CurrentVersion\policies\system"

                reg.SetStringValue(-2147483646, regloc, "legalnoticecaption", "")

                reg.SetStringValue(-2147483646, regloc, "legalnoticetext", "")
                ' A forced reboot makes the cleared logon settings take effect.
                logoff(itm.Text, 6)
            Catch
                ' A computer that can't be reached is reported and the loop moves on.
                MsgBox("Connect to " & itm.Text & " failed", MsgBoxStyle.Information)
            End Try
        Next
    End Sub

    Sub clearprinter(ByVal pcname As String, ByVal printername As String)
        Dim objprinters, objprinter As Object
        Dim objWMIService As Object = GetObject("winmgmts:\\" & pcname & "\root\cimv2")
        ' Backslashes are doubled before quotes are escaped, so the backslash added for a quote is
        ' not doubled again. For example, a\b'c becomes a\\b\'c inside the WQL string literal.
        Dim safeName As String = If(printername, "").Replace("\", "\\").Replace("'", "\'")
        objprinters = objWMIService.ExecQuery("Select * from Win32_Printer Where Name = '" & safeName & "'")
        For Each objprinter In objprinters
            ' Every printer matching the name has its queue cleared, and if none match, nothing
            ' happens.
            objprinter.CancelAllJobs()
        Next
    End Sub
End Class
