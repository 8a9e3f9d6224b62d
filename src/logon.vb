Public Class logon

    ''' <summary>
    ''' Closing hides the dialog shown with ShowDialog, so the default instance keeps the typed user name and
    ''' password for every later bind.
    ''' </summary>
    Private Sub B_logon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_logon.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Mono's ShowDialog disables every open form, this one too when settingsForm has shown it before.
    ''' </summary>
    Private Sub logon_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible Then Enabled = True
    End Sub
End Class
