Imports System.Collections.Specialized
Imports System.Net.Sockets
Imports Microsoft.Win32
Imports WebPrint

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' frmMain ends its process when it closes, so the jobs that close it run WebPrint.exe as its
''' own process, against aiosmtpd on a free port of 127.0.0.1.
''' </summary>
Public Class WebPrintTests
    ''' <summary>
    ''' Default is the instance behind My.Settings, so values set here reach the forms running in
    ''' this process.
    ''' </summary>
    Private ReadOnly mySettings As WebPrint.My.MySettings = WebPrint.My.MySettings.Default
    ''' <summary>
    ''' A fresh directory per test instance. It also serves as HOME for the child process, so that
    ''' process's user.config lands here.
    ''' </summary>
    Private ReadOnly myTemp As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly myDocument As String = Path.Combine(myTemp, "Rechnung.pdf")

    Public Sub New()
        ' The document only has to exist and carry a .pdf name. A bare PDF header is enough.
        File.WriteAllText(myDocument, "%PDF-1.4")
    End Sub

    ''' <summary>Closes the modal dialog that the action opens, after Answer has seen it.</summary>
    Private Sub AnswerDialog(ByVal Action As Action, ByVal Answer As Action(Of Form))
        ' ShowDialog blocks Action but keeps pumping messages, so this timer fires about 300 ms
        ' later while the dialog is open. The last open form is then the dialog. Stopping the
        ' timer first makes it fire once only.
        Dim Waiter As New Timer With {.Interval = 300}
        AddHandler Waiter.Tick, Sub()
                                    Waiter.Stop()
                                    Answer(Application.OpenForms(Application.OpenForms.Count - 1))
                                End Sub
        Waiter.Start()
        ' Started after the timer, because Action does not return until the dialog closes.
        Action()
    End Sub

    <Fact>
    Public Sub Start_sets_title_tray_icon_MRU_lists_and_default_recipient()
        ' Entries in the saved MRU strings are separated by "*".
        mySettings.MruListDocument = "a.pdf*b.pdf"
        mySettings.MruListRecipient = "x@example.org"
        mySettings.RecipientAddress = "default@example.org"
        Using Main As New frmMain
            Main.Show()
            Assert.Equal(AppName, Main.Text)
            Assert.Equal(AppName, Main.nicIcon.Text)
            Assert.Equal({"a.pdf", "b.pdf"}, Main.cmbDocument.Items.Cast(Of String)())
            Assert.Equal({"x@example.org"}, Main.cmbRecipient.Items.Cast(Of String)())
            Assert.Equal("default@example.org", Main.cmbRecipient.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OK_is_enabled_only_while_the_document_exists_and_a_recipient_is_given()
        Using Main As New frmMain
            Main.Show()
            Main.cmbDocument.Text = myDocument
            Main.cmbRecipient.Text = ""
            Assert.False(Main.btnOK.Enabled)
            Main.cmbRecipient.Text = "bob@example.org"
            Assert.True(Main.btnOK.Enabled)
            ' The ".fehlt" suffix gives a path that does not exist, which must disable OK again.
            Main.cmbDocument.Text = myDocument & ".fehlt"
            Assert.False(Main.btnOK.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Document_button_puts_the_picked_file_into_the_document_box()
        Using Main As New frmMain
            Main.Show()
            AnswerDialog(AddressOf Main.btnDocument.PerformClick,
                         Sub(Picker)
                             ' The file name box is the dialog's one editable combo box.
                             Picker.Controls.OfType(Of ComboBox)().Single(Function(Box) Box.DropDownStyle = ComboBoxStyle.DropDown).Text = myDocument
                             ' The accept button takes the typed name, closes the picker and hands
                             ' the file to frmMain.
                             Picker.AcceptButton.PerformClick()
                         End Sub)
            Assert.Equal(myDocument, Main.cmbDocument.Text)
        End Using
    End Sub

    <Fact>
    Public Sub A_failure_before_sending_shows_the_message_and_enables_the_inputs_again()
        mySettings.SMTPServer = "127.0.0.1"
        mySettings.RecipientAddress = "default@example.org"
        ' Without an @, the sender fails before any connection is made, so the server need not
        ' listen.
        mySettings.SenderAddress = "kein Absender"
        Dim Message As String = Nothing
        Using Main As New frmMain
            Main.Show()
            Main.cmbDocument.Text = myDocument
            AnswerDialog(AddressOf Main.btnOK.PerformClick,
                         Sub(Box)
                             Message = Box.Text
                             Box.Close()
                         End Sub)
            ' Only the message box caption is checked, and it must be the application name.
            Assert.Equal(AppName, Message)
            Assert.True(Main.cmbDocument.Enabled AndAlso Main.cmbRecipient.Enabled AndAlso Main.btnOK.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub MRU_list_moves_an_entry_to_the_top_keeps_its_limit_and_round_trips_through_a_string()
        ' The empty piece between the two stars is dropped, so "a**b*c" gives three items.
        Dim List As StringCollection = String2StringCollection("a**b*c", "*")
        Assert.Equal({"a", "b", "c"}, List.Cast(Of String)())
        SaveToMruList(List, "c", 3)
        SaveToMruList(List, "d", 3)
        ' Saving "c" moves it to the top (c, a, b). Saving "d" puts it first, and the limit of 3
        ' drops "b", giving d, c, a.
        Assert.Equal("d*c*a", StringCollection2String(List, "*"))
        Assert.Equal("", StringCollection2String(New StringCollection, "*"))
    End Sub

    <Fact>
    Public Sub Settings_dialog_OK_saves_every_field_and_Cancel_keeps_the_saved_ones()
        ' Saved first, so that the Reload after Cancel has a known value on disk to compare with.
        mySettings.SMTPServer = "alt.example.org"
        mySettings.Save()
        Using Dialog As New frmSettings
            Dialog.Show()
            Assert.Equal("alt.example.org", Dialog.txtSMTPServer.Text)
            Dialog.txtSMTPServer.Text = "verworfen.example.org"
            Dialog.btnCancel.PerformClick()
        End Using
        ' Reload discards the values in memory and reads the saved ones back, so this sees only
        ' what was actually saved.
        mySettings.Reload()
        Assert.Equal("alt.example.org", mySettings.SMTPServer)

        Using Dialog As New frmSettings
            Dialog.Show()
            Dialog.txtSMTPServer.Text = "smtp.example.org"
            Dialog.txtPort.Text = "2525"
            Dialog.txtUsername.Text = "benutzer"
            Dialog.txtPassword.Text = "geheim"
            Dialog.txtSenderAddress.Text = "absender@example.org"
            Dialog.txtRecipientAddress.Text = "empfaenger@example.org"
            Dialog.btnOK.PerformClick()
        End Using
        mySettings.Reload()
        Assert.Equal({"smtp.example.org", "2525", "benutzer", "geheim", "absender@example.org", "empfaenger@example.org"},
                     {mySettings.SMTPServer, mySettings.Port, mySettings.Username, mySettings.Password, mySettings.SenderAddress, mySettings.RecipientAddress})
    End Sub

    <Fact>
    Public Sub Settings_dialog_hooks_WebPrint_into_PDFCreator_only_where_PDFCreator_is()
        ' The False argument lets this pass when the key is already missing.
        Registry.CurrentUser.DeleteSubKeyTree(RegSubKeyName_PDFCreator, False)
        Using Dialog As New frmSettings
            Dialog.Show()
            Assert.False(Dialog.chkPDFCreator.Enabled)
            Dialog.btnOK.PerformClick()
        End Using
        Assert.Null(Registry.CurrentUser.OpenSubKey(RegSubKeyName_PDFCreator))

        ' A Language value alone is enough for the dialog to find PDFCreator. RunProg is still
        ' missing, so the box starts unchecked.
        HKCU_ValueSchreiben(RegSubKeyName_PDFCreator, RegValueName_Language, "german")
        Using Dialog As New frmSettings
            Dialog.Show()
            Assert.True(Dialog.chkPDFCreator.Enabled)
            Assert.False(Dialog.chkPDFCreator.Checked)
            Dialog.chkPDFCreator.Checked = True
            Dialog.btnOK.PerformClick()
        End Using
        ' The dialog runs in this process, so PName must be the test runner's own ExecutablePath.
        Assert.Equal({"1", Application.ExecutablePath, "/b"},
                     {RegValueName_RunProg, RegValueName_PName, RegValueName_PParms}.Select(Function(Name) HKCU_ValueLesen(RegSubKeyName_PDFCreator, Name, Nothing)))

        Using Dialog As New frmSettings
            Dialog.Show()
            Assert.True(Dialog.chkPDFCreator.Checked)
            Dialog.chkPDFCreator.Checked = False
            Dialog.btnOK.PerformClick()
        End Using
        Assert.Equal("0", HKCU_ValueLesen(RegSubKeyName_PDFCreator, RegValueName_RunProg, Nothing))
        ' The key exists at this point, so the throwing form of DeleteSubKeyTree is used to leave
        ' the registry as it was found.
        Registry.CurrentUser.DeleteSubKeyTree(RegSubKeyName_PDFCreator)
    End Sub

    <Fact>
    Public Sub Info_dialog_shows_title_version_copyright_and_links_that_are_full_addresses()
        Using Info As New frmInfo
            Info.Show()
            Assert.Equal({AppName, AppVersion, WebPrint.My.Application.Info.Copyright, AppInfo, IconsInfo},
                         {Info.lblAppName.Text, Info.lblAppVersion.Text, Info.lblCopyright.Text, Info.lnkInternet.Text, Info.lnkIcons.Text})
            Assert.True(Uri.IsWellFormedUriString(AppInfo, UriKind.Absolute) AndAlso Uri.IsWellFormedUriString(IconsInfo, UriKind.Absolute))
        End Using
    End Sub

    ''' <summary>
    ''' Runs WebPrint.exe as its own process with a HOME of its own, so it starts without settings
    ''' and its send opens the settings dialog first. There xdotool types the server at Port of
    ''' 127.0.0.1 and Sender, presses Enter, then runs each of Keys.
    ''' </summary>
    Private Function RunWebPrint(ByVal Port As Integer, ByVal Sender As String, ByVal Keys As String(), ParamArray Args As String()) As Process
        ' Runs the WebPrint assembly under mono, with each argument in double quotes so paths with
        ' spaces survive. UseShellExecute must be False for EnvironmentVariables to apply.
        Dim Start As New ProcessStartInfo("mono", String.Join(" ", {GetType(frmMain).Assembly.Location}.Concat(Args).Select(Function(Arg) """" & Arg & """"))) With {.UseShellExecute = False}
        Start.EnvironmentVariables("HOME") = myTemp
        Dim WebPrint As Process = Process.Start(Start)
        ' The first command waits until the settings window appears. Tabs then follow the field
        ' order: server, port, then past user name and password to the sender, then the recipient.
        ' Return confirms the dialog, and each xdotool call may take up to 30 s.
        For Each Command As String In {"search --sync --name PDF.Creator", "type 127.0.0.1", "key Tab", "type " & Port, "key Tab Tab Tab", "type " & Sender, "key Tab", "type default@example.org", "key Return"}.Concat(Keys)
            Process.Start("xdotool", Command).WaitForExit(30000)
        Next
        ' A WebPrint that has not exited within 60 s fails the test here.
        Assert.True(WebPrint.WaitForExit(60000))
        Return WebPrint
    End Function

    Private Function SavedSettings() As String
        ' Single requires exactly one user.config under the temporary HOME, which holds the
        ' child's saved settings.
        Return File.ReadAllText(Directory.GetFiles(myTemp, "user.config", SearchOption.AllDirectories).Single())
    End Function

    <Fact>
    Public Sub Batch_mode_asks_for_the_settings_mails_the_document_exits_0_and_saves_both_MRU_lists()
        ' Port 0 lets the system pick a free port. The listener is stopped right away so aiosmtpd
        ' can bind that port.
        Dim Listener As New TcpListener(Net.IPAddress.Loopback, 0)
        Listener.Start()
        Dim Port As Integer = CType(Listener.LocalEndpoint, Net.IPEndPoint).Port
        Listener.Stop()
        ' aiosmtpd prints each mail it receives to standard output, and -u keeps Python from
        ' buffering that output.
        Dim Server As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-u -m aiosmtpd -n -l 127.0.0.1:" & Port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim Mail As String
        Try
            Assert.Equal(0, RunWebPrint(Port, "absender@example.org", {}, "/b", "/r:bob@example.org", myDocument).ExitCode)
        Finally
            ' Killed first, because ReadToEnd returns only once the server's output stream closes.
            Server.Kill()
            Mail = Server.StandardOutput.ReadToEnd()
        End Try
        Assert.Contains("From: absender@example.org", Mail)
        Assert.Contains("To: bob@example.org", Mail)
        Assert.Contains("Subject: WebPrint-Mail", Mail)
        Assert.Contains("filename=Rechnung.pdf", Mail)
        ' Both MRU lists are saved as value elements in user.config, so each entry appears there
        ' as <value>…</value>.
        Assert.Contains("<value>" & myDocument & "</value>", SavedSettings())
        Assert.Contains("<value>bob@example.org</value>", SavedSettings())
    End Sub

    ''' <summary>
    ''' A sender with no @ fails before sending, and nothing listening on port 1 of 127.0.0.1 fails
    ''' the send itself. Enter closes the message, then Cancel ends the program.
    ''' </summary>
    <Theory>
    <InlineData(25, "kein-Absender", "key Escape")>
    <InlineData(1, "absender@example.org", "search --name ^Abbrechen$ mousemove --window %1 9 9 click 1")>
    Public Sub Cancel_after_a_failure_exits_1_and_saves_no_MRU_list(ByVal Port As Integer, ByVal Sender As String, ByVal Cancel As String)
        ' After the settings dialog, Return closes the error message three seconds later. Two
        ' seconds after that, Cancel runs, either as Escape or as a click on the button named
        ' Abbrechen.
        Dim WebPrint As Process = RunWebPrint(Port, Sender, {"sleep 3 key Return", "sleep 2 " & Cancel}, "/b", "/r:bob@example.org", myDocument)
        Assert.Equal(1, WebPrint.ExitCode)
        ' After a cancel, the document is missing from the saved settings, so no MRU list took it.
        Assert.DoesNotContain(myDocument, SavedSettings())
    End Sub
End Class
