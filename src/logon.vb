Public Class logon

    ''' <summary>
    ''' Closing hides the dialog shown with ShowDialog, so the default instance keeps the typed user name and
    ''' password for every later bind.
    ''' </summary>
    Private Sub B_logon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_logon.Click
        Me.Close()
    End Sub
End Class
