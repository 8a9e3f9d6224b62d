Imports System.DirectoryServices
Partial Public Class SimpleAD
    Inherits System.Windows.Forms.Form

    Private iniPath = settingsForm.iniPath
    Private details_changed As Boolean = False

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        'show settings form if no ini
        If Not IO.File.Exists(iniPath) Then
            ' The settings file must exist before any INIRead call below. ShowDialog blocks until
            ' the settings form is closed.
            Dim sForm As New settingsForm(False)
            sForm.ShowDialog()
            sForm = Nothing
        End If

        'read ini 
        logonrequired = CBool(ini.INIRead(iniPath, "Settings", "Log On"))

        'show logon if required every time program starts
        logon.Hide()
        If logonrequired Then
            ' The default logon instance is shown because searchou, findgroups and findcomputers
            ' later read the credentials from its text boxes.
            logon.ShowDialog()
        End If

        domain = ini.INIRead(iniPath, "Domain-Setting", "Domain-Name")
        domaincontroller = ini.INIRead(iniPath, "Domain-Setting", "Domain-Controller")
        user_folder_type = ini.INIRead(iniPath, "Active-Directory", "Folder_Type")

        Dim domainLevel As Array
        Dim counterDCs As Integer
        pingpc = CBool(ini.INIRead(iniPath, "Results Options", "Ping PC"))
        defaultpcclick = ini.INIRead(iniPath, "Results Options", "Default Computer Click")
        logonrequired = CBool(ini.INIRead(iniPath, "Settings", "Log On"))

        If defaultpcclick = "VNC" Then
            vncpath = ini.INIRead(iniPath, "Results Options", "VNC Path")
        End If

        'seperate domain string by the dots and split them to form DN path for LDAP
        domainLevel = domain.Split(".")

        ' Builds a distinguished name from the dotted domain, e.g. "corp.example.local" gives
        ' "DC=corp,DC=example,DC=local".
        ldap = "DC=" & domainLevel(0)

        For counterDCs = 1 To domainLevel.Length - 1
            ldap = ldap + ",DC=" & domainLevel(counterDCs)
        Next

        'Create Node for whole AD and search through it recursively
        ADTree = New TreeNode(domain)
        ADTree.Tag = ldap
        TreeAD.Nodes.Add(ADTree)

        'updating and searching AD options
        Me.Update()
        Try
            ' A string compared with Nothing is treated as empty, so an empty domain setting skips
            ' the search.
            If domain <> Nothing Then
                searchou(ldap, ADTree)
            End If
        Catch ex As Exception
            ' An exception anywhere in the recursion stops the search; nodes added before it stay
            ' in the tree.
            MsgBox("Couldn't search Active Directory " & ex.ToString)
        End Try

        'expanding tree
        hidepanels()
        PNLADResult.Show()
        ' Expanding only after searchou returns shows the complete tree at once.
        ADTree.ExpandAll()

    End Sub
    Private Sub TreeAD_Select(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles TreeAD.NodeMouseClick
        ' Clicks are ignored while the tree is locked.
        If tree_lock = True Then

        Else
            hidepanels()
            ExportToExcelToolStripMenuItem.Enabled = False
            ExportToExcelToolStripMenuItem.Visible = False
            PNLADResult.Visible = True
            ' The list is cleared once here because findcomputers and findusers both add to it.
            lstResults.Items.Clear()
            Prog_ListComputer.Value = 0
            ' The domain node's Tag is the domain's DN, so a click on it lists the domain root.
            findcomputers(e.Node.Tag)
            findusers(e.Node.Tag)
        End If
    End Sub
    Public Sub searchou(ByVal ou As String, ByVal lastou As TreeNode)
        Dim subnewnode As TreeNode

        'define search options with or without credentials depending on what is required
        If logonrequired = True Then

            Dim domainstring = "LDAP://" & domain & "/" & ou
            ' The user name is sent as user@domain together with the password typed into the logon
            ' form.
            Dim entries As New DirectoryServices.DirectoryEntry(domainstring, logon.tb_username.Text & "@" & domain, logon.tb_password.Text)
            Dim searchresult As DirectorySearcher

            'conduct search
            searchresult = New DirectorySearcher(entries)
            ' Matches the built-in Computers and Users containers and every organisational unit.
            ' OneLevel returns only direct children, so each recursive call adds one level of the
            ' tree.
            searchresult.Filter = "(|(cn=Computers)(cn=Users)(objectClass=organizationalUnit))"
            searchresult.SearchScope = System.DirectoryServices.SearchScope.OneLevel

            'pass search to tree
            If Not searchresult Is Nothing Then
                Dim results As SearchResultCollection = searchresult.FindAll
                For Each subresEnt In results
                    ' Name is the relative name, e.g. "OU=Sales"; removing three characters strips
                    ' "OU=" or "CN=" and leaves "Sales".
                    subnewnode = New TreeNode(subresEnt.GetDirectoryEntry.Name.Remove(0, 3))
                    ' The Tag is the child's path below the domain, e.g.
                    ' "OU=Sales,DC=corp,DC=local".
                    subnewnode.Tag = subresEnt.GetDirectoryEntry.Name & "," & ou

                    lastou.Nodes.Add(subnewnode)

                    ' Depth-first: each child's subtree is built before the next sibling is read.
                    searchou(subresEnt.GetDirectoryEntry.Name & "," & ou, subnewnode)
                Next
                results.Dispose()
            End If
            entries.Dispose()
        Else
            Dim domainstring = "LDAP://" & domain & "/" & ou
            Dim search As New DirectoryEntry(domainstring)
            Dim searchresult As DirectorySearcher

            'conduct search
            searchresult = New DirectorySearcher(search)
            searchresult.Filter = "(|(cn=Computers)(cn=Users)(objectClass=organizationalUnit))"
            searchresult.SearchScope = System.DirectoryServices.SearchScope.OneLevel

            'pass search to tree
            If Not searchresult Is Nothing Then
                Dim results As SearchResultCollection = searchresult.FindAll
                For Each subresEnt In results
                    subnewnode = New TreeNode(subresEnt.GetDirectoryEntry.Name.Remove(0, 3))
                    subnewnode.Tag = subresEnt.GetDirectoryEntry.Name & "," & ou

                    lastou.Nodes.Add(subnewnode)

                    searchou(subresEnt.GetDirectoryEntry.Name & "," & ou, subnewnode)
                Next
                results.Dispose()
            End If
            search.Dispose()
        End If
    End Sub
    Public Sub findgroups()
        Dim rs As SearchResult
        Dim rss As SearchResultCollection

        'depedent on logon, either login to ldap domain or authenticate
        If logonrequired = True Then
            Dim domainstring = "LDAP://" & domain & "/" & ldap
            Dim entries As New DirectoryServices.DirectoryEntry(domainstring, logon.tb_username.Text & "@" & domain, logon.tb_password.Text)
            Dim dSearch As DirectorySearcher

            'search
            dSearch = New DirectorySearcher(entries)
            ' No scope is set, so the default subtree search returns groups anywhere below the
            ' domain root.
            dSearch.Filter = "(objectCategory=group)"
            rss = dSearch.FindAll

            'add results to checkbox list
            For Each rs In rss
                If Not dSearch Is Nothing Then
                    ' Items are appended; the list is not cleared here.
                    Me.chk_cgroups.Items.Add(rs.GetDirectoryEntry.Properties.Item("Name").Value.ToString)
                End If
            Next
            rss.Dispose()
            entries.Dispose()
        Else
            'no auth
            Dim domainstring = "LDAP://" & domain & "/" & ldap
            Dim search As New DirectoryEntry(domainstring)
            Dim dSearch As DirectorySearcher

            'search
            dSearch = New DirectorySearcher(search)
            dSearch.Filter = "(objectCategory=group)"
            rss = dSearch.FindAll

            'add results to checkbox list
            For Each rs In rss
                If Not dSearch Is Nothing Then
                    Me.chk_cgroups.Items.Add(rs.GetDirectoryEntry.Properties.Item("Name").Value.ToString)
                End If
            Next
            rss.Dispose()
            search.Dispose()
        End If
    End Sub
    Public Sub findcomputers(ByVal inwhatou As String)
        If logonrequired = True Then

            ' Late bound, so the GetDirectoryEntry calls below are resolved at run time.
            Dim computer As Object
            ' An empty path, as for the domain root, leaves a trailing slash that is trimmed
            ' below.
            Dim domainstring As String = "LDAP://" & domain & "/" & inwhatou
            Dim searchresultlast As SearchResultCollection

            'is this in the base of the domain
            If inwhatou = Nothing Then
                'remove the slash if it is
                domainstring = domainstring.TrimEnd("/")
            End If

            Dim entries As New DirectoryServices.DirectoryEntry(domainstring, logon.tb_username.Text & "@" & domain, logon.tb_password.Text)
            Dim dsearch As DirectorySearcher

            'search
            dsearch = New DirectorySearcher(entries)
            dsearch.Filter = "(objectClass=computer)"
            dsearch.SearchScope = System.DirectoryServices.SearchScope.OneLevel
            dsearch.PropertiesToLoad.Add("IsAccountLocked")
            searchresultlast = dsearch.FindAll

            'if there are computers, display progress bar
            If searchresultlast.Count <> Nothing Then

                'progress bar
                Prog_ListComputer.Value = 0
                Prog_ListComputer.Show()
                ' One step a computer, so the bar is full at the last one, however many there are.
                Prog_ListComputer.Maximum = searchresultlast.Count
                Prog_ListComputer.Step = 1
            End If

            ' Repaints before the loop, because the pings below run on the UI thread and block
            ' painting.
            Me.Update()

            'addcomputer to list
            For Each computer In searchresultlast
                If Not dsearch Is Nothing Then

                    'if pingging determine if compputer is online or not with a subroutine and add tag
                    If pingpc = True Then
                        ' Removing "CN=" leaves the computer's name, which is passed to Ping.
                        If Ping(computer.GetDirectoryEntry.Name.Remove(0, 3)) = True Then
                            ' The key is the computer's full LDAP path, the text its name, and
                            ' image 0 marks a ping reply.
                            Me.lstResults.Items.Add(("LDAP://" & domain & "/" & computer.GetDirectoryEntry.Name & "," & inwhatou), computer.GetDirectoryEntry.Name.Remove(0, 3), 0)
                        Else
                            Me.lstResults.Items.Add(("LDAP://" & domain & "/" & computer.GetDirectoryEntry.Name & "," & inwhatou), computer.GetDirectoryEntry.Name.Remove(0, 3), 1)
                        End If
                        ' Marks the row as a computer, since findusers adds to the same list
                        ' straight after.
                        lstResults.Items(lstResults.Items.Count - 1).Tag = "computer"
                    Else
                        'add without ping and check against domain server
                        Me.lstResults.Items.Add(("LDAP://" & domain & "/" & computer.GetDirectoryEntry.Name & "," & inwhatou), computer.GetDirectoryEntry.Name.Remove(0, 3), 1)
                        lstResults.Items(lstResults.Items.Count - 1).Tag = "computer"
                    End If

                    'add the computer context strip and step the progress
                    lstResults.ContextMenuStrip = CM_PC
                End If
                Prog_ListComputer.PerformStep()
                Me.Update()

            Next

            'help leak and dispose programatically
            searchresultlast.Dispose()
            entries.Dispose()
            entries.Close()
            Prog_ListComputer.Hide()

        Else
            'no auth required

            Dim computer As Object
            Dim domainstring As String = "LDAP://" & domain & "/" & inwhatou

            Dim searchresultlast As SearchResultCollection

            'is this in the base of the domain
            If inwhatou = Nothing Then
                'remove the slash if it is
                domainstring = domainstring.TrimEnd("/")
            End If

            'search without authetication
            Dim search As New DirectoryEntry(domainstring)
            Dim dsearch As DirectorySearcher

            'create string and seq results
            dsearch = New DirectorySearcher(search)
            dsearch.Filter = "(objectClass=computer)"
            dsearch.SearchScope = System.DirectoryServices.SearchScope.OneLevel
            dsearch.PropertiesToLoad.Add("IsAccountLocked")
            searchresultlast = dsearch.FindAll

            If searchresultlast.Count <> Nothing Then

                ' progress bar
                Prog_ListComputer.Value = 0
                Prog_ListComputer.Show()
                Prog_ListComputer.Maximum = searchresultlast.Count
                Prog_ListComputer.Step = 1
            End If
            Me.Update()

            'adding items
            For Each computer In searchresultlast
                If Not dsearch Is Nothing Then

                    'ping
                    If pingpc = True Then
                        If Ping(computer.GetDirectoryEntry.Name.Remove(0, 3)) = True Then
                            Me.lstResults.Items.Add(("LDAP://" & domain & "/" & computer.GetDirectoryEntry.Name & "," & inwhatou), computer.GetDirectoryEntry.Name.Remove(0, 3), 0)
                        Else
                            Me.lstResults.Items.Add(("LDAP://" & domain & "/" & computer.GetDirectoryEntry.Name & "," & inwhatou), computer.GetDirectoryEntry.Name.Remove(0, 3), 1)
                        End If
                        lstResults.Items(lstResults.Items.Count - 1).Tag = "computer"

                        'no ping
                    Else
                        Me.lstResults.Items.Add(("LDAP://" & domain & "/" & computer.GetDirectoryEntry.Name & "," & inwhatou), computer.GetDirectoryEntry.Name.Remove(0, 3), 1)
                        lstResults.Items(lstResults.Items.Count - 1).Tag = "computer"
                    End If

                    'add context strip
                    lstResults.ContextMenuStrip = CM_PC

                    'step the progress bar
                End If
                Prog_ListComputer.PerformStep()
                Me.Update()

            Next

            searchresultlast.Dispose()
            search.Dispose()
            search.Close()
            Prog_ListComputer.Hide()

        End If
    End Sub

End Class
