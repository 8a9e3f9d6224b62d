Partial Public Class SimpleAD
    Inherits System.Windows.Forms.Form

    Public Sub findusers(ByVal inwhatou As String)
        'This subroutine lists all users that are inside the inwhatou OU
        'inwhatou:  Specifies the OU that has to be displayed

        If logonrequired = True Then
            'If we had to use a domain\user to connect to Active Directory
            'This way of connecting takes longer because we have to check credentials
            Dim ldapString As String = "LDAP://" + domain + "/" + inwhatou  'We specify the LDAP path to the OU
            If inwhatou = Nothing Then  'If we call this routine without a parameter then we try to connect to the domain
                ldapString = ldapString.TrimEnd("/")
            End If
            ' Credentials are passed in user@domain form, built from the logon form's text boxes.
            Dim objEntry As New DirectoryServices.DirectoryEntry(ldapString, logon.tb_username.Text + "@" + domain, logon.tb_password.Text)
            'Here we specify the credentials for that login
            Dim mySearcher As New DirectoryServices.DirectorySearcher(objEntry)  'Creating an object that will search for our entries
            mySearcher.Filter = "(objectCategory=Person)"    'Search filter
            ' OneLevel limits results to direct children of the OU, which is why each item's path
            ' can be built as the entry's own name plus "," plus inwhatou.
            mySearcher.SearchScope = DirectoryServices.SearchScope.OneLevel  'For one level only
            Dim results As DirectoryServices.SearchResultCollection = mySearcher.FindAll()
            For Each objResult As DirectoryServices.SearchResult In results  'For everything the search found
                If Not (mySearcher Is Nothing) Then
                    ' Entries whose name contains "$" are left out of the list.
                    If objResult.GetDirectoryEntry().Name.IndexOf("$") = -1 Then  'If not temp computer account
                        ' Bit 2 of userAccountControl is the account-disabled flag, so any value
                        ' with that bit set, e.g. 514, gets the disabled icon.
                        If objResult.GetDirectoryEntry().Properties("userAccountControl").Value And ACCOUNTDISABLED Then  'If disabled
                            ' Name is the relative name such as "CN=John Smith", so Remove(0, 3)
                            ' strips "CN=" and shows "John Smith"; the item key is the full LDAP
                            ' path.
                            lstResults.Items.Add("LDAP://" + domain + "/" + objResult.GetDirectoryEntry().Name + "," + inwhatou, objResult.GetDirectoryEntry().Name.Remove(0, 3), 5)
                            'Then add a special icon 5 - thus showing it as disabled
                        Else
                            lstResults.Items.Add("LDAP://" + domain + "/" + objResult.GetDirectoryEntry().Name + "," + inwhatou, objResult.GetDirectoryEntry().Name.Remove(0, 3), 4)
                            'If not disabled add nice icon 4 - the user icon in our ImageList
                        End If
                        ' Add appends at the end, so the last item is the one just added; the
                        ' double-click handler relies on this "user" tag.
                        lstResults.Items(lstResults.Items.Count - 1).Tag = "user"   'Add a Tag that we can check on
                    End If
                End If
            Next
            results.Dispose()
            objEntry.Dispose()  'Release the connection
            objEntry.Close()

        Else    'The same thing as above but without logging in
            Dim ldapString As String = "LDAP://" + domain + "/" + inwhatou
            If inwhatou = Nothing Then
                ldapString = ldapString.TrimEnd("/")
            End If
            Dim objEntry As New DirectoryServices.DirectoryEntry(ldapString)
            Dim mySearcher As New DirectoryServices.DirectorySearcher(objEntry)
            mySearcher.Filter = "(objectCategory=Person)"
            mySearcher.SearchScope = DirectoryServices.SearchScope.OneLevel
            Dim results As DirectoryServices.SearchResultCollection = mySearcher.FindAll()
            For Each objResult As DirectoryServices.SearchResult In results
                If Not (mySearcher Is Nothing) Then
                    If objResult.GetDirectoryEntry().Name.IndexOf("$") = -1 Then   'If a normal computer or user account (not temp)
                        If objResult.GetDirectoryEntry().Properties("userAccountControl").Value And ACCOUNTDISABLED Then  'If disabled account
                            lstResults.Items.Add("LDAP://" + domain + "/" + objResult.GetDirectoryEntry().Name + "," + inwhatou, objResult.GetDirectoryEntry().Name.Remove(0, 3), 5)
                            'Show a special icon that is used for disabled user accounts
                        Else
                            lstResults.Items.Add("LDAP://" + domain + "/" + objResult.GetDirectoryEntry().Name + "," + inwhatou, objResult.GetDirectoryEntry().Name.Remove(0, 3), 4)
                            'Show a normal user icon
                        End If
                        lstResults.Items(lstResults.Items.Count - 1).Tag = "user"
                    End If
                End If
            Next
            results.Dispose()
            objEntry.Dispose()
            objEntry.Close()
        End If
    End Sub

    Public Function Ping(ByVal strHost)
        'This function tries to ping a computer, as to see if it's turned on
        '   strHost: Specifies the name or IP address of the computer that we want to ping

        Try
            ' Waits at most 100 ms, so a slow but running host can still return False.
            If My.Computer.Network.Ping(strHost, 100) Then  'If succesfull ping then return True
                Return True
            Else
                Return False                'Else return False
            End If
        Catch exception As Exception    'If any error occurres catch it and return False
            ' Any exception, such as a name that doesn't resolve, also gives False.
            Ping = False
        End Try
    End Function

    Public Sub adsearch(ByVal forwhat As String)
        lstsr.View = View.Details

        Try
            'This function searches for objects and computers in AD. 
            '   forwhat: Specifies what we are looking for

            Dim safewhat As String = If(forwhat, "").Replace("\", "\5c").Replace("*", "\2a").Replace("(", "\28").Replace(")", "\29").Replace(vbNullChar, "\00")
            Dim ldapString As String = "LDAP://" + domain + "/" + ldap    'Get the LDAP path to the domain
            Dim objEntry As New DirectoryServices.DirectoryEntry(ldapString)    'We create our entry point (aka it points to our domain)
            Dim mySearcher As New DirectoryServices.DirectorySearcher(objEntry) 'Create an object that will search for our items
            ' safewhat has \ * ( ) and NUL replaced by hex escapes, backslash first so the new
            ' escapes are not escaped again; "a*b" becomes "a\2ab" and matches a literal asterisk,
            ' while the outer * on each side give a "contains" match.
            mySearcher.Filter = "(&(objectCategory=Person)(name=*" + safewhat + "*))"    'Search Filter. We are looking for a specific "thing"
            Dim foundresults As DirectoryServices.SearchResultCollection
            foundresults = mySearcher.FindAll()     'Do the search
            For Each objResult As DirectoryServices.SearchResult In foundresults    'For all things that matched our search parameters
                If Not (mySearcher Is Nothing) Then
                    Dim itemtoadd As ListViewItem
                    ' Every found user is also added to lst_sysinfo with a "User" column.
                    itemtoadd = lst_sysinfo.Items.Add("LDAP://" + objResult.GetDirectoryEntry.Properties("distinguishedName").Value.ToString, 0)
                    itemtoadd.SubItems.Add("User")
                    lstsr.Items.Add("LDAP://" + objResult.GetDirectoryEntry.Properties("distinguishedName").Value.ToString, _
                    objResult.GetDirectoryEntry().Name.Remove(0, 3), 4)
                    'We give it a nice icon so we can see that it's a user, result is in distinguishedName
                    lstsr.Items(lstsr.Items.Count - 1).Tag = "user"    'Add a tag that we can check on
                End If
            Next    'Iterate through all the results
            foundresults.Dispose()

            ' The same searcher is reused with only the filter changed, so the search root and the
            ' default subtree scope still cover the whole domain.
            mySearcher.Filter = "(&(objectCategory=Computer)(name=*" + safewhat + "*))"  'Now search for computers
            foundresults = mySearcher.FindAll()  'Do the search
            For Each objResult As DirectoryServices.SearchResult In foundresults
                If Not (mySearcher Is Nothing) Then
                    lstsr.Items.Add("LDAP://" + objResult.GetDirectoryEntry.Properties("distinguishedName").Value.ToString, _
                        objResult.GetDirectoryEntry().Name.Remove(0, 3), 0)
                    'For each result that matched our search parameters, add it to our search results listview, add the result as metadata,
                    'and display icon 0
                    lstsr.Items(lstsr.Items.Count - 1).Tag = "computer"
                    'Give it a tag so we can identify it as a computer later when we add rightclick menus
                End If
            Next
            foundresults.Dispose()

            objEntry.Dispose()
            objEntry.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
            'Give us a nice dialogbox if any errors occur
        End Try
    End Sub

    Public Sub autoLogon(ByVal strComputer As String, ByVal username As String, ByVal passwd As String)
        'Configure autologon on remote PC using a predefined user

        Dim objReg, val, strKeyPath
        val = ""
        ' StdRegProv is reached over WMI on the remote computer with the caller's own Windows
        ' credentials, so the caller needs admin rights there.
        objReg = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & strComputer & "\root\default:StdRegProv")
        strKeyPath = "SYSTEM\CurrentControlSet\Control\ComputerName\ComputerName"
        ' &H80000002 is HKEY_LOCAL_MACHINE; every registry call below targets that hive.
        objReg.GetStringValue(&H80000002, strKeyPath, "ComputerName", val)

        'Enable autologin for the given user
        '(For security reasons, autologin should be used as a "last resort" when there is no
        'NAC or LAN auth available, and it should be enabled only temporarily under close supervision)
        strKeyPath = "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon"  'ValueName  ValueType  Value
        objReg.SetStringValue(&H80000002, strKeyPath, "AutoAdminLogon", "1") 'REG_SZ  Off = 0; On = 1; Disabled = Remove value (Defaultvalue)
        objReg.SetStringValue(&H80000002, strKeyPath, "DefaultUserName", username) 'REG_SZ  The default username for autologin
        ' Only the first label of the domain is written, e.g. "corp.example.com" becomes "corp".
        objReg.SetStringValue(&H80000002, strKeyPath, "DefaultDomainName", domain.Split(".")(0)) 'REG_SZ  The default domain for autologin
        objReg.SetStringValue(&H80000002, strKeyPath, "DefaultPassword", passwd) 'REG_SZ  The default password for autologin

        'Remove the legal notice caption before logon as it can interfere with autologin
        strKeyPath = "SOFTWARE\Microsoft\Windows\CurrentVersion\policies\system"
        ' Both values are set to empty so no notice dialog waits for a click before the automatic
        ' logon.
        objReg.SetStringValue(&H80000002, strKeyPath, "legalnoticecaption", "")
        objReg.SetStringValue(&H80000002, strKeyPath, "legalnoticetext", "")
    End Sub

    Private Sub AutologinToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Configure autologon on remote PC using a predefined user

        Dim username, passwd, result
        username = InputBox("Username to login as: ", "Username", "desktop") 'User to configure autologin for

        passwd = InputBox("Password to use:", "Password") 'Password for user
        ' Each selected item's text is used as the remote computer name.
        For Each result In lstResults.SelectedItems
            lbl_results.Text = "Started " & result.text
            ' Repaints the status label before the blocking WMI call.
            Me.Update()
            Try
                ' An error on one computer is shown and the loop moves on to the next.
                autoLogon(result.Text, username, passwd)
            Catch exception As Exception
                MsgBox(exception.ToString)
            End Try
        Next

        For Each result In lstResults.SelectedItems
            Try
                autoLogon(result.Text, username, passwd)
            Catch exception As Exception

            End Try
        Next

    End Sub

    Private Sub lstResults_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstResults.DoubleClick
        ' SelectedItems(0) below is reached only when checkCount returned False.
        If checkCount(sender) Then Return

        ' Only the "user" tag opens the details panel; every other tag is treated as a computer.
        If sender.SelectedItems(0).Tag.ToString = "user" Then   'If it's a user
            hidepanels()
            PNLADInfo.Show()   'Show ADinfo panel
            ADinfo(sender.SelectedItems(0).Text, sender.SelectedItems(0).Name)

        ElseIf defaultpcclick = "VNC" Then  'If default action is VNC
            Try
                ' The item text is passed to the VNC viewer as the host to connect to.
                Process.Start(vncpath, sender.SelectedItems(0).Text)
            Catch
                MsgBox("VNC not found", MsgBoxStyle.Critical)
            End Try
        Else    'If default action is remote desktop
            Try
                ' "/v host" makes Remote Desktop connect straight to that computer.
                Process.Start("mstsc.exe", "/v " + sender.SelectedItems(0).Text)
            Catch
                MsgBox("Problem starting Remote Desktop", MsgBoxStyle.Critical)
            End Try
        End If
    End Sub

End Class
