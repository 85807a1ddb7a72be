' Tests the program's Autotask downloads, write-backs, Sage sending and window workflows against a
' local SOAP server that serves and updates a copied XML data file, and a local SMTP server that
' saves each message as an .eml file. The constructor starts both servers, fills the global
' Settings, turns e-mail on and creates a fresh global Autotask object; Dispose stops the servers
' and turns e-mail off. Tests check results in the global tables (dtOutput, POs), in the data file
' the server rewrites, in text files in the Sage data folder, and in the mail read back by
' Messages. Window tests call handlers by name or through reflection, and other test classes'
' helpers answer the dialogs and message boxes.
Imports DraraVik

' The Autotask jobs through clsAutotask and clsAutotaskDownloadTables against the SOAP stand-in.
Public Class AutotaskTests
    Implements IDisposable

    ''' <summary>
    ''' Not ReadOnly because one test stops this server and starts a new one on the edited data
    ''' file.
    ''' </summary>
    Private listener As Net.HttpListener
    ''' <summary>
    ''' The listener that Start returns; stopping it in Dispose makes AcceptTcpClient throw inside
    ''' the accept loop, which swallows the error and ends its background thread.
    ''' </summary>
    Private ReadOnly smtp As Net.Sockets.TcpListener
    ''' <summary>
    ''' GetTempFileName creates an empty file, which the constructor then overwrites with the data
    ''' copy.
    ''' </summary>
    Private ReadOnly strDataFile As String = IO.Path.GetTempFileName
    ''' <summary>
    ''' A new GUID names the folder, so no earlier run's mail is counted; Start creates the folder.
    ''' </summary>
    Private ReadOnly strMailFolder As String = IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString("N"))

    ' Each test starts the stand-in on its own copy of the data and connects as the program does.
    Public Sub New()
        ' Climbs four folders from the test binaries' folder to the data file. xUnit builds a new
        ' instance of this class for each test, so each test edits its own copy and none sees
        ' another's changes.
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "AutotaskServer", "AutotaskData.xml"), strDataFile, True)
        ' Fixed ports work because xUnit runs the tests of one class one at a time, and Dispose
        ' frees both ports before the next test starts.
        listener = AutotaskServer.AutotaskServer.Start("http://localhost:18093/", strDataFile)
        ' Saved settings are loaded first, then the Autotask, zone and mail values below override
        ' them for this run.
        Settings = New clsSettings
        Settings.LoadSettings()
        Settings.AutotaskUsername = "api@acme.example" : Settings.AutotaskPassword = "Secret-1"
        Settings.AutotaskZoneURL = "http://localhost:18093/atservices/1.6/atws.asmx"
        ' Messages go by e-mail to the SMTP stand-in, where the tests read them.
        smtp = SmtpServer.SmtpServer.Start(18025, strMailFolder)
        ' The port is a string setting; it must match the port passed to the mail server's Start
        ' just above.
        Settings.SMTPServer = "localhost" : Settings.SMTPPort = "18025"
        Settings.EmailFrom = "draravik@acme.example" : Settings.EmailTo = "accounts@acme.example"
        ' Program messages now go out as mail instead of waiting for a user, which lets Messages
        ' read them; Dispose switches this back off so other test classes are unaffected.
        MessagePrompt.SendEmail = True
        ' Replaces the global object so no connection or download from an earlier test is carried
        ' over.
        Autotask = New clsAutotaskDownloadTables
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stops the SOAP server that this instance started, or the one a test restarted.
        listener.Stop()
        smtp.Stop()
        ' Restores the global flag that the constructor set.
        MessagePrompt.SendEmail = False
    End Sub

    ''' <summary>
    ''' Returns every stored message joined by CRLF, or an empty string when none has arrived.
    ''' </summary>
    Private Function Messages() As String
        ' File names begin with a millisecond timestamp, so ordering by name puts the messages in
        ' the order they arrived; names with the same timestamp fall back to their GUID part.
        Return String.Join(vbCrLf, IO.Directory.GetFiles(strMailFolder).OrderBy(Function(f) f).Select(Function(f) IO.File.ReadAllText(f)))
    End Function

    ' Points the loaded settings at a copy of the Sage sample data, as the program's Sage jobs
    ' find it, and returns that folder.
    Private Shared Function UseSageSampleData() As String
        ' Keeps the Settings object that holds this test's Autotask and mail values.
        Dim loaded As clsSettings = Settings
        ' Connects to the Sage sample data and disconnects again, which may leave a different
        ' object in Settings.
        SageTests.Connected().Disconnect()
        ' Reads the Sage path from whatever Settings holds after that call and copies it onto the
        ' kept object, with a log-on of MANAGER and an empty password.
        loaded.SageDataPath = Settings.SageDataPath : loaded.SageUsername = "MANAGER" : loaded.SagePassword = ""
        ' Puts the kept object back so later Autotask and mail calls still use the constructor's
        ' values.
        Settings = loaded
        ' A new Sage invoice object so the Sage jobs start fresh with these settings.
        SageInvoices = New clsSageInv
        Return Settings.SageDataPath
    End Function

    <Fact>
    Public Sub DownloadsInvoicesWithTheirLinesAndMarksThemPosted()
        ' Returns True when invoices were found, and fills the global dtOutput with one row per
        ' invoice line.
        Assert.True(Autotask.DownloadFullInvoices(#3/1/2026#, #3/31/2026#, "", "0", True))
        ' The voided invoice and the one after the range stay out.
        Assert.Equal({"3001", "3002"}, dtOutput.DefaultView.ToTable(True, "id").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
        ' Single fails the test unless exactly one line of invoice 3002 has quantity 2 and price
        ' 180.
        Dim switchLine As DataRow = dtOutput.Select("id='3002' AND Quantity='2' AND Price='180'").Single()
        Assert.Equal({"HARB01", "Harbour Logistics", "GB", "14"}, {switchLine("AccountCode"), switchLine("CompanyName"), switchLine("CountryCode"), switchLine("PaymentDueInDays")})

        For Each row As DataRow In dtOutput.Rows
            ' MarkInvoicesAsInvoiced reads these numbers from the rows: invoice 3002 gets S3002.
            row("SageInvoiceNumber") = "S" & row("id").ToString
        Next
        Assert.True(Autotask.MarkInvoicesAsInvoiced(#3/31/2026#, New ToolStripProgressBar))
        ' The server writes its updates back to the data file, so the test reads the result from
        ' there.
        Dim invoice As XElement = XDocument.Load(strDataFile).Descendants("row").Single(Function(r) r.@id = "3002" AndAlso r.Parent.@name = "Invoice")
        Assert.Equal({"S3002", "2026-03-31T00:00:00"}, {invoice.@InvoiceNumber, invoice.@WebServiceDate})

        ' Posted invoices are not downloaded again.
        Assert.False(Autotask.DownloadFullInvoices(#3/1/2026#, #3/31/2026#, "", "0", False))
        Assert.Contains("Could not find any invoices that have not been billed between these dates.", Messages())
    End Sub

    <Fact>
    Public Sub DownloadsPurchaseOrdersAndSavesTheSagePONumber()
        Assert.True(Autotask.DownloadFullPurchaseOrders(#3/1/2026#, #3/31/2026#, clsAutotaskDownloadTables.PurchaseOrderStatus.AllStatus))
        ' Converts the download dataset into the table that the purchase order jobs work from.
        POs.dtPurchaseOrders = New clsConvertDatatable().PurchaseOrdersDatatable(Autotask.dsAutotaskDownload)
        ' The cancelled order stays out; each order line is a row.
        Assert.Equal({"9001", "9001", "9002"}, POs.dtPurchaseOrders.Select("", "id").Select(Function(r) r("id").ToString))

        For Each row As DataRow In POs.dtPurchaseOrders.Rows
            ' SavePOsBackToAutotask sends these values: 9001 gets P9001.
            row("SagePONumber") = "P" & row("id").ToString
        Next
        Assert.True(Autotask.SavePOsBackToAutotask(New ToolStripProgressBar))
        Dim orders = XDocument.Load(strDataFile).Descendants("row").Where(Function(r) r.Parent.@name = "PurchaseOrder")
        ' Only orders in New status take the number, after a warning about the others.
        Assert.Equal({"P9001", Nothing}, {orders.Single(Function(r) r.@id = "9001").@ExternalPONumber, orders.Single(Function(r) r.@id = "9002").@ExternalPONumber})
        Assert.Contains("We will skip updating all Purchase Orders not set as New.", Messages())
    End Sub

    <Fact>
    Public Sub SendsDownloadedPurchaseOrdersToSage()
        ' Only orders in New status are downloaded this time.
        Assert.True(Autotask.DownloadFullPurchaseOrders(#3/1/2026#, #3/31/2026#, clsAutotaskDownloadTables.PurchaseOrderStatus.NewStatus))
        POs.dtPurchaseOrders = New clsConvertDatatable().PurchaseOrdersDatatable(Autotask.dsAutotaskDownload)
        Dim strData As String = UseSageSampleData()
        ' This setting is what makes the final check find a Sage number saved on order 9001.
        Settings.SavePONumbersToAutotask = True
        ' The orders in the main window (clsPurchaseOrders draws into the program's own frmMain),
        ' sent from the File menu.
        blnPurchaseOrderMode = True
        Try
            ' The program's default frmMain instance, the one that clsPurchaseOrders fills.
            Dim form As frmMain = DraraVik.My.MyProject.Forms.frmMain
            ' Reading Handle creates the window's handle, so its controls work without the form
            ' being shown.
            Dim handle As IntPtr = form.Handle
            POs.OutputDatatableToGrid()
            Assert.Equal(1, form.grdOutput.Rows.Count)
            ' Runs the handler by its name, just as the File menu item would.
            SettingsReportTests.Click(form, "mnuFileSage_Click")
            Assert.Contains("Purchase Orders have been sent to Sage Accounts", Messages())
            ' The sent order has been taken off the grid.
            Assert.Equal(0, form.grdOutput.Rows.Count)
        Finally
            blnPurchaseOrderMode = False
            ' Setting the default instance to Nothing disposes it, so the next test builds a new
            ' main window.
            DraraVik.My.MyProject.Forms.frmMain = Nothing
        End Try
        ' One order with its two lines, for the supplier that the Autotask vendor account names,
        ' and its Sage number saved back to Autotask.
        Dim orders As String() = IO.File.ReadAllLines(IO.Path.Combine(strData, "POP.TXT"))
        ' A header line plus one order line: 2 lines.
        Assert.Equal(2, orders.Length)
        ' The supplier code sits in a tab-separated field of the order line.
        Assert.Contains(vbTab & "NORTH01" & vbTab, orders(1))
        ' A header plus the order's two item lines: 3 lines.
        Assert.Equal(3, IO.File.ReadAllLines(IO.Path.Combine(strData, "POP_ITEMS.TXT")).Length)
        Assert.NotNull(XDocument.Load(strDataFile).Descendants("row").Single(Function(r) r.Parent.@name = "PurchaseOrder" AndAlso r.@id = "9001").@ExternalPONumber)
    End Sub

    ' Downloads purchase orders from the main window's toolbar, answering frmDownloadATPOs with
    ' the dates as the user does.
    Private Shared Sub DownloadPOsFromTheToolbar(form As frmMain, datFrom As Date, datTo As Date)
        ' The handler covers both states of the dialog: before the download it fills in both dates
        ' and presses Download; once Download is hidden and Close is enabled, it closes the
        ' dialog.
        SettingsReportTests.AnswerDialogs(Of frmDownloadATPOs)(Sub(dialog)
                                                                    If dialog.btnDownload.Visible Then
                                                                        dialog.cboFromInvoiceDate.Value = datFrom : dialog.cboToInvoiceDate.Value = datTo
                                                                        dialog.btnDownload.PerformClick()
                                                                    ElseIf dialog.btnClose.Enabled Then
                                                                        dialog.btnClose.PerformClick()
                                                                    End If
                                                                End Sub, Sub() SettingsReportTests.Click(form, "tbtnDownloadPOs_Click"))
    End Sub

    <Fact>
    Public Sub MainWindowShowsDownloadedOrdersOnceWithTheirTotalsAndAnImportAsInvoices()
        ' Order 9001 gets a later line, added after order 9002's line.
        Dim data As XDocument = XDocument.Load(strDataFile)
        ' Row 9103 is order 9002's line, so order 9001's new line, with quantity 5 at a cost of
        ' 1.5, comes after another order's line in the file.
        data.Descendants("row").Single(Function(r) r.@id = "9103").AddAfterSelf(<row id="9104" OrderID="9001" ProductID="402" Quantity="5" UnitCost="1.5"/>)
        data.Save(strDataFile)
        ' The server is stopped and started again on the saved file, so the download below sees
        ' the added line.
        listener.Stop()
        listener = AutotaskServer.AutotaskServer.Start("http://localhost:18093/", strDataFile)
        ' Both URL settings now point at the local service for the window's downloads.
        Settings.AutotaskAPI_URL = Settings.AutotaskZoneURL
        ' Invoices saved as the File menu's XML export writes them, for the import below.
        Assert.True(Autotask.DownloadFullInvoices(#3/1/2026#, #3/31/2026#, "", "0", True))
        Dim strInvoices As String = IO.Path.GetTempFileName
        ' DataTable.WriteXml refuses a table with no name, and the schema written with it lets the
        ' import rebuild the columns.
        dtOutput.TableName = "Invoices"
        dtOutput.WriteXml(strInvoices, XmlWriteMode.WriteSchema)
        Try
            Dim form As frmMain = DraraVik.My.MyProject.Forms.frmMain
            Dim handle As IntPtr = form.Handle
            DownloadPOsFromTheToolbar(form, #3/1/2026#, #3/31/2026#)
            ' Each order shows once, even though order 9001's lines are not next to each other in
            ' the file.
            Assert.Equal({"9001", "9002"}, form.grdOutput.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("id").Value.ToString))
            ' Worked totals: 2 orders; 2 + 35 = 37 items; 2 × 120 + 35 × 1.5 = 240 + 52.5 = 292.5
            ' turnover, formatted as currency.
            Assert.Equal({"2", "37", FormatCurrency(2 * 120 + 35 * 1.5)}, {form.lblInvoices.Text, form.lblItems.Text, form.lblTurnover.Text})
            ' A download that finds no orders leaves the grid empty.
            DownloadPOsFromTheToolbar(form, #1/1/2025#, #1/31/2025#)
            ' A range with no orders clears what the previous download showed.
            Assert.Equal(0, form.grdOutput.Rows.Count)
            ' Invoices imported from the File menu put the window in invoice mode.
            form.OpenFileDialog1.FilterIndex = 2
            ImportExportTests.AnswerFileDialog(form.OpenFileDialog1, strInvoices, Sub() SettingsReportTests.Click(form, "mnuFileImport_Click"))
            Assert.Equal(2, form.grdOutput.Rows.Count)
            ' The import has turned purchase order mode off.
            Assert.False(blnPurchaseOrderMode)
        Finally
            blnPurchaseOrderMode = False
            DraraVik.My.MyProject.Forms.frmMain = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub MarkingInvoicedFromTheToolsMenuLeavesTheUntickedInvoiceAndItsTotals()
        Assert.True(Autotask.DownloadFullInvoices(#3/1/2026#, #3/31/2026#, "", "0", True))
        ImportExportTests.WithInvoicesShown(
            Sub(form, Run)
                ' Invoice 3002 is unticked and stays.
                form.grdOutput.CurrentCell = form.grdOutput.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("id").Value.ToString = "3002").Cells("Customer")
                Run("mnuInvoiceUnSelect_Click")
                ' While Autotask refuses the log-on nothing is marked, so both invoices stay.
                Settings.AutotaskPassword = "wrong"
                ' "Yes" answers the confirmation; the failed log-on marks nothing and leaves both
                ' rows.
                SettingsReportTests.MessageBoxesDuring(Sub() Run("mnuToolsMarkInvoiced_Click"), "Yes")
                Assert.Equal(2, form.grdOutput.Rows.Count)
                Assert.Contains("There was an error updating some of the invoices on Autotask", Messages())
                ' With the right password restored, the second run marks the ticked invoice and
                ' removes it from the grid.
                Settings.AutotaskPassword = "Secret-1"
                SettingsReportTests.MessageBoxesDuring(Sub() Run("mnuToolsMarkInvoiced_Click"), "Yes")
                ' Only unticked invoice 3002 is left: 1 invoice with a turnover of 368.
                Assert.Equal({"1", FormatCurrency(368)}, {form.lblInvoices.Text, form.lblTurnover.Text})
            End Sub)
        ' Invoice 3001 was marked in the data file, so its WebServiceDate is now set.
        Assert.NotNull(XDocument.Load(strDataFile).Descendants("row").Single(Function(r) r.@id = "3001" AndAlso r.Parent.@name = "Invoice").@WebServiceDate)
    End Sub

    <Fact>
    Public Sub EmptyGridsButtonOpensTheInvoiceDownload()
        Settings.AutotaskAPI_URL = Settings.AutotaskZoneURL
        Using form As New frmMain
            Dim handle As IntPtr = form.Handle
            ' SetupModernLayout is private, so reflection runs it; it adds the panel over the grid
            ' that holds the button.
            GetType(frmMain).GetMethod("SetupModernLayout", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, Nothing)
            Dim button As Button = form.grdOutput.Controls.OfType(Of Panel).Single().Controls.OfType(Of Button).Single(Function(b) b.Text = "Download invoices")
            ' OnClick is protected, so reflection raises the button's Click as a press would.
            Dim Press = Sub() GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(button, {EventArgs.Empty})
            Dim blnOpened As Boolean = False
            SettingsReportTests.AnswerDialogs(Of frmDownloadATInvoices)(Sub(dialog)
                                                                            blnOpened = True
                                                                            dialog.Close()
                                                                        End Sub, Sub() Assert.Empty(SettingsReportTests.MessageBoxesDuring(Press)))
            Assert.True(blnOpened)
        End Using
    End Sub

    <Fact>
    Public Sub EditedInvoiceShowsInTheGrid()
        Assert.True(Autotask.DownloadFullInvoices(#3/1/2026#, #3/31/2026#, "", "0", True))
        ImportExportTests.WithInvoicesShown(
            Sub(form, Run)
                form.grdOutput.ClearSelection()
                ' Only the second grid row is selected; the check on id 3002 below shows that it
                ' is that invoice.
                form.grdOutput.Rows(1).Selected = True
                ' The user renames the customer in frmInvoice and presses OK.
                SettingsReportTests.AnswerDialogs(Of frmInvoice)(Sub(dialog)
                                                                      dialog.txtAccountName.Text = "Acme North"
                                                                      dialog.btnOK.PerformClick()
                                                                  End Sub, Sub() Run("EditInvoiceToolStripMenuItem1_Click"))
                ' Every line of invoice 3002 carries the new name, not only one row.
                Assert.All(dtOutput.Select("id='3002'"), Sub(r) Assert.Equal("Acme North", r("CompanyName")))
                Assert.Contains("Acme North", form.grdOutput.Rows.Cast(Of DataGridViewRow).SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)).Select(Function(c) Convert.ToString(c.Value)))
            End Sub)
    End Sub

    <Fact>
    Public Sub ExportsDownloadedInvoicesForXero()
        Assert.True(Autotask.DownloadFullInvoices(#3/1/2026#, #3/31/2026#, "", "0", True))
        ' A new GUID name, so no earlier export exists at this path.
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString("N") & ".csv")
        ImportExportTests.WithInvoicesShown(
            Sub(form, Run)
                ' The export reports success in exactly one message box, which names its purpose.
                Assert.Equal({"Invoices saved to Xero compatible invoice CSV, you can now import this file into Xero"},
                             SettingsReportTests.MessageBoxesDuring(Sub() ImportExportTests.AnswerFileDialog(form.SaveFileDialog1, strFile, Sub() Run("ExportToXeroToolStripMenuItem_Click"))))
            End Sub)
        ' Read back as the program reads a CSV (descriptions hold line breaks inside quotes).
        Dim xero As DataTable = LoadCSVFile(strFile, True)
        ' The CSV has one row for each invoice line in dtOutput.
        Assert.Equal(dtOutput.Rows.Count, xero.Rows.Count)
        ' The ledger code comes from each line's allocation code: 4000 for labour, 4010 for hardware.
        Assert.Equal({"4000"}, xero.Select("InvoiceNumber='3001'").Select(Function(r) r("AccountCode").ToString).Distinct())
        Assert.Contains("4010", xero.Select("InvoiceNumber='3002'").Select(Function(r) r("AccountCode").ToString))
    End Sub

    <Fact>
    Public Sub SendsDownloadedInvoicesToSageFromTheFileMenu()
        Assert.True(Autotask.DownloadFullInvoices(#3/1/2026#, #3/31/2026#, "", "0", True))
        UseSageSampleData()
        ImportExportTests.WithInvoicesShown(
            Sub(form, Run)
                ' Neither customer is in Sage: each is created under the code that the dialog suggests.
                Dim texts As List(Of String) = SettingsReportTests.MessageBoxesDuring(
                    Sub() SettingsReportTests.AnswerDialogs(Of frmMatchAccount)(Sub(dialog)
                                                                                    ' Picks creating a new account and accepts the code
                                                                                    ' that the dialog offers.
                                                                                    dialog.optCreateAccount.Checked = True
                                                                                    dialog.btnOK.PerformClick()
                                                                                End Sub, Sub() Run("mnuFileSage_Click")))
                ' The first message box text starts with the success message.
                Assert.StartsWith("Invoices have been sent to Sage.", texts(0))
                ' Sent invoices leave the grid and its totals.
                Assert.Equal(0, form.grdOutput.Rows.Count)
                Assert.Equal("0", form.lblInvoices.Text)
            End Sub)
        Dim invoices As String() = IO.File.ReadAllLines(IO.Path.Combine(Settings.SageDataPath, "INVOICES.TXT"))
        ' Skip(1) drops the header; field 7 of each tab-separated line holds the customer code,
        ' one for each invoice.
        Assert.Equal({"BRIGHT01", "HARB01"}, invoices.Skip(1).Select(Function(l) l.Split(vbTab)(7)))
        ' Four data lines follow the header in the customer file.
        Assert.Equal(4, IO.File.ReadAllLines(IO.Path.Combine(Settings.SageDataPath, "SALES.TXT")).Skip(1).Count)
    End Sub

    <Fact>
    Public Sub DownloadsATableAndSavesItAsCsv()
        Using form As New frmDownloadATTable
            ' The form is shown so its grid binds and fills when Download is pressed.
            form.Show()
            form.cboEntity.Text = "Account"
            form.btnDownload.PerformClick()
            ' Customer accounts only.
            Assert.Equal({"174", "175"}, form.grdOutput.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("id").Value.ToString))
            ' What Save does once its file dialog has a name.
            Dim strFile As String = IO.Path.GetTempFileName
            ' ExportDatatableToCsv is private; True and the file name are what Save passes once
            ' its dialog has a name.
            Dim Export = Sub() GetType(frmDownloadATTable).GetMethod("ExportDatatableToCsv", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {True, strFile})
            Export()
            Dim lines As String() = IO.File.ReadAllLines(strFile)
            ' A header, a line an account, and the blank line that the last WriteLine adds.
            Assert.Equal(4, lines.Length)
            Assert.Contains("""Brightwell Dental""", lines(1))
            ' A file that another program holds open is reported.
            Using IO.File.Open(strFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
                Assert.StartsWith("Error exporting datatable to CSV", SettingsReportTests.MessageBoxesDuring(Sub() Export()).Single())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub OptionsTestTheAutotaskConnection()
        Using form As New frmOptions
            ' Fills the username and the given password, presses the test button by its handler
            ' name and returns the message box texts.
            Dim Test = Function(strPassword As String)
                           form.txtATUsername.Text = "api@acme.example" : form.txtATPassword.Text = strPassword
                           Return SettingsReportTests.MessageBoxesDuring(Sub() SettingsReportTests.Click(form, "btnTestAutotask_Click"))
                       End Function
            Assert.Equal({"Connection Successful"}, Test("Secret-1"))
            ' A successful test records the API user flag in the settings.
            Assert.True(Settings.AutotaskAPIUserCreated)
            Assert.Equal({"Connection Failed"}, Test("wrong"))
        End Using
    End Sub

    <Fact>
    Public Sub OptionsDownloadTheBillingCodesIntoTheirOwnerDrawnLists()
        Using form As New frmOptions
            ' Shown, because the lists are owner-drawn and need a visible window to draw.
            form.Show()
            ' Each list is drawn on its own tab after its download; a failed draw closes the window.
            form.tabMain.SelectedTab = form.tabNominalCodes
            ' DoEvents before and after each download lets the tab switch and the drawing happen,
            ' so a failed draw would already have closed the form.
            For Each tab As TabPage In {form.TabPage1, form.TabPage2}
                form.TabControl1.SelectedTab = tab
                Application.DoEvents()
                SettingsReportTests.Click(form, "btnDownloadAllocationCodeNames_Click")
                Application.DoEvents()
            Next
            Assert.False(form.IsDisposed)
            Assert.Equal(2, form.cboPOAllocationCodes.Items.Count)

            ' The purchase-order list keeps its own choice, and Add maps that one.
            Settings.PONominalCodes.Rows.Clear()
            ' Index 0 is mapped to code 5000 and index 1 to code 5001.
            For intCode As Integer = 0 To 1
                form.cboPOAllocationCodes.SelectedIndex = intCode
                form.txtPONominalCode.Text = "500" & intCode
                SettingsReportTests.MessageBoxesDuring(Sub() form.btnAddPONominalCode.PerformClick())
            Next
            ' The invoice list's choice is unchanged by the purchase-order selections.
            Assert.Equal("Hardware", form.cboAllocationCodes.Text)
            Dim Mapped = Function() Settings.PONominalCodes.Select().Select(Function(r) r("AllocationCodeName").ToString)
            Assert.Equal({"Hardware", "Remote Support"}, Mapped())
            ' Delete removes the selected mapping from a sorted grid.
            form.grdPONominalCodes.Sort(form.grdPONominalCodes.Columns("NominalCode"), ComponentModel.ListSortDirection.Descending)
            form.grdPONominalCodes.Rows(0).Selected = True
            form.btnDeletePONominalCode.PerformClick()
            Assert.Equal({"Hardware"}, Mapped())
        End Using
    End Sub

    <Fact>
    Public Sub SyncsCustomersToSageMatchingUnknownAccounts()
        Dim strData As String = UseSageSampleData()
        Using form As New frmMain
            Dim handle As IntPtr = form.Handle
            ' Tools > Sync, answered Yes.
            Dim Sync = Function() SettingsReportTests.MessageBoxesDuring(Sub() SettingsReportTests.Click(form, "mnuToolsSync_Click"), "Yes")
            ' Neither account code is in Sage: the user matches Brightwell to ACME01 and creates
            ' "harbour 1" (saved as HARBOUR1) for Harbour, whose code then goes back to Autotask.
            Dim texts As List(Of String) = Nothing
            Dim asked As New List(Of String)
            SettingsReportTests.AnswerDialogs(Of frmMatchAccount)(Sub(dialog)
                                                                       asked.Add(dialog.lblAccountName.Text)
                                                                       If dialog.lblAccountName.Text = "Brightwell Dental" Then
                                                                           dialog.optMatchAccount.Checked = True
                                                                           ' SelectedValue picks the Sage account by its code.
                                                                           dialog.cboSageAccounts.SelectedValue = "ACME01"
                                                                       Else
                                                                           dialog.optCreateAccount.Checked = True
                                                                           ' Typed in lower case with a space; the customer
                                                                           ' file shows it saved as HARBOUR1.
                                                                           dialog.txtAccountCode.Text = "harbour 1"
                                                                           ' Ticked so the new code is also written to the
                                                                           ' Autotask account.
                                                                           dialog.chkUpdateAutotask.Checked = True
                                                                       End If
                                                                       dialog.btnOK.PerformClick()
                                                                   End Sub, Sub()
                                                                                texts = Sync()
                                                                                ' Both codes went back to Autotask, so a second sync asks for neither.
                                                                                Sync()
                                                                            End Sub)
            ' Exactly two names were asked for, both during the first sync, so the second sync
            ' asked for none.
            Assert.Equal({"Brightwell Dental", "Harbour Logistics"}, asked)
            Assert.Equal("Accounts synchronized successfully", texts.Last())
            ' Without a Sage data path nothing is synced.
            Settings.SageDataPath = ""
            ' With an empty data path, the last message asks for the Sage details and nothing is
            ' synced.
            Assert.Equal("Please enter your Sage Accounts data path, username and password in Options under the Tools menu", Sync().Last())
        End Using
        Dim customers As String() = IO.File.ReadAllLines(IO.Path.Combine(strData, "SALES.TXT"))
        ' Customer lines are tab separated; the code and the name are the first two fields.
        Assert.Contains(customers, Function(l) l.StartsWith("ACME01" & vbTab & "Brightwell Dental" & vbTab))
        Assert.Contains(customers, Function(l) l.StartsWith("HARBOUR1" & vbTab & "Harbour Logistics" & vbTab))
        ' Account 175 in the data file now holds the created code.
        Assert.Equal("HARBOUR1", XDocument.Load(strDataFile).Descendants("row").Single(Function(r) r.@id = "175").@AccountNumber)
    End Sub

    <Fact>
    Public Sub SetupWizardTestsBothConnectionsBeforeOK()
        ' Connecting and disconnecting leaves Settings with the sample data path read on the next
        ' line.
        SageTests.Connected().Disconnect()
        Dim strData As String = Settings.SageDataPath
        Settings.AutotaskZoneURL = "http://localhost:18093/atservices/1.6/atws.asmx" : Settings.AutotaskAPI_URL = Settings.AutotaskZoneURL
        ' A new Sage object so the wizard's test does not reuse an earlier connection.
        SageInvoices = New clsSageInv
        Using form As New frmSetupDraraVik
            form.Show()
            ' Presses a button and returns the message box texts it raised.
            Dim Click = Function(button As Button) SettingsReportTests.MessageBoxesDuring(Sub() button.PerformClick())
            form.txtAutotaskUsername.Text = "api@acme.example"
            ' The password is still empty, so the test stops with this message.
            Assert.Equal({"Autotask Username and Password required to test Autotask connection."}, Click(form.btnTestAutotask))
            form.txtAutotaskPassword.Text = "Secret-1"
            Assert.Equal({"Connection Successful"}, Click(form.btnTestAutotask))
            ' OK stays disabled until both the Autotask and the Sage tests pass.
            Assert.False(form.btnOK.Enabled)
            form.txtSageDataPath.Text = strData : form.txtSageUsername.Text = "MANAGER"
            Assert.Equal({"Test Connection Successful"}, Click(form.btnTestSage))
            Assert.True(form.btnOK.Enabled)
            ' An edit after the tests has to be tested again.
            form.txtSagePassword.Text = "changed"
            ' Changing a field after the tests disables OK again.
            Assert.False(form.btnOK.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub EditsAnInvoiceLine()
        Assert.True(Autotask.DownloadFullInvoices(#3/1/2026#, #3/31/2026#, "", "0", True))
        ' The invoice number is set before Show, so the form loads that invoice's lines.
        Using form As New frmInvoice With {.InvoiceNumber = "3002"}
            form.Show()
            ' Finds the grid row of the line with quantity 2 and price 180, wherever it sits.
            Dim intLine As Integer = form.grdItems.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Qty").Value.ToString = "2" AndAlso CDbl(r.Cells("Price").Value) = 180).Index
            form.grdItems.ClearSelection()
            form.grdItems.Rows(intLine).Selected = True
            ' The user lowers the switch's price in frmEditLineItem and presses OK.
            SettingsReportTests.AnswerDialogs(Of frmEditLineItem)(Sub(dialog)
                                                                       dialog.txtPrice.Text = "175"
                                                                       dialog.btnOK.PerformClick()
                                                                   End Sub, Sub() form.btnEditLine.PerformClick())
            ' Exactly one line of invoice 3002 now has price 175 in the global table.
            Assert.Equal(1, dtOutput.Select("id='3002' AND Price='175'").Length)
            ' The grid's total follows the edit: 2 × 175 = 350.
            Assert.Contains(form.grdItems.Rows.Cast(Of DataGridViewRow), Function(r) CDbl(r.Cells("Total").Value) = 350)
        End Using
    End Sub

    <Fact>
    Public Sub EditsAPurchaseOrder()
        Assert.True(Autotask.DownloadFullPurchaseOrders(#3/1/2026#, #3/31/2026#, clsAutotaskDownloadTables.PurchaseOrderStatus.AllStatus))
        POs.dtPurchaseOrders = New clsConvertDatatable().PurchaseOrdersDatatable(Autotask.dsAutotaskDownload)
        Using form As New frmPurchaseOrder With {.PurchaseOrderID = "9001"}
            form.Show()
            form.txtAccountNumber.Text = ""
            ' An empty account number is refused with this message, and the form stays open.
            Assert.Equal({"Company Name and Account Number are required fields"}, SettingsReportTests.MessageBoxesDuring(Sub() form.btnOK.PerformClick()))
            form.txtAccountNumber.Text = "north02"
            form.btnOK.PerformClick()
            ' A valid entry closes the form with OK.
            Assert.Equal(DialogResult.OK, form.DialogResult)
        End Using
        ' The lower-case entry is stored in upper case on every line of order 9001.
        Assert.All(POs.dtPurchaseOrders.Select("id='9001'"), Sub(r) Assert.Equal("NORTH02", r("SupplierCode")))
    End Sub

    <Fact>
    Public Sub ReadsTablesFieldsAndQueries()
        Assert.Contains("Invoice", Autotask.DownloadEntityTableNames())
        Dim fields As DataTable = Autotask.DownloadEntityTable("PurchaseOrder")
        Dim status As DataRow = fields.Select("name='Status'").Single()
        ' The picklist values come back as one string, each name followed by its number.
        Assert.Equal({"integer", "New: 1 . Submitted: 2 . Received Partial: 3 . Received Full: 4 . Cancel: 5 . "}, {status("type"), status("picklistvalues")})
        ' Account has exactly one user-defined field.
        Assert.Equal({"SageAccountCode"}, Autotask.GetUDFFields("Account").Rows.Cast(Of DataRow).Select(Function(r) r("name").ToString))
        Assert.True(Autotask.CheckUserIsAPIUser("api@acme.example"))
        Assert.False(Autotask.CheckUserIsAPIUser("jsmith@acme.example"))

        ' The XML query of frmATFireXML: conditions with OR, user-defined fields as columns.
        ' With Debug XML on, frmDebugXML shows the query first; unticked there, it stays off.
        Settings.DebugXML = True
        Dim strShown As String = ""
        Dim accounts As DataTable = Nothing
        SettingsReportTests.AnswerDialogs(Of frmDebugXML)(Sub(dialog)
                                                               strShown = dialog.txtXML.Text
                                                               dialog.chkDebugXML.Checked = False
                                                               dialog.Close()
                                                           End Sub, Sub() accounts = Autotask.ReturnXMLQuery("<condition><field>City<expression op=""beginswith"">hu</expression></field></condition><condition operator=""OR""><field>AccountType<expression op=""equals"">7</expression></field></condition>", "Account"))
        ' The dialog shows the table name and a blank line before the query text.
        Assert.StartsWith("Table Name: Account" & vbNewLine & vbNewLine & "<condition>", strShown)
        ' Unticking the box in the dialog switched the setting off.
        Assert.False(Settings.DebugXML)
        Assert.Equal({"175", "176"}, accounts.Rows.Cast(Of DataRow).Select(Function(r) r("id").ToString))
        ' The user-defined field comes back as a column of the result rows.
        Assert.Equal("HARB01", accounts.Rows(0)("SageAccountCode"))
    End Sub

    <Fact>
    Public Sub QueryErrorsAndWrongLogOnGiveTheirMessages()
        ' An unknown field gives an empty table and a mailed message, not an exception.
        Assert.Equal(0, Autotask.ReturnXMLQuery("<field>NoSuchField<expression op=""equals"">1</expression></field>", "Account").Rows.Count)
        Assert.Contains("Problem downloading the Autotask Account table", Messages())

        Settings.AutotaskPassword = "wrong"
        ' A wrong password fails the connection, and a mail asks the user to check the
        ' credentials.
        Assert.False(Autotask.ConnectToAT())
        Assert.Contains("please check your Autotask credentials", Messages())

        Settings.AutotaskUsername = "nobody@acme.example"
        ' An unknown user fails at the zone lookup, which sends its own message.
        Assert.False(Autotask.ConnectToAT())
        Assert.Contains("There was an error identifying your Autotask Zone", Messages())

        ' With no connection ever made, the query form's table list and fields come back empty.
        Settings.AutotaskPassword = ""
        ' A new object that has never connected.
        Autotask = New clsAutotaskDownloadTables
        Assert.Empty(Autotask.DownloadEntityTableNames())
        ' Returns Nothing, not an empty table.
        Assert.Null(Autotask.GetUDFFields("Account"))
    End Sub

End Class
