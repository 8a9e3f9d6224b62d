Imports System.DirectoryServices
Partial Public Class SimpleAD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates "CN=first name surname" in the OU selected in the tree, or in the domain's Users container when
    ''' no node or the domain node is selected, enabled, with the password typed twice, in every ticked group.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MaskedTextBox1.Text <> MaskedTextBox2.Text Then
            MsgBox("The passwords do not match", MsgBoxStyle.Exclamation, "Simple AD: Create User")
            Exit Sub
        End If

        Dim inwhatou As String = "CN=Users," & ldap
        If TreeAD.SelectedNode IsNot Nothing AndAlso TreeAD.SelectedNode IsNot ADTree Then
            inwhatou = TreeAD.SelectedNode.Tag
        End If
        Dim cn As String = txt_cfname.Text & " " & txt_csname.Text

        Try
            Dim user As DirectoryEntry = adentry("LDAP://" & domain & "/" & inwhatou).Children.Add("CN=" & cn, "user")
            ' Mono sends neither the objectClass given to Add nor any value but a String, and has no Invoke for
            ' SetPassword: the password goes through userPassword.
            user.Properties("objectClass").Value = "user"
            user.Properties("sAMAccountName").Value = cb_cusername.Text
            user.Properties("givenName").Value = txt_cfname.Text
            user.Properties("sn").Value = txt_csname.Text
            user.Properties("userPassword").Value = MaskedTextBox1.Text
            user.Properties("userAccountControl").Value = "512"
            user.CommitChanges()

            For Each group As String In chk_cgroups.CheckedItems
                Dim search As New DirectorySearcher(adentry("LDAP://" & domain & "/" & ldap))
                search.Filter = "(&(objectCategory=group)(name=" & group.Replace("\", "\5c").Replace("*", "\2a").Replace("(", "\28").Replace(")", "\29") & "))"
                Dim groupentry As DirectoryEntry = adentry(search.FindOne.Path)
                groupentry.Properties("member").Add("CN=" & cn & "," & inwhatou)
                groupentry.CommitChanges()
            Next
        Catch ex As Exception
            MsgBox("Couldn't create the user: " & ex.Message, MsgBoxStyle.Critical, "Simple AD: Create User")
            Exit Sub
        End Try

        MsgBox("The user " & cn & " was created", MsgBoxStyle.Information, "Simple AD: Create User")
        hidepanels()
        PNLADResult.Show()
    End Sub

End Class
