' Downloads purchase orders, turns blank quantities and prices into zero, then fills the main
' form's summary labels, grid and menu states. DownloadPurchaseOrders runs the other three methods
' in order once the table has rows: CalculateTotals, OutputDatatableToGrid, then
' EnableOrDisableButtons. All of them share the public dtPurchaseOrders table and its id-sorted
' view, dvPurchaseOrders. The totals and the grid both group order lines by adjacent matching id
' values, so they rely on the rows being ordered by id first.
Option Explicit On

Imports System

Public Class clsPurchaseOrders
    ''' <summary>
    ''' Holds one row per order line, so several rows can share one id; the methods below read and
    ''' replace it without taking a copy.
    ''' </summary>
    Public dtPurchaseOrders As DataTable
    ''' <summary>
    ''' Set to the table's DefaultView after a download, so any sort or filter on this view also
    ''' changes the table's default view.
    ''' </summary>
    Public dvPurchaseOrders As DataView

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Populates the PurchaseOrders datatable and datagrid.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DownloadPurchaseOrders() As Boolean
        ' The caller gets True on every path, so the return value does not tell it whether orders
        ' were loaded.
        Dim bSuccess As Boolean = False

        ' The URL, username and password all have to be non-empty; if any is blank the user is
        ' warned and nothing is downloaded.
        If (Settings.AutotaskAPI_URL = "" Or Settings.AutotaskPassword = "" Or Settings.AutotaskUsername = "") Then
            MessagePrompt.DoMessage("Cannot continue without your Autotask username and password.  Please enter these in Options under the Tools menu.", MessageBoxIcon.Exclamation, MessageBoxButtons.OK)
            bSuccess = False
            Return True
        End If
        If clsInternetConnected.IsInternetConnected() = False Then
            MessagePrompt.DoMessage("DraraVik cannot connect to the internet, please check your firewall or contact Brightline Support for support.", MessageBoxIcon.Error, MessageBoxButtons.OK)
            bSuccess = False
            Return True
        End If

        ' Download Autotask Purchase Orders
        Dim FormDownload As New frmDownloadATPOs
        ' The previous orders are dropped first, so a download that brings none shows none.
        dtPurchaseOrders = Nothing
        ' ShowDialog blocks until the download form closes. This class never fills
        ' dtPurchaseOrders itself; the checks below read whatever it holds at that point.
        FormDownload.ShowDialog()

        ' Clear all bindings in the datagrid.
        frmMain.grdOutput.DataBindings.Clear()
        ' The grid is cleared first, so when no rows arrive it is left empty rather than showing
        ' the previous orders.
        frmMain.grdOutput.DataSource = Nothing

        ' Data validation and manipulation.
        If IsNothing(dtPurchaseOrders) = False Then
            If dtPurchaseOrders.Rows.Count > 0 Then
                For Each dr As DataRow In dtPurchaseOrders.Rows
                    ' Blank or null quantities and prices become 0, so the Val multiplications in
                    ' the totals and grid code get a number.
                    If IsDBNull(dr("Quantity")) = True OrElse dr("Quantity") = "" Then dr("Quantity") = 0
                    If IsDBNull(dr("Price")) = True OrElse dr("Price") = "" Then dr("Price") = 0
                Next

                ' Sort the data
                dtPurchaseOrders = AlphabeticSort(dtPurchaseOrders, ComponentModel.ListSortDirection.Ascending, "id")

                ' Setup the dataview, with the initial sort order being the Invoice ID
                dvPurchaseOrders = dtPurchaseOrders.DefaultView
                ' Sorting by id puts all lines of one order next to each other, which the invoice
                ' count in CalculateTotals relies on.
                dvPurchaseOrders.Sort = "id ASC"

                ' Calculate Totals
                CalculateTotals()

                ' Display the Purchase Orders datatable in the datagrid
                OutputDatatableToGrid()

                EnableOrDisableButtons()

                bSuccess = True
                Return True
            End If
        End If
        bSuccess = False
        Return True
    End Function

    ''' <summary>
    ''' Calculates the totals for the Purchase Orders in the datagrid, and displays them
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CalculateTotals() As Boolean
        Dim iTurnover As Double = 0
        Dim iTotalCost As Double = 0
        Dim iCount As Integer = 0
        Dim iQuantity As Double = 0
        Dim iInvoiceCount As Integer = 0
        Dim iIdOld As String = ""

        Try
            If dtPurchaseOrders.Rows.Count > 0 Then
                For Each drv As DataRowView In dvPurchaseOrders
                    iCount = iCount + 1
                    iQuantity = iQuantity + CDbl(Val(drv("Quantity")))
                    ' Each line adds quantity times price. For example, 3 units at 2.50 add 7.50
                    ' to turnover. Cost is added the same way on the next line.
                    iTurnover = iTurnover + CDbl(Val(drv("Quantity") * Val(drv("Price"))))
                    iTotalCost = iTotalCost + CDbl(Val(drv("Quantity") * Val(drv("Cost"))))

                    ' An order is counted whenever the id differs from the previous row's id. With
                    ' ids A, A, B the count is 2, but with unsorted ids A, B, A it would be 3.
                    If iIdOld <> drv("id").ToString Then iInvoiceCount = iInvoiceCount + 1
                    iIdOld = drv("id").ToString
                Next
            End If

            ' Output to the labels
            With frmMain
                .lblInvoices.Text = iInvoiceCount.ToString
                .lblItems.Text = iQuantity.ToString
                .lblTurnover.Text = FormatCurrency(iTurnover)
                .lblTotalCost.Text = FormatCurrency(iTotalCost)
                .lblTotalProfit.Text = FormatCurrency(iTurnover - iTotalCost)
            End With

        Catch ex As Exception
            With frmMain
                .lblInvoices.Text = ""
                .lblItems.Text = ""
                .lblTurnover.Text = ""
                .lblTotalCost.Text = ""
                .lblTotalProfit.Text = ""
            End With
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Converts the Purchase Order datatable into the datagrid for display
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function OutputDatatableToGrid() As Boolean
        ' Display the datatable in the datagridview

        Dim dtDisplay As New DataTable
        ' This holds the id of the previous source row. A change in id closes the display row
        ' being built and starts a new one.
        Dim sIDOld As String = ""

        ' Sort the data
        dtPurchaseOrders = AlphabeticSort(dtPurchaseOrders, ComponentModel.ListSortDirection.Ascending, "id")

        ' Clear out the datagrid
        frmMain.grdOutput.Columns.Clear()

        ' The grid takes its column names from these columns when the table is bound, and the
        ' lookups further down use these names. A rename here must be matched there.
        dtDisplay.Columns.Add("ToInclude", GetType(Boolean))
        dtDisplay.Columns.Add("id", GetType(String))
        dtDisplay.Columns.Add("Supplier", GetType(String))
        dtDisplay.Columns.Add("Supplier Code", GetType(String))
        dtDisplay.Columns.Add("PO Date", GetType(Date))
        dtDisplay.Columns.Add("Sage PO #", GetType(String))
        dtDisplay.Columns.Add("Autotask PO #", GetType(String))
        dtDisplay.Columns.Add("Telephone", GetType(String))
        dtDisplay.Columns.Add("Items", GetType(Double))
        dtDisplay.Columns.Add("Lines", GetType(Integer))
        dtDisplay.Columns.Add("Total", GetType(Double))
        dtDisplay.Columns.Add("Status", GetType(String))


        If dtPurchaseOrders IsNot Nothing Then
            Dim drGrid As DataRow = Nothing
            For Each dr As DataRow In dtPurchaseOrders.Select("", dtPurchaseOrders.DefaultView.Sort)
                Dim sFilter As String

                ' The header fields for a grid row come from the first source line of each id
                ' group.
                If sIDOld <> dr("id").ToString Then
                    ' The finished row for the previous order is added only once a new id appears.
                    ' The empty starting value stops an empty row being added on the first pass.
                    If sIDOld <> "" Then dtDisplay.Rows.Add(drGrid)
                    sFilter = "AccountName='" & dr("CompanyName").ToString & "'"
                    drGrid = dtDisplay.NewRow()
                    drGrid("ToInclude") = dr("ToInclude")
                    drGrid("id") = dr("id").ToString
                    drGrid("Sage PO #") = dr("SagePONumber").ToString
                    drGrid("Autotask PO #") = dr("AutotaskPONumber").ToString
                    drGrid("PO Date") = dr("PODate").ToString
                    drGrid("Supplier") = dr("CompanyName").ToString
                    drGrid("Supplier Code") = dr("SupplierCode").ToString
                    drGrid("Telephone") = dr("Telephone").ToString
                    drGrid("Items") = CDbl(0)
                    drGrid("Lines") = 0
                    drGrid("Total") = CDbl(0)
                    drGrid("Status") = dr("Status").ToString
                End If

                drGrid("Items") = drGrid("Items") + CDbl(Val(dr("Quantity")))
                drGrid("Lines") = drGrid("Lines") + 1
                drGrid("Total") = drGrid("Total") + CDbl(Val(dr("Quantity")) * Val(dr("Price")))

                sIDOld = dr("id").ToString
            Next

            ' The last order is still being built when the loop ends, so it is added here. If
            ' there were no rows at all, drGrid is Nothing and nothing is added.
            If IsNothing(drGrid) = False Then dtDisplay.Rows.Add(drGrid)
        End If


        frmMain.grdOutput.DataBindings.Clear()
        frmMain.grdOutput.DataSource = dtDisplay

        ' Set up the columns
        frmMain.grdOutput.Columns("ToInclude").Name = "ToInclude"
        frmMain.grdOutput.Columns("ToInclude").HeaderText = "" ' leaves the column with a blank header
        frmMain.grdOutput.Columns("ToInclude").ToolTipText = "Include Purchase Order"

        ' The "c" format shows Total as currency in the current culture.
        frmMain.grdOutput.Columns("Total").DefaultCellStyle.Format = "c"
        frmMain.grdOutput.Columns("Total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        frmMain.grdOutput.Columns("Items").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        frmMain.grdOutput.Columns("Lines").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' The id column stays in the grid's data but is hidden from view.
        frmMain.grdOutput.Columns("id").Visible = False

        Return True
    End Function

    ''' <summary>
    ''' Enables or disables the export and send buttons, depending on whether some records are in the datatable
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function EnableOrDisableButtons() As Boolean
        Dim bDoEnable As Boolean = False

        ' This needs dtPurchaseOrders to be set; when it is Nothing this line throws.
        If dtPurchaseOrders.Rows.Count > 0 Then
            bDoEnable = True
        Else
            bDoEnable = False
        End If

        With frmMain
            .mnuInvoiceSelect.Enabled = bDoEnable
            .mnuImportSelectAll.Enabled = bDoEnable
            .mnuInvoiceUnSelect.Enabled = bDoEnable
            .mnuInvoiceUnSelectAll.Enabled = bDoEnable

            .mnuInvoiceEdit.Enabled = bDoEnable
            .tbtnSendToSage.Enabled = bDoEnable
            .mnuFileSage.Enabled = bDoEnable
            .mnuFileExport.Enabled = bDoEnable

            .SelectToolStripMenuItem1.Enabled = bDoEnable
            .SelectAllToolStripMenuItem1.Enabled = bDoEnable
            .UnSelectToolStripMenuItem1.Enabled = bDoEnable
            .UnSelectAllToolStripMenuItem1.Enabled = bDoEnable

            .EditInvoiceToolStripMenuItem1.Enabled = bDoEnable

            ' Mark Invoiced is always disabled here, whatever the row count.
            .mnuToolsMarkInvoiced.Enabled = False
        End With
        Return True
    End Function

End Class
