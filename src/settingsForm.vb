' Collects domain details and result-click preferences in a two-step form and saves them to an INI
' file beside the executable. The constructor fills the domain fields from that file when it
' exists, and otherwise from the local host name and the current domain's RootDSE. Button1 first
' moves from the domain panel to the user panel and becomes Save, and Button3 moves back. Saving
' checks the required fields, writes each choice with INIWrite, then sets allowCloseWithoutWrite
' so the Closing handler lets the form close.
Imports System.DirectoryServices
Imports System.ComponentModel

Public Class settingsForm
    ''' <summary>
    ''' Shared, so the path is known without an instance of the form.
    ''' </summary>
    Public Shared iniPath = AppDomain.CurrentDomain.BaseDirectory & "simplead.ini"

    Dim domain As String
    Dim servername As String
    Dim drive As String
    Dim defaultpwd As String
    Dim inet_group As String
    Dim user_folder_type As String
    Dim domaincontroller As String

    ''' <summary>
    ''' Untyped flag from the constructor; while it is False, every close is cancelled until a save
    ''' sets it True.
    ''' </summary>
    Dim allowCloseWithoutWrite
    Public Sub New(ByVal INallowCloseWithoutWrite As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        allowCloseWithoutWrite = INallowCloseWithoutWrite
        ' When the file exists, its values are used as they are and no network lookup is made.
        If IO.File.Exists(iniPath) Then
            domain = INIRead(iniPath, "Domain-Setting", "Domain-Name")
            domaincontroller = INIRead(iniPath, "Domain-Setting", "Domain-Controller")
        Else
            Dim computerName As String = Net.Dns.GetHostEntry("localhost").HostName
            ' A host name of "pc12.corp.local" gives "corp.local"; with no dot, IndexOf returns -1
            ' and Substring(0) keeps the whole name.
            domain = computerName.Substring(computerName.IndexOf(".") + 1)
            Try
                ' A dnsHostName of "dc01.corp.local" gives "DC01". Any failure, such as no
                ' reachable domain, leaves domaincontroller unset.
                Using rootDse As New DirectoryEntry("LDAP://RootDSE")
                    domaincontroller = rootDse.Properties("dnsHostName")(0).ToString.Split("."c)(0).ToUpper
                End Using
            Catch
            End Try
        End If
        TB_domain.Text = domain
        TB_domcont.Text = domaincontroller
    End Sub

    Private Sub B_save_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If TB_domain.Text = "" Or TB_domcont.Text = "" Then
            MsgBox("Please Fill In All Fields", MsgBoxStyle.Exclamation, "Easy AD: Settings")
        Else
            INIWrite(iniPath, "Domain-Setting", "Domain-Name", TB_domain.Text)
            INIWrite(iniPath, "Domain-Setting", "Domain-Controller", TB_domcont.Text)
            ' RDP and VNC write the same key, so the checked button decides the stored value.
            If RBRDP.Checked Then INIWrite(iniPath, "Results Options", "Default Computer Click", "RDP")
            If RBVNC.Checked Then
                INIWrite(iniPath, "Results Options", "Default Computer Click", "VNC")
                ' The path is whatever file the dialog opened by Button2 last held.
                INIWrite(iniPath, "Results Options", "VNC Path", OpenFileDialog1.FileName)
            End If
            If RBPYes.Checked Then INIWrite(iniPath, "Results Options", "Ping PC", "True")
            If RBPno.Checked Then INIWrite(iniPath, "Results Options", "Ping PC", "False")
            If RBlogonYes.Checked Then INIWrite(iniPath, "Settings", "Log On", "True")
            If RBlogonNo.Checked Then INIWrite(iniPath, "Settings", "Log On", "False")

            ' Set before Close so myFormClosing does not cancel this close.
            allowCloseWithoutWrite = True
            Me.Close()
        End If
    End Sub

    Private Sub myFormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Cancelling keeps the form open, so a caller that passed False cannot dismiss it without
        ' saving.
        If Not allowCloseWithoutWrite Then e.Cancel = True
    End Sub

    Private Sub RBVNC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBVNC.Click
        ' Each click sets both buttons of its pair, so only the clicked one stays checked; the
        ' same pattern follows for the Ping pair.
        RBRDP.Checked = False : RBVNC.Checked = True
    End Sub

    Private Sub RBRDP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBRDP.Click
        RBVNC.Checked = False : RBRDP.Checked = True
    End Sub

    Private Sub RBPYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBPYes.Click
        RBPno.Checked = False : RBPYes.Checked = True
    End Sub

    Private Sub RBPno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBPno.Click
        RBPno.Checked = True : RBPYes.Checked = False
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub RBlogonYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBlogonYes.CheckedChanged
        ' Clearing the partner raises its CheckedChanged with Checked False, and this guard exits
        ' then instead of flipping the pair back.
        If Not RBlogonYes.Checked Then Exit Sub
        RBlogonYes.Checked = True : RBlogonNo.Checked = False
    End Sub

    Private Sub RBlogonNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBlogonNo.CheckedChanged
        If Not RBlogonNo.Checked Then Exit Sub
        RBlogonYes.Checked = False : RBlogonNo.Checked = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The button text holds the step: "Next" on the domain panel and "Save" on the user panel.
        If Button1.Text = "Save" Then
            ' SimpleAD reads Ping PC and Log On as Booleans at every start, so one button of each
            ' of those pairs must be checked.
            If TB_domain.Text = "" Or TB_domcont.Text = "" Or Not (RBPYes.Checked Or RBPno.Checked) Or Not (RBlogonYes.Checked Or RBlogonNo.Checked) Then
                MsgBox("Please Fill In All Fields", MsgBoxStyle.Exclamation, "Easy AD: Settings")
            Else
                INIWrite(iniPath, "Domain-Setting", "Domain-Name", TB_domain.Text)
                INIWrite(iniPath, "Domain-Setting", "Domain-Controller", TB_domcont.Text)
                ' If neither RDP nor VNC is checked, nothing is written, and any earlier value
                ' stays in the file.
                If RBRDP.Checked Then INIWrite(iniPath, "Results Options", "Default Computer Click", "RDP")
                If RBVNC.Checked Then
                    INIWrite(iniPath, "Results Options", "Default Computer Click", "VNC")
                    INIWrite(iniPath, "Results Options", "VNC Path", OpenFileDialog1.FileName)
                End If
                If RBPYes.Checked Then INIWrite(iniPath, "Results Options", "Ping PC", "True")
                If RBPno.Checked Then INIWrite(iniPath, "Results Options", "Ping PC", "False")
                If RBlogonYes.Checked Then INIWrite(iniPath, "Settings", "Log On", "True")
                If RBlogonNo.Checked Then INIWrite(iniPath, "Settings", "Log On", "False")

                ' Must come before Close, or myFormClosing would cancel it.
                allowCloseWithoutWrite = True
                Me.Close()

                ' The logon form opens only when Log On was chosen.
                If RBlogonYes.Checked Then logon.Show()
            End If
        Else
            PNLUser.Show()
            PNLdomain.Hide()
            Button1.Text = "Save"
            ' Update repaints at once so the panel swap and new caption show before the handler
            ' returns.
            Me.Update()
            Button1.Update()
            Button3.Show()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        PNLUser.Hide()
        Button1.Text = "Next"
        PNLdomain.Show()
        Button1.Update()
        Button3.Hide()
    End Sub

    ''' <summary>
    ''' The form starts on the domain panel with the back button hidden, matching the "Next" state
    ''' of Button1.
    ''' </summary>
    Private Sub settingsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PNLUser.Hide()
        Button3.Hide()
    End Sub
End Class
