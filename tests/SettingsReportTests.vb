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

    ' Runs the job while a timer answers each message box that it opens, and counts them.
    Private Shared Function MessageBoxesDuring(job As Action) As Integer
        Dim intCount As Integer = 0
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
                                           intCount += 1
                                           f.Close()
                                       Next
                                   End Sub
            timer.Start()
            job()
        End Using
        Return intCount
    End Function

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
    Public Sub RestoresABackupAndRefusesAFileThatIsNotOne()
        Dim strBackup As String = IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString("N") & ".bak")
        Settings.DefaultNominalCode = "4200"
        Assert.Equal(1, MessageBoxesDuring(Sub() Settings.BackupSettings(strBackup)))
        Settings.DefaultNominalCode = "4300"
        Settings.SaveSettings()
        Assert.Equal(1, MessageBoxesDuring(Sub() Settings.RestoreSettings(strBackup)))
        Assert.Equal("4200", Settings.DefaultNominalCode)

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
        Assert.Equal(1, MessageBoxesDuring(Sub() report.EmailReportIfNeeded()))
        Assert.Single(IO.Directory.GetFiles(strMailFolder))
    End Sub

End Class
