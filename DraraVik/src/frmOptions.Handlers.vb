' Edits the connection, email, nominal-code, line-item and numbering settings before they are
' saved, writing most values straight into the shared Settings object and its DataTables.
' Allocation codes are downloaded into Settings.AllocationCodes and then feed two combo boxes,
' whose selections are paired with numeric nominal codes in the invoice and purchase-order mapping
' tables. Several handlers enable, disable or clear related controls so that dependent options can
' only be changed while their parent option is on. The Startup button writes a per-user start-up
' shortcut, whose target depends on whether the application was installed by ClickOnce or by
' Velopack.
Imports System.IO
Imports System.Net

Partial Public Class frmOptions
    Inherits ThemedForm

    ''' <summary>
    ''' Writes the typed path and credentials into Settings first, because SageInvoices.Connect
    ''' reads them from there. The form is disabled during the attempt so that no further clicks
    ''' arrive.
    ''' </summary>
    Private Sub btnTestConnection_Click(sender As Object, e As EventArgs) Handles btnTestConnection.Click
        Dim tmpDatapath As String
        Dim blnTestOK As Boolean

        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Settings.SageDataPath = txtSageDataPath.Text
        Settings.SageUsername = txtSageUsername.Text
        Settings.SagePassword = txtSagePassword.Text

        ' Each successful connect is followed by Disconnect, so the test holds no connection open
        ' afterwards.
        blnTestOK = SageInvoices.Connect(True, False)
        If blnTestOK Then
            MsgBox("Test Connection Successful", MsgBoxStyle.Information)
            SageInvoices.Disconnect()
        Else
            ' Retry with an Accdata subfolder, e.g. "C:\Data\Company.000" becomes
            ' "C:\Data\Company.000\Accdata". On success the text box takes the longer path. On
            ' failure Settings gets back the path as the user typed it.
            If Directory.Exists(Settings.SageDataPath & "\Accdata") Then
                tmpDatapath = Settings.SageDataPath
                Settings.SageDataPath = Settings.SageDataPath & "\Accdata"
                If SageInvoices.Connect(True, False) Then
                    txtSageDataPath.Text = Settings.SageDataPath
                    MsgBox("The previous test connection failed, however using the following directory was successful:" & vbCrLf & Settings.SageDataPath, MsgBoxStyle.Information)
                    SageInvoices.Disconnect()
                Else
                    Settings.SageDataPath = tmpDatapath
                    MsgBox("Connection Failed", MsgBoxStyle.Critical)
                End If
            Else
                MsgBox("Connection Failed", MsgBoxStyle.Critical)
            End If
        End If

        Me.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnBrowseDataPath_Click(sender As Object, e As EventArgs) Handles btnBrowseDataPath.Click
        ' Starts the browser at the current data path only when that path is set and the folder
        ' exists.
        If (Settings.SageDataPath <> "") And (Directory.Exists(Settings.SageDataPath)) Then
            FolderBrowserDialog1.SelectedPath = Settings.SageDataPath
        Else
            FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.Personal
        End If
        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.MyComputer
        FolderBrowserDialog1.Description = "Please select your Sage Data Path (for example C:\ProgramData\Sage\Accounts\2010\Company.000\ACCDATA\)"
        Dim browseResult As DialogResult = FolderBrowserDialog1.ShowDialog()
        ' Cancel, or an empty or missing selection, leaves the text box as it was.
        If (browseResult = DialogResult.OK) And (FolderBrowserDialog1.SelectedPath <> "") And (Directory.Exists(FolderBrowserDialog1.SelectedPath)) Then
            txtSageDataPath.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Checks internet access first and stops early with a log entry if there is none, before
    ''' anything is changed.
    ''' </summary>
    Private Sub btnTestAutotask_Click(sender As Object, e As EventArgs) Handles btnTestAutotask.Click

        'First check that the user has an internet connection
        If clsInternetConnected.IsInternetConnected() = False Then
            MsgBox("DraraVik cannot connect to the internet, please check your firewall or contact Northgate Labs for support.", MsgBoxStyle.Critical)
            LogInfo("Cannot continue because of no connection to the internet ")
            Exit Sub
        End If

        Settings.AutotaskUsername = txtATUsername.Text.ToString
        Settings.AutotaskPassword = txtATPassword.Text.ToString
        ' The credentials are saved before the test runs, so they persist even if the connection
        ' then fails.
        Settings.SaveSettings()

        Dim blnTestOK As Boolean = False
        Dim ISC As DataTable = Nothing
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        blnTestOK = Autotask.TestAutotaskConnection()
        If blnTestOK Then
            ' A connection can succeed and still be rejected here. AutotaskAPIUserCreated is set
            ' only when the user also passes the API-user check.
            If Autotask.CheckUserIsAPIUser(Settings.AutotaskUsername) = False Then
                MsgBox("This user is not an Autotask API user." & vbCrLf & "Autotask now require all integrations to use an Autotask API User, please see our help files for assistance creating an API user.", MsgBoxStyle.Exclamation)
            Else
                Settings.AutotaskAPIUserCreated = True
                MsgBox("Connection Successful", MsgBoxStyle.Information)
            End If
        Else
            MsgBox("Connection Failed", MsgBoxStyle.Exclamation)
        End If

        Me.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Needs a chosen allocation code and a numeric nominal code. The selected value is then
    ''' compared with every existing AllocationCodeID, so each allocation code maps to at most one
    ''' nominal code.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        If (cboAllocationCodes.Text.Trim <> "") And (txtNominalCodes.Text.Trim <> "") And (IsNumeric(txtNominalCodes.Text) = True) Then
            Dim found As Boolean = False
            For Each row As DataRow In Settings.InvoiceNominalCodes.Rows
                If (row.Item("AllocationCodeID").ToString = cboAllocationCodes.SelectedValue) Then found = True
            Next
            If found Then
                MsgBox("Allocation Code already exists in the table", MsgBoxStyle.Exclamation)
            Else
                Dim row As DataRow = Settings.InvoiceNominalCodes.NewRow
                row("AllocationCodeID") = cboAllocationCodes.SelectedValue
                row("AllocationCodeName") = cboAllocationCodes.Text
                row("NominalCode") = txtNominalCodes.Text
                Settings.InvoiceNominalCodes.Rows.Add(row)
            End If
            ' The nominal code box is cleared whether or not the row was added.
            txtNominalCodes.Text = ""
        Else
            MsgBox("Both Allocation Code Name and Nominal Code are required." & vbCrLf & "Click Download Allocation Code Names button to download a new copy of your Allocation Code Names from Autotask.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Removes every selected grid row; the checks make an empty grid or an empty selection do
    ''' nothing.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If (grdInvoiceNominalCodes.Rows.Count > 0) Then
            If (grdInvoiceNominalCodes.SelectedRows.Count > 0) Then
                For Each row As DataGridViewRow In grdInvoiceNominalCodes.SelectedRows
                    grdInvoiceNominalCodes.Rows.Remove(row)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Serves both download buttons. The whole table is replaced, and the combo boxes are rebound
    ''' only when the download returned rows; otherwise they keep their earlier data.
    ''' </summary>
    Private Sub btnDownloadAllocationCodeNames_Click(sender As Object, e As EventArgs) Handles btnDownloadAllocationCodeNames.Click, btnDownloadAllocationCodes2.Click
        If clsInternetConnected.IsInternetConnected = False Then
            MsgBox("DraraVik cannot connect to the internet, please check your firewall or contact Northgate Labs for support.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        ' Refresh repaints the form in its disabled, wait-cursor state before the blocking
        ' download starts.
        Me.Refresh()
        Settings.AllocationCodes = Autotask.DownloadAllocationCodes
        Settings.AllocationCodes.TableName = "AllocationCodes"
        If Settings.AllocationCodes.Rows.Count > 0 Then
            ' Each field holds its own view of the table with the same "Name ASC" sort, so the
            ' two combo boxes keep separate positions.
            dvInvoiceAllocationCodes = New DataView(Settings.AllocationCodes)
            dvInvoiceAllocationCodes.Sort = "Name ASC"
            cboAllocationCodes.DataSource = dvInvoiceAllocationCodes
            ' ValueMember "id" is what SelectedValue returns and what btnAdd_Click stores as
            ' AllocationCodeID; DisplayMember "Name" is the text shown and stored as
            ' AllocationCodeName.
            cboAllocationCodes.ValueMember = "id"
            cboAllocationCodes.DisplayMember = "Name"

            dvPOAllocationCodes = New DataView(Settings.AllocationCodes)
            dvPOAllocationCodes.Sort = "Name ASC"
            cboPOAllocationCodes.DataSource = dvPOAllocationCodes
            cboPOAllocationCodes.ValueMember = "id"
            cboPOAllocationCodes.DisplayMember = "Name"
        End If
        Me.Cursor = Cursors.Default
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Owner-drawn items: codes with a non-empty GeneralLedgerCode are drawn in black, while codes
    ''' with an empty one, or a table with no such column, are drawn in gray. DrawItem fires only
    ''' when the combo box's DrawMode is owner-draw.
    ''' </summary>
    Private Sub cboAllocationCodes_DrawItem(sender As Object, e As DrawItemEventArgs) Handles cboAllocationCodes.DrawItem
        If cboAllocationCodes.Items.Count = 0 OrElse e.Index < 0 Then Exit Sub

        ' The background is drawn before the text so that highlight and selection colours sit
        ' beneath it.
        e.DrawBackground()
        Dim dv As DataRowView = cboAllocationCodes.Items.Item(e.Index)
        Dim itemName As String = dv("Name").ToString
        Dim gl As String
        Dim objBrush As Brush
        If dv.Row.Table.Columns.Contains("GeneralLedgerCode") Then
            gl = dv("GeneralLedgerCode").ToString
            If gl <> "" Then
                objBrush = Brushes.Black
            Else
                objBrush = Brushes.Gray
            End If
        Else
            objBrush = Brushes.Gray
        End If
        e.Graphics.DrawString(itemName, cboAllocationCodes.Font, objBrush, e.Bounds.X, e.Bounds.Y)
    End Sub

    ''' <summary>
    ''' The SMTP username and password can only be edited while authentication is ticked.
    ''' </summary>
    Private Sub chkRequiresAuthentication_CheckedChanged(sender As Object, e As EventArgs) Handles chkRequiresAuthentication.CheckedChanged
        txtSMTPUsername.Enabled = chkRequiresAuthentication.Checked
        txtSMTPPassword.Enabled = chkRequiresAuthentication.Checked
    End Sub

    ''' <summary>
    ''' Uses the values in the text boxes, not those in Settings, so unsaved edits can be tested.
    ''' Any failure, such as a non-numeric port, a bad address or a send error, is caught and its
    ''' message is shown.
    ''' </summary>
    Private Sub btnSendTestEmail_Click(sender As Object, e As EventArgs) Handles btnSendTestEmail.Click
        Dim smtp As New System.Net.Mail.SmtpClient
        Dim message As New System.Net.Mail.MailMessage
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Credentials are attached only when authentication is ticked; otherwise the client
            ' sends without setting them.
            If chkRequiresAuthentication.Checked = True Then
                smtp.Credentials = New NetworkCredential(txtSMTPUsername.Text, txtSMTPPassword.Text)
            End If
            ' The port text is converted implicitly to Integer, so an empty box raises an error
            ' that the Catch below handles.
            smtp.Port = txtSMTPPort.Text
            smtp.Host = txtSMTPServer.Text
            message.From = New System.Net.Mail.MailAddress(txtEmailFrom.Text)
            message.To.Add(txtEmailTo.Text)
            message.Subject = "Test Mail"
            message.Body = "This is a test email from DraraVik"
            smtp.Send(message)
            Me.Cursor = Cursors.Default
            MsgBox("Mail sent successfully", MsgBoxStyle.Information)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Error sending test email message" & vbCrLf & ex.Message.ToString)
        Finally
            message.Dispose()
            smtp.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Lets through only the digits 0 to 9 and Backspace; setting e.Handled drops any other key.
    ''' The same filter is repeated for each numeric box below.
    ''' </summary>
    Private Sub txtSMTPPort_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSMTPPort.KeyPress
        Dim Allowed As String
        'You can add the other characters that you want to allow...
        Allowed = "0123456789"

        e.KeyChar = UCase(e.KeyChar)

        If Allowed.IndexOf(e.KeyChar) = -1 And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Limits typing to digits and Backspace. btnAdd_Click still checks IsNumeric, which also
    ''' covers text that arrives by paste.
    ''' </summary>
    Private Sub txtNominalCodes_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNominalCodes.KeyPress
        Dim Allowed As String
        'You can add the other characters that you want to allow...
        Allowed = "0123456789"

        e.KeyChar = UCase(e.KeyChar)

        If Allowed.IndexOf(e.KeyChar) = -1 And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtPONominalCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPONominalCode.KeyPress
        Dim Allowed As String
        'You can add the other characters that you want to allow...
        Allowed = "0123456789"

        e.KeyChar = UCase(e.KeyChar)

        If Allowed.IndexOf(e.KeyChar) = -1 And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtDefaultNominalCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDefaultNominalCode.KeyPress
        Dim Allowed As String
        'You can add the other characters that you want to allow...
        Allowed = "0123456789"

        e.KeyChar = UCase(e.KeyChar)

        If Allowed.IndexOf(e.KeyChar) = -1 And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Picks the help page from the Tag of the selected tab. A tab with no matching Tag opens
    ''' nothing.
    ''' </summary>
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click

        'tag property of tab page identifies which page of help files 
        'opens the users internet browser and navigates to our website

        Select Case tabMain.SelectedTab.Tag

            Case "lineitem"
                Process.Start("https://www.northgate-labs.example/docs/line-items")
            Case "sage"
                Process.Start("https://www.northgate-labs.example/docs/8252-2")
            Case "autotask"
                Process.Start("https://www.northgate-labs.example/docs/autotask")
            Case "email"
                Process.Start("https://www.northgate-labs.example/docs/email")
            Case "nominal"
                Process.Start("https://www.northgate-labs.example/docs/nominal-codes")

        End Select
    End Sub

    ''' <summary>
    ''' Both numbering radio handlers compute the same value, so "save invoice numbers" can only be
    ''' changed while numbering by the accounting package is chosen.
    ''' </summary>
    Private Sub optSageInvoiceNumbers_CheckedChanged(sender As Object, e As EventArgs) Handles optSageInvoiceNumbers.CheckedChanged
        chkSaveInvoiceNumbers.Enabled = (optSageInvoiceNumbers.Checked = True)
    End Sub

    Private Sub optAutotaskInvoiceNumbers_CheckedChanged(sender As Object, e As EventArgs) Handles optAutotaskInvoiceNumbers.CheckedChanged
        chkSaveInvoiceNumbers.Enabled = (optSageInvoiceNumbers.Checked = True)
    End Sub


    ''' <summary>
    ''' Grouping labour items turns summary notes off. Unticking the box does not turn them back on.
    ''' </summary>
    Private Sub chkGroupLabourItems_CheckedChanged(sender As Object, e As EventArgs) Handles chkGroupLabourItems.CheckedChanged
        If chkGroupLabourItems.Checked = True Then Settings.IncludeSummaryNotes = False
    End Sub

    Private Sub txtDefaultPONominalCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDefaultPONominalCode.KeyPress
        Dim Allowed As String
        'You can add the other characters that you want to allow...
        Allowed = "0123456789"

        e.KeyChar = UCase(e.KeyChar)

        If Allowed.IndexOf(e.KeyChar) = -1 And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Choosing the platform's PO numbers clears "save PO numbers"; optSagePONumbers_CheckedChanged
    ''' then disables the box.
    ''' </summary>
    Private Sub optAutotaskPONumbers_CheckedChanged(sender As Object, e As EventArgs) Handles optAutotaskPONumbers.CheckedChanged
        If optAutotaskPONumbers.Checked = True Then
            chkSavePONumbers.Checked = False
        End If
    End Sub

    Private Sub optSagePONumbers_CheckedChanged(sender As Object, e As EventArgs) Handles optSagePONumbers.CheckedChanged
        chkSavePONumbers.Enabled = (optSagePONumbers.Checked = True)
    End Sub

    ''' <summary>
    ''' Same rules as btnAdd_Click, applied to the purchase-order mapping table: a numeric nominal
    ''' code is required and each allocation code may appear only once.
    ''' </summary>
    Private Sub btnAddPONominalCode_Click(sender As Object, e As EventArgs) Handles btnAddPONominalCode.Click
        If (cboPOAllocationCodes.Text.Trim <> "") And (txtPONominalCode.Text.Trim <> "") And (IsNumeric(txtPONominalCode.Text) = True) Then
            Dim found As Boolean = False
            For Each row As DataRow In Settings.PONominalCodes.Rows
                If (row.Item("AllocationCodeID").ToString = cboPOAllocationCodes.SelectedValue) Then found = True
            Next
            If found Then
                MsgBox("Allocation Code already exists in the table", MsgBoxStyle.Exclamation)
            Else
                Dim row As DataRow = Settings.PONominalCodes.NewRow
                row("AllocationCodeID") = cboPOAllocationCodes.SelectedValue
                row("AllocationCodeName") = cboPOAllocationCodes.Text
                row("NominalCode") = txtPONominalCode.Text
                Settings.PONominalCodes.Rows.Add(row)
            End If
            txtPONominalCode.Text = ""
        Else
            MsgBox("Both Allocation Code Name and Nominal Code are required." & vbCrLf & "Click Download Allocation Code Names button to download a new copy of your Allocation Code Names from Autotask.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Removes only the first selected row. Its bound data row is looked up in
    ''' Settings.PONominalCodes, so the matching row is removed whatever order the grid shows.
    ''' </summary>
    Private Sub btnDeletePONominalCode_Click(sender As Object, e As EventArgs) Handles btnDeletePONominalCode.Click
        If (grdPONominalCodes.Rows.Count > 0) Then
            If (grdPONominalCodes.SelectedRows.Count > 0) Then
                Settings.PONominalCodes.Rows.Remove(CType(grdPONominalCodes.SelectedRows(0).DataBoundItem, DataRowView).Row)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same colouring rule as cboAllocationCodes_DrawItem: black when a general ledger code is
    ''' present, gray otherwise.
    ''' </summary>
    Private Sub cboPOAllocationCodes_DrawItem(sender As Object, e As DrawItemEventArgs) Handles cboPOAllocationCodes.DrawItem
        If cboPOAllocationCodes.Items.Count = 0 OrElse e.Index < 0 Then Exit Sub

        e.DrawBackground()
        Dim dv As DataRowView = cboPOAllocationCodes.Items.Item(e.Index)
        Dim itemName As String = dv("Name").ToString
        Dim gl As String
        Dim objBrush As Brush
        If dv.Row.Table.Columns.Contains("GeneralLedgerCode") Then
            gl = dv("GeneralLedgerCode").ToString
            If gl <> "" Then
                objBrush = Brushes.Black
            Else
                objBrush = Brushes.Gray
            End If
        Else
            objBrush = Brushes.Gray
        End If
        e.Graphics.DrawString(itemName, cboPOAllocationCodes.Font, objBrush, e.Bounds.X, e.Bounds.Y)
    End Sub

    ''' <summary>
    ''' Turning on the custom product code enables its box and fills in "S1" when the box is blank,
    ''' so it is never left empty.
    ''' </summary>
    Private Sub optCustomProductCode_CheckedChanged(sender As Object, e As EventArgs) Handles optCustomProductCode.CheckedChanged
        txtCustomProductCode.Enabled = (optCustomProductCode.Checked = True)
        If optCustomProductCode.Checked Then
            If txtCustomProductCode.Text.Trim.Length = 0 Then txtCustomProductCode.Text = "S1"
        End If
    End Sub

    Private Sub lblAPIUser_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblAPIUser.LinkClicked
        Process.Start("https://www.northgate-labs.example/docs/how-to-create-an-api-user")
    End Sub

    ''' <summary>
    ''' Hides every editor first and then shows the one whose item-type name matches the lower-cased
    ''' list text. Text that matches no case leaves all editors hidden.
    ''' </summary>
    Private Sub lstItemTypes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstItemTypes.SelectedIndexChanged
        lineLabour.Visible = False
        lineMilestone.Visible = False
        lineTicketCost.Visible = False
        lineProjectCost.Visible = False
        lineSetupFee.Visible = False
        lineContractBlock.Visible = False
        lineRecurringService.Visible = False
        lineRecurringServiceBundle.Visible = False
        lineSubscription.Visible = False
        Select Case lstItemTypes.Text.ToLower
            Case "labour"
                lineLabour.Visible = True
            Case "milestone"
                lineMilestone.Visible = True
            Case "ticket cost"
                lineTicketCost.Visible = True
            Case "project cost"
                lineProjectCost.Visible = True
            Case "setup fee"
                lineSetupFee.Visible = True
            Case "contract block"
                lineContractBlock.Visible = True
            Case "recurring service"
                lineRecurringService.Visible = True
            Case "recurring service bundle"
                lineRecurringServiceBundle.Visible = True
            Case "subscription"
                lineSubscription.Visible = True
        End Select

    End Sub

    ''' <summary>
    ''' The status used for automatic PO syncing can only be picked while automatic syncing is
    ''' ticked.
    ''' </summary>
    Private Sub chkAutoSyncPOs_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoSyncPOs.CheckedChanged
        cboAutoSyncPOStatus.Enabled = chkAutoSyncPOs.Checked
    End Sub

    ''' <summary>
    ''' Writes DraraVik.lnk to the current user's Startup folder. Any error from the file search or
    ''' from WSH is caught and reported.
    ''' </summary>
    Private Sub btnAutoSyncShortcut_Click(sender As Object, e As EventArgs) Handles btnAutoSyncShortcut.Click
        Try
            Dim startupFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.Startup)
            Dim shortcutPath As String = Path.Combine(startupFolder, "DraraVik.lnk")

            ' When not deployed by ClickOnce, the shortcut targets the installed executable
            ' directly, and its working directory is that executable's folder.
            If Not System.Deployment.Application.ApplicationDeployment.IsNetworkDeployed Then
                ' Velopack install: shortcut points directly to the installed exe
                Dim velopackExePath As String = InstalledExePath()
                Dim wshShell2 As New IWshRuntimeLibrary.WshShell
                Dim shortcut2 As IWshRuntimeLibrary.IWshShortcut = CType(wshShell2.CreateShortcut(shortcutPath), IWshRuntimeLibrary.IWshShortcut)
                shortcut2.TargetPath = velopackExePath
                shortcut2.WorkingDirectory = Path.GetDirectoryName(velopackExePath)
                shortcut2.Description = "Start DraraVik"
                shortcut2.Save()

                MessageBox.Show(Me, "DraraVik will now start automatically when you log in to Windows.", "Start with Windows", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            ' Legacy ClickOnce: use the .appref-ms
            Dim deployDir As String = Environment.GetFolderPath(Environment.SpecialFolder.Programs)
            ' Searches the Start menu Programs folder and all its subfolders for the ClickOnce
            ' application reference; if several are found, the first one is used.
            Dim markerFiles = Directory.GetFiles(deployDir, "DraraVik.appref-ms", SearchOption.AllDirectories)

            If markerFiles.Length = 0 Then
                MsgBox("AppRef file not found under: " & deployDir, MsgBoxStyle.Exclamation)
                Return
            End If

            Dim markerPath As String = markerFiles(0)
            Dim wsh As New IWshRuntimeLibrary.WshShell
            Dim shortcut As IWshRuntimeLibrary.IWshShortcut = CType(wsh.CreateShortcut(shortcutPath), IWshRuntimeLibrary.IWshShortcut)
            shortcut.TargetPath = markerPath
            shortcut.WorkingDirectory = deployDir
            shortcut.Save()

            MsgBox("Shortcut created at: " & shortcutPath, MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("An error occurred while creating the shortcut: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub chkAutoSyncInvoices_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoSyncInvoices.CheckedChanged

    End Sub

End Class
