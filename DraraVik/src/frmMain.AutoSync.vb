' Main window of the sync tool: it lets the user download invoices and purchase orders from the
' service platform and post them to Sage, and it can run that sync by itself from the system tray.
' Auto sync is switched on by the toolbar toggle, which disables the manual controls, arms
' tmrAutoSync and minimises the form to the tray icon. Each timer tick may first run an update
' check, at most once every 12 hours, and then calls AutoSync. AutoSync posts invoices first and
' then purchase orders, opening and closing the purchase-order Sage connection itself. The Tools
' menu also offers a ten-attempt Sage connection test and a manual sync that does not write
' numbers back.
Imports System.ComponentModel
Imports SageDataObject240
Imports System.Threading

Partial Public Class frmMain
    Inherits DraraVik.ThemedForm

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on an explicit dispose, but the Finally makes sure
        ' the base form is always disposed, even if that throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#Region "Menu Buttons"

    ''' <summary>
    ''' Shows the firewall test window without blocking, so the main form stays usable.
    ''' </summary>
    Private Sub FirewallTestToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FirewallTestToolStripMenuItem.Click
        frmFirewallTest.Show()
    End Sub

    ''' <summary>
    ''' Opens the help page for creating an API user in the default browser.
    ''' </summary>
    Private Sub btnCreateAPIUser_Click(sender As Object, e As EventArgs) Handles btnCreateAPIUser.Click
        Dim sURL As String = "https://www.vendor.example/docs/how-to-create-an-api-user"
        Process.Start(sURL)
    End Sub

    ''' <summary>
    ''' Disconnects both Sage helpers on close, but only those that report an open connection.
    ''' </summary>
    Private Sub frmMain_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If SageInvoices.blnAreWeConnectedToSage = True Then SageInvoices.Disconnect()
        If SagePurchaseOrders.blnAreWeConnectedToSage = True Then SagePurchaseOrders.Disconnect()
    End Sub

    ''' <summary>
    ''' Connection stress test: it connects to Sage ten times with the saved credentials, then shows
    ''' how many attempts worked and a reason line for each one. It runs on the UI thread with a
    ''' 3-second pause after each attempt, so the form stops responding for at least 30 seconds.
    ''' </summary>
    Private Sub btnTestSageConnections_Click(sender As Object, e As EventArgs) Handles btnTestSageConnections.Click
        Dim intCounterSuccess, intCounterErrors As Integer
        Dim strErrorDescription As String = ""
        Dim sDBUser As String
        Dim sDBUserPassword As String
        Dim sSageDataLocation As String
        Dim sLoginUser As String

        sDBUser = Settings.SageUsername
        sDBUserPassword = Settings.SagePassword
        sSageDataLocation = Settings.SageDataPath
        sLoginUser = SystemInformation.ComputerName

        Dim Engine As SDOEngine = New SDOEngine
        Dim Workspace As IWorkSpace

        For iCounter As Integer = 1 To 10
            ' A new engine and a named workspace for each attempt, so no attempt reuses the
            ' previous one's session. The engine created before the loop is replaced here on the
            ' first pass.
            Engine = New SDOEngine
            Workspace = DirectCast(Engine.Workspaces.Add(SystemInformation.ComputerName), IWorkSpace)
            Try

                ' A successful connection is closed at once, because only the ability to connect
                ' is being counted.
                If Workspace.Connect(sSageDataLocation, sDBUser, sDBUserPassword, sLoginUser) Then
                    strErrorDescription += iCounter & " - connection successful!" & vbNewLine
                    intCounterSuccess += 1
                    Workspace.Disconnect()
                Else
                    strErrorDescription += iCounter & " - connection failed, no reason giving" & vbNewLine
                    intCounterErrors += 1

                End If
            Catch ex As Exception
                intCounterErrors += 1
                ' Only the listed SDO error codes add a reason line. Any other code still counts
                ' as a failure but adds no text.
                Select Case Engine.LastError.Code
                    Case SageDataObject240.ErrorCode.sdoNotRegistered
                        strErrorDescription += iCounter & " - SDO Not Registered - " & Engine.LastError.Text & vbNewLine
                    Case SageDataObject240.ErrorCode.sdoLogonPassword
                        strErrorDescription += iCounter & " - Incorrect Password - " & Engine.LastError.Text & vbNewLine
                    Case SageDataObject240.ErrorCode.sdoLogonNameInUse
                        strErrorDescription += iCounter & " - Login Name in use - " & Engine.LastError.Text & vbNewLine
                    Case SageDataObject240.ErrorCode.sdoLogonExclusive
                        strErrorDescription += iCounter & " - Logon Exclusive - " & Engine.LastError.Text & vbNewLine
                    Case SageDataObject240.ErrorCode.sdoBadDataPath
                        strErrorDescription += iCounter & " - Bad Data path- " & Engine.LastError.Text & vbNewLine
                    Case SageDataObject240.ErrorCode.sdoWrongVersion
                        strErrorDescription += iCounter & " - Wrong SDO version - " & Engine.LastError.Text & vbNewLine
                End Select
                Workspace.Disconnect()
            End Try

            Threading.Thread.Sleep(3000)

        Next

        ' With 7 good and 3 failed attempts, the message starts "success = 7", then "failed = 3",
        ' then the reason lines.
        Dim strSummaryInfo As String = "success = " & intCounterSuccess & vbNewLine & "failed = " & intCounterErrors & vbNewLine & "Reasons Are: " & vbNewLine & strErrorDescription
        MsgBox(strSummaryInfo)
    End Sub

#End Region


    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    ''' <summary>
    ''' Opens a support web page in the default browser.
    ''' </summary>
    Private Sub tbtnSendToXero_Click(sender As Object, e As EventArgs) Handles tbtnSendToXero.Click
        Process.Start("https://stack.vendor.example/support/draravik/support-draravik/send-invoices-to-xero/")
    End Sub

    Private Sub mnuSageCompanies_Click(sender As Object, e As EventArgs) Handles mnuSageCompanies.Click
        ' Opened modally, so the main form waits until the company list is closed.
        frmSageCompanys.ShowDialog()
    End Sub

#Region "System Tray Icon and Auto Sync"

    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick

    End Sub

    ''' <summary>
    ''' A single click on the tray icon brings the form back. Setting WindowState to Normal fires
    ''' SizeChanged, which puts it back in the taskbar.
    ''' </summary>
    Private Sub NotifyIcon1_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseClick

        Me.Show()
        Me.WindowState = FormWindowState.Normal

    End Sub

    Private Sub frmMain_MinimumSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MinimumSizeChanged

    End Sub

    Private Sub frmMain_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' When minimised, the form leaves the taskbar and the tray icon shows a balloon for 3000
        ' ms, so the tray icon is the only way back.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.ShowInTaskbar = False
            NotifyIcon1.BalloonTipTitle = "DraraVik"
            NotifyIcon1.BalloonTipText = "DraraVik is still running, click the tray icon to show the program"
            NotifyIcon1.ShowBalloonTip(3000)
        Else
            Me.ShowInTaskbar = True
        End If
    End Sub

    ''' <summary>
    ''' Runs one full sync pass. The timer calls it with the default True, which writes document
    ''' numbers back to the platform. The menu item passes False.
    ''' </summary>
    Private Sub AutoSync(Optional blnSaveInvoiceNumbersBack As Boolean = True)
        MessagePrompt.SendEmail = True
        ' The timer is paused for the whole run, so no further tick starts a second sync until the
        ' Finally block re-arms it.
        tmrAutoSync.Enabled = False
        Try
            If Not LicenceStillValid() Then Exit Sub
            If clsInternetConnected.IsInternetConnected() = True Then
                Me.Cursor = Cursors.WaitCursor
                Autotask.blnSilent = True
                ' Drops any existing platform connection before downloading, with prompts
                ' silenced, so the download starts from a fresh session.
                Autotask.DisconnectFromAT()
                If Settings.blnSyncInvoices = True Then
                    blnPurchaseOrderMode = False
                    Settings.DownloadMarkedInvoices = False
                    slblStatus.Text = "Dowloading invoices..."
                    Me.Refresh()
                    ' Fetches the last 30 days up to today. For example, a run on 31 March covers
                    ' 1 March to 31 March.
                    Autotask.DownloadFullInvoices(Now.Date.AddDays(-30), Now.Date, "", "0", True)
                    If Not IsNothing(dtOutput) AndAlso dtOutput.Rows.Count > 0 Then
                        slblStatus.Text = "Invoices downloaded, starting sync..."
                        Me.Refresh()
                        ' Totals are worked out and the table is shown before posting, so the grid
                        ' reflects what is sent to Sage.
                        CalculateTotals()
                        ShowOutputTableInvoices()
                        SendInvoicesToSage(True, blnSaveInvoiceNumbersBack)
                        slblStatus.Text = "Auto sync of invoices complete at " & Now.ToString("HH:mm:ss")
                    Else
                        slblStatus.Text = "No invoices to sync"
                    End If
                End If

                If Settings.blnSyncPOs = True Then
                    ' Unbinds the grid from the invoice table before switching to purchase-order
                    ' mode.
                    grdOutput.DataBindings.Clear()
                    grdOutput.DataSource = Nothing
                    blnPurchaseOrderMode = True
                    slblStatus.Text = "Dowloading purchase orders..."
                    Me.Refresh()
                    Dim objDatatable As New clsConvertDatatable
                    ' The downloaded data is converted into POs.dtPurchaseOrders only when the
                    ' download reports success.
                    If Autotask.DownloadFullPurchaseOrders(Now.Date.AddDays(-30), Now.Date, Settings.SyncPOStatus, True) Then POs.dtPurchaseOrders = objDatatable.PurchaseOrdersDatatable(Autotask.dsAutotaskDownload)
                    If Not IsNothing(POs.dtPurchaseOrders) AndAlso POs.dtPurchaseOrders.Rows.Count > 0 Then
                        slblStatus.Text = "Purchase orders downloaded, starting sync..."
                        Me.Refresh()
                        SaveChecksToDatatable()
                        ' Closes the invoice-side Sage connection before the purchase-order one
                        ' opens, so only one is open while orders are posted.
                        SageInvoices.Disconnect()

                        If SagePurchaseOrders.Connect(False, True) Then
                            dtSageAccounts = SagePurchaseOrders.ReturnSageAccounts2(True)
                            ' The posting date comes from the form's date picker, not from the
                            ' download range.
                            If SagePurchaseOrders.SendPOsToSage(POs.dtPurchaseOrders, Me.tpbProgress, Me.dtInvoiceDate.Value, Me.slblStatus, True) Then

                                If blnSaveInvoiceNumbersBack Then
                                    If Not Autotask.SavePOsBackToAutotask(Me.tpbProgress, True) Then MsgBox("There was an error updating some of the purchase orders on Autotask", MsgBoxStyle.Critical)
                                End If

                                ' Select with no filter returns a separate array of rows, so
                                ' removing rows inside the loop does not disturb the iteration.
                                ' Rows marked ToInclude have been posted and are dropped, and the
                                ' grid is then redrawn with whatever remains.
                                For Each dr As DataRow In POs.dtPurchaseOrders.Select
                                    If dr.Item("ToInclude") = True Then POs.dtPurchaseOrders.Rows.Remove(dr)
                                Next
                                POs.dtPurchaseOrders.AcceptChanges()

                                grdOutput.DataBindings.Clear()
                                POs.OutputDatatableToGrid()
                            End If

                            Me.tpbProgress.Visible = False

                            SagePurchaseOrders.Disconnect()
                        End If

                        slblStatus.Text = "Auto sync of purchase orders complete at " & Now.ToString("HH:mm:ss")
                    Else
                        slblStatus.Text = "No purchase orders found"
                    End If
                End If
            Else
                slblStatus.Text = "Auto sync skipped due to no internet connection"
            End If
        Catch ex As Exception
            ' Any failure ends the whole pass. The status bar shows the short message, and the log
            ' gets the full exception text.
            slblStatus.Text = "Auto sync failed at " & Now.ToString("HH:mm:ss") & ": " & ex.Message
            WriteAppLog("Auto sync failed: " & ex.ToString())
        Finally
            Me.Cursor = Cursors.Default
            Me.tpbProgress.Visible = False
            ' The timer is re-armed only while the auto-sync toggle is on, so a manual run from
            ' the menu leaves it off.
            tmrAutoSync.Enabled = tbtnAutoSync.Checked
            Autotask.blnSilent = False
            MessagePrompt.SendEmail = False
        End Try
    End Sub

    Private Sub tbtnAutoSync_Click(sender As Object, e As EventArgs) Handles tbtnAutoSync.Click
        ' All three platform settings must be filled in. If any one is empty, auto sync is refused
        ' and the toggle is reset.
        If Settings.AutotaskAPI_URL = "" Or Settings.AutotaskPassword = "" Or Settings.AutotaskUsername = "" Then
            MsgBox("Cannot continue without your Autotask username and password.  Please enter these in Options under the Tools menu.", vbExclamation)
            tbtnAutoSync.Checked = False
        Else
            If clsInternetConnected.IsInternetConnected() = False Then
                MsgBox("DraraVik cannot connect to the internet, please check your firewall or contact Contoso Software for support.", vbCritical)
                tbtnAutoSync.Checked = False
            Else
                If tbtnAutoSync.Checked = True Then

                    ' While auto sync is on, every manual action and both menus are disabled so
                    ' they cannot run alongside a timed sync.
                    tbtnDownloadPOs.Enabled = Not tbtnAutoSync.Checked
                    tbtnDownloadInvoices.Enabled = Not tbtnAutoSync.Checked
                    tbtnOptions.Enabled = Not tbtnAutoSync.Checked
                    tbtnSendToSage.Enabled = Not tbtnAutoSync.Checked
                    mnuFile.Enabled = Not tbtnAutoSync.Checked
                    mnuTools.Enabled = Not tbtnAutoSync.Checked

                    ' The setting is in minutes and Interval is in milliseconds. For example, 15
                    ' minutes gives 900000. The first sync happens only after one full interval.
                    tmrAutoSync.Interval = 60000 * Settings.intMinutes
                    tmrAutoSync.Enabled = True
                    grdOutput.DataBindings.Clear()
                    grdOutput.DataSource = Nothing
                    ' Minimising sends the form to the tray through the SizeChanged handler.
                    Me.WindowState = FormWindowState.Minimized
                ElseIf tbtnAutoSync.Checked = False Then

                    tbtnDownloadPOs.Enabled = Not tbtnAutoSync.Checked
                    tbtnDownloadInvoices.Enabled = Not tbtnAutoSync.Checked
                    tbtnOptions.Enabled = Not tbtnAutoSync.Checked
                    tbtnSendToSage.Enabled = Not tbtnAutoSync.Checked
                    mnuFile.Enabled = Not tbtnAutoSync.Checked
                    mnuTools.Enabled = Not tbtnAutoSync.Checked

                    tmrAutoSync.Enabled = False
                End If
            End If
        End If
    End Sub
    
    Private Sub tmrAutoSync_Tick(sender As Object, e As EventArgs) Handles tmrAutoSync.Tick
        ' The update check runs at most once every 12 hours. Settings are saved first, and the
        ' timer is paused while the check runs.
        If (Now - dtLastUpdateCheck).TotalHours >= 12 Then
            dtLastUpdateCheck = Now
            tmrAutoSync.Enabled = False
            Try
                Settings.SaveSettings()
                ' When ApplyUpdate reports True, the tick ends here. No sync runs and the timer
                ' stays off.
                If ApplyUpdate(Me, {"/autosync"}) Then
                    Exit Sub
                End If
            Catch ex As Exception
                WriteAppLog("Auto sync update check failed: " & ex.Message)
            End Try
            tmrAutoSync.Enabled = tbtnAutoSync.Checked
        End If

        ' The sync runs on every tick, whether or not an update check happened.
        AutoSync()
    End Sub

    Private Sub AutoSyncToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutoSyncToolStripMenuItem.Click
        ' Manual sync from the menu: the same pass as the timer, but no numbers are written back
        ' to the platform.
        AutoSync(False)
    End Sub

#End Region

End Class
