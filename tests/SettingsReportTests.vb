Imports DraraVik

' Settings saved and reloaded, their backup and restore (File menu), and the sync report e-mailed
' to the SMTP stand-in, as frmOptions, frmMain and clsSageInv use them.
Public Class SettingsReportTests
    Implements IDisposable

    Private ReadOnly smtp As Net.Sockets.TcpListener
    Private ReadOnly strMailFolder As String = IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString("N"))

    Public Sub New()
        Settings = New clsSettings
        Settings.LoadSettings()
        smtp = SmtpServer.SmtpServer.Start(18026, strMailFolder)
        Settings.SMTPServer = "localhost" : Settings.SMTPPort = "18026"
        Settings.EmailFrom = "draravik@acme.example" : Settings.EmailTo = "accounts@acme.example"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        smtp.Stop()
    End Sub

    ' Runs the job while a timer calls tick, which answers the dialogs that the job opens.
    Friend Shared Sub WhileTicking(tick As Action, job As Action)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub() tick()
            timer.Start()
            job()
        End Using
    End Sub

    ' Calls a form's private event handler as its control does.
    Friend Shared Sub Click(form As Form, strHandler As String)
        form.GetType().GetMethod(strHandler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {Nothing, EventArgs.Empty})
    End Sub

    ' Runs the job while each message box that it opens is closed, or answered with the button
    ' named strButton where it has one, and returns their texts (Mono's message box keeps its text
    ' in msgbox_text).
    Friend Shared Function MessageBoxesDuring(job As Action, Optional strButton As String = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        WhileTicking(Sub()
                         For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType().Name = "MessageBoxForm" AndAlso x.Visible).ToList()
                             texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                             Dim answer As Button = f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = strButton)
                             If answer Is Nothing Then f.Close() Else answer.PerformClick()
                         Next
                     End Sub, job)
        Return texts
    End Function

    ' Runs the job while each dialog of type T that it opens is answered.
    Friend Shared Sub AnswerDialogs(Of T As Form)(answer As Action(Of T), job As Action)
        WhileTicking(Sub()
                         For Each dialog In Application.OpenForms.OfType(Of T).ToList()
                             answer(dialog)
                         Next
                     End Sub, job)
    End Sub

    <Fact>
    Public Sub SavesAndReloadsSettingsWithThePasswordEncrypted()
        Settings.AutotaskPassword = "Secret-1"
        Settings.DefaultNominalCode = "4100"
        Assert.True(Settings.SaveSettings())
        Assert.DoesNotContain("Secret-1", IO.File.ReadAllText(Settings.AppSettings.GetConfigPath(clsAppSettings.Config.SharedFile, True)))
        Settings = New clsSettings
        Settings.LoadSettings()
        Assert.Equal({"Secret-1", "4100"}, {Settings.AutotaskPassword, Settings.DefaultNominalCode})
    End Sub

    <Fact>
    Public Sub OptionsShowTheSettingsAndSaveTheChange()
        Settings.AutotaskPassword = "Secret-1" : Settings.DefaultNominalCode = "4100" : Settings.intMinutes = 15
        Settings.SaveSettings()
        Using form As New frmOptions
            form.Show()
            Assert.Equal({"Secret-1", "4100", "15"}, {form.txtATPassword.Text, form.txtDefaultNominalCode.Text, form.cboAutoSyncMinutes.Text})
            form.txtDefaultNominalCode.Text = "40A0"
            Assert.Equal({"Default Invoice Nominal Code must be a number"}, MessageBoxesDuring(Sub() form.btnOK.PerformClick()))
            Assert.Equal(DialogResult.None, form.DialogResult)
            Assert.Equal("4100", Settings.DefaultNominalCode)
            form.txtDefaultNominalCode.Text = "4200"
            ' The labour line template (ctrlLineItem) is kept with the settings too.
            form.lineLabour.Description = "Support on ticket"
            form.lineLabour.SageItemType = clsSage50.StockItemType.ServiceItem
            form.btnOK.PerformClick()
        End Using
        Settings = New clsSettings
        Settings.LoadSettings()
        Assert.Equal({"Secret-1", "4200", "15"}, {Settings.AutotaskPassword, Settings.DefaultNominalCode, CStr(Settings.intMinutes)})
        Using form As New frmOptions
            form.Show()
            Assert.Equal("Support on ticket", form.lineLabour.Description)
            Assert.Equal(clsSage50.StockItemType.ServiceItem, form.lineLabour.SageItemType)
        End Using
    End Sub

    <Fact>
    Public Sub RestoresABackupAndRefusesAFileThatIsNotOne()
        Dim strBackup As String = IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString("N") & ".bak")
        ' Through the File menu and its file dialogs.
        Using form As New frmMain
            Dim handle As IntPtr = form.Handle
            Dim Menu = Sub(dialog As FileDialog, strName As String) ImportExportTests.AnswerFileDialog(dialog, strBackup, Sub() Click(form, strName))
            Settings.DefaultNominalCode = "4200"
            Assert.Equal({"Backup Created"}, MessageBoxesDuring(Sub() Menu(form.SaveFileDialog1, "BackupSettingsToolStripMenuItem_Click")))
            Settings.DefaultNominalCode = "4300"
            Settings.SaveSettings()
            Assert.Equal({"Backup Restored"}, MessageBoxesDuring(Sub() Menu(form.OpenFileDialog1, "RestoreSettingsToolStripMenuItem_Click")))
            Assert.Equal("4200", Settings.DefaultNominalCode)
        End Using

        IO.File.WriteAllText(strBackup, "not a backup")
        Assert.ThrowsAny(Of Exception)(Sub() Settings.RestoreSettings(strBackup))
        Assert.Equal("4200", Settings.DefaultNominalCode)
    End Sub

    <Fact>
    Public Sub EmailsTheSyncReport()
        Dim report As New clsHTMLReport
        report.AddNewCustomer("Harbour Logistics")
        report.AddInvoice("S3002", "Harbour Logistics", "HARB01", 2, 4, 368)
        Assert.True(report.SaveHTMLReport(Application.UserAppDataPath & "\report.html"))
        Settings.EmailReport = True
        report.EmailReportIfNeeded()
        Dim strMail As String = IO.File.ReadAllText(IO.Directory.GetFiles(strMailFolder).Single())
        Assert.Contains("Subject: DraraVik Report", strMail)

        ' A blank SMTP server sends nothing and says so.
        Settings.SMTPServer = ""
        Assert.StartsWith("There was an error sending the email", MessageBoxesDuring(Sub() report.EmailReportIfNeeded()).Single())
        Assert.Single(IO.Directory.GetFiles(strMailFolder))
    End Sub

    <Fact>
    Public Sub OptionsSendATestEmail()
        Using form As New frmOptions
            form.txtSMTPServer.Text = "localhost" : form.txtSMTPPort.Text = "18026"
            form.txtEmailFrom.Text = "draravik@acme.example" : form.txtEmailTo.Text = "accounts@acme.example"
            form.chkRequiresAuthentication.Checked = True : form.txtSMTPUsername.Text = "mailer" : form.txtSMTPPassword.Text = "pw"
            Dim Send = Function() MessageBoxesDuring(Sub() Click(form, "btnSendTestEmail_Click"))
            Assert.Equal({"Mail sent successfully"}, Send())
            Assert.Contains("Subject: Test Mail", IO.File.ReadAllText(IO.Directory.GetFiles(strMailFolder).Single()))
            ' A blank port is caught and shown.
            form.txtSMTPPort.Text = ""
            Assert.StartsWith("Error sending test email message", Send().Single())
        End Using
    End Sub

    <Fact>
    Public Sub UpdateCheckSaysThisCopyWasNotInstalledWithTheInstaller()
        ' Velopack starts as the program starts it; the check at start then returns without a
        ' window, and the Help menu's check answers once.
        StartVelopack()
        Assert.Empty(MessageBoxesDuring(Sub() Assert.False(ApplyUpdateAtStartup(Nothing))))
        Using form As New frmMain
            Dim handle As IntPtr = form.Handle
            Assert.Equal({"This copy of DraraVik was not installed with the installer, so it cannot be updated automatically."},
                         MessageBoxesDuring(Sub() Click(form, "mnuHelpUpdate_Click")))
        End Using
    End Sub

    <Fact>
    Public Sub AutoSyncStopsAtTheLicenceCheck()
        ' No registration server answers, so the licence cannot be checked and nothing is synced.
        SmartRegister.clsRegistration2.ServerBaseURL = "http://localhost:18099/"
        Autotask = New clsAutotaskDownloadTables
        Try
            Using form As New frmMain
                Dim handle As IntPtr = form.Handle
                Click(form, "AutoSyncToolStripMenuItem_Click")
                Assert.Matches("^Auto sync skipped at .+, the licence could not be checked$", form.slblStatus.Text)
            End Using
        Finally
            SmartRegister.clsRegistration2.ServerBaseURL = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub AutoSyncToggleArmsTheTimerAndHidesInTheTray()
        SmartRegister.clsRegistration2.ServerBaseURL = "http://localhost:18099/"
        Autotask = New clsAutotaskDownloadTables
        Settings.AutotaskAPI_URL = "http://localhost:18093/atservices/1.6/atws.asmx" : Settings.AutotaskUsername = "api@acme.example" : Settings.intMinutes = 15
        Try
            Using form As New frmMain
                Dim handle As IntPtr = form.Handle
                ' The button checks itself on click, then its handler runs.
                Settings.AutotaskPassword = ""
                form.tbtnAutoSync.Checked = True
                Assert.Equal({"Cannot continue without your Autotask username and password.  Please enter these in Options under the Tools menu."}, MessageBoxesDuring(Sub() Click(form, "tbtnAutoSync_Click")))
                Assert.False(form.tbtnAutoSync.Checked)

                Settings.AutotaskPassword = "Secret-1"
                form.tbtnAutoSync.Checked = True
                Click(form, "tbtnAutoSync_Click")
                Assert.True(form.tmrAutoSync.Enabled)
                Assert.Equal(900000, form.tmrAutoSync.Interval)
                Assert.False(form.tbtnSendToSage.Enabled Or form.mnuFile.Enabled)
                Assert.Equal(FormWindowState.Minimized, form.WindowState)
                ' A window never shown gets no SizeChanged, so it is raised as a shown one's would be.
                Click(form, "frmMain_SizeChanged")
                Assert.False(form.ShowInTaskbar)
                ' A tick syncs (here it stops at the licence check) and re-arms the timer.
                Click(form, "tmrAutoSync_Tick")
                Assert.StartsWith("Auto sync skipped at ", form.slblStatus.Text)
                Assert.True(form.tmrAutoSync.Enabled)

                form.tbtnAutoSync.Checked = False
                Click(form, "tbtnAutoSync_Click")
                Assert.False(form.tmrAutoSync.Enabled)
                Assert.True(form.tbtnSendToSage.Enabled And form.mnuFile.Enabled)
                ' The shown balloon must go while the window system is still there.
                form.NotifyIcon1.Dispose()
            End Using
        Finally
            SmartRegister.clsRegistration2.ServerBaseURL = Nothing
        End Try
    End Sub

End Class
