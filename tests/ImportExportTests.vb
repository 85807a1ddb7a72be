' Exercises the program's CSV and XML import, conversion and export globals on files written to
' the temp folder. AutotaskLine lays out one record. ImportAutotaskCsv writes a header and the
' records, loads them into dtInvoices with LoadCSVFile, and then runs GroupContractItems and
' ConvertCSVDataset in that order to fill dtOutput. WithInvoicesShown opens a frmMain over
' dtOutput, and AnswerFileDialog fills in its file dialogs from a timer, so the private menu
' handlers run as they would from the window. ImportAutotaskCsv replaces Settings and dtInvoices
' on every call, so each import starts from the same settings.
Imports DraraVik

' frmMain's import, export and selection jobs, run the way ImportFile, ExportFile and the
' Invoice menu join them, on files made here.
Public Class ImportExportTests

    ' One line of an Autotask invoice CSV (86 columns): charge type in 19, hours in 46, quantity
    ' in 30, total in 47; the address holds a comma inside its quotes.
    ' Autotask exports 80 or 86 columns; each test starts with 86.
    Private intColumns As Integer = 86

    ''' <summary>
    ''' Builds one comma-joined record of intColumns fields, all empty except fixed account, ticket
    ''' and address values. The quantity string goes into both field 30 and field 46, so it sets
    ''' both quantity and hours. The address keeps its own quotes so the comma inside stays one
    ''' field. With intColumns at 80, the highest field written, 77, still fits.
    ''' </summary>
    Private Function AutotaskLine(strId As String, strType As String, strQuantity As String, strTotal As String) As String
        Dim fields(intColumns - 1) As String
        For n As Integer = 0 To intColumns - 1
            fields(n) = ""
        Next
        fields(0) = strId : fields(2) = "1" : fields(3) = "ACME01" : fields(9) = "Acme Trading Ltd"
        fields(11) = "Printer fault" : fields(19) = strType : fields(30) = strQuantity : fields(46) = strQuantity
        fields(47) = strTotal : fields(49) = "Network cable" : fields(71) = "Acme Trading Ltd"
        fields(72) = """Unit 2, 1 High Street""" : fields(74) = "Leeds" : fields(77) = "United Kingdom"
        Return String.Join(",", fields)
    End Function

    ''' <summary>
    ''' Writes a header line of Column0 to ColumnN ahead of the records into a fresh temp file and
    ''' loads it with headers. Settings is replaced first so the conversion sees DefaultNominalCode
    ''' 4000, and datInvoiceDate is set before conversion.
    ''' </summary>
    Private Function ImportAutotaskCsv(ParamArray lines As String()) As DataTable
        Dim strFile As String = IO.Path.GetTempFileName
        IO.File.WriteAllLines(strFile, {String.Join(",", Enumerable.Range(0, intColumns).Select(Function(n) "Column" & n))}.Concat(lines))
        Settings = New clsSettings With {.DefaultNominalCode = "4000"}
        dtInvoices = LoadCSVFile(strFile, True)
        ' A comma inside the quoted address would add a column, so this count shows the loader
        ' kept quoted fields whole.
        Assert.Equal(intColumns, dtInvoices.Columns.Count)
        datInvoiceDate = #3/1/2026#
        GroupContractItems()
        ConvertCSVDataset()
        Return dtOutput
    End Function

    <Fact>
    Public Sub ImportsAutotaskCsvAsInvoiceLines()
        ' The records are given out of id order; reading through DefaultView shows the output view
        ' puts both T100 lines before T200.
        Dim dt As DataTable = ImportAutotaskCsv(AutotaskLine("T200", "Labor", "2", "120"), AutotaskLine("T100", "Ticket Cost", "3", "30"), AutotaskLine("T100", "Labor", "-1", "45"))
        Assert.Equal({"T100", "T100", "T200"}, dt.DefaultView.Cast(Of DataRowView).Select(Function(r) r("id").ToString))
        ' The labour price is the total over the quantity, 120 / 2 = 60. The address comes back
        ' without its quotes, the country name becomes GB, and the nominal code comes from the
        ' DefaultNominalCode set in ImportAutotaskCsv.
        Dim labour As DataRow = dt.Select("id='T200'")(0)
        Assert.Equal({"LAB", "2", "60", "Unit 2, 1 High Street", "GB", "4000", "01-03-2026"},
                     {labour("ProductCode"), labour("Quantity"), labour("Price"), labour("Address1"), labour("CountryCode"), labour("NominalCode"), labour("OrderDate")})
        ' The Ticket Cost line becomes ItemType 1 with product code HARDWARE, priced 30 / 3 = 10.
        Assert.Equal({"HARDWARE", "10"}, {dt.Select("id='T100' AND ItemType='1'")(0)("ProductCode"), dt.Select("id='T100' AND ItemType='1'")(0)("Price")})
        ' A credit of one hour totalling 45 keeps a positive price against the negative quantity.
        Assert.Equal("45", dt.Select("id='T100' AND ItemType='2'")(0)("Price"))
    End Sub

    <Fact>
    Public Sub ImportsEightyColumnCsvWithoutInvoiceDate()
        ' xUnit creates a new test-class object for each test, so this change to the instance
        ' field affects only this test.
        intColumns = 80
        Dim dt As DataTable = ImportAutotaskCsv(AutotaskLine("T400", "Labor", "1", "50"))
        ' With 80 columns the invoice date comes out as an empty InvoiceDate.
        Assert.Equal({"T400", ""}, {dt.Rows(0)("id"), dt.Rows(0)("InvoiceDate")})
    End Sub

    <Fact>
    Public Sub MalformedAmountStopsTheImport()
        ' A quantity that is not a number ends the conversion with InvalidCastException instead of
        ' being skipped.
        Assert.Throws(Of InvalidCastException)(Sub() ImportAutotaskCsv(AutotaskLine("T1", "Labor", "two", "120")))
    End Sub

    <Fact>
    Public Sub ExportsCsvThatReadsBack()
        Dim dt As DataTable = ImportAutotaskCsv(AutotaskLine("T300", "Ticket Cost", "2", "30"))
        Dim strFile As String = IO.Path.GetTempFileName
        ' The price in the export is 30 / 2 = 15.
        ExportDatasetToCsv(True, strFile, dt)
        ' Reading the export back with the same loader shows that the header and every column
        ' survive the round trip.
        Dim back As DataTable = LoadCSVFile(strFile, True)
        Assert.Equal(dt.Columns.Count, back.Columns.Count)
        ' Commas inside values are written as periods.
        Assert.Equal({"T300", "Unit 2. 1 High Street", "15"}, {back.Rows(0)("id"), back.Rows(0)("Address1"), back.Rows(0)("Price")})
        ' A file that another program holds open is reported.
        Using IO.File.Open(strFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
            ' FileShare.None makes the second export fail to open the file; MessageBoxesDuring
            ' collects the message boxes shown, and Single requires exactly one.
            Assert.StartsWith("Error exporting to CSV", SettingsReportTests.MessageBoxesDuring(Sub() ExportDatasetToCsv(True, strFile, dt)).Single())
        End Using
    End Sub

    <Fact>
    Public Sub GroupsAContractsLinesIntoTheFirstAtTheirTotals()
        ' Both lines are on contract 7, so they collapse into the first and keep its description.
        ' Qty becomes 1, Price becomes the line total 2*5 + 3*4 = 22, and Cost becomes 2*1 + 3*2 =
        ' 8.
        Dim invoice As New Invoice(1)
        invoice.LineItems.Add(New LineItem(1) With {.ContractID = "7", .Description = "Backup", .Qty = 2, .Price = 5, .Cost = 1})
        invoice.LineItems.Add(New LineItem(2) With {.ContractID = "7", .Description = "Mailboxes", .Qty = 3, .Price = 4, .Cost = 2})
        Assert.True(invoice.GroupLineItemsByContract())
        Dim line As LineItem = invoice.LineItems.Single()
        Assert.Equal("Backup", line.Description)
        Assert.Equal({1.0, 22.0, 8.0}, {line.Qty, line.Price, line.Cost})
    End Sub

    <Fact>
    Public Sub ExportsXeroCsv()
        ' Only three values are set on the row; the contact name holds quote marks to check how
        ' the file escapes them.
        Dim xero As New clsXero
        Dim row As DataRow = xero.dt.NewRow
        row("ContactName") = "Acme ""North"" Ltd"
        row("InvoiceNumber") = "T300"
        row("UnitAmount") = 15
        xero.dt.Rows.Add(row)
        Dim strFile As String = IO.Path.GetTempFileName
        Assert.True(xero.SaveCSV(strFile))
        Dim lines As String() = IO.File.ReadAllLines(strFile)
        ' A header and one row; every field is quoted and inner quotes are doubled, so Acme
        ' "North" Ltd is written with each quote twice.
        Assert.Equal(2, lines.Length)
        Assert.StartsWith("""ContactName"",""EmailAddress"",", lines(0))
        Assert.StartsWith("""Acme """"North"""" Ltd"",", lines(1))
        Assert.Contains(",""T300"",", lines(1))
    End Sub

    ' Shows the invoices of dtOutput in a new main window, as ImportFile and the download do, then
    ' runs the job with a way to call the window's handlers.
    Friend Shared Sub WithInvoicesShown(job As Action(Of frmMain, Action(Of String)))
        ' A cached icon list keeps the grid from connecting to Autotask for the account icons.
        Dim icons As New DataTable
        icons.Columns.Add("id")
        icons.Rows.Add("1")
        Autotask.SaveCachedTable("ClassificationIcon", icons)
        Using form As New frmMain
            ' Reading Handle creates the window and its controls without showing the form, so the
            ' handlers have a live grid to work on.
            Dim handle As IntPtr = form.Handle
            ' Run calls a private frmMain method by name. A name with an underscore is taken as an
            ' event handler and gets a sender of Nothing and EventArgs.Empty; other names are
            ' called with no arguments.
            Dim Run = Sub(strName As String) GetType(frmMain).GetMethod(strName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, If(strName.Contains("_"), {Nothing, EventArgs.Empty}, Nothing))
            Run("CalculateTotals")
            Run("ShowOutputTableInvoices")
            ' The grid shows one row per invoice, and every caller loads exactly two invoice ids,
            ' so two rows are expected here.
            Assert.Equal(2, form.grdOutput.Rows.Count)
            job(form, Run)
        End Using
    End Sub

    ' Runs the job while a timer answers the main window's file dialog with the file name, as a
    ' user types it and presses Open or Save (fields of Mono's own file dialog).
    Friend Shared Sub AnswerFileDialog(dialog As FileDialog, strFile As String, job As Action)
        ' Field reads a private field of the dialog by name; the names used below are those of
        ' Mono's file dialog.
        Dim Field = Function(strName As String) GetType(FileDialog).GetField(strName, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)
        SettingsReportTests.WhileTicking(Sub()
                                             Dim box As Form = Field("form")
                                             ' Acts only once the dialog's form exists and is
                                             ' visible, so ticks before the dialog opens do
                                             ' nothing.
                                             If box IsNot Nothing AndAlso box.Visible Then
                                                 CType(Field("fileNameComboBox"), ComboBox).Text = strFile
                                                 CType(Field("openSaveButton"), Button).PerformClick()
                                             End If
                                         End Sub, job)
    End Sub

    <Fact>
    Public Sub ImportsACsvFileAndEditsAnInvoiceFromIt()
        ' This first import gives the main window two invoices to show before the file import
        ' replaces them.
        ImportAutotaskCsv(AutotaskLine("T1", "Labor", "1", "50"), AutotaskLine("T2", "Labor", "1", "70"))
        ' A new clsAutotaskDownloadTables and freshly loaded settings replace whatever earlier
        ' tests left in these globals.
        Autotask = New clsAutotaskDownloadTables
        Settings.LoadSettings()
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString("N") & ".csv")
        ' The file is written with its own 86-column header and holds three records for two
        ' invoices.
        IO.File.WriteAllLines(strFile, {String.Join(",", Enumerable.Range(0, 86).Select(Function(n) "Column" & n)),
                                        AutotaskLine("T7", "Labor", "2", "100"), AutotaskLine("T7", "Ticket Cost", "1", "30"), AutotaskLine("T8", "Labor", "1", "40")})
        ' Its users are in the UK: ImportFile dates the lines today as dd-MM-yyyy, which frmInvoice
        ' reads back with CDate.
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        ' The Finally restores the thread culture even when an assertion fails, so later tests do
        ' not run as en-GB.
        Try
            WithInvoicesShown(
                Sub(form, Run)
                    ' FilterIndex tells the import what kind of file to read: 1 for CSV here, 2
                    ' for XML in the next test.
                    form.OpenFileDialog1.FilterIndex = 1
                    AnswerFileDialog(form.OpenFileDialog1, strFile, Sub() Run("mnuFileImport_Click"))
                    ' T7 twice and T8 once, so the grid again shows two invoices.
                    Assert.Equal({"T7", "T7", "T8"}, dtOutput.DefaultView.Cast(Of DataRowView).Select(Function(r) r("id").ToString))
                    Assert.Equal(2, form.grdOutput.Rows.Count)
                    form.grdOutput.ClearSelection()
                    ' Only the second row, T8, is selected, so the edit handler opens that invoice
                    ' and the new name must reach every dtOutput row of T8.
                    form.grdOutput.Rows(1).Selected = True
                    ' AnswerDialogs fills in and confirms the frmInvoice that the edit handler
                    ' opens.
                    SettingsReportTests.AnswerDialogs(Of frmInvoice)(Sub(dialog)
                                                                          dialog.txtAccountName.Text = "Acme South"
                                                                          dialog.btnOK.PerformClick()
                                                                      End Sub, Sub() Run("EditInvoiceToolStripMenuItem1_Click"))
                    Assert.All(dtOutput.Select("id='T8'"), Sub(r) Assert.Equal("Acme South", r("CompanyName")))

                    ' A CSV with a column count that no format has is refused and the grid kept.
                    IO.File.WriteAllLines(strFile, {"a,b,c", "1,2,3"})
                    ' Three columns match neither 80 nor 86, so one message is shown and dtOutput
                    ' keeps its three rows from the CSV import.
                    Assert.Equal({"Sorry, I couldn't read that CSV file there may be a problem with it.  Please contact Fabrikam Helpdesk for help"},
                                 SettingsReportTests.MessageBoxesDuring(Sub() AnswerFileDialog(form.OpenFileDialog1, strFile, Sub() Run("mnuFileImport_Click"))))
                    Assert.Equal(3, dtOutput.Rows.Count)
                End Sub)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub ExportsXmlAndImportsItBack()
        ImportAutotaskCsv(AutotaskLine("T1", "Labor", "1", "50"), AutotaskLine("T2", "Labor", "1", "70"), AutotaskLine("T2", "Labor", "2", "60"))
        Autotask = New clsAutotaskDownloadTables
        Settings.LoadSettings()
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString("N") & ".xml")
        WithInvoicesShown(
            Sub(form, Run)
                ' FilterIndex 2 makes the export write XML.
                form.SaveFileDialog1.FilterIndex = 2
                AnswerFileDialog(form.SaveFileDialog1, strFile, Sub() Run("mnuFileExport_Click"))
                Dim doc As XDocument = XDocument.Load(strFile)
                ' One Invoices element per dtOutput row, three here, plus one inline schema
                ' element.
                Assert.Equal(3, doc.Root.Elements("Invoices").Count)
                Assert.Single(doc.Root.Elements(XName.Get("schema", "http://www.w3.org/2001/XMLSchema")))

                ' Clearing dtOutput means the rows counted after the import can only have come
                ' from the file.
                dtOutput = Nothing
                form.OpenFileDialog1.FilterIndex = 2
                AnswerFileDialog(form.OpenFileDialog1, strFile, Sub() Run("mnuFileImport_Click"))
                Assert.Equal({"T1", "T2", "T2"}, dtOutput.DefaultView.Cast(Of DataRowView).Select(Function(r) r("id").ToString))
                Assert.Equal(2, form.grdOutput.Rows.Count)

                ' A file that is not XML is reported and leaves an empty grid.
                IO.File.WriteAllText(strFile, "not xml")
                Assert.StartsWith("Error importing file", SettingsReportTests.MessageBoxesDuring(Sub() AnswerFileDialog(form.OpenFileDialog1, strFile, Sub() Run("mnuFileImport_Click"))).Single())
                Assert.Equal(0, form.grdOutput.Rows.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub InvoiceMenuSelectsAndUnselectsRows()
        ImportAutotaskCsv(AutotaskLine("T1", "Labor", "1", "50"), AutotaskLine("T2", "Labor", "1", "70"))
        Autotask = New clsAutotaskDownloadTables
        WithInvoicesShown(
            Sub(form, Run)
                ' Unselect-all clears ToInclude on every row. Select sets it only for the selected
                ' grid row's invoice, T2. The import menu's select-all then sets it on every row.
                Run("mnuInvoiceUnSelectAll_Click")
                Assert.All(dtOutput.Rows.Cast(Of DataRow), Sub(r) Assert.False(CBool(r("ToInclude"))))
                form.grdOutput.ClearSelection()
                form.grdOutput.Rows(1).Selected = True
                Run("mnuInvoiceSelect_Click")
                Assert.Equal({False, True}, dtOutput.Rows.Cast(Of DataRow).Select(Function(r) CBool(r("ToInclude"))))
                Run("mnuImportSelectAll_Click")
                Assert.All(dtOutput.Rows.Cast(Of DataRow), Sub(r) Assert.True(CBool(r("ToInclude"))))
            End Sub)
    End Sub

End Class
