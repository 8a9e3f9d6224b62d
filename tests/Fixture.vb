Imports System.DirectoryServices
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts SimpleAD as the program does, against the stand-in domain, and answers the dialogs it shows while a
''' test waits: the logon dialog with LogonUser and LogonPassword, a message box with OK (its text goes to
''' Messages), and any other dialog (settings, InputBox, save) with the next action in Dialogs.
''' </summary>
Public Module Fixture
    Public Const AdminPassword As String = "SimpleAD-Adm1n"
    Public Const Base As String = "DC=simplead,DC=test"
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Dialogs As New Queue(Of Action(Of Form))
    Public LogonUser, LogonPassword As String
    Public LogonsAnswered As Integer
    Public ReadOnly Temp As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath, "simplead-tests-" & Process.GetCurrentProcess.Id)).FullName
    Private WithEvents ticker As Timer

    ''' <summary>
    ''' Writes simplead.ini for the stand-in domain and starts the main form from it.
    ''' </summary>
    Public Function Start(ByVal logOn As Boolean, Optional ByVal ping As Boolean = False, Optional ByVal click As String = "RDP", Optional ByVal vncPath As String = "") As Global.SimpleAD.SimpleAD
        Reset()
        IO.File.WriteAllLines(Global.SimpleAD.settingsForm.iniPath, {"[Domain-Setting]", "Domain-Name=simplead.test", "Domain-Controller=DC",
            "[Results Options]", "Default Computer Click=" & click, "VNC Path=" & vncPath, "Ping PC=" & ping, "[Settings]", "Log On=" & logOn})
        Dim form As New Global.SimpleAD.SimpleAD
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Empties Messages and Dialogs, logs on as Administrator and points the settings at a fresh file.
    ''' </summary>
    Public Sub Reset()
        Messages.Clear()
        Dialogs.Clear()
        LogonUser = "Administrator"
        LogonPassword = AdminPassword
        LogonsAnswered = 0
        Global.SimpleAD.settingsForm.iniPath = IO.Path.Combine(Temp, "simplead.ini")
        IO.File.Delete(Global.SimpleAD.settingsForm.iniPath)
        If ticker Is Nothing Then ticker = New Timer With {.Interval = 100, .Enabled = True}
    End Sub

    Private Sub answer(ByVal sender As Object, ByVal e As EventArgs) Handles ticker.Tick
        For Each f As Form In New ArrayList(Application.OpenForms)
            If Not f.Visible OrElse Not f.Modal Then Continue For
            If f.GetType.Name = "MessageBoxForm" Then
                Messages.Add(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                Press(f, "OK")
            ElseIf TypeOf f Is Global.SimpleAD.logon AndAlso Not f.Enabled Then
                Messages.Add("The logon dialog is disabled")
                f.DialogResult = DialogResult.Cancel
            ElseIf TypeOf f Is Global.SimpleAD.logon Then
                LogonsAnswered += 1
                CType(f, Global.SimpleAD.logon).tb_username.Text = LogonUser
                CType(f, Global.SimpleAD.logon).tb_password.Text = LogonPassword
                CType(f, Global.SimpleAD.logon).B_logon.PerformClick()
            ElseIf Dialogs.Count > 0 Then
                Dialogs.Dequeue()(f)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clicks the button of the dialog that has this text.
    ''' </summary>
    Public Sub Press(ByVal dialog As Form, ByVal text As String)
        For Each c As Control In dialog.Controls
            If TypeOf c Is Button AndAlso c.Text = text Then CType(c, Button).PerformClick() : Return
        Next
    End Sub

    ''' <summary>
    ''' Answers the next InputBoxes with these texts.
    ''' </summary>
    Public Sub TypeIn(ByVal ParamArray texts As String())
        For Each text As String In texts
            Dialogs.Enqueue(Sub(box)
                                For Each c As Control In box.Controls
                                    If TypeOf c Is TextBox Then c.Text = text
                                Next
                                Press(box, "OK")
                            End Sub)
        Next
    End Sub

    ''' <summary>
    ''' Calls one of the form's private event handlers, as the control's event would.
    ''' </summary>
    Public Sub Raise(ByVal form As Form, ByVal handler As String, ByVal sender As Object, ByVal e As EventArgs)
        form.GetType.GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {sender, e})
    End Sub

    ''' <summary>
    ''' Clicks the tree node at this path of names below the domain node, as a user does.
    ''' </summary>
    Public Function ClickNode(ByVal form As Global.SimpleAD.SimpleAD, ByVal ParamArray path As String()) As TreeNode
        Dim node As TreeNode = form.TreeAD.Nodes(0)
        For Each name As String In path
            node = node.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = name)
        Next
        form.TreeAD.SelectedNode = node
        Raise(form, "TreeAD_Select", form.TreeAD, New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 0, 0))
        Return node
    End Function

    ''' <summary>
    ''' Selects exactly the results with these names.
    ''' </summary>
    Public Sub SelectResults(ByVal form As Global.SimpleAD.SimpleAD, ByVal ParamArray names As String())
        For Each item As ListViewItem In form.lstResults.Items
            item.Selected = names.Contains(item.Text)
        Next
    End Sub

    ''' <summary>
    ''' A directory entry bound as Administrator, to read back what the program did.
    ''' </summary>
    Public Function AdminEntry(ByVal dn As String) As DirectoryEntry
        Return New DirectoryEntry("LDAP://simplead.test/" & dn, "Administrator@simplead.test", AdminPassword)
    End Function

    ''' <summary>
    ''' Copies the sample computers of the WMI stand-in to a fresh folder and points SIMPLEAD_WMI at it.
    ''' </summary>
    Public Function WmiCopy() As String
        Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(Temp, "wmi-" & Guid.NewGuid.ToString("N"))).FullName
        For Each file As String In IO.Directory.GetFiles(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "wmi"))
            IO.File.Copy(file, IO.Path.Combine(folder, IO.Path.GetFileName(file)))
        Next
        Environment.SetEnvironmentVariable("SIMPLEAD_WMI", folder)
        Return folder
    End Function

    ''' <summary>
    ''' The lines of a computer's file in the WMI copy.
    ''' </summary>
    Public Function WmiLines(ByVal computer As String) As String()
        Return IO.File.ReadAllLines(IO.Path.Combine(Environment.GetEnvironmentVariable("SIMPLEAD_WMI"), computer & ".txt"))
    End Function

    ''' <summary>
    ''' Waits up to five seconds for a started program to write the file, and gives its lines.
    ''' </summary>
    Public Function WaitForLines(ByVal file As String) As String()
        For i As Integer = 1 To 50
            If IO.File.Exists(file) AndAlso IO.File.ReadAllText(file).EndsWith(vbLf) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return If(IO.File.Exists(file), IO.File.ReadAllLines(file), New String() {})
    End Function

End Module
