Imports SimpleAD

Public Class StartTests

    <Fact>
    Public Sub FirstStartWritesTheSettingsAndStartsFromThem()
        Fixture.Reset()
        Dim ini As String = settingsForm.iniPath
        ' The queued action answers the settings wizard, which is the first modal dialog the timer
        ' finds that is neither a message box nor the logon dialog.
        Fixture.Dialogs.Enqueue(Sub(f)
                                    Dim wizard As settingsForm = f
                                    wizard.TB_domain.Text = "simplead.test"
                                    wizard.TB_domcont.Text = "DC"
                                    wizard.Button1.PerformClick()
                                    wizard.RBVNC.PerformClick()
                                    wizard.RBPYes.PerformClick()
                                    wizard.RBlogonYes.PerformClick()
                                    wizard.Button1.PerformClick()
                                End Sub)

        ' Reset has already deleted the settings file, so constructing the form runs the wizard
        ' and then the logon before any assert runs.
        Using form As New Global.SimpleAD.SimpleAD
            Assert.Equal("simplead.test", SimpleAD.ini.INIRead(ini, "Domain-Setting", "Domain-Name"))
            Assert.Equal("DC", SimpleAD.ini.INIRead(ini, "Domain-Setting", "Domain-Controller"))
            Assert.Equal("VNC", SimpleAD.ini.INIRead(ini, "Results Options", "Default Computer Click"))
            Assert.Equal("True", SimpleAD.ini.INIRead(ini, "Results Options", "Ping PC"))
            Assert.Equal("True", SimpleAD.ini.INIRead(ini, "Settings", "Log On"))
            ' Choosing Log On Yes in the wizard makes the form ask for credentials exactly once.
            Assert.Equal(1, Fixture.LogonsAnswered)
            Assert.Equal("simplead.test", form.TreeAD.Nodes(0).Text)
            Assert.Contains("Sales", form.TreeAD.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
            Assert.Empty(Fixture.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsFindTheControllerAndAreNotSavedIncomplete()
        Fixture.Reset()
        Using wizard As New settingsForm(False)
            wizard.Show()
            ' The stand-in domain answers LDAP://RootDSE with its controller, dc.simplead.test.
            Assert.Equal("DC", wizard.TB_domcont.Text)
            ' Three clicks follow. Two are refused with the same message, and none of them writes
            ' the settings file while a field or choice is missing.
            wizard.TB_domain.Text = ""
            wizard.Button1.PerformClick()
            wizard.Button1.PerformClick()
            ' No button of the Ping or Log On pair is chosen.
            wizard.TB_domain.Text = "simplead.test"
            wizard.Button1.PerformClick()
            Assert.Equal({"Please Fill In All Fields", "Please Fill In All Fields"}, Fixture.Messages)
            Assert.False(IO.File.Exists(settingsForm.iniPath))
        End Using
    End Sub

    <Fact>
    Public Sub LogOnAsksForTheCredentialsThatBuildTheTree()
        ' Logging on as Administrator with the right password builds the nested tree.
        Using form = Fixture.Start(logOn:=True)
            Assert.Equal(1, Fixture.LogonsAnswered)
            Dim sales As TreeNode = form.TreeAD.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Sales")
            Assert.Equal("London", sales.Nodes(0).Text)
        End Using

        Fixture.Reset()
        Fixture.LogonPassword = "wrong"
        ' This file lacks the controller and click keys and comes with a wrong password, yet the
        ' form still starts.
        IO.File.WriteAllLines(settingsForm.iniPath, {"[Domain-Setting]", "Domain-Name=simplead.test", "[Results Options]", "Ping PC=False", "[Settings]", "Log On=True"})
        Using form As New Global.SimpleAD.SimpleAD
            Assert.Equal(1, Fixture.LogonsAnswered)
            ' The failed bind is reported once as a search error, and the domain node is left
            ' without children.
            Assert.StartsWith("Couldn't search Active Directory", Fixture.Messages.Single)
            Assert.Empty(form.TreeAD.Nodes(0).Nodes)
        End Using
    End Sub

End Class
