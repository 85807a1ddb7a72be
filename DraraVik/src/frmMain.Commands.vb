' Runs the main window, which lists downloaded invoices or purchase orders in grdOutput, lets
' staff tick rows through a ToInclude column, edit them, send them to the accounting package, mark
' them as invoiced, sync customers and back up or restore settings. The shared flag
' blnPurchaseOrderMode is set by the two download buttons and an import. It decides whether sends and edits work
' on dtOutput and SageInvoices, or on POs.dtPurchaseOrders and SagePurchaseOrders. A send runs
' StartSendToSage, then SendInvoicesToSage or SendPOsToSage. Each commits ticks with
' SaveChecksToDatatable, disconnects the other connector, loads dtSageAccounts and sends the rows.
' On success it removes ticked rows and rebuilds the grid.
Partial Public Class frmMain
    Inherits ThemedForm

    ''' <summary>
    ''' Sets ToInclude to blnSelect on every grid row when blnAll is True, or only on the selected
    ''' rows otherwise, then commits the ticks through SaveChecksToDatatable. For example (False,
    ''' True) clears every tick and (True, False) ticks just the selection.
    ''' </summary>
    Private Sub SelectOrUnSelect(ByVal blnSelect As Boolean, ByVal blnAll As Boolean)
        ' Guard: exit if grid is empty
        If grdOutput.Rows.Count = 0 Then Return
        Me.Cursor = Cursors.WaitCursor

        ' A cell still in edit mode holds a pending value of its own; ending the edit first pushes
        ' it to the data source so the loop works on committed values.
        grdOutput.EndEdit() ' Ensures edits are committed
        ' Redraw is turned off so the grid does not repaint once per changed row; the Finally
        ' block turns it back on even if the loop throws, otherwise the grid would stay frozen.
        SendMessage(grdOutput.Handle, WM_SETREDRAW, IntPtr.Zero, IntPtr.Zero) ' Suspend UI

        Try
            Dim rows As IEnumerable(Of DataGridViewRow)
            If blnAll Then
                rows = grdOutput.Rows.Cast(Of DataGridViewRow)()
            Else
                ' ToList takes a snapshot of the selection, so the set of rows being changed is
                ' fixed before any value is written.
                rows = grdOutput.SelectedRows.Cast(Of DataGridViewRow)().ToList()
            End If

            For Each row As DataGridViewRow In rows
                ' Try to get the underlying DataRowView
                Dim drv = TryCast(row.DataBoundItem, DataRowView)
                ' Bound rows are changed through their underlying DataRow; rows with no
                ' DataRowView behind them get their grid cell set instead.
                If drv IsNot Nothing Then
                    ' Only update if value is different
                    If IsDBNull(drv("ToInclude")) OrElse CBool(drv("ToInclude")) <> blnSelect Then
                        ' A DBNull ToInclude counts as different, so null flags are always
                        ' replaced with the requested Boolean.
                        drv.Row("ToInclude") = blnSelect
                    End If
                Else
                    ' Fallback: update grid cell
                    row.Cells("ToInclude").Value = blnSelect
                End If
            Next

            ' Commit changes to your table if needed
            SaveChecksToDatatable()
        Finally
            SendMessage(grdOutput.Handle, WM_SETREDRAW, New IntPtr(1), IntPtr.Zero) ' Resume UI
            ' Nothing was painted while redraw was off, so the grid is invalidated to show the
            ' changed ticks.
            grdOutput.Invalidate() ' Force repaint
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' This and the next seven handlers map onto SelectOrUnSelect: Select is (True, False), Select
    ''' All (True, True), Unselect (False, False) and Unselect All (False, True).
    ''' </summary>
    Private Sub mnuInvoiceSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInvoiceSelect.Click
        SelectOrUnSelect(True, False)
    End Sub

    Private Sub mnuImportSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImportSelectAll.Click
        SelectOrUnSelect(True, True)
    End Sub
    Private Sub mnuInvoiceUnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInvoiceUnSelect.Click
        SelectOrUnSelect(False, False)
    End Sub

    Private Sub mnuInvoiceUnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInvoiceUnSelectAll.Click
        SelectOrUnSelect(False, True)
    End Sub

    Private Sub SelectToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectToolStripMenuItem1.Click
        SelectOrUnSelect(True, False)
    End Sub

    Private Sub SelectAllToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem1.Click
        SelectOrUnSelect(True, True)
    End Sub

    Private Sub UnSelectToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnSelectToolStripMenuItem1.Click
        SelectOrUnSelect(False, False)
    End Sub

    Private Sub UnSelectAllToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnSelectAllToolStripMenuItem1.Click
        SelectOrUnSelect(False, True)
    End Sub

    ''' <summary>
    ''' Returns False as soon as any row's SageInvoiceNumber text is longer than seven characters,
    ''' but only when UseSageInvoiceNumbers is False. With that setting on, or with no rows, it
    ''' returns True without looking. For example "1234567" passes and "12345678" fails.
    ''' </summary>
    Private Function CheckInvoiceNumberLengthIsSafe() As Boolean
        ' Should they want to try to import new Sage Invoice Numbers back into Autotask, don't let us export csv invoices longer then 7 digits
        If dtOutput.Rows.Count > 0 And Settings.UseSageInvoiceNumbers = False Then
            For Each dr As DataRow In dtOutput.Rows
                If dr("SageInvoiceNumber").ToString.Length > 7 Then
                    Return False
                End If
            Next
        End If
        Return True
    End Function

    ''' <summary>
    ''' Sends the ticked invoices in dtOutput through SageInvoices. If the send succeeds it may mark
    ''' them invoiced, shows the report on interactive runs, and drops the ticked rows from the
    ''' table. blnSilent suppresses prompts and the report; blnSaveInvoiceNumbersBack only matters
    ''' when silent.
    ''' </summary>
    Private Sub SendInvoicesToSage(Optional blnSilent As Boolean = False, Optional ByVal blnSaveInvoiceNumbersBack As Boolean = True)
        Dim sendReport As New clsHTMLReport

        ' With nothing loaded, the send controls are disabled and control falls through to hiding
        ' the progress bar, with no message.
        If dtOutput Is Nothing OrElse dtOutput.Rows.Count <= 0 Then
            tbtnSendToSage.Enabled = False
            mnuFileSage.Enabled = False
        ElseIf String.IsNullOrEmpty(Settings.SageDataPath) Then
            MessagePrompt.DoMessage("Please enter your Sage Accounts data path, username and password in Options under the Tools menu", MessageBoxIcon.Warning, MessageBoxButtons.OK)
            Exit Sub
        Else
            slblStatus.Text = "Preparing invoices for sending to Sage"
            SaveChecksToDatatable()
            ' The purchase-order connector is closed first so only the invoice connector is
            ' connected while invoices are sent.
            SagePurchaseOrders.Disconnect()
            ' If Connect returns False, this method does nothing further except hide the progress
            ' bar and shows no message.
            If SageInvoices.Connect(False, True) Then
                ' The account list goes into the shared dtSageAccounts field; a Nothing result
                ' aborts the send, disconnecting first because the connection is already open.
                dtSageAccounts = SageInvoices.ReturnSageAccounts2(False)
                If dtSageAccounts Is Nothing Then
                    SageInvoices.Disconnect()
                    tpbProgress.Visible = False
                    Exit Sub
                End If

                ' Restrict XML Invoice Numbers to 7 digits long
                If CheckInvoiceNumberLengthIsSafe() = False Then
                    ' The length check runs after connecting, so this exit has to disconnect as
                    ' well.
                    MessagePrompt.DoMessage("Some or all of your invoice numbers are more then 7 digits.  Sage only supports invoice numbers with a maximum of 7 digits. Please correct your invoice numbers and try again", MessageBoxIcon.Warning, MessageBoxButtons.OK)
                    SageInvoices.Disconnect()
                    Exit Sub
                End If

                ' Ticked rows are sent using the date in dtInvoiceDate; only a True result leads
                ' to marking and to removal of rows.
                If SageInvoices.SendToSage(dtOutput, tpbProgress, dtInvoiceDate.Value, slblStatus, blnSilent) = True Then
                    Dim blnMarkInvoices As Boolean
                    ' Silent with blnSaveInvoiceNumbersBack marks without asking, silent without
                    ' it never marks, and an interactive run asks the user. StartSendToSage always
                    ' passes (False, True), so from the toolbar and menu the user is asked.
                    If blnSilent = True AndAlso blnSaveInvoiceNumbersBack = True Then
                        blnMarkInvoices = True
                    ElseIf blnSilent Then
                        blnMarkInvoices = False
                    Else
                        If MsgBox("Invoices have been sent to Sage." & vbNewLine & "Would you like to mark these invoices as invoiced in Autotask?  This prevents DraraVik from downloading these invoices again making sure you don't send the same invoice twice.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbYes Then
                            blnMarkInvoices = True
                        Else
                            blnMarkInvoices = False
                        End If
                    End If

                    If blnMarkInvoices Then
                        Me.Cursor = Cursors.WaitCursor
                        If Autotask.MarkInvoicesAsInvoiced(dtInvoiceDate.Value, tpbProgress, blnSilent) = False Then
                            ' The cursor is reset before the error prompt so it is not shown under
                            ' a wait cursor; the reset that follows covers the success path.
                            Me.Cursor = Cursors.Default
                            MessagePrompt.DoMessage("There was an error updating some of the invoices on Autotask", MessageBoxIcon.Error, MessageBoxButtons.OK)
                        End If
                        Me.Cursor = Cursors.Default
                    End If
                    If Not blnSilent Then
                        ' Display the report
                        sendReport.DisplayReportIfNeeded()
                        ' Emailing, like displaying, happens only on a non-silent run; the report
                        ' object was created when the method started.
                        sendReport.EmailReportIfNeeded()
                    End If
                    ' Remove them from the currently loaded Invoices table
                    For Each dr As DataRow In dtOutput.Select()
                        ' Select() returns an array copy, so removing rows from dtOutput.Rows
                        ' inside the loop does not disturb the enumeration, as iterating Rows
                        ' directly would. Only ticked rows go: with ten loaded and three ticked,
                        ' seven remain.
                        If dr("ToInclude") = True Then dtOutput.Rows.Remove(dr)
                    Next
                    ' AcceptChanges marks the remaining rows, including their tick edits, as
                    ' unchanged before the grid is rebuilt.
                    dtOutput.AcceptChanges()
                    ' Control bindings are cleared before ShowOutputTableInvoices rebuilds the
                    ' view from the trimmed table.
                    grdOutput.DataBindings.Clear()
                    ShowOutputTableInvoices()
                    CalculateTotals()
                    If blnSilent = False Then
                        EnableOrDisableButtons()
                    End If
                Else
                    MessagePrompt.DoMessage("There was a problem sending invoices to Sage", MessageBoxIcon.Error, MessageBoxButtons.OK)
                End If
                SageInvoices.Disconnect()
            End If
        End If
        ' Every path that does not exit early ends here, including an empty table and a failed
        ' Connect, so the progress bar is hidden.
        tpbProgress.Visible = False
    End Sub
    ''' <summary>
    ''' Purchase-order counterpart of SendInvoicesToSage: it sends ticked rows of
    ''' POs.dtPurchaseOrders, and on success it optionally saves PO numbers back before dropping the
    ''' ticked rows. It has no report and no marking step.
    ''' </summary>
    Private Sub SendPOsToSage(Optional blnSilent As Boolean = False)
        ' Unlike the invoice path, a missing or empty PO table exits straight away after disabling
        ' the send controls.
        If POs Is Nothing OrElse POs.dtPurchaseOrders Is Nothing OrElse POs.dtPurchaseOrders.Rows.Count <= 0 Then
            tbtnSendToSage.Enabled = False
            mnuFileSage.Enabled = False
            Exit Sub
        End If
        If String.IsNullOrEmpty(Settings.SageDataPath) Then
            MessagePrompt.DoMessage("Please enter your Sage Accounts data path, username and password in Options under the Tools menu", MessageBoxIcon.Warning, MessageBoxButtons.OK)
            Exit Sub
        End If

        SaveChecksToDatatable()
        ' The invoice connector is closed so only the purchase-order connector is connected during
        ' the send; blnSilent is passed to Connect here, whereas the invoice path always passes
        ' False.
        SageInvoices.Disconnect()
        If SagePurchaseOrders.Connect(blnSilent, False) Then
            dtSageAccounts = SagePurchaseOrders.ReturnSageAccounts2(True)
            If dtSageAccounts Is Nothing Then
                SagePurchaseOrders.Disconnect()
                tpbProgress.Visible = False
                Exit Sub
            End If

            If SagePurchaseOrders.SendPOsToSage(POs.dtPurchaseOrders, tpbProgress, dtInvoiceDate.Value, slblStatus, blnSilent) = True Then
                Me.Cursor = Cursors.WaitCursor
                ' Should we save the PO number back to Autotask?
                If Settings.SavePONumbersToAutotask Then
                    ' The save-back call is always passed False whatever blnSilent is, and its
                    ' failure only produces a message; removal of sent rows still follows.
                    If Autotask.SavePOsBackToAutotask(tpbProgress, False) = False Then
                        MessagePrompt.DoMessage("There was an error updating some of the purchase orders on Autotask", MessageBoxIcon.Error, MessageBoxButtons.OK)
                    End If
                End If
                Me.Cursor = Cursors.Default
                If Not blnSilent Then MessagePrompt.DoMessage("Purchase Orders have been sent to Sage Accounts", MessageBoxIcon.Information, MessageBoxButtons.OK)

                ' Remove them from the currently loaded PurchaseOrder table
                For Each dr As DataRow In POs.dtPurchaseOrders.Select()
                    ' Same snapshot-then-remove pattern as the invoice path: only rows with
                    ' ToInclude True are dropped from POs.dtPurchaseOrders.
                    If dr("ToInclude") = True Then POs.dtPurchaseOrders.Rows.Remove(dr)
                Next
                POs.dtPurchaseOrders.AcceptChanges()
                grdOutput.DataBindings.Clear()
                POs.OutputDatatableToGrid()
                ' Buttons are refreshed here even on a silent run, unlike the invoice path.
                EnableOrDisableButtons()
            Else
                MessagePrompt.DoMessage("There was a problem sending purchase orders to Sage", MessageBoxIcon.Error, MessageBoxButtons.OK)
            End If
            ' The progress bar is hidden and the connector closed only when Connect succeeded; a
            ' failed Connect leaves the method with nothing else done.
            tpbProgress.Visible = False
            SagePurchaseOrders.Disconnect()
        End If
    End Sub

    ''' <summary>
    ''' Entry point for both send controls. It creates either connector on first use, then
    ''' dispatches on blnPurchaseOrderMode. Any exception from the send lands in the Catch, which
    ''' tidies up and reports it.
    ''' </summary>
    Private Sub StartSendToSage()
        Try
            If SageInvoices Is Nothing Then
                SageInvoices = New clsSageInv
            End If
            If SagePurchaseOrders Is Nothing Then
                SagePurchaseOrders = New clsSagePOP
            End If
            If blnPurchaseOrderMode Then
                SendPOsToSage(False)
            Else
                SendInvoicesToSage(False, True)
            End If
        Catch ex As Exception
            Try
                ' The connector for the active mode is disconnected inside its own Try, so a
                ' second failure cannot replace the original exception shown in the message.
                If blnPurchaseOrderMode Then
                    SagePurchaseOrders.Disconnect()
                Else
                    SageInvoices.Disconnect()
                End If
            Catch
                ' Don't throw another exception
            End Try
            ' Cursor and progress bar are reset here because the failing send may have left them
            ' in their busy state.
            Me.Cursor = Cursors.Default
            tpbProgress.Visible = False
            MessagePrompt.DoMessage("DraraVik could not communicate with Sage Accounts." & vbNewLine & vbNewLine & "Please check that Sage Accounts 50 is installed on this computer, its services are running, and the data path, username and password in Options are correct." & vbNewLine & vbNewLine & "Details: " & ex.GetType.Name & " - " & ex.Message, MessageBoxIcon.Error, MessageBoxButtons.OK)
        End Try
        ' The status label is cleared after both a normal finish and a handled error.
        slblStatus.Text = ""
    End Sub

    Private Sub tbtnDownloadInvoices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtnDownloadInvoices.Click
        ' With the program opened on day 1, AddDays(5) gives day 6, so downloads go ahead through
        ' day 6 and from day 7 the program stops. End terminates the process at once.
        If (datProgramOpenDate.AddDays(5) < Today) Then
            MsgBox("Before downloading, DraraVik needs to close to check for updates", MsgBoxStyle.Information)
            End
        End If

        DownloadAutotaskInvoices()
        ' The mode flag is set only after the download call returns, and tells StartSendToSage and
        ' the edit handlers to work on invoices.
        blnPurchaseOrderMode = False
    End Sub

    ''' <summary>
    ''' The toolbar button and the File menu item both start the same send.
    ''' </summary>
    Private Sub tbtnSendToSage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtnSendToSage.Click
        StartSendToSage()
    End Sub

    Private Sub mnuFileSage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSage.Click
        StartSendToSage()
    End Sub

    Private Sub SaveChecksToDTOutputToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SaveChecksToDatatable()
    End Sub

    Private Sub tbtnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtnAbout.Click
        Dim frmAboutDialog As Form = New frmAbout
        frmAboutDialog.ShowDialog()
    End Sub

    ''' <summary>
    ''' This handler, the second edit menu item and a grid double-click all pick the editor by
    ''' blnPurchaseOrderMode.
    ''' </summary>
    Private Sub mnuInvoiceEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInvoiceEdit.Click
        If blnPurchaseOrderMode Then
            StartEditPO()
        Else
            StartEditInvoice()
        End If
    End Sub

    Private Sub mnuFileExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExport.Click
        ExportFile()
    End Sub

    Private Sub mnuHelpContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContact.Click
        Process.Start("https://www.fabrikam-software.example/contact")
    End Sub

    ''' <summary>
    ''' Opens the invoice editor for the first selected row, keyed by that row's id cell; nothing
    ''' happens with an empty grid or no selection. Only an OK result rebuilds the grid and then
    ''' recomputes totals, so cancelling leaves both untouched.
    ''' </summary>
    Private Sub StartEditInvoice()
        If grdOutput.Rows.Count > 0 And grdOutput.SelectedRows.Count > 0 Then
            Dim frmInvoiceDialog As New frmInvoice
            ' Rows(SelectedRows(0).Index) is the same row as SelectedRows(0); its id is also
            ' appended to the dialog title.
            frmInvoiceDialog.InvoiceNumber = grdOutput.Rows(grdOutput.SelectedRows(0).Index).Cells("id").Value
            frmInvoiceDialog.Text = frmInvoiceDialog.Text & " [id: " & frmInvoiceDialog.InvoiceNumber & " ]"
            If frmInvoiceDialog.ShowDialog() = DialogResult.OK Then
                ShowOutputTableInvoices()
                'The values are calculated and saved to the datatable
                CalculateTotals()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Purchase-order counterpart of StartEditInvoice: same guard and id lookup, and on OK the POs
    ''' object rebuilds the grid before recomputing its totals.
    ''' </summary>
    Private Sub StartEditPO()
        If grdOutput.Rows.Count > 0 And grdOutput.SelectedRows.Count > 0 Then
            Dim frmPODialog As New frmPurchaseOrder
            frmPODialog.PurchaseOrderID = grdOutput.Rows(grdOutput.SelectedRows(0).Index).Cells("id").Value
            frmPODialog.Text = frmPODialog.Text & " [id: " & frmPODialog.PurchaseOrderID & " ]"
            If frmPODialog.ShowDialog() = DialogResult.OK Then
                POs.OutputDatatableToGrid()
                POs.CalculateTotals()
            End If
        End If
    End Sub

    Private Sub EditInvoiceToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditInvoiceToolStripMenuItem1.Click
        If blnPurchaseOrderMode Then
            StartEditPO()
        Else
            StartEditInvoice()
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, it checks settings and connectivity. It then connects the invoice
    ''' connector, refreshes dtSageAccounts, downloads customer accounts and hands them to
    ''' SyncCustomersToSage2, reporting success or failure.
    ''' </summary>
    Private Sub mnuToolsSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsSync.Click
        LogInfo("Begin SyncCustomersToolStripMenuItem_Click()")
        If MsgBox("This function will create or update accounts in Sage with those from Autotask.  You also have the option to update Autotask with the new Account Number from Sage." & vbNewLine & vbNewLine & "Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbYes Then
            Dim dtAutotaskAccounts As New DataTable
            Me.Cursor = Cursors.WaitCursor
            ' The form is disabled and the wait cursor set before the checks, so every branch
            ' relies on the reset at the end of the Yes block to restore them.
            Me.Enabled = False

            ' Checks run in order: data path or username, then service URL, password or username,
            ' then internet access; the first that fails shows its message and nothing is synced.
            If Settings.SageDataPath = "" Or Settings.SageUsername = "" Then
                MsgBox("Please enter your Sage Accounts data path, username and password in Options under the Tools menu", MsgBoxStyle.Exclamation)
                LogInfo("Cannot continue because there is no Sage Datapath")
            ElseIf Settings.AutotaskAPI_URL = "" Or Settings.AutotaskPassword = "" Or Settings.AutotaskUsername = "" Then
                MsgBox("Cannot continue without your Autotask username and password.  Please enter these in Options under the Tools menu.", MsgBoxStyle.Exclamation)
                LogInfo("Cannot continue without Autotask URL, Username or Password")
            ElseIf (Not clsInternetConnected.IsInternetConnected()) Then
                MsgBox("DraraVik cannot connect to the internet, please check your firewall or contact Fabrikam for support.", MsgBoxStyle.Critical)
                LogInfo("Cannot continue because of no connection to the internet ")
            Else
                ' A failed Connect shows nothing here and falls through to the reset.
                ' dtSageAccounts is refreshed before the sync, while the sync call itself is given
                ' only the downloaded customer accounts.
                If SageInvoices.Connect(False, False) Then
                    dtSageAccounts = SageInvoices.ReturnSageAccounts2(False)
                    dtAutotaskAccounts = Autotask.DownloadAccounts(clsAutotaskDownloadTables.AccountTypes.Customer)
                    ' Cursor and form are restored before the sync call rather than after it, so
                    ' the window is usable while SyncCustomersToSage2 runs.
                    Me.Cursor = Cursors.Default
                    Me.Enabled = True
                    If SageInvoices.SyncCustomersToSage2(dtAutotaskAccounts) Then
                        MsgBox("Accounts synchronized successfully", MsgBoxStyle.Information)
                    Else
                        MsgBox("There was an error synchronising your accounts or the sync was cancelled", MsgBoxStyle.Exclamation)
                    End If
                    SageInvoices.Disconnect()
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Refreshing enabled state when this menu is clicked keeps its items in line with the current
    ''' rows and selection.
    ''' </summary>
    Private Sub mnuInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInvoice.Click
        EnableOrDisableButtons()
    End Sub

    Private Sub grdOutput_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdOutput.DoubleClick
        If blnPurchaseOrderMode Then
            StartEditPO()
        Else
            StartEditInvoice()
        End If
    End Sub

    ''' <summary>
    ''' Enabled state is refreshed on every mouse press in the grid, so actions follow the row just
    ''' clicked.
    ''' </summary>
    Private Sub grdOutput_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdOutput.MouseDown
        EnableOrDisableButtons()

    End Sub

    Private Sub mnuHelpUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpUpdate.Click
        Dim info As System.Deployment.Application.UpdateCheckInfo = Nothing
        ' Installs not deployed through ClickOnce take the CheckForUpdatesInteractive path and
        ' return; everything after this runs only under a ClickOnce deployment.
        If System.Deployment.Application.ApplicationDeployment.IsNetworkDeployed = False Then
            CheckForUpdatesInteractive(Me)
            Exit Sub
        End If
        If System.Deployment.Application.ApplicationDeployment.IsNetworkDeployed Then
            Dim ad As System.Deployment.Application.ApplicationDeployment = System.Deployment.Application.ApplicationDeployment.CurrentDeployment
            Try
                ' The two catches cover a failed download and a process that is not
                ' ClickOnce-deployed; each ends the check after a warning.
                info = ad.CheckForDetailedUpdate()
            Catch dde As System.Deployment.Application.DeploymentDownloadException
                ' This error will most likely happen in a trust prompt scenario.
                ' It can also occur during debugging if the manifests are not updated
                ' by using mage.exe.
                MessageBox.Show("The new version of the application cannot be downloaded at this time. " + ControlChars.Lf + ControlChars.Lf + _
                  "Please check your network connection, or try again later. Error: " + dde.Message, "Update", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                Return
            Catch ioe As System.InvalidOperationException
                ' This will occur when ClickOnce is accessed in an application that is not part of 
                ' a ClickOnce deployment.
                MessageBox.Show("This application cannot be updated. It is likely not a ClickOnce application. Error: " + ioe.Message, "Update", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                Return
            End Try
            If info.UpdateAvailable Then
                Dim doUpdate As Boolean = True
                ' An optional update asks OK/Cancel; a required one only informs the user, quoting
                ' MinimumRequiredVersion, and doUpdate stays True.
                If Not (info.IsUpdateRequired) Then
                    Dim dr As DialogResult = MessageBox.Show("An update is available. Would you like to update the application now?", "Update Available", System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Question)
                    If Not (System.Windows.Forms.DialogResult.OK = dr) Then
                        doUpdate = False
                    End If
                Else
                    ' Display a message that the app MUST reboot. Display the minimum required version.
                    MessageBox.Show("This application has detected a mandatory update from your current " & _
                        "version to version " & info.MinimumRequiredVersion.ToString() & _
                        ". The application will now install the update and restart.", "Update Available", MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)
                End If
                If doUpdate Then
                    Try
                        ' Update installs the new version and Application.Restart relaunches it;
                        ' only DeploymentDownloadException is caught around these calls.
                        ad.Update()
                        MessageBox.Show("The application has been upgraded, and will now restart.", "Update", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                        System.Windows.Forms.Application.Restart()
                    Catch dde As System.Deployment.Application.DeploymentDownloadException
                        MessageBox.Show("Cannot install the latest version of the application. " + ControlChars.Lf + ControlChars.Lf + _
                          "Please check your network connection, or try again later.", "Update", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                        Return
                    End Try
                End If
            Else
                MsgBox("You currently have the latest version installed.", vbInformation)
            End If
        Else
            MsgBox("This program is not running in Network Deployed mode", vbExclamation)
        End If
    End Sub

    ''' <summary>
    ''' After the options dialog closes, the banner is shown when Settings.AutotaskAPIUserCreated is
    ''' False and hidden when True, so a change made in Options shows at once.
    ''' </summary>
    Private Sub tbtnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtnOptions.Click
        Dim frmOptionsDialog As Form = New frmOptions
        frmOptionsDialog.ShowDialog()
        ShowApiUserBanner(Not Settings.AutotaskAPIUserCreated)
    End Sub

    Private Sub mnuHelpHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpHelp.Click
        Process.Start("https://www.fabrikam-software.example/draravik-2/draravik-help")
    End Sub

    Private Sub tbtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtnHelp.Click
        Process.Start("https://www.fabrikam-software.example/draravik-2/draravik-help")
    End Sub

    ''' <summary>
    ''' Marks ticked invoices without sending them, using dtInvoiceDate, then drops them from
    ''' dtOutput like a successful send. SaveInvoiceNumbersToAutotask is saved, forced to False only
    ''' around the MarkInvoicesAsInvoiced call, and put back. If the call returns False an error is
    ''' shown and the ticked rows are kept.
    ''' </summary>
    Private Sub mnuToolsMarkInvoiced_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsMarkInvoiced.Click
        Dim blnSaveInvoiceNumbersToAutotask As Boolean = Settings.SaveInvoiceNumbersToAutotask
        ' The guard counts grid rows, not dtOutput rows.
        If grdOutput.RowCount > 0 Then
            If MsgBox("This will mark all the invoices ticked in the list below as invoiced, do you want me to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbYes Then
                Settings.SaveInvoiceNumbersToAutotask = False
                Dim blnMarked As Boolean = Autotask.MarkInvoicesAsInvoiced(dtInvoiceDate.Value, tpbProgress, False)
                Settings.SaveInvoiceNumbersToAutotask = blnSaveInvoiceNumbersToAutotask
                If Not blnMarked Then
                    MessagePrompt.DoMessage("There was an error updating some of the invoices on Autotask", MessageBoxIcon.Error, MessageBoxButtons.OK)
                    Exit Sub
                End If
                ' Remove them from the currently loaded Invoices table
                For Each dr As DataRow In dtOutput.Select()
                    If dr("ToInclude") = True Then dtOutput.Rows.Remove(dr)
                Next
                dtOutput.AcceptChanges()
                grdOutput.DataBindings.Clear()
                ShowOutputTableInvoices()
                CalculateTotals()
                EnableOrDisableButtons()
            End If
        End If
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ' Equality with Keys.Shift means only Shift alone reveals the debug item; Shift with Ctrl
        ' hides it. The check runs each time the menu is clicked.
        If Control.ModifierKeys = Keys.Shift Then
            mnuDebug.Visible = True
        Else
            mnuDebug.Visible = False
        End If
    End Sub

    Private Sub llblBelbeTra_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        Process.Start("http:\\www.fabrikam-software.example")
    End Sub

    Private Sub mnuDebug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDebug.Click
        ' The debug item opens the administrator dialog modally.
        Dim frmAdministratorDialog As New frmAdministrator
        frmAdministratorDialog.ShowDialog()
    End Sub

    Private Sub SageInvoiceTemplateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SageInvoiceTemplateToolStripMenuItem1.Click
        MsgBox("The Sage invoice template is provided free of charge to allow you to create your own Sage Invoice Template.  We do not support creating Sage Invoice templates as part of your DraraVik support.", MsgBoxStyle.Information)
        Process.Start("http://fabrikam-software.example/ExampleInvoice.zip")
    End Sub

    ''' <summary>
    ''' Purchase-order mode is set after the download, so sends and edits then use
    ''' POs.dtPurchaseOrders.
    ''' </summary>
    Private Sub tbtnDownloadPOs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtnDownloadPOs.Click
        ' Get the Purchase Orders from Autotask
        POs.DownloadPurchaseOrders()
        blnPurchaseOrderMode = True
    End Sub

    Private Sub mnuHelpFeatures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpFeatures.Click
        Process.Start("https://www.fabrikam-software.example/docs/additional-features")
    End Sub

    Private Sub AccountsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccountsToolStripMenuItem.Click
        ' Debug view: the grid is rebound straight to the raw downloaded Account table with its id
        ' column shown. The next three handlers do the same for Invoice, Ticket and BillingItem,
        ' and the one after that for the PO table. None of them change blnPurchaseOrderMode.
        grdOutput.DataBindings.Clear()
        grdOutput.DataSource = Autotask.dsAutotaskDownload.Tables("Account")
        grdOutput.Columns("id").Visible = True
    End Sub

    Private Sub InvoicesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvoicesToolStripMenuItem.Click
        grdOutput.DataBindings.Clear()
        grdOutput.DataSource = Autotask.dsAutotaskDownload.Tables("Invoice")
        grdOutput.Columns("id").Visible = True
    End Sub

    Private Sub TicketsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TicketsToolStripMenuItem.Click
        grdOutput.DataBindings.Clear()
        grdOutput.DataSource = Autotask.dsAutotaskDownload.Tables("Ticket")
        grdOutput.Columns("id").Visible = True
    End Sub

    Private Sub BillingItemsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BillingItemsToolStripMenuItem.Click
        grdOutput.DataBindings.Clear()
        grdOutput.DataSource = Autotask.dsAutotaskDownload.Tables("BillingItem")
        grdOutput.Columns("id").Visible = True
    End Sub

    Private Sub LoadPOtableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadPOtableToolStripMenuItem.Click
        grdOutput.DataBindings.Clear()
        grdOutput.DataSource = POs.dtPurchaseOrders
        grdOutput.Columns("id").Visible = True
    End Sub

    ''' <summary>
    ''' An error takes precedence over cancellation, and completion is reported only when neither
    ''' applies.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If (e.Error IsNot Nothing) Then
            MessageBox.Show("Error: " + e.Error.Message)
        ElseIf e.Cancelled Then
            MessageBox.Show("Word counting canceled.")
        Else
            MessageBox.Show("Finished counting words.")
        End If
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged

    End Sub

    Private Sub pnlValues_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlValues.Paint

    End Sub

    Private Sub DownloadPurchaseOrdersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadPurchaseOrdersToolStripMenuItem.Click
        ' Routes through the toolbar button's Click so the download and the mode switch live in
        ' one handler.
        tbtnDownloadPOs.PerformClick()
    End Sub

    Private Sub RemoteSupportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteSupportToolStripMenuItem.Click
        Process.Start("https://www.fabrikam-group.example/help/")
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Process.Start("https://www.fabrikam-software.example/draravik/draravik-help")
    End Sub

    Private Sub BackupSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupSettingsToolStripMenuItem.Click
        ' Suggests Backup.bak and limits the dialog to .bak files; settings are written only after
        ' OK.
        SaveFileDialog1.FileName = "Backup.bak"
        SaveFileDialog1.Filter = "DraraVik Backup Files (*.bak)|*.bak"
        SaveFileDialog1.Title = "DraraVik Backup Files"
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Settings.BackupSettings(SaveFileDialog1.FileName)
        End If
    End Sub

    Private Sub RestoreSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreSettingsToolStripMenuItem.Click
        ' Same defaults as the backup dialog; settings are restored only after OK.
        OpenFileDialog1.FileName = "Backup.bak"
        OpenFileDialog1.Filter = "DraraVik Backup Files (*.bak)|*.bak"
        OpenFileDialog1.Title = "DraraVik Backup Files"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Settings.RestoreSettings(OpenFileDialog1.FileName)
        End If
    End Sub

    Private Sub mnuMain_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuMain.ItemClicked

    End Sub

    Private Sub RegForm2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegForm2ToolStripMenuItem.Click
        ' Each click creates a new registration object, keeps it in reg and opens its function
        ' window.
        reg = New SmartRegister.clsRegistration2("DraraVik", "REGISTRATION_KEY_PLACEHOLDER")
        reg.ShowFunctionWindow2()
    End Sub

    Private Sub ExportToXeroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToXeroToolStripMenuItem.Click
        ExportForXero()
    End Sub
End Class
