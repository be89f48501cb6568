''' <summary>
''' Edits the mail settings in My.Settings and hooks WebPrint into PDFCreator. Cancel changes
''' nothing.
''' </summary>
Public Class frmSettings

    ''' <summary>
    ''' Each box is filled from the saved settings, so the dialog opens with what OK last saved and
    ''' Cancel needs no undo.
    ''' </summary>
    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With My.Settings
            txtSMTPServer.Text = .SMTPServer
            txtPort.Text = .Port
            txtUsername.Text = .Username
            txtPassword.Text = .Password
            txtSenderAddress.Text = .SenderAddress
            txtRecipientAddress.Text = .RecipientAddress
        End With

        ' PDFCreator is there when its Language value is. WebPrint is hooked in when PDFCreator
        ' runs this program after saving.
        chkPDFCreator.Enabled = HKCU_ValueLesen(RegSubKeyName_PDFCreator, RegValueName_Language, Nothing) IsNot Nothing
        ' The box starts checked only when RunProg reads "1" and the program PDFCreator runs is
        ' this very executable. A missing value reads as "" and so leaves it unchecked.
        chkPDFCreator.Checked = CStr(HKCU_ValueLesen(RegSubKeyName_PDFCreator, RegValueName_RunProg, "")) = "1" AndAlso
                                CStr(HKCU_ValueLesen(RegSubKeyName_PDFCreator, RegValueName_PName, "")) = Application.ExecutablePath
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        With My.Settings
            .SMTPServer = txtSMTPServer.Text
            .Port = txtPort.Text
            .Username = txtUsername.Text
            .Password = txtPassword.Text
            .SenderAddress = txtSenderAddress.Text
            .RecipientAddress = txtRecipientAddress.Text
            ' Save writes the values to the user's config file, where Reload and a later start
            ' find them.
            .Save()
        End With

        ' Without PDFCreator nothing is written, so OK creates no PDFCreator key at all.
        If chkPDFCreator.Enabled Then
            ' Unchecking writes only "0" and leaves PName and PParms as they were. Load then reads
            ' the hook as off.
            HKCU_ValueSchreiben(RegSubKeyName_PDFCreator, RegValueName_RunProg, If(chkPDFCreator.Checked, "1", "0"))
            If chkPDFCreator.Checked Then
                HKCU_ValueSchreiben(RegSubKeyName_PDFCreator, RegValueName_PName, Application.ExecutablePath)
                HKCU_ValueSchreiben(RegSubKeyName_PDFCreator, RegValueName_PParms, "/b")
            End If
        End If
    End Sub

End Class
