''' <summary>
''' About box: on load it fills labels from the assembly info and two link texts, and clicking a
''' link starts its own text with the shell, then returns focus to OK.
''' </summary>
Public Class frmInfo

#Region "Form Only..."
    Private Sub frmInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            .lblAppName.Text = My.Application.Info.Title
            .lblAppVersion.Text = My.Application.Info.Version.ToString()
            .lblCopyright.Text = My.Application.Info.Copyright
            .lnkInternet.Text = AppInfo
            .lnkIcons.Text = IconsInfo
        End With
    End Sub
    Private Sub lnkInternet_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkInternet.LinkClicked
        Try
            ' The label's text is the launch target, so changing it in the load handler changes
            ' what opens; any failure to start it is silently ignored.
            Process.Start(lnkInternet.Text)
        Catch ex As Exception
            'Nothing 
        End Try
        btnOK.Focus()
    End Sub
    Private Sub lnkIcons_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkIcons.LinkClicked
        Try
            ' Same launch-and-ignore pattern as the other link.
            Process.Start(lnkIcons.Text)
        Catch ex As Exception
            'Nothing 
        End Try
        btnOK.Focus()
    End Sub
#End Region 'Form Only...

End Class
