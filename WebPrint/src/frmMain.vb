' Sends one file as an e-mail attachment over SMTP to one recipient and reports the result through
' a tray balloon and the process exit code. Load fills the document and recipient boxes from
' stored MRU lists and the command line. ControlStatus keeps the inputs and the OK button in step
' with the send state, and btnOK_Click starts an asynchronous send whose outcome arrives in
' myMailServer_SendCompleted. A failed send re-enables the form for another try, while a
' successful one sets myErrorLevel to 0 and closes the form. FormClosed saves the MRU lists only
' after success and then ends the process with myErrorLevel as exit code.
Option Explicit On
Option Infer Off
Option Strict On

Imports System.Net.Mail
Imports System.ComponentModel

Public Class frmMain
    ''' <summary>
    ''' WithEvents lets myMailServer_SendCompleted handle the event of whichever client btnOK_Click
    ''' last assigned, and each send creates a new client.
    ''' </summary>
    Private WithEvents myMailServer As SmtpClient
    ''' <summary>
    ''' True while a send is in flight, so ControlStatus locks the inputs and OK and a second send
    ''' cannot start.
    ''' </summary>
    Private mySendingMail As Boolean = False
    Private myMruListDocuments As New Collections.Specialized.StringCollection
    Private myMruListRecipients As New Collections.Specialized.StringCollection
    Private myMruMaxEntries As Integer = 8
    Private myBatchMode As Boolean = False
    ''' <summary>
    ''' Starts at 1 (failure) and becomes 0 only in SendCompleted after a successful send;
    ''' FormClosed uses it both to decide whether to save the MRU lists and as the process exit
    ''' code.
    ''' </summary>
    Private myErrorLevel As Integer = 1

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Titel anpassen
        With Me
            .Text = AppName
            .nicIcon.Text = AppName
            .nicIcon.Visible = True
        End With

        ' Dokumenten- und Empfängerliste anlegen
        myMruListDocuments = String2StringCollection(My.Settings.MruListDocument, "*")
        MruUpdateComboBox(cmbDocument, myMruListDocuments)
        myMruListRecipients = String2StringCollection(My.Settings.MruListRecipient, "*")
        MruUpdateComboBox(cmbRecipient, myMruListRecipients)


        For Each myArg As String In My.Application.CommandLineArgs
            Select Case myArg.ToLower

                Case "/b"
                    myBatchMode = True

                Case Else
                    If myArg.ToLower.StartsWith("/r:") Then
                        Me.cmbRecipient.Text = myArg.Substring(3) ' auf eigenen Wunsch akzeptieren wir auch "/r" als Parameter
                    Else
                        Me.cmbDocument.Text = myArg
                    End If
            End Select
        Next

        ' The configured default recipient fills in only when no recipient came from the command
        ' line.
        If cmbRecipient.Text = "" Then
            cmbRecipient.Text = My.Settings.RecipientAddress
        End If

        ControlStatus()
    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Shown runs after Load, so batch mode sends automatically only when the command line left
        ' the form ready with an existing file and a non-empty recipient; otherwise the form waits
        ' for the user.
        If btnOK.Enabled And myBatchMode Then
            btnOK_Click(sender, e)
        End If
    End Sub

    Private Sub cmbDocument_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDocument.TextChanged
        ControlStatus()
    End Sub

    Private Sub cmbRecipient_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRecipient.TextChanged
        ControlStatus()
    End Sub

    Private Sub btnDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDocument.Click
        Dim myUserDialog As New OpenFileDialog
        With myUserDialog
            .Filter = "Alle Dateien (*.*)|*.*"
            .FilterIndex = 0
            .RestoreDirectory = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                cmbDocument.Text = .FileName
            End If
        End With
    End Sub

    Private Sub lnkSettings_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkSettings.LinkClicked
        ShowSettingsDialog()
    End Sub

    Private Sub lnkInfo_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkInfo.LinkClicked
        Dim myInfoForm As New frmInfo
        With myInfoForm
            .Text = "Info"
            .ShowDialog()
        End With
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not SettingsValid() Then
            ' Cancel aborts the send, and any other dialog result goes on to the send.
            If ShowSettingsDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        End If

        mySendingMail = True
        ControlStatus()

        ' Declared outside Try so the Catch can dispose it; it is also passed as the user state so
        ' SendCompleted can dispose it after a failed send.
        Dim myMailMessage As New MailMessage
        Try
            ' Mail vorbereiten
            Dim myDocument As String = cmbDocument.Text
            Dim myRecipient As String = cmbRecipient.Text
            With myMailMessage
                ' A malformed recipient or sender address, or a document that vanished after
                ' ControlStatus checked it, throws here and lands in the Catch.
                .To.Add(myRecipient)
                .From = New MailAddress(My.Settings.SenderAddress)
                .Subject = AppName & "-Mail"
                .Body = "Dies ist eine automatisch generierte " & AppName & "-Mail von " & My.User.Name & "." & vbCr & vbCr & "Dokument: " & My.Computer.FileSystem.GetName(myDocument)  ' Dokument nochmal im Body, da es teilweise fehlt
                .Attachments.Add(New Attachment(myDocument))
            End With

            ' A new client is built per send from the current settings, so changes made in the
            ' settings dialog take effect on the next try.
            myMailServer = New SmtpClient(My.Settings.SMTPServer)
            With myMailServer
                .Port = CType(My.Settings.Port, Integer)
                .Credentials = New System.Net.NetworkCredential(My.Settings.Username, My.Settings.Password)
                ' SendAsync returns at once. The form is closed later in SendCompleted, once the mail is sent.
                .SendAsync(myMailMessage, myMailMessage) ' Done raised by myMailServer_SendCompleted
            End With
        Catch ex As Exception
            ' Warnung anzeigen
            myMailMessage.Dispose()
            ' Reset the send state so the user can correct the input and press OK again, while
            ' myErrorLevel stays 1.
            mySendingMail = False
            ControlStatus()
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing without a successful send leaves myErrorLevel at 1, so FormClosed skips the MRU
        ' save and exits with code 1.
        Me.Close()
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Parameter für das nächste Mal merken: MRU-Liste
        If myErrorLevel = 0 Then
            SaveToMruList(myMruListDocuments, cmbDocument.Text, myMruMaxEntries)
            SaveToMruList(myMruListRecipients, cmbRecipient.Text, myMruMaxEntries)
            With My.Settings
                .MruListDocument = StringCollection2String(myMruListDocuments, "*")
                .MruListRecipient = StringCollection2String(myMruListRecipients, "*")
                .Save()
            End With
        End If

        ' Aufräumen und Programm beenden
        nicIcon.Dispose()
        ' Under Mono a dialog left undisposed (MessageBox's own form among them) removes itself
        ' from this form in its finalizer at exit, after GDI+ has shut down; the layout that
        ' follows would crash with exit code 255 while this form still holds its controls.
        Me.Dispose()
        ' The process exit code is 0 only after SendCompleted has reported a sent mail and 1 in every
        ' other case, including cancel and a failed send. Batch callers can test it.
        System.Environment.Exit(myErrorLevel)
    End Sub

    Private Function ShowSettingsDialog() As System.Windows.Forms.DialogResult
        Dim myDialog As New frmSettings
        With myDialog
            .Text = "Einstellungen"
            ShowSettingsDialog = .ShowDialog()
        End With
    End Function

    Private Function SettingsValid() As Boolean
        ' String comparison with "" is True for any non-empty value, and a setting of Nothing
        ' compares as empty and fails.
        SettingsValid = My.Settings.SMTPServer > "" AndAlso
                        My.Settings.RecipientAddress > "" AndAlso
                        My.Settings.SenderAddress > ""
    End Function

    Private Sub ControlStatus()
        With Me
            .cmbDocument.Enabled = Not mySendingMail
            .cmbRecipient.Enabled = Not mySendingMail
            ' OK needs no send in flight, an existing file path and a recipient; an empty path
            ' makes FileExists return False.
            .btnOK.Enabled = Not mySendingMail AndAlso
                             My.Computer.FileSystem.FileExists(.cmbDocument.Text) AndAlso
                             .cmbRecipient.Text > ""
        End With
    End Sub

    Private Sub myMailServer_SendCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles myMailServer.SendCompleted
        ' SmtpClient raises SendCompleted through the synchronization context captured by
        ' SendAsync, the UI thread here, so controls are touched directly.
        If e.Error IsNot Nothing Then
            ' Warnung anzeigen, the inputs are enabled again for another try
            CType(e.UserState, MailMessage).Dispose()
            mySendingMail = False
            ControlStatus()
            MessageBox.Show(e.Error.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Hiding first leaves only the tray balloon visible during the wait below.
        Me.Hide()

        ' Senden beendet. "Notify" anzeigen, Erfolgskonstante setzen und zumachen
        With nicIcon
            .BalloonTipIcon = ToolTipIcon.Info
            .BalloonTipTitle = AppName
            .BalloonTipText = "Dokument gesendet."
            .ShowBalloonTip(5000)
        End With

        ' Set before Close so FormClosed saves the MRU lists and exits with code 0.
        myErrorLevel = 0
        ' Blocks the UI thread for 4 s so the balloon can be seen before Close ends the process,
        ' which cuts the 5000 ms balloon timeout short.
        Threading.Thread.Sleep(4000)
        Me.Close()
    End Sub
End Class
