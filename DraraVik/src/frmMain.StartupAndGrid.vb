' Runs the main window's startup sequence and licence checks, and builds the invoice summary grid.
' On load the form applies any pending update, loads settings, creates the data objects, waits for
' and tests the network connection, and checks registration before it shows itself and optionally
' starts auto sync. CheckIsRegistered runs at startup and sets the shared reg object;
' LicenceStillValid can run later, creates reg if it is still Nothing, and ends the application
' when the licence is no longer usable. Invoice lines flow from dvOutput into CalculateTotals and
' ShowOutputTableInvoices, which collapses them into one grid row per id. Check box edits are
' copied back to the data table, and account icons are fetched in one batch and drawn during cell
' formatting, with the grid repainted when the icon event fires.
Imports System.IO
Imports System.Net
Imports Velopack


Partial Public Class frmMain
    Inherits ThemedForm

    ''' <summary>
    ''' Shows the registration check through the shared reg object, writes the licence status to the
    ''' status bar, and stops the application for cancelled, unreachable, expired-trial and
    ''' expired-year results. Only results that do not hit End reach the save steps at the bottom.
    ''' </summary>
    Private Sub CheckIsRegistered()
        ' checks if the software is registered
        ' then checks the expiry date of the registration
        If blnCheckIfRegistered = False Then
            MsgBox("checking registration = false", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' LicenceStillValid builds reg with the same four settings, so a change here needs making
        ' there too.
        reg = New SmartRegister.clsRegistration2("DraraVik", "YOUR_REGISTRATION_KEY")
        reg.UserName = Settings.AutotaskUsername
        reg.UserIDLabel = "Autotask Username: "
        reg.PurchaseURL = "https://www.vendor.example/draravik/"

        Dim rt As SmartRegister.clsRegistration2.RegistrationType = reg.CheckRegistrationForMe(frmSplashScreen)

        Dim dtExpiryDate As Date

        dtExpiryDate = reg.GetExpiryDate

        slblExpires.Text = "License Expires: " & FormatDateTime(dtExpiryDate, DateFormat.ShortDate)

        ' A past expiry date turns the result into YearExpired, unless the server could not be
        ' reached; in that case the unreachable-server branch still runs, so an offline check is
        ' reported as a connection failure rather than an expiry.
        If dtExpiryDate < Now.Date AndAlso rt <> SmartRegister.clsRegistration2.RegistrationType.CouldNotAccessRegisterServer Then
            rt = SmartRegister.clsRegistration2.RegistrationType.YearExpired
        End If
        Select Case rt
            Case SmartRegister.clsRegistration2.RegistrationType.Cancelled
                End

            Case SmartRegister.clsRegistration2.RegistrationType.CouldNotAccessRegisterServer
                MsgBox("Registration check failed" & vbNewLine & reg.GetLastError, vbExclamation)
                End

            Case SmartRegister.clsRegistration2.RegistrationType.Registered
                slblRegistered.Text = "Registered"
                ' Registered licences get a warning when expiry is under 16 days away: an expiry
                ' 10 days ahead is before today plus 16 and shows the prompt, while one 20 days
                ' ahead does not. The expiry label also turns red only in this case.
                If dtExpiryDate < Now.Date.AddDays(16) Then
                    If MsgBox("Your DraraVik license will expire on " & dtExpiryDate.ToLongDateString & vbNewLine & "You can purchase a new license from www.vendor.example/draravik" & vbNewLine & "Would you like to visit this page now?", vbYesNo + vbQuestion + vbCritical) = vbYes Then
                        System.Diagnostics.Process.Start("https://www.vendor.example/draravik")
                    End If
                    slblExpires.ForeColor = Color.Red
                    slblExpires.Visible = True
                End If

            Case SmartRegister.clsRegistration2.RegistrationType.Trial
                slblRegistered.Text = "Trial"

            Case SmartRegister.clsRegistration2.RegistrationType.TrialExpired
                MsgBox("Your trial has now expired", vbExclamation)
                End

            Case SmartRegister.clsRegistration2.RegistrationType.YearExpired
                MsgBox("Your registration has now expired", vbExclamation)
                End

        End Select

        'save the username in settings, and save register
        Settings.AutotaskUsername = reg.UserName
        ' These saves run for Registered, Trial and any unlisted result, because every other case
        ' has already ended the application.
        Settings.SaveSettings()
        reg.SaveRun()

    End Sub

    Private Function IsRegistrationServerDown() As Boolean
        ' Asks the registration server whether it is down for maintenance.
        ' Returns True only if the server reports maintenance ("yes") and
        ' the request itself succeeds.  Any network or parse failure returns
        ' False so the app runs normally during a genuine outage.
        Try
            Dim req As WebRequest = CreateWebRequest(SmartRegister.clsRegistration2.ServerUrl("https://registration.vendor.example/down.php"))
            Using response As WebResponse = req.GetResponse()
                Using sr As New StreamReader(response.GetResponseStream())
                    Dim result As String = sr.ReadToEnd().Trim()
                    ' Trim drops surrounding whitespace and the comparison is ordinal, so "yes"
                    ' with a trailing newline counts as down while "Yes" or "YES" does not.
                    Return String.Equals(result, "yes", StringComparison.Ordinal)
                End Using
            End Using
        Catch ex As System.Exception
            WriteAppLog("down.php check failed: " & ex.Message)
            Return False
        End Try
    End Function

    Private Function LicenceStillValid() As Boolean
        ' checks if the software is registered
        ' checks if the machine ID matches that which is saved in the register
        ' and also checks the expiration date
        If blnCheckIfRegistered = False Then Return True

        ' bypass all licence checks when the registration server is down for maintenance
        If IsRegistrationServerDown() Then Return True

        ' When startup skipped CheckIsRegistered, for example because the server reported
        ' maintenance then, reg is still Nothing and is built here.
        If reg Is Nothing Then
            reg = New SmartRegister.clsRegistration2("DraraVik", "YOUR_REGISTRATION_KEY")
            reg.UserName = Settings.AutotaskUsername
            reg.UserIDLabel = "Autotask Username: "
            reg.PurchaseURL = "https://www.vendor.example/draravik/"
        End If

        Dim rt As SmartRegister.clsRegistration2.RegistrationType = 0

        'if the check returns any other result, try again (just in case)
        For i As Integer = 1 To 2
            Try
                rt = reg.CheckIfRegistered
            Catch ex As System.Exception
                ' Resetting rt means an exception on the second pass is logged and reported as a
                ' failed check rather than keeping the value from the first pass.
                rt = 0
                WriteAppLog("Licence check failed: " & ex.Message)
            End Try

            Select Case rt
                ' LicenseExpired is accepted here along with Registered and Trial, while
                ' TrialExpired and YearExpired fall through to the shutdown.
                Case SmartRegister.clsRegistration2.RegistrationType.LicenseExpired, SmartRegister.clsRegistration2.RegistrationType.Registered, SmartRegister.clsRegistration2.RegistrationType.Trial
                    Return True

                Case SmartRegister.clsRegistration2.RegistrationType.CouldNotAccessRegisterServer
                    'cannot connect to license checking server, so just skip this check
                    slblStatus.Text = "Auto sync skipped at " & Now.ToString("HH:mm:ss") & ", the licence could not be checked"
                    WriteAppLog("Auto sync skipped, the licence could not be checked")
                    ' This path returns without touching the timer or ending the application.
                    Return False

            End Select
        Next

        ' Reached only when both attempts gave a result that is neither valid nor unreachable;
        ' auto sync is switched off before the message is chosen from the last result.
        tmrAutoSync.Enabled = False
        tbtnAutoSync.Checked = False

        WriteAppLog("Auto sync stopped, licence check returned " & rt.ToString)

        Select Case rt
            Case SmartRegister.clsRegistration2.RegistrationType.TrialExpired
                MsgBox("Your DraraVik trial has now expired, so Auto Sync has stopped and DraraVik will close." & vbNewLine & "You can purchase a licence from www.vendor.example/draravik", vbExclamation)
            Case SmartRegister.clsRegistration2.RegistrationType.YearExpired
                MsgBox("Your DraraVik licence has now expired, so Auto Sync has stopped and DraraVik will close." & vbNewLine & "You can renew your licence at www.vendor.example/draravik", vbExclamation)
            Case Else
                MsgBox("DraraVik is not registered on this computer, so Auto Sync has stopped and DraraVik will close.", vbExclamation)
        End Select

        ' Settings are saved first because End stops the application, so this function never
        ' returns on this path.
        Settings.SaveSettings()
        End
    End Function

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Also runs from mnuFileExit_Click, which calls Close before End.
        Settings.SaveSettings()
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sAppVersion As String = ""

        ' If an update is pending, install and restart now -
        ' before modern layout or any UI chrome is applied
        If ApplyUpdateAtStartup(Nothing) Then Me.Close() : Return

        ' Layout is set up only after the update check, so an update that restarts the app skips
        ' it.
        SetupModernLayout()

        'make main form invisible before login, settings, etc
        Me.Hide()
        ' Pumping messages lets the hide take effect before the splash screen is shown.
        Application.DoEvents()


        frmSplashScreen.Show()
        frmSplashScreen.Refresh()

        'load settings
        frmSplashScreen.SetStatus("Loading settings...")

        ' Settings must be loaded before the licence check below, since CheckIsRegistered reads
        ' the stored username from them.
        Settings = New clsSettings
        Settings.LoadSettings()

        Autotask = New clsAutotaskDownloadTables
        ' Subscribing here lets the icon fetch started in ShowOutputTableInvoices trigger a grid
        ' repaint through OnAccountIconsUpdated.
        AddHandler Autotask.AccountIconsUpdated, AddressOf OnAccountIconsUpdated

        SageInvoices = New clsSageInv
        SagePurchaseOrders = New clsSagePOP

        'check internet connection and firewall settings
        frmSplashScreen.SetStatus("Checking the internet connection...")
        ' Tries the test address up to UPDATE_CHECK_HOURS times; success leaves the loop at once,
        ' and each failure except the last waits 10 seconds in 100 ms sleeps while pumping
        ' messages, so the splash screen keeps repainting. After the last failure the loop simply
        ' exits and the test below reports the error.
        For i As Integer = 1 To UPDATE_CHECK_HOURS
            Try
                Dim connectTestRequest As WebRequest = CreateWebRequest(SmartRegister.clsRegistration2.ServerUrl("https://registration.vendor.example/firewall-test.php"))
                Using connectTestResponse As WebResponse = connectTestRequest.GetResponse()
                End Using
                Exit For
            Catch ex As System.Exception
                If i = UPDATE_CHECK_HOURS Then
                    ' internet is not connected after 2 minutes so give up
                    Exit For
                End If
                frmSplashScreen.SetStatus("Waiting for the internet connection... (" & i & ")")
                Dim waitTill As Date = Now.AddSeconds(10)
                While Now < waitTill
                    Application.DoEvents()
                    Threading.Thread.Sleep(100)
                End While
            End Try
        Next

        ' This second request reads the reply body: InStr returns the match position, so any
        ' non-zero position counts as success, while a missing phrase or an exception shows the
        ' firewall test dialog and then ends the application.
        Dim connectTestRequest2 As WebRequest = CreateWebRequest(SmartRegister.clsRegistration2.ServerUrl("https://registration.vendor.example/firewall-test.php"))

        Try
            Using connectTestResponse2 As WebResponse = connectTestRequest2.GetResponse()
                Using sr As New StreamReader(connectTestResponse2.GetResponseStream())
                    Dim result As String = sr.ReadToEnd()

                    If InStr(result, "Test successful") Then
                        slblRegistered.Text = "Connected"
                    Else
                        MsgBox("Firewall test failed" & vbNewLine & "DraraVik cannot run without access to the internet", MsgBoxStyle.Critical)
                        slblRegistered.Text = "Cannot connect to server"

                        frmFirewallTest.ShowDialog()
                        End
                    End If

                End Using
            End Using
        Catch ex As System.Exception
            MsgBox("Firewall test failed" & vbNewLine & "DraraVik cannot run without access to the internet" & vbNewLine & ex.Message, MsgBoxStyle.Critical)

            frmFirewallTest.ShowDialog()
            End
        End Try

        'check license
        frmSplashScreen.SetStatus("Checking your licence...")

        ' When the server reports maintenance the whole licence check is skipped and reg stays
        ' Nothing until LicenceStillValid creates it.
        If IsRegistrationServerDown() Then
        Else
            If blnCheckIfRegistered Then
                CheckIsRegistered()

                ' reg is set here because CheckIsRegistered always builds it when
                ' blnCheckIfRegistered is True.
                If reg.MachineID.Length = 0 Then
                    'cannot locate the computer or a corrupt registry etc or a problem with the ID, and therefore the program must stop
                    MsgBox("Error with registration")
                    End
                End If
            End If
        End If

        ' With UseAutotaskInvoiceDate on, the manual invoice date picker is disabled.
        If Settings.UseAutotaskInvoiceDate Then
            dtInvoiceDate.Enabled = False
        Else
            dtInvoiceDate.Enabled = True
        End If

        ' The setup screen appears only when both values are blank; either one filled in skips it.
        If Settings.AutotaskPassword = "" And Settings.SageDataPath = "" Then
            'Autotask Password and Sage File Path are blank so show the setup screen
            frmSplashScreen.Close()
            Dim frmSetup As New frmSetupDraraVik
            frmSetup.ShowDialog()
        End If

        ' get the current app version
        sAppVersion = GetAppVersion()

        slblVersion.Text = "Version:  " & sAppVersion

        EnableOrDisableButtons()

        ' The API-user banner stays visible until the setting records that the API user was
        ' created.
        ShowApiUserBanner(Not Settings.AutotaskAPIUserCreated)

        tipCreateAPIUser.SetToolTip(btnCreateAPIUser, "You must create an Autotask API user to continue using DraraVik. Click here for details.")

        'close login screen
        frmSplashScreen.Close()

        Me.Show()


        NotifyIcon1.Visible = True
        NotifyIcon1.Text = "DraraVik"

        'check if we should run straight away due to a settings change
        Dim bln As Boolean = Settings.AutoSyncOnStartup

        ' The switch matches in any letter case, so "/AutoSync" also forces auto sync on.
        For Each sCommand As String In My.Application.CommandLineArgs
            If sCommand.ToLower = "/autosync" Then
                bln = True
            End If
        Next

        ' The button is clicked only when not already checked, so an enabled auto sync is not
        ' toggled off; the window is minimised first.
        If bln = True Then
            If tbtnAutoSync.Checked = False Then
                Me.WindowState = FormWindowState.Minimized
                tbtnAutoSync.PerformClick()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sums the rows currently in dvOutput into the summary labels and writes defaults into blank
    ''' cells: an empty Quantity becomes 1 and an empty Price becomes 0 in the row itself. For one
    ''' row with quantity 2, price 10 and cost 6, turnover is 20, cost 12 and profit 8.
    ''' </summary>
    Private Sub CalculateTotals()

        Dim dblTotalCost As Double
        Dim dblTotal As Double
        Dim dblTotalProfit As Double
        Dim intCount As Integer
        Dim dblQuantity As Double
        Dim lastid As String = ""
        Dim intUniqueInvoices As Integer = 0

        ' When either count is zero the loop is skipped and every label is still set, showing zero
        ' totals.
        If dtOutput.Rows.Count > 0 And dvOutput.Count > 0 Then
            'count the lines, and values based on the quantity and cost and price
            For Each row As DataRowView In dvOutput
                intCount += 1
                If row("Quantity").ToString.Length = 0 Then
                    row("Quantity") = 1
                End If
                If row("Price").ToString.Length = 0 Then
                    row("Price") = 0
                End If

                dblQuantity += row("Quantity")
                dblTotal += row("Quantity") * row("Price")
                dblTotalCost += row("Quantity") * row("Cost")

                ' Invoices are counted on each change of id between consecutive rows, so the count
                ' depends on view order: ids 5, 5, 6, 5 count as 3.
                If lastid <> row("id").ToString Then
                    intUniqueInvoices += 1
                End If

                lastid = row("id").ToString

            Next

        End If

        lblInvoices.Text = intUniqueInvoices.ToString
        lblTurnover.Text = FormatCurrency(dblTotal)
        lblTotalCost.Text = FormatCurrency(dblTotalCost)
        lblItems.Text = dblQuantity.ToString
        lblTotalProfit.Text = FormatCurrency(dblTotal - dblTotalCost)

    End Sub

    Private Sub mnuFileDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileDownload.Click
        tbtnDownloadInvoices.PerformClick()

    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
        End
    End Sub

    Private Sub mnuToolsOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsOptions.Click

        Dim frmOpt As New frmOptions
        frmOpt.ShowDialog()

    End Sub

    Private Sub mnuFileImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileImport.Click
        ImportFile()
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        Dim frmAb As New frmAbout
        frmAb.ShowDialog()
    End Sub

    Private Sub DownloadAutotaskInvoices()

        ' Or evaluates all three checks, and any blank value stops the download before the dialog
        ' opens.
        If Settings.AutotaskAPI_URL = "" Or Settings.AutotaskPassword = "" Or Settings.AutotaskUsername = "" Then
            MsgBox("Cannot continue without your Autotask username and password.  Please enter these in Options under the Tools menu.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If clsInternetConnected.IsInternetConnected() = False Then
            MsgBox("DraraVik cannot connect to the internet, please check your firewall or contact Brightline for support.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim form As New frmDownloadATInvoices
        form.ShowDialog()


        ' The grid is unbound after the dialog closes and rebuilt only when dtOutput has rows, so
        ' an empty result leaves the grid blank.
        grdOutput.DataBindings.Clear()
        grdOutput.DataSource = Nothing

        If Not IsNothing(dtOutput) Then
            If dtOutput.Rows.Count > 0 Then

                CalculateTotals()
                ShowOutputTableInvoices()
                EnableOrDisableButtons()

            End If
        End If

        form = Nothing
        Exit Sub

    End Sub

    Private Sub grdOutput_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdOutput.CellContentClick
        If grdOutput.Columns(e.ColumnIndex).Name = "ToInclude" Then
            ' The check box value is toggled by hand and then copied into the data table, so the
            ' grid and the table stay in step.
            grdOutput.Rows(e.RowIndex).Cells("ToInclude").Value = Not grdOutput.Rows(e.RowIndex).Cells("ToInclude").Value
            SaveChecksToDatatable()
        End If
    End Sub

    ''' <summary>
    ''' Collects each grid row's ToInclude value keyed by id, then copies those values into the
    ''' invoice or purchase order table. Grid rows without an id are skipped, and when ids repeat
    ''' the last grid row wins.
    ''' </summary>
    Private Sub SaveChecksToDatatable()
        Dim dictChecked As New Dictionary(Of String, Object)
        For Each row As DataGridViewRow In grdOutput.Rows
            Dim id = row.Cells("id").Value
            If id Is Nothing Then Continue For
            dictChecked(id.ToString()) = row.Cells("ToInclude").Value
        Next

        ' blnPurchaseOrderMode selects which table receives the check states.
        Dim active As DataTable = If(blnPurchaseOrderMode, POs.dtPurchaseOrders, dtOutput)
        If active Is Nothing Then Exit Sub
        For Each row As DataRow In active.Rows
            Dim existingValue As Object = Nothing
            If dictChecked.TryGetValue(row("id").ToString(), existingValue) Then
                ' Only rows whose value differs are written; matching rows are left untouched.
                If Not Object.Equals(row("ToInclude"), existingValue) Then
                    row("ToInclude") = existingValue
                End If
            End If
        Next
        UpdateSelectedCount()
    End Sub

    Private Sub ShowOutputTableInvoices()

        Dim dtOpt As New DataTable
        Dim row As DataRow
        Dim lastid As String = ""

        dtOutput = AlphabeticSort(dtOutput, ComponentModel.ListSortDirection.Ascending, "id")


        'prepare the grid view
        grdOutput.Columns.Clear()

        'create the datatable ready to copy records from the table
        dtOpt.Columns.Add("KeyIcon", GetType(System.Int16))
        dtOpt.Columns.Add("ToInclude", GetType(Boolean))
        dtOpt.Columns.Add("id", GetType(String))
        dtOpt.Columns.Add("Customer", GetType(String))
        dtOpt.Columns.Add("AccountCode", GetType(String))
        dtOpt.Columns.Add("Invoice#", GetType(String))
        dtOpt.Columns.Add("Address1", GetType(String))
        dtOpt.Columns.Add("Town", GetType(String))
        dtOpt.Columns.Add("PostCode", GetType(String))
        dtOpt.Columns.Add("Telephone", GetType(String))
        dtOpt.Columns.Add("Items", GetType(Double))
        dtOpt.Columns.Add("Lines", GetType(Integer))
        dtOpt.Columns.Add("Total", GetType(Double))


        If Not dvOutput Is Nothing Then

            'copy the records from the table in to the table that will be bound to the grid
            For Each dvRow As DataRowView In dvOutput
                ' A change of id closes the previous group, which is added to dtOpt, and starts a
                ' new summary row filled from the group's first line.
                If lastid <> dvRow("id").ToString Then
                    If lastid <> "" Then
                        dtOpt.Rows.Add(row)
                    End If
                    row = dtOpt.NewRow


                    Dim strKey As String = ""
                    'find key icon if we have an account ID
                    If dvOutput.Table.Columns.Contains("AccountID") Then
                        If dvRow("AccountID").ToString <> "" Then
                            'lookup in the datatable
                            strKey = Autotask.ReturnDatatableValue("Account", "id=" & dvRow("AccountID").ToString, "KeyAccountIcon")
                        End If
                    End If

                    ' Falls back to a lookup by company name; single quotes are doubled for the
                    ' filter expression, so A'B is searched as A''B.
                    If strKey = "" Then
                        'find key icon from the AccountName that we used before we were using the Account Key
                        strKey = Autotask.ReturnDatatableValue("Account", "AccountName='" & dvRow("CompanyName").ToString.Replace("'", "''") & "'", "KeyAccountIcon")
                    End If

                    ' Val returns 0 for an empty key, so accounts without an icon get 0, and only
                    ' keys above 0 are prefetched and drawn.
                    row("KeyIcon") = CShort(Val(strKey))
                    row("ToInclude") = dvRow("ToInclude")
                    row("id") = dvRow("id").ToString
                    row("Invoice#") = dvRow("SageInvoiceNumber").ToString
                    row("Customer") = dvRow("CompanyName").ToString
                    row("AccountCode") = dvRow("AccountCode").ToString

                    row("Address1") = dvRow("Address1").ToString
                    row("Town") = dvRow("Town").ToString
                    row("PostCode") = dvRow("PostCode").ToString
                    row("Telephone") = dvRow("Telephone").ToString

                    row("Items") = 0.0
                    row("Lines") = 0
                    row("Total") = 0.0


                End If
                row("Items") += dvRow("Quantity")
                row("Lines") += 1
                row("Total") += dvRow("Quantity") * dvRow("Price")

                lastid = dvRow("id").ToString

            Next

            ' Adds the last group, which no later id change closed; row stays Nothing when the
            ' view is empty, so nothing is added.
            If Not IsNothing(row) Then
                dtOpt.Rows.Add(row)
            End If

        End If

        'now bind to the grid view
        grdOutput.DataBindings.Clear()
        grdOutput.DataSource = dtOpt

        ' The grid generates its columns from dtOpt when bound, so these settings only work after
        ' DataSource is set.
        grdOutput.Columns("ToInclude").Name = "ToInclude"
        grdOutput.Columns("ToInclude").HeaderText = ""
        grdOutput.Columns("ToInclude").ToolTipText = "Include invoice"
        grdOutput.Columns("Total").DefaultCellStyle.Format = "c"
        grdOutput.Columns("Total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grdOutput.Columns("Items").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grdOutput.Columns("Lines").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grdOutput.Columns("id").Visible = False
        grdOutput.Columns("KeyIcon").Visible = False

        ' With UseSageInvoiceNumbers on, the invoice number column is hidden.
        If Settings.UseSageInvoiceNumbers Then
            grdOutput.Columns("Invoice#").Visible = False
        End If

        ' Add an image column for the account key icons.
        ' The images are filled in on CellFormatting.
        Dim imgCol As New DataGridViewImageColumn()
        With imgCol
            .Name = "image"
            .DisplayIndex = 0
            .HeaderText = ""
            .Width = 30
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            .Resizable = DataGridViewTriState.False
            .ImageLayout = DataGridViewImageCellLayout.Normal
            .DefaultCellStyle.NullValue = Nothing
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        ' The image column is added after binding, so it is not tied to dtOpt; DisplayIndex 0
        ' shows it first, and its images come from grdOutput_CellFormatting.
        grdOutput.Columns.Add(imgCol)

        ' Fetch the icons for all the account keys in one call.
        Dim neededIds As New List(Of Integer)()
        For Each drPre As DataRow In dtOpt.Rows
            If Not IsDBNull(drPre("KeyIcon")) AndAlso CInt(drPre("KeyIcon")) > 0 Then
                neededIds.Add(CInt(drPre("KeyIcon")))
            End If
        Next
        ' Distinct means each account key is requested once even when many invoices share it.
        Autotask.PrefetchAccountIcons(neededIds.Distinct())

    End Sub

    ' Populate cell images for the image column on CellFormatting.
    Private Sub grdOutput_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles grdOutput.CellFormatting
        ' Only cells in the image column are handled: the key in the hidden KeyIcon column of the
        ' same row selects the cached icon and its tooltip name. A key of 0 or a null key gives no
        ' image and an empty tooltip, and any exception leaves the cell blank.
        Try
            If e.RowIndex < 0 Then Exit Sub
            If grdOutput.Columns(e.ColumnIndex).Name <> "image" Then Exit Sub
            ' only if the KeyIcon column exists
            If grdOutput.Columns("KeyIcon") Is Nothing Then Exit Sub

            Dim keyVal = grdOutput.Rows(e.RowIndex).Cells("KeyIcon").Value
            Dim keyId As Integer = 0
            If keyVal IsNot Nothing AndAlso Not IsDBNull(keyVal) Then
                keyId = CInt(keyVal)
            End If

            Dim img As Image = If(keyId > 0, Autotask.GetAccountIcon(keyId), Nothing)
            ' Return the image object, or Nothing if not available / not cached.
            e.Value = img

            ' Set cell tooltip to account name if available.
            Dim name = If(keyId > 0, Autotask.GetAccountIconName(keyId), "")
            grdOutput.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = CStr(name)
            ' FormattingApplied tells the grid to use the image as given without further
            ' formatting.
            e.FormattingApplied = True
        Catch
            e.Value = Nothing
        End Try
    End Sub

    Private Sub OnAccountIconsUpdated()
        ' BeginInvoke needs a created window handle, so the call is skipped on a disposed form or
        ' one without a handle; the repaint then runs on the UI thread and re-runs CellFormatting
        ' with the fetched icons.
        If Me.IsDisposed OrElse Not Me.IsHandleCreated Then Exit Sub
        Me.BeginInvoke(New Action(Sub() grdOutput.Invalidate()))
    End Sub


End Class
