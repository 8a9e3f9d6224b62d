Imports System.DirectoryServices
Partial Public Class SimpleAD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds path with the logon credentials when Log On is on, and anonymously otherwise, as the rest of the
    ''' form does.
    ''' </summary>
    Private Function adentry(ByVal path As String) As DirectoryEntry
        If logonrequired Then
            Return New DirectoryEntry(path, logon.tb_username.Text & "@" & domain, logon.tb_password.Text)
        End If
        Return New DirectoryEntry(path)
    End Function

    ''' <summary>
    ''' Fills the details panel from the user's entry, which is kept in ADobj for Update. An attribute the user
    ''' lacks reads as Nothing and shows empty. Mono reads every value back as a String.
    ''' </summary>
    Public Sub ADinfo(ByVal username As String, ByVal userpath As String)
        Dim user As DirectoryEntry = adentry(userpath)
        ADobj = user
        details_changed = False

        TB_fname.Text = user.Properties("givenName").Value & ""
        TB_sname.Text = user.Properties("sn").Value & ""
        TB_uname.Text = user.Properties("sAMAccountName").Value & ""
        TB_script.Text = user.Properties("scriptPath").Value & ""
        TB_hletter.Text = user.Properties("homeDrive").Value & ""
        lblhdrivepath.Text = user.Properties("homeDirectory").Value & ""
        lblprofile.Text = user.Properties("profilePath").Value & ""
        lbllogontimestamp.Text = ""
        If user.Properties("lastLogonTimestamp").Value IsNot Nothing Then
            ' A count of 100-nanosecond intervals since 1601.
            lbllogontimestamp.Text = Date.FromFileTime(CLng(user.Properties("lastLogonTimestamp").Value)).ToString
        End If
        lbllogoncount.Text = user.Properties("logonCount").Value & ""

        Dim flags As Integer = CInt(user.Properties("userAccountControl").Value)
        CB_enabled.Checked = (flags And ACCOUNTDISABLED) = 0
        CB_pwdNexpires.Checked = (flags And ACCOUNTPWDNEXPIRE) <> 0
        ' pwdLastSet 0 makes the user change the password at the next logon.
        CB_pwdmustchange.Checked = user.Properties("pwdLastSet").Value & "" = "0"
        L_acclocked.Visible = Val(user.Properties("lockoutTime").Value & "") > 0

        lb_grpmember.Items.Clear()
        For Each group As String In user.Properties("memberOf")
            ' "CN=Internet,CN=Users,DC=corp,DC=local" gives "Internet".
            lb_grpmember.Items.Add(group.Split(",")(0).Remove(0, 3))
        Next
        Label18.Hide()
        lblaccupdate.Hide()
    End Sub

    ''' <summary>
    ''' Writes the edited details back to the user shown by ADinfo in one modification.
    ''' </summary>
    Private Sub B_detailsadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_detailsadd.Click
        Dim user As DirectoryEntry = ADobj
        Try
            setattribute(user, "givenName", TB_fname.Text)
            setattribute(user, "sn", TB_sname.Text)
            setattribute(user, "scriptPath", TB_script.Text)
            setattribute(user, "homeDrive", TB_hletter.Text)

            Dim flags As Integer = CInt(user.Properties("userAccountControl").Value)
            If CB_enabled.Checked Then flags = flags And Not ACCOUNTDISABLED Else flags = flags Or ACCOUNTDISABLED
            If CB_pwdNexpires.Checked Then flags = flags Or ACCOUNTPWDNEXPIRE Else flags = flags And Not ACCOUNTPWDNEXPIRE
            ' Mono sends String values only.
            user.Properties("userAccountControl").Value = flags.ToString
            ' -1 sets pwdLastSet to now, which lifts a pending must-change.
            user.Properties("pwdLastSet").Value = If(CB_pwdmustchange.Checked, "0", "-1")
            user.CommitChanges()
        Catch ex As Exception
            MsgBox("Couldn't update the account: " & ex.Message, MsgBoxStyle.Critical, "Simple AD: User Details")
            Exit Sub
        End Try
        details_changed = True
        lblaccupdate.Text = Now.ToString
        Label18.Show()
        lblaccupdate.Show()
    End Sub

    ''' <summary>
    ''' An empty value clears the attribute; one the user never had is left alone, as deleting it would fail.
    ''' </summary>
    Private Sub setattribute(ByVal entry As DirectoryEntry, ByVal name As String, ByVal value As String)
        If value <> "" Then
            entry.Properties(name).Value = value
        ElseIf entry.Properties(name).Count > 0 Then
            ' Mono marks a property for writing only when a value is set, so one is set before the clearing.
            entry.Properties(name).Value = " "
            entry.Properties(name).Clear()
        End If
    End Sub

End Class
