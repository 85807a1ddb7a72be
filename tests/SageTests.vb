' Tests clsSage50, clsSageInv and the company and account forms against a copied sample data
' folder. Connected copies the SampleData files into a new temp folder and writes an empty file
' where clsSage50 looks for its engine. It then points Settings at the copy and returns a
' connected clsSage50. Most tests begin with it, so each one works on fresh data. The forms are
' shown and driven by setting their controls and clicking, while MessageBoxesDuring collects the
' messages they show.
Imports DraraVik

' The program keeps its settings and grids in shared globals, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Runs clsSage50 on a copy of the Sage stand-in's sample data folder.
Public Class SageTests

    Friend Shared Function Connected() As clsSage50
        ' Each call uses a new folder, so a test that writes into the data never sees another
        ' test's changes.
        Dim strData As String = IO.Path.Combine(IO.Path.GetTempPath, "sage-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(strData)
        ' The sample folder is reached by going four levels up from the test binaries' directory.
        For Each strFile In IO.Directory.GetFiles(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "Sage50", "SampleData"))
            IO.File.Copy(strFile, IO.Path.Combine(strData, IO.Path.GetFileName(strFile)))
        Next
        ' Where clsSage50 looks for the version 26 engine file; Environment.SystemDirectory is empty under Mono.
        IO.File.WriteAllText(Environment.SystemDirectory & "\sg50SdoEngine260.dll", "")
        Settings = New clsSettings With {.SageDataPath = strData, .SageUsername = "MANAGER", .SagePassword = ""}
        Dim sage As New clsSage50
        ' Version 26 must be found, which is the version whose engine file was written above.
        Assert.Equal(26, sage.FindSageVersion(strData))
        Assert.True(sage.Connect(False, True))
        Return sage
    End Function

    <Fact>
    Public Sub ConnectsAndListsCustomersAndSuppliers()
        Dim sage As clsSage50 = Connected()
        ' Without an argument the call lists customers; with True it lists suppliers, whose first
        ' name is checked.
        Dim customers As DataTable = sage.ReturnSageAccounts2()
        Assert.Equal({"ACME01", "BETA01"}, customers.Rows.Cast(Of DataRow).Select(Function(r) r("AccountCode").ToString))
        Assert.Equal("Parts Wholesale Ltd", sage.ReturnSageAccounts2(True).Rows(0)("Name"))
        sage.Disconnect()
    End Sub

    <Fact>
    Public Sub SuggestedAccountCodeSkipsCodesInUse()
        Dim sage As clsSage50 = Connected()
        ' The suggestion is built from the first word in capitals. ACME01 is already a customer
        ' code, so a 1 is appended; with True the in-use check is not applied and ACME01 comes
        ' back unchanged.
        Assert.Equal("ACME011", sage.SuggestNewAccountCode("Acme01 Trading"))
        Assert.Equal("ACME01", sage.SuggestNewAccountCode("Acme01 Trading", True))
        sage.Disconnect()
    End Sub

    <Fact>
    Public Sub PicksASageAccount()
        ' Connecting and disconnecting leaves Settings pointing at a fresh data copy for the form
        ' to read.
        Connected().Disconnect()
        SageInvoices = New clsSageInv
        Using form As New frmSelectSageAccount
            form.Show()
            ' OK with no account chosen shows one message and does not close the form with OK.
            Assert.Equal({"Please choose an account from the list."}, SettingsReportTests.MessageBoxesDuring(Sub() form.btnOK.PerformClick()))
            ' The customers are listed by name; choosing one fills in its code.
            form.cboSageAccounts.SelectedIndex = 1
            Assert.Equal("BETA01", form.txtAccountNumber.Text)
            form.btnOK.PerformClick()
            Assert.Equal(DialogResult.OK, form.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub PicksAndDeletesSageCompanies()
        ' Three companies are set up, two of them sharing the /data/acme path.
        Settings = New clsSettings
        Settings.LoadSettings()
        Settings.SageCompanies.Rows.Clear()
        Settings.SageCompanies.Rows.Add("Acme Trading", "MANAGER", "", "/data/acme")
        Settings.SageCompanies.Rows.Add("Beta Services", "CLERK", "pw", "/data/beta")
        Settings.SageCompanies.Rows.Add("Acme Archive", "MANAGER", "", "/data/acme")
        Using form As New frmSageCompanys
            form.Show()
            form.grdSageCompanies.ClearSelection()
            ' Choosing the second row and clicking OK copies its path, user and password into the
            ' live Settings.
            form.grdSageCompanies.Rows(1).Selected = True
            form.btnOK.PerformClick()
            Assert.Equal({"/data/beta", "CLERK", "pw"}, {Settings.SageDataPath, Settings.SageUsername, Settings.SagePassword})
            Assert.Equal(DialogResult.OK, form.DialogResult)

            form.grdSageCompanies.ClearSelection()
            form.grdSageCompanies.Rows(0).Selected = True
            ' Deleting the first row removes Acme Trading from the grid at once.
            form.tbtnDeleteCompany.PerformClick()
            Assert.DoesNotContain("Acme Trading", form.grdSageCompanies.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Company").Value.ToString))
        End Using
        ' Every company on the deleted data path is gone from the saved list too.
        Settings.SaveSettings()
        Settings.LoadSettings()
        Assert.Equal({"Beta Services"}, Settings.SageCompanies.Rows.Cast(Of DataRow).Select(Function(r) r("Company").ToString))
    End Sub

    <Fact>
    Public Sub AddSageCompanyChecksTheDataPathAndSavesTheCompany()
        Connected().Disconnect()
        ' strData keeps the path of the valid copy for the form fields below, read before
        ' LoadSettings runs.
        Dim strData As String = Settings.SageDataPath
        Settings.LoadSettings()
        SageInvoices = New clsSageInv
        Dim intCompanies As Integer = Settings.SageCompanies.Rows.Count
        Using form As New frmAddSageCompany
            form.Show()
            form.txtCompany.Text = "Acme Trading" : form.txtSageUsername.Text = "MANAGER" : form.txtSageDataPath.Text = strData
            ' Testing the valid folder shows exactly one success message.
            Assert.Equal({"Test Connection Successful"}, SettingsReportTests.MessageBoxesDuring(Sub() form.btnTestConnection.PerformClick()))
            form.txtSageDataPath.Text = IO.Path.GetTempPath
            ' A folder without SETUP.DTA.
            Assert.Equal({"Sage datapath Not valid, could not locate file SETUP.DTA please check datapath", "Connection Failed"},
                         SettingsReportTests.MessageBoxesDuring(Sub() form.btnTestConnection.PerformClick()))

            form.txtCompany.Text = ""
            ' An empty company name is refused on save with one message; the count check below
            ' shows nothing was added.
            Assert.Equal({"Folder path, Company or username is not valid"}, SettingsReportTests.MessageBoxesDuring(Sub() form.btnSave.PerformClick()))
            form.txtCompany.Text = "Acme Trading" : form.txtSageDataPath.Text = strData
            form.btnSave.PerformClick()
            ' The new company is appended as the last row, carrying the data path that was
            ' entered.
            Assert.Equal(intCompanies + 1, Settings.SageCompanies.Rows.Count)
            Assert.Equal(strData, Settings.SageCompanies.Rows(intCompanies)("DataPath"))
        End Using
    End Sub

    <Fact>
    Public Sub MatchAccountAsksForAFreeCodeOrAnAccount()
        ' dtSageAccounts is the global list the form checks account codes against.
        dtSageAccounts = Connected().ReturnSageAccounts2()
        Using form As New frmMatchAccount With {.AccountName = "Acme Trading", .AccountCode = "acme01"}
            form.Show()
            Dim OK = Function() SettingsReportTests.MessageBoxesDuring(Sub() form.btnOK.PerformClick())
            form.optCreateAccount.Checked = True
            ' The lower-case code acme01 is reported as existing, since ACME01 is in the list.
            Assert.Equal({"That AccountCode already exists in Sage, please use the drop down list below to select an existing account"}, OK())
            form.txtAccountCode.Text = " "
            ' A blank code is refused even though it is not empty.
            Assert.Equal({"A valid AccountCode is required"}, OK())
            form.optMatchAccount.Checked = True
            ' With matching chosen and nothing selected, OK is refused. Selecting ACME01 then
            ' passes with no message, and the form reports that code with CreateNew False.
            form.cboSageAccounts.SelectedIndex = -1
            Assert.Equal({"A valid Account is required"}, OK())
            form.cboSageAccounts.SelectedValue = "ACME01"
            Assert.Empty(OK())
            Assert.Equal({"ACME01", "False"}, {form.AccountCode, CStr(form.CreateNew)})
        End Using
    End Sub

End Class

''' <summary>
''' Posts invoices through clsSageInv into the copied data and counts the lines in the text files it
''' writes there.
''' </summary>
Public Class SagePostTests

    <Fact>
    Public Sub SendsSelectedInvoicesToSage()
        Dim sage As clsSage50 = SageTests.Connected()
        SageInvoices = New clsSageInv
        ' SageInvoices makes its own connection after Connected has pointed Settings at the copy.
        Assert.True(SageInvoices.Connect(False, True))
        ' dtOutput is built by hand with the output columns, all of them strings except ToInclude.
        dtOutput = New DataTable
        For Each strColumn In {"id", "SageInvoiceNumber", "InvoiceDate", "ToInclude", "AccountCode", "AccountID", "CompanyName", "ContactName", "Address1", "Address2", "Town", "County", "PostCode", "CountryCode", "Telephone", "Fax", "Email", "OrderID", "OrderNo", "OrderDate", "ProductCode", "Description", "Details", "Comment1", "Comment2", "Quantity", "Cost", "Price", "TaxCode", "NominalCode", "ItemType", "DepartmentCode", "PaymentDueInDays", "ForeignCurrencySymbol", "ForeignCurrencyName", "ForeignCurrencyAmount", "ExchangeRate", "Analysis1"}
            dtOutput.Columns.Add(strColumn)
        Next
        dtOutput.Columns("ToInclude").DataType = GetType(Boolean)
        ' Three lines, two for invoice 101 and one for 102, all included and all on account
        ' ACME01.
        For Each line In {({"101", "LAPTOP", "Laptop 14 inch", "2", "899.00"}), ({"101", "S1", "Setup", "1", "50.00"}), ({"102", "S1", "Support", "3", "40.00"})}
            dtOutput.Rows.Add(line(0), "", Now.Date.ToShortDateString, True, "ACME01", "1", "Acme Trading Ltd", "", "1 High Street", "", "Leeds", "", "LS1 1AA", "GB", "", "", "", "", "", "", line(1), line(2), line(2), "", "", line(3), "0", line(4), "1", "4000", "0", "", "30", "", "", "", "", "")
        Next
        Dim bar As New ToolStripProgressBar
        Assert.True(SageInvoices.SendToSage(dtOutput, bar, Now.Date, New ToolStripStatusLabel, True))
        ' Two invoices, numbered on from the data, with their three lines at the control record's tax rate.
        Dim invoices As String() = IO.File.ReadAllLines(IO.Path.Combine(Settings.SageDataPath, "INVOICES.TXT"))
        ' A header line and two invoices; the items file holds a header and three lines.
        Assert.Equal(3, invoices.Length)
        Assert.Contains(vbTab & "ACME01" & vbTab, invoices(2))
        Dim items As String() = IO.File.ReadAllLines(IO.Path.Combine(Settings.SageDataPath, "INVOICES_ITEMS.TXT"))
        Assert.Equal(4, items.Length)
        Assert.All(items.Skip(1), Sub(l) Assert.Contains(vbTab & "20.00" & vbTab, l))

        ' A customer whose account code is its Autotask id gets currency values on its first row
        ' only. Its invoice and its credit note, of two lines each, are posted all the same.
        Settings.MultiCurrency = True : Settings.CreateCreditNotes = True
        ' ImportRow copies the first row to make four rows. All four are then moved to invoice 103
        ' on account 174 with their currency fields cleared.
        dtOutput.ImportRow(dtOutput.Rows(0))
        For Each row As DataRow In dtOutput.Rows
            row("id") = "103" : row("AccountID") = "174" : row("AccountCode") = "174"
            For Each strColumn In {"ForeignCurrencySymbol", "ForeignCurrencyName", "ForeignCurrencyAmount", "ExchangeRate"}
                row(strColumn) = DBNull.Value
            Next
        Next
        ' The last two rows get negative prices, while rows 0 and 1 keep their positive prices.
        dtOutput.Rows(2)("Price") = "-40.00" : dtOutput.Rows(3)("Price") = "-10.00"
        Assert.True(SageInvoices.SendToSage(dtOutput, bar, Now.Date, New ToolStripStatusLabel, True))
        ' Each post appends to the files: two more invoice lines and four more item lines than
        ' after the first post.
        Assert.Equal(invoices.Length + 2, IO.File.ReadAllLines(IO.Path.Combine(Settings.SageDataPath, "INVOICES.TXT")).Length)
        Assert.Equal(items.Length + 4, IO.File.ReadAllLines(IO.Path.Combine(Settings.SageDataPath, "INVOICES_ITEMS.TXT")).Length)
    End Sub

End Class
