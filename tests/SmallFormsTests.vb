' Each test sets the shared globals it needs (Settings, Autotask, SageInvoices, frmMain's reg) to
' fresh instances, builds the form directly, drives it by setting control values and calling
' PerformClick, and then reads control state or files back. Nothing is shared between tests except
' those globals and the day's log file.
Imports DraraVik

' The small forms that frmMain's menus open: frmAdministrator, frmDebugOutput, frmAbout and
' frmFirewallTest.
Public Class SmallFormsTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from freshly loaded settings
    ''' rather than ones another test changed.
    ''' </summary>
    Public Sub New()
        Settings = New clsSettings
        Settings.LoadSettings()
    End Sub

    <Fact>
    Public Sub AdministratorUnlocksOnlyBeforeThreeWrongPasswordsAndKeepsDebugXml()
        Settings.DebugXML = True
        Using form As New frmAdministrator
            form.Show()
            Assert.True(form.chkDebugXML.Checked)
            form.txtPassword.Text = "wrong"
            form.btnLogin.PerformClick()
            ' One wrong password leaves the panel covering the options, and the right one at 245
            ' removes it.
            Assert.True(form.pnlHide.Visible)
            form.txtPassword.Text = "admin-password-placeholder"
            form.btnLogin.PerformClick()
            Assert.False(form.pnlHide.Visible)
            form.chkDebugXML.Checked = False
            ' The assertion after the Using block expects the unchecked box to reach
            ' Settings.DebugXML by the time the form has closed.
            form.Close()
        End Using
        Assert.False(Settings.DebugXML)

        Using form As New frmAdministrator
            form.Show()
            form.txtPassword.Text = "wrong"
            ' After three wrong attempts, even the right password at 259 leaves the panel shown.
            For i As Integer = 1 To 3
                form.btnLogin.PerformClick()
            Next
            form.txtPassword.Text = "admin-password-placeholder"
            form.btnLogin.PerformClick()
            Assert.True(form.pnlHide.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub DebugOutputShowsADownloadedTableAndFindsText()
        ' The table's name matches the entity typed at 274. Row 3003 has a null Description, so
        ' Find must pass over DBNull.
        Autotask = New clsAutotaskDownloadTables With {.dsAutotaskDownload = New DataSet}
        Dim invoices As DataTable = Autotask.dsAutotaskDownload.Tables.Add("Invoice")
        invoices.Columns.Add("id") : invoices.Columns.Add("Description")
        invoices.Rows.Add("3001", "Invoice for March")
        invoices.Rows.Add("3002", "Hardware")
        invoices.Rows.Add("3003", DBNull.Value)
        Using form As New frmDebugOutput
            form.Show()
            form.cboEntity.Text = "Invoice"
            form.btnShow.PerformClick()
            Assert.Equal(3, form.grdOutput.Rows.Count)
            ' The text is padded and lower case, and only row 0 ("Invoice for March") is selected,
            ' so Find must trim and ignore case, while "Hardware" and the null row don't match.
            form.txtFind.Text = " inv "
            form.btnFind.PerformClick()
            Assert.Equal({0}, form.grdOutput.SelectedRows.Cast(Of DataGridViewRow).Select(Function(r) r.Index))
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheMachineCodeAndVersion()
        ' frmAbout takes the machine code from the default frmMain's reg, so reg is set before the
        ' form is shown.
        DraraVik.My.MyProject.Forms.frmMain.reg = New SmartRegister.clsRegistration2("DraraVik", "YOUR_REGISTRATION_KEY")
        SageInvoices = New clsSageInv
        Using form As New frmAbout
            ' Any message box that Show opens is closed, so the test doesn't wait on it.
            SettingsReportTests.MessageBoxesDuring(Sub() form.Show())
            Assert.Equal(DraraVik.My.MyProject.Forms.frmMain.reg.MachineID, form.txtMachineCode.Text)
            Assert.Equal(GetAppVersion(), form.LabelVersion.Text)
            Assert.StartsWith("For Sage Accounts 50 Version 20 - ", form.lblSageVersion.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FirewallTestPingsThisMachineAndReportsAnUnknownHost()
        Using form As New frmFirewallTest
            form.Show()
            ' The ping controls sit on the second tab.
            form.TabControl1.SelectedTab = form.TabPage2
            form.cboPingURL.Text = "localhost"
            form.btnPing.PerformClick()
            Assert.Contains("Ping successful.", form.txtPing.Text)
            form.txtPing.Text = ""
            ' The reserved .invalid domain never resolves, so the ping reports an error.
            form.cboPingURL.Text = "no-such-host.invalid"
            form.btnPing.PerformClick()
            Assert.StartsWith("Ping failed Error: ", form.txtPing.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LogsWriteToTodaysFileAndTheUpdateLog()
        ' The GUID keeps this run's entries apart from others in the same day's file.
        Dim strStamp As String = Guid.NewGuid.ToString("N")
        LogInfo("import " & strStamp)
        Try
            Throw New InvalidOperationException("failed " & strStamp)
        Catch ex As Exception
            LogInfo(ex)
        End Try
        ' Log files are named by the day's date as day-month-year.
        Dim strFile As String = Application.UserAppDataPath & "\log " & Format(Now(), "dd-MM-yyyy") & ".log"
        Dim strLog As String = IO.File.ReadAllText(strFile)
        Assert.Contains("[info] import " & strStamp, strLog)
        Assert.Contains("    Message: failed " & strStamp, strLog)
        ' An entry for a log that another program holds open is lost, and the next one is written.
        Using IO.File.Open(strFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
            ' The file is held with FileShare.None, and the test passes only if LogInfo returns
            ' without throwing.
            LogInfo("locked " & strStamp)
        End Using
        LogInfo("free " & strStamp)
        Assert.Contains("[info] free " & strStamp, IO.File.ReadAllText(strFile))
        WriteAppLog("update " & strStamp)
        ' WriteAppLog writes to its own file in LocalApplicationData, not to the dated log.
        Assert.Contains(" update " & strStamp, IO.File.ReadAllText(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "DraraVik-velopack.log")))
    End Sub

End Class
