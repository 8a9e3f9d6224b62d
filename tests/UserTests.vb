Imports System.DirectoryServices

Public Class UserTests

    Private Const Ann As String = "CN=Ann Lee,OU=Sales," & Fixture.Base

    ''' <summary>
    ''' Opens the details panel for the Sales user: it lists the OU, selects only that result and
    ''' calls the form's private double-click handler directly.
    ''' </summary>
    Private Shared Sub OpenAnn(ByVal form As Global.SimpleAD.SimpleAD)
        Fixture.ClickNode(form, "Sales")
        Fixture.SelectResults(form, "Ann Lee")
        Fixture.Raise(form, "lstResults_DoubleClick", form.lstResults, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub DetailsShowTheUsersValuesAndGroups()
        ' A bind as Ann gives her a last logon time.
        Dim search As New DirectorySearcher(New DirectoryEntry("LDAP://simplead.test/" & Fixture.Base, "ALee@simplead.test", "Ann-Passw0rd"))
        ' FindOne forces the bind, so the directory records a logon for that account before the
        ' form reads it.
        search.FindOne()
        ' This entry is bound as Administrator to read the stored values the form should display.
        Dim stored As DirectoryEntry = Fixture.AdminEntry(Ann)
        Using form = Fixture.Start(logOn:=True)
            OpenAnn(form)
            Assert.True(form.PNLADInfo.Visible)
            Assert.Equal({"Ann", "Lee", "ALee", "logon.bat", "H:", "\\DC\home\ALee", "\\DC\profiles\ALee"},
                         {form.TB_fname.Text, form.TB_sname.Text, form.TB_uname.Text, form.TB_script.Text, form.TB_hletter.Text,
                          form.lblhdrivepath.Text, form.lblprofile.Text})
            ' lastLogonTimestamp is a Windows file time, and the label's text must parse back to
            ' the same moment within one second.
            Assert.Equal(Date.FromFileTime(CLng(stored.Properties("lastLogonTimestamp").Value)), Date.Parse(form.lbllogontimestamp.Text), TimeSpan.FromSeconds(1))
            ' Appending an empty string turns a missing logonCount into empty text for the
            ' comparison.
            Assert.Equal(stored.Properties("logonCount").Value & "", form.lbllogoncount.Text)
            Assert.True(form.CB_enabled.Checked)
            Assert.False(form.CB_pwdNexpires.Checked)
            Assert.False(form.CB_pwdmustchange.Checked)
            Assert.False(form.L_acclocked.Visible)
            Assert.Equal({"Internet"}, form.lb_grpmember.Items.Cast(Of String))
            ' Label18 stays hidden until an update succeeds, which the next test checks.
            Assert.False(form.Label18.Visible)

            form.B_detailsCanc.PerformClick()
            Assert.True(form.PNLADResult.Visible)
            Assert.False(form.PNLADInfo.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateWritesTheDetailsAndFlagsBack()
        Using form = Fixture.Start(logOn:=True)
            ' The edits change a shared directory account, so Finally restores its surname,
            ' script, flags and password time even if an assert fails.
            Try
                OpenAnn(form)
                form.CB_enabled.Checked = False
                form.CB_pwdNexpires.Checked = True
                form.CB_pwdmustchange.Checked = True
                form.TB_sname.Text = "Leigh"
                form.TB_script.Text = ""
                form.B_detailsadd.PerformClick()
                Assert.Empty(Fixture.Messages)
                Assert.True(form.Label18.Visible)
                Dim user As DirectoryEntry = Fixture.AdminEntry(Ann)
                ' Unchecking Enabled and checking both password boxes must give userAccountControl
                ' 512 + 2 + 65536 = 66050 (normal, disabled, password never expires). It must also
                ' set pwdLastSet to 0, which forces a password change at the next logon.
                Assert.Equal({"Leigh", CStr(512 + 2 + 65536), "0"}, {user.Properties("sn").Value, user.Properties("userAccountControl").Value, user.Properties("pwdLastSet").Value})
                ' An empty script box removes the attribute instead of storing an empty string.
                Assert.Null(user.Properties("scriptPath").Value)

                OpenAnn(form)
                ' Reopening the user proves the form reads its checkboxes back from the stored
                ' flags.
                Assert.False(form.CB_enabled.Checked)
                Assert.True(form.CB_pwdNexpires.Checked)
                Assert.True(form.CB_pwdmustchange.Checked)
                form.CB_enabled.Checked = True
                form.CB_pwdNexpires.Checked = False
                form.CB_pwdmustchange.Checked = False
                form.TB_sname.Text = "Lee"
                form.TB_script.Text = "logon.bat"
                form.B_detailsadd.PerformClick()
                user = Fixture.AdminEntry(Ann)
                Assert.Equal({"Lee", "512", "logon.bat"}, {user.Properties("sn").Value, user.Properties("userAccountControl").Value, user.Properties("scriptPath").Value})
                ' Unchecking the must-change box must move pwdLastSet off 0.
                Assert.NotEqual("0", user.Properties("pwdLastSet").Value)
            Finally
                Dim user As DirectoryEntry = Fixture.AdminEntry(Ann)
                user.Properties("sn").Value = "Lee"
                user.Properties("scriptPath").Value = "logon.bat"
                user.Properties("userAccountControl").Value = "512"
                ' Writing -1 to pwdLastSet sets it to the current time, undoing the 0 written
                ' above.
                user.Properties("pwdLastSet").Value = "-1"
                user.CommitChanges()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub UpdateWithoutTheRightToWriteChangesNothing()
        ' Without logging on, the update is refused: one error message appears, Label18 stays
        ' hidden and the stored surname is unchanged.
        Using form = Fixture.Start(logOn:=False)
            OpenAnn(form)
            form.TB_sname.Text = "Leigh"
            form.B_detailsadd.PerformClick()
            Assert.StartsWith("Couldn't update the account", Fixture.Messages.Single)
            Assert.False(form.Label18.Visible)
            Assert.Equal("Lee", Fixture.AdminEntry(Ann).Properties("sn").Value)
        End Using
    End Sub

    <Fact>
    Public Sub AddCreatesAnEnabledUserInTheSelectedOUAndGroups()
        Const cara As String = "CN=Cara Diaz,OU=Sales," & Fixture.Base
        Using form = Fixture.Start(logOn:=True)
            Try
                Fixture.ClickNode(form, "Sales")
                form.AddToolStripMenuItem1.PerformClick()
                form.txt_csname.Text = "Diaz"
                ' Only the surname is filled, so the first page is refused and stays open.
                form.BtnAdd.PerformClick()
                Assert.Equal({"Please Fill In All Fields"}, Fixture.Messages)
                Assert.True(form.PNLCreateUser.Visible)
                Fixture.Messages.Clear()
                form.txt_cfname.Text = "Cara"
                form.txt_csname.Text = "Diaz"
                form.BtnAdd.PerformClick()
                Assert.True(form.PNLCreateUser2.Visible)
                ' The proposed account names include the first name's initial joined to the
                ' surname.
                Assert.Contains("CDiaz", form.cb_cusername.Items.Cast(Of String))
                form.cb_cusername.Text = "CDiaz"
                form.chk_cgroups.SetItemChecked(form.chk_cgroups.Items.IndexOf("Internet"), True)
                form.MaskedTextBox1.Text = "Cara-Passw0rd"
                ' Password fields that do not match are refused before anything is written, as the
                ' next assert confirms.
                form.MaskedTextBox2.Text = "Cara-Passw0rd!"
                form.Button2.PerformClick()
                Assert.Equal({"The passwords do not match"}, Fixture.Messages)
                Assert.False(DirectoryEntry.Exists("LDAP://simplead.test/" & cara))

                form.MaskedTextBox2.Text = "Cara-Passw0rd"
                form.Button2.PerformClick()
                Assert.Equal("The user Cara Diaz was created", Fixture.Messages.Last)
                Assert.True(form.PNLADResult.Visible)
                Dim user As DirectoryEntry = Fixture.AdminEntry(cara)
                ' A userAccountControl of 512 alone shows the new account was created enabled.
                Assert.Equal({"CDiaz", "Cara", "Diaz", "512"}, {user.Properties("sAMAccountName").Value, user.Properties("givenName").Value, user.Properties("sn").Value, user.Properties("userAccountControl").Value})
                ' memberOf holds the one group ticked in the list.
                Assert.Equal("CN=Internet,CN=Users," & Fixture.Base, user.Properties("memberOf").Value)
                ' Binding as the new account proves its password was set and that it can log on.
                Dim search As New DirectorySearcher(New DirectoryEntry("LDAP://simplead.test/" & Fixture.Base, "CDiaz@simplead.test", "Cara-Passw0rd"))
                search.Filter = "(sAMAccountName=CDiaz)"
                Assert.NotNull(search.FindOne)
            Finally
                ' Deleting the created user keeps the test repeatable in the shared domain.
                If DirectoryEntry.Exists("LDAP://simplead.test/" & cara) Then Fixture.AdminEntry(cara).DeleteTree()
            End Try
        End Using
    End Sub

End Class
