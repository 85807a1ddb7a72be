' A Windows Forms main window that loads billing invoices or purchase orders from a CSV or XML
' file, shows them in a grid where rows are ticked to include them, and writes them out as CSV,
' XML or a Xero import CSV. SetupModernLayout adds a hidden warning banner, moves the invoice date
' picker into the toolbar, overlays an empty-state panel on the grid, and hooks grid events so
' column styling, a tick-all header and the "N of M" readout follow each rebind. Import fills the
' shared tables dtInvoices, dtOutput and dvOutput, then shows the grid, calculates totals and
' enables the buttons, in that order. Each export calls SaveChecksToDatatable before writing, so
' ticks made in the grid reach the table being saved. EnableOrDisableButtons must run after the
' grid's row count changes so that the menus match it.
Imports System.IO
Imports System.Net
Imports System.Deployment.Application

Partial Public Class frmMain
    Inherits ThemedForm
    ''' <summary>
    ''' Holds only the date part, taken when the form instance is created.
    ''' </summary>
    Public datProgramOpenDate As Date = Today
    ''' <summary>
    ''' Created together with the form, so each frmMain holds its own splash instance.
    ''' </summary>
    Dim frmSplashScreen As frmSplash = New frmSplash()
    Private blnCheckIfRegistered As Boolean = True
    ''' <summary>
    ''' Starts at the moment the form is constructed, not at the last real check.
    ''' </summary>
    Private dtLastUpdateCheck As Date = Now()

    ' Friendlier caption per machine column name.  Grid columns are shown with these
    ' captions but always referenced by their machine name.
    Private Shared ReadOnly FriendlyHeaders As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"AccountCode", "Account"},   {"Invoice#", "Invoice no."},   {"Address1", "Address"},
        {"PostCode", "Post code"},   {"SupplierCode", "Supplier"},
        {"CompanyName", "Company"}, {"SagePONumber", "PO no."},      {"PODate", "PO date"}}

    ' Relative fill weighting per column (wider for names/addresses/phones).  Columns
    ' not listed simply get a sensible default, so any future column still fits.
    Private Shared ReadOnly ColumnWeights As New Dictionary(Of String, Single)(StringComparer.OrdinalIgnoreCase) From {
        {"Customer", 200F}, {"CompanyName", 200F}, {"Supplier", 200F},
        {"AccountCode", 100F}, {"SupplierCode", 100F}, {"Invoice#", 80F},
        {"Address1", 130F}, {"Town", 90F}, {"PostCode", 80F},
        {"Telephone", 95F}, {"Items", 55F}, {"Lines", 55F}, {"Total", 95F}}

    ''' <summary>
    ''' The layout helpers below reach for designer controls such as grdOutput and ToolStrip1, so
    ''' they can only run after InitializeComponent has created them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Modern UI layout additions"
    ' One place to hang all the cosmetic/UX wiring.
    Private Sub SetupModernLayout()
        ' ---- API-user banner: built in code, hidden until the API check fails
        BuildApiBanner()

        ' ---- Export options: the invoice date picker has moved up into the toolbar
        HostInvoiceDateInToolbar()

        ' ---- Empty state shown over the grid
        BuildEmptyState()

        ' ---- Polish the output grid as data arrives / as the form is resized
        AddHandler grdOutput.DataBindingComplete, Sub() ConfigureOutputGrid()
        ' ConfigureOutputGrid also calls UpdateEmptyState, so the overlay is refreshed both when
        ' the source changes and when binding finishes.
        AddHandler grdOutput.DataSourceChanged, Sub() UpdateEmptyState()
        ' Tick-to-include header: clicking it ticks or unticks every row
        AddHandler grdOutput.CellPainting, AddressOf grdOutput_HeaderCheckPainting
        ' Fires for every column header; the handler ignores any column other than ToInclude.
        AddHandler grdOutput.ColumnHeaderMouseClick, AddressOf grdOutput_HeaderCheckClick
        ' Re-centres the overlay whenever the grid changes size, because its position is computed
        ' once and not anchored.
        AddHandler grdOutput.Resize, Sub() PositionEmptyState()

        ' Run once now for the initial empty state.
        UpdateEmptyState()
    End Sub

    ' -- Warning banner across the top ---------------------------------------------------
    Private Sub BuildApiBanner()
        ' 46 pixels high and hidden until ShowApiUserBanner(True) is called.
        pnlApiBanner = New Panel() With {
            .Dock = DockStyle.Top, .Height = 46,
            .BackColor = Color.FromArgb(255, 244, 206), .Visible = False}
        ' Draws the border at Height - 1 so the one-pixel line stays inside the panel's client
        ' area.
        AddHandler pnlApiBanner.Paint, Sub(s, e)
                                           Using borderPen As New Pen(Color.FromArgb(240, 214, 140))
                                               e.Graphics.DrawLine(borderPen, 0, pnlApiBanner.Height - 1,
                                                                   pnlApiBanner.Width, pnlApiBanner.Height - 1)
                                           End Using
                                       End Sub

        ' At y 13 a 20-pixel icon is centred in the 46-pixel banner: 13 + 20 + 13 = 46.
        Dim warningIcon As New PictureBox() With {
            .Image = SystemIcons.Warning.ToBitmap(), .SizeMode = PictureBoxSizeMode.Zoom,
            .Size = New Size(20, 20), .Location = New Point(16, 13)}

        ' x 44 leaves an 8-pixel gap after the icon, which spans 16 to 36.
        Dim message As New Label() With {
            .AutoSize = True, .Location = New Point(44, 14),
            .ForeColor = Color.FromArgb(90, 60, 0),
            .Text = "DraraVik needs an Autotask API user to keep working with Autotask. It only takes a few minutes to set up."}

        ' Move the create-API-user button into the banner, restyle it and anchor it to
        ' the banner's right so it tracks resizes.
        btnCreateAPIUser.Parent = pnlApiBanner
        ' The designer button is reparented and restyled rather than recreated, so its existing
        ' Click handler still applies.
        btnCreateAPIUser.Text = "Create API user"
        btnCreateAPIUser.Font = New Font(Font.FontFamily, 9.0!, FontStyle.Bold)
        btnCreateAPIUser.BackColor = Color.FromArgb(157, 93, 0) ' #9D5D00
        btnCreateAPIUser.ForeColor = Color.White
        btnCreateAPIUser.FlatStyle = FlatStyle.Flat
        btnCreateAPIUser.FlatAppearance.BorderSize = 0
        btnCreateAPIUser.FlatAppearance.MouseOverBackColor = Color.FromArgb(135, 80, 0)
        btnCreateAPIUser.FlatAppearance.MouseDownBackColor = Color.FromArgb(115, 68, 0)
        btnCreateAPIUser.Size = New Size(140, 30)
        btnCreateAPIUser.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        ' Right margin 16 and y 8 centre the 30-pixel button; with an 800-wide banner the Left is
        ' 800 - 140 - 16 = 644. The width may not be final yet, which the Resize handler below
        ' corrects.
        btnCreateAPIUser.Location = New Point(pnlApiBanner.Width - btnCreateAPIUser.Width - 16, 8)

        ' The button is already parented to the banner; AddRange still lists it so all three
        ' children are placed in one call.
        pnlApiBanner.Controls.AddRange(New Control() {warningIcon, message, btnCreateAPIUser})

        ' Keep the button pinned to the right as the banner is resized
        AddHandler pnlApiBanner.Resize, Sub() btnCreateAPIUser.Left = pnlApiBanner.Width - btnCreateAPIUser.Width - 16

        ' Add it to the form and give it the toolbar's position in the z-order so it
        ' docks next to the toolbar.
        Controls.Add(pnlApiBanner)
        ' Docking follows z-order, so giving the banner the toolbar's child index places it next
        ' to the toolbar instead of wherever its append position would dock it.
        Controls.SetChildIndex(pnlApiBanner, Controls.GetChildIndex(ToolStrip1))
    End Sub

    ' Show or hide the banner that asks for an Autotask API user, together with its button.
    Private Sub ShowApiUserBanner(showBanner As Boolean)
        ' btnCreateAPIUser comes from the designer and is used without a check, while the banner
        ' only exists after BuildApiBanner has run.
        If pnlApiBanner IsNot Nothing Then pnlApiBanner.Visible = showBanner
        btnCreateAPIUser.Visible = showBanner
    End Sub

    ' ---- Export options: host the date picker in the toolbar ------------------------
    Private Sub HostInvoiceDateInToolbar()
        ' The ToolStripControlHost sets the picker's size, so anchoring is turned off to keep it
        ' from fighting the host.
        dtInvoiceDate.Anchor = AnchorStyles.None

        ' Host the date picker in a fixed 150-wide, right-aligned slot.
        Dim dateHost As New ToolStripControlHost(dtInvoiceDate) With {
            .Alignment = ToolStripItemAlignment.Right,
            .Margin = New Padding(4, 0, UPDATE_CHECK_HOURS, 0), .AutoSize = False,
            .Size = New Size(150, dtInvoiceDate.Height)}
        ' Insert the host before ToolStripLabel1 (or first, if the label is missing).
        Dim labelIndex As Integer = ToolStrip1.Items.IndexOf(ToolStripLabel1)
        ' IndexOf returns -1 when the label is not in the toolbar; Math.Max turns that into 0, so
        ' the host is inserted first.
        ToolStrip1.Items.Insert(Math.Max(0, labelIndex), dateHost)
        ' Uses the same 12-pixel value as the host's right margin, so the label and picker sit
        ' evenly spaced.
        ToolStripLabel1.Margin = New Padding(UPDATE_CHECK_HOURS, 0, 2, 0)
        ' Keep the host and its label from ever being pushed into the overflow menu.
        dateHost.Overflow = ToolStripItemOverflow.Never
        ' Both items are right-aligned; with Never they stay visible on a narrow window while
        ' other items move to the overflow menu.
        ToolStripLabel1.Overflow = ToolStripItemOverflow.Never
    End Sub

    ' -- Friendly empty state shown over the grid before anything is downloaded --------
    Private Sub BuildEmptyState()
        ' Fixed 440 by 190 panel; the child positions below are laid out against that width.
        pnlEmpty = New Panel() With {.Size = New Size(440, 190),
                                     .BackColor = Color.White}
        ' Centred horizontally: (440 - 48) / 2 = 196, the x set on the logo a few lines down.
        Dim logo As New PictureBox() With {.SizeMode = PictureBoxSizeMode.Zoom,
                                           .Size = New Size(48, 48)}
        ' GetObject returns Nothing when no resource has that name, which the next line handles.
        logo.Image = My.Resources.ResourceManager.GetObject("draravik_large")
        ' Falls back to the form's own icon as a bitmap.
        If logo.Image Is Nothing Then logo.Image = Icon.ToBitmap() ' Fallback to the app icon
        logo.Location = New Point(196, 0)

        ' y 58 puts the title 10 pixels below the 48-pixel logo, and the body text starts at 88,
        ' just under the title's 28-pixel height.
        lblEmptyTitle = New Label() With {.AutoSize = False, .Size = New Size(440, 28),
                                          .Location = New Point(0, 58),
                                          .TextAlign = ContentAlignment.MiddleCenter,
                                          .Font = New Font("Segoe UI Semibold", 13.0!),
                                          .ForeColor = Color.FromArgb(32, 32, 32),
                                          .Text = "Nothing to send yet"}

        ' Full-width labels with centred text mean the message stays centred whatever its length,
        ' with no measuring.
        lblEmptyText = New Label() With {.AutoSize = False, .Size = New Size(440, 40),
                                         .Location = New Point(0, 88),
                                         .TextAlign = ContentAlignment.TopCenter,
                                         .ForeColor = Color.FromArgb(96, 96, 96),
                                         .Text = "Download your invoices or purchase orders from Autotask," & vbCrLf &
                                                 "check them here, then send them to Sage."}

        ' The two calls to action.
        Dim bPrimary As New Button() With {.Text = "Download invoices",
                                           .Size = New Size(150, 34),
                                           .Location = New Point(62, 140),
                                           .Tag = "Primary",
                                           .UseVisualStyleBackColor = True}
        ' The buttons at 62 and 228 are symmetric in 440: 62 + 150 + 16 gap = 228, and 228 + 150 +
        ' 62 = 440.
        Dim bSecondary As New Button() With {.Text = "Download POs",
                                             .Size = New Size(150, 34),
                                             .Location = New Point(228, 140),
                                             .UseVisualStyleBackColor = True}
        ' The buttons call the existing menu handlers directly, passing themselves as the sender,
        ' so both entry points share one download path.
        AddHandler bPrimary.Click, Sub() tbtnDownloadInvoices_Click(bPrimary, EventArgs.Empty)
        ' Starts the purchase-order download through the same handler the rest of the UI uses.
        AddHandler bSecondary.Click, Sub() tbtnDownloadPOs_Click(bSecondary, EventArgs.Empty)

        pnlEmpty.Controls.AddRange(New Control() {logo, lblEmptyTitle, lblEmptyText,
                                                  bPrimary, bSecondary})
        ' As a child of the grid, the panel is drawn over the grid's cells and moves with the
        ' grid.
        grdOutput.Controls.Add(pnlEmpty) ' a child of the grid so it overlays it

        ' Apply the theme, then give the POs button a subtle outline.
        UITheme.Apply(pnlEmpty)
        ' Set after UITheme.Apply so that these border values are written last.
        bSecondary.FlatAppearance.BorderColor = UITheme.Border
        bSecondary.FlatAppearance.BorderSize = 1

        ' Needs the grid to exist, because the position is derived from its client size.
        PositionEmptyState()
    End Sub

    ''' <summary>
    ''' Centres the overlay in the grid but never above the header row. For a 900 by 500 grid: x =
    ''' (900 - 440) \ 2 = 230 and y = max(header height, (500 - 190) \ 2 = 155). In a 200-high grid
    ''' (200 - 190) \ 2 = 5, so the header height wins and the headers stay visible. Math.Max(0,
    ''' ...) keeps x from going negative when the grid is narrower than 440.
    ''' </summary>
    Private Sub PositionEmptyState()
        If pnlEmpty Is Nothing Then Return
        pnlEmpty.Location = New Point(Math.Max(0, (grdOutput.ClientSize.Width - pnlEmpty.Width) \ 2),
                                      Math.Max(grdOutput.ColumnHeadersHeight,
                                               (grdOutput.ClientSize.Height - pnlEmpty.Height) \ 2))
    End Sub

    ' Called on data-source change: show the empty state only when the grid is empty.
    Private Sub UpdateEmptyState()
        If pnlEmpty Is Nothing Then Return
        ' Counts grid rows, not rows of the source table, so the overlay follows what is actually
        ' displayed.
        Dim noRows As Boolean = (grdOutput.Rows.Count = 0)
        pnlEmpty.Visible = noRows
        If noRows Then
            PositionEmptyState()
            ' BringToFront keeps the overlay above the grid's own child controls, such as scroll
            ' bars, added after it.
            pnlEmpty.BringToFront()
        End If
        ' Runs even when rows exist, so the readout and tick header refresh on every data-source
        ' change.
        UpdateSelectedCount()
    End Sub

    ' -- Polish the output grid once it has data -----------------------------------------
    ' Only captions, sizing, wrapping and sorting are changed; column names stay as they are.
    Private Sub ConfigureOutputGrid()
        ' Runs first so the overlay hides as soon as data binds, even when the grid has no
        ' ToInclude column and the rest of this method is skipped.
        UpdateEmptyState()
        ' Without a ToInclude column, none of the styling below is applied.
        If grdOutput.Columns.Count = 0 OrElse grdOutput.Columns("ToInclude") Is Nothing Then Return

        ' Responsive widths: the grid's visible columns split the available width on
        ' their FillWeight, and the user can re-tune them by dragging.
        grdOutput.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        ' Keep data and headers on one line.
        grdOutput.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        ' Header wrapping is off as well, which is why each MinimumWidth below is measured from
        ' the header text.
        grdOutput.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False

        ' Fixed utility columns (tick-to-include, image); every other column gets a
        ' fill weight, a minimum width that fits its header and a friendlier caption.
        Dim headerFont = If(grdOutput.ColumnHeadersDefaultCellStyle.Font, grdOutput.Font)
        ' The loop is repeated on each DataBindingComplete, so columns added by a rebind are
        ' styled too.
        For Each column As DataGridViewColumn In grdOutput.Columns
            ' The tick column is 34 pixels and the image column 30 pixels; neither can be resized
            ' or sorted, and neither gets a fill weight.
            If column.Name = "ToInclude" OrElse column.Name = "image" Then
                column.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                column.Width = If(column.Name = "image", 30, 34)
                column.Resizable = DataGridViewTriState.False
                column.SortMode = DataGridViewColumnSortMode.NotSortable
                Continue For
            End If
            ' Only HeaderText changes; code still finds each column by its Name.
            Dim friendlyHeader As String = Nothing
            If FriendlyHeaders.TryGetValue(column.Name, friendlyHeader) Then
                column.HeaderText = friendlyHeader
            End If
            Dim weight As Single
            ' Columns not in ColumnWeights get 90. Fill splits width in proportion, so Customer at
            ' 200 gets about twice the share of Total at 95.
            column.FillWeight = If(ColumnWeights.TryGetValue(column.Name, weight), weight, 90.0!)
            ' The header text width plus 22 pixels for padding and a sort glyph, and never below
            ' 48; a caption that measures 60 pixels gives 82.
            column.MinimumWidth = Math.Max(48, TextRenderer.MeasureText(column.HeaderText,
                                                                        headerFont).Width + 22)
        Next

        ' "Total" holds money amounts: it can grow but never shrinks below a sane width.
        If grdOutput.Columns("Total") IsNot Nothing Then
            ' Replaces the measured minimum from the loop, even where the measurement came out
            ' wider.
            grdOutput.Columns("Total").MinimumWidth = 90
        End If

        ' The tick column gets a clickable header that toggles every row at once.
        grdOutput.Columns("ToInclude").ToolTipText = "Tick to include - click here to tick or untick them all"

        ' Also invalidates the tick header, so it is drawn in its current state after a rebind.
        UpdateSelectedCount()
    End Sub

    ' -- Tick-every-row header control ------------------------------------------------
    Private Function TickState() As CheckState
        ' Walks every grid row. Nothing and DBNull count as unticked, so a fresh row without a
        ' value does not make the result Indeterminate.
        Dim ticked = 0, total = 0
        For Each row As DataGridViewRow In grdOutput.Rows
            total += 1
            Dim value = row.Cells("ToInclude").Value
            If value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso CBool(value) Then ticked += 1
        Next
        ' For example, 0 of 5 ticked gives Unchecked and 5 of 5 gives Checked. No rows at all also
        ' gives Unchecked.
        If total = 0 OrElse ticked = 0 Then Return CheckState.Unchecked
        ' Any mixed count, such as 3 of 5, gives Indeterminate.
        Return If(ticked = total, CheckState.Checked, CheckState.Indeterminate)
    End Function

    Private Sub grdOutput_HeaderCheckPainting(ByVal sender As Object,
                                              ByVal e As DataGridViewCellPaintingEventArgs)
        ' RowIndex -1 means the header row, and ColumnIndex -1 is the row-header corner cell,
        ' which is left to default painting.
        If e.RowIndex <> -1 OrElse e.ColumnIndex < 0 Then Return
        If grdOutput.Columns(e.ColumnIndex).Name <> "ToInclude" Then Return
        ' Paint the header background, then a check box showing the state on top.
        e.PaintBackground(e.CellBounds, False)
        ' The state is recomputed on every paint, which is why UpdateSelectedCount only needs to
        ' invalidate this cell.
        Dim state = TickState()
        Dim box As VisualStyles.CheckBoxState =
            If(state = CheckState.Checked, VisualStyles.CheckBoxState.CheckedNormal,
             If(state = CheckState.Indeterminate, VisualStyles.CheckBoxState.MixedNormal,
              VisualStyles.CheckBoxState.UncheckedNormal))
        ' The glyph size depends on the visual style, so it is measured and not hard-coded.
        Dim glyph = CheckBoxRenderer.GetGlyphSize(e.Graphics, box)
        CheckBoxRenderer.DrawCheckBox(e.Graphics,
                                      New Point(e.CellBounds.X + (e.CellBounds.Width - glyph.Width) \ 2,
                                                e.CellBounds.Y + (e.CellBounds.Height - glyph.Height) \ 2), box)
        ' Handled stops the grid from also painting the header caption over the check box.
        e.Handled = True
    End Sub

    Private Sub grdOutput_HeaderCheckClick(ByVal sender As Object,
                                           ByVal e As DataGridViewCellMouseEventArgs)
        ' Clicks on headers other than ToInclude fall through to the grid's normal sorting.
        If e.ColumnIndex < 0 OrElse grdOutput.Columns(e.ColumnIndex).Name <> "ToInclude" Then Return
        ' Ticks every row unless all are already ticked: a mixed header therefore ticks the rest,
        ' and only a fully ticked header unticks them all.
        SelectOrUnSelect(TickState() <> CheckState.Checked, True)
    End Sub

    ' Recompute the compact "N of M selected" readout and keep the tick-header in sync
    Private Sub UpdateSelectedCount()
        ' Can be called before the designer has created the label, for example from
        ' UpdateEmptyState during setup.
        If lblSelected Is Nothing Then Return
        If grdOutput.Columns.Count = 0 OrElse grdOutput.Columns("ToInclude") Is Nothing Then
            ' Shows a plain "0", not "0 of 0", when there is no tick column.
            lblSelected.Text = "0"
            Return
        End If
        Dim selected = 0
        ' Uses the same Nothing and DBNull test as TickState, so the readout and the header always
        ' agree.
        For Each row As DataGridViewRow In grdOutput.Rows
            Dim value = row.Cells("ToInclude").Value
            If value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso CBool(value) Then selected += 1
        Next
        ' Produces text such as "3 of 12".
        lblSelected.Text = selected & " of " & grdOutput.Rows.Count
        ' Repaint the tick header so Checked / Indeterminate / Unchecked is current.
        grdOutput.InvalidateCell(grdOutput.Columns("ToInclude").Index, -1)
    End Sub
#End Region

    ''' <summary>
    ''' Loads a user-chosen file into the shared tables and shows it. The outcome is decided by the
    ''' dialog's FilterIndex and, for CSV, by the column count; the grid, totals and buttons are
    ''' refreshed only when OK ends up True.
    ''' </summary>
    Private Sub ImportFile()
        Dim ImportCSVFilePath As String = Settings.ImportCSVFilePath ' Get and set the import and export filepath
        Dim tempPath As String = ""
        Dim OK As Boolean = False
        ' The saved folder is used only when it still exists, otherwise the dialog opens in its
        ' default location.
        If ImportCSVFilePath <> "" Then
            If Directory.Exists(ImportCSVFilePath) Then
                OpenFileDialog1.InitialDirectory = ImportCSVFilePath
            End If
        End If
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then 'Show user open file dialog
            Me.Cursor = Cursors.WaitCursor
            ' The whole form is disabled while loading, so no menu or grid action can run against
            ' half-filled tables.
            Me.Enabled = False
            ' Removes property bindings on the grid, not its DataSource.
            grdOutput.DataBindings.Clear()
            tempPath = OpenFileDialog1.FileName 'Grab the user path selection
            ' The folder is saved even if the file later fails to load.
            Settings.ImportCSVFilePath = Path.GetDirectoryName(tempPath) 'Save the last used directory into our settings
            Settings.SaveSettings()

            ' FilterIndex is 1-based: 1 is the CSV filter and 2 the XML filter.
            If OpenFileDialog1.FilterIndex = 1 Then  ' read in the CSV file

                dtInvoices = LoadCSVFile(tempPath, True)

                ' The format is told apart only by column count: 29 is taken as a file previously
                ' exported by this tool, and 80 or 86 as a CSV from the service-management system.
                ' Any other count is rejected.
                If dtInvoices.Columns.Count = 29 Then 'this is an exported file from us, should be invoices
                    LogInfo("Columns is 29, must be our own exported file")
                    dtOutput = dtInvoices
                    grdOutput.DataSource = dtOutput

                    ' Iterates backwards so that removing a row does not shift the next one into
                    ' an index already checked; rows with an empty Price are dropped.
                    For myint = dtOutput.Rows.Count - 1 To 0 Step -1
                        If dtOutput.Rows(myint).Item("Price").ToString = "" Then
                            dtOutput.Rows.Remove(dtOutput.Rows(myint))
                        End If
                    Next
                    dtOutput = AlphabeticSort(dtOutput, ComponentModel.ListSortDirection.Ascending, "id")
                    dvOutput = dtOutput.DefaultView
                    dvOutput.Sort = "id ASC"
                    OK = True
                ElseIf dtInvoices.Columns.Count = 80 Or dtInvoices.Columns.Count = 86 Then 'this is an import file from Autotask
                    LogInfo("columns is 80 or 86, must be an Autotask CSV")
                    ' The picker's date is captured before the grouping and conversion steps run,
                    ' so changing the picker afterwards does not affect this load.
                    datInvoiceDate = dtInvoiceDate.Value
                    GroupContractItems()
                    ConvertCSVDataset()
                    OK = True
                Else
                    ' OK stays False, so the previous grid contents, totals and buttons are left
                    ' unchanged.
                    MsgBox("Sorry, I couldn't read that CSV file there may be a problem with it.  Please contact Fabrikam Helpdesk for help", vbOKOnly + MsgBoxStyle.Critical, Nothing)
                    LogInfo("There was a problem with the number of columns in the CSV, number is " & dtInvoices.Columns.Count)
                End If
            ElseIf OpenFileDialog1.FilterIndex = 2 Then ' must be an xml file (legacy exports)
                ' A new table replaces dtOutput whether or not the read below succeeds.
                dtOutput = New DataTable("Invoices") 'create a datatable
                dvOutput = dtOutput.DefaultView

                Try
                    ' ExportFile writes XML with its schema, so reading the schema back from the
                    ' same file restores the column types before the data is read.
                    dtOutput.ReadXmlSchema(OpenFileDialog1.FileName)
                    dtOutput.ReadXml(OpenFileDialog1.FileName)
                Catch ex As Exception
                    ' After an error dtOutput may hold no rows, but OK is still set True below, so
                    ' an empty grid is shown and the buttons are disabled.
                    MsgBox("Error importing file" & vbCrLf & ex.Message, vbCritical)
                End Try
                If dtOutput.Rows.Count > 0 Then
                    dtOutput = AlphabeticSort(dtOutput, ComponentModel.ListSortDirection.Ascending, "id")
                    dvOutput = dtOutput.DefaultView
                    dvOutput.Sort = "id ASC"
                End If
                ' Set whether or not rows were read, unlike the CSV branch.
                OK = True
            End If

            ' Showing the grid comes first because the totals and button states read the bound
            ' rows.
            If OK = True Then
                LogInfo("Show on screen gridview")
                blnPurchaseOrderMode = False
                ShowOutputTableInvoices()
                CalculateTotals()
                EnableOrDisableButtons()
            End If
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds a Xero invoice CSV from dtOutput. Each row of dtOutput becomes one line, with the
    ''' invoice number from id, the unit price from Price and the account code looked up from
    ''' BillingCode.
    ''' </summary>
    Private Sub ExportForXero()

        If Not IsNothing(dtOutput) Then ' this export be activated if items are downloaded
            ' With zero rows, the menu item is disabled instead of the dialog being shown.
            If dtOutput.Rows.Count <= 0 Then
                ExportToXeroToolStripMenuItem.Enabled = False
            Else
                SaveFileDialog1.Title = "Where to save Xero file"
                ' The default name carries today's date as two-digit day, month and year.
                SaveFileDialog1.FileName = "Xero Invoices " & Format(Now(), "dd-MM-yy")
                If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' Copies grid ticks into dtOutput before the rows are read.
                    SaveChecksToDatatable()
                    Dim x As New clsXero
                    Dim oldAcc = ""
                    For Each row As DataRow In dtOutput.Rows ' Build the invoice

                        Dim rw As DataRow = x.dt.NewRow()
                        If oldAcc <> row("CompanyName").ToString Then
                            oldAcc = row("CompanyName").ToString
                        End If

                        rw("ContactName") = row("CompanyName").ToString
                        rw("InvoiceNumber") = row("id")
                        rw("Reference") = "Invoice from DraraVik"
                        ' Reformats the stored date as day/month/year text, whatever format the
                        ' row holds.
                        rw("InvoiceDate") = Format(CDate(row("InvoiceDate")), "dd/MM/yyyy")
                        ' The due date is always 30 days from today, not from the invoice date.
                        rw("DueDate") = Format(Now.Date.AddDays(30), "dd/MM/yyyy")
                        rw("InventoryItemCode") = row("ProductCode")
                        rw("Description") = row("Description").ToString & vbCrLf & row("Details").ToString
                        rw("Quantity") = row("Quantity")
                        ' Val reads the leading number of the text: "12.50" gives 12.5, and an
                        ' empty or non-numeric value gives 0.
                        rw("UnitAmount") = Val(row("Price"))
                        ' Looks up the GeneralLedgerCode of the AllocationCode record whose id
                        ' matches the row's BillingCode.
                        rw("AccountCode") = Autotask.ReturnDatatableValue("AllocationCode", "id=" & row("BillingCode").ToString, "GeneralLedgerCode").ToString
                        If String.IsNullOrWhiteSpace(rw("AccountCode").ToString.Trim) Then
                            ' A blank or missing ledger code falls back to account "200".
                            rw("AccountCode") = "200"
                        End If
                        ' Every line gets the same fixed tax type.
                        rw("TaxType") = "20% (VAT On Income)"
                        x.dt.Rows.Add(rw)

                    Next

                    ' SaveCSV reports success as a Boolean, which decides the message shown.
                    Dim isOK = x.SaveCSV(SaveFileDialog1.FileName)

                    If isOK = True Then
                        MsgBox("Invoices saved to Xero compatible invoice CSV, you can now import this file into Xero",
                               vbOKOnly + MsgBoxStyle.Information, Nothing)
                    Else
                        MsgBox("There was a problem sending invoices To Xero csv", vbExclamation + vbOKOnly, Nothing)
                    End If

                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Writes the shared data to CSV or XML. Invoices take priority: when dtOutput is not Nothing,
    ''' the purchase-order table is not considered at all.
    ''' </summary>
    Private Sub ExportFile()
        If Not IsNothing(dtOutput) Then 'Export based on whether grid has INVOICE data
            If dtOutput.Rows.Count <= 0 Then
                ' Disables the export item when the table is empty, and no dialog appears.
                mnuFileExport.Enabled = False
            Else
                SaveFileDialog1.Title = "Where To save file"
                SaveFileDialog1.FileName = "Invoice Export " & Format(Now(), "dd-MM-yy")
                If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    SaveChecksToDatatable() 'saving the ticks to datatable
                    ' FilterIndex 2 writes XML and 1 writes CSV; any other filter writes nothing.
                    If SaveFileDialog1.FilterIndex = 2 Then
                        ' DataTable.WriteXml needs a table name, and "Invoices" matches the name
                        ' ImportFile gives the table it reads back.
                        dtOutput.TableName = "Invoices"
                        ' The schema is written inline, which ImportFile's ReadXmlSchema depends
                        ' on.
                        dtOutput.WriteXml(SaveFileDialog1.FileName, XmlWriteMode.WriteSchema)
                    ElseIf SaveFileDialog1.FilterIndex = 1 Then
                        ExportDatasetToCsv(True, SaveFileDialog1.FileName, dtOutput)
                    End If
                End If
            End If
        ElseIf Not IsNothing(POs.dtPurchaseOrders) Then 'Export based on whether grid has PURCHASE ORDER data
            ' Reached only when dtOutput is Nothing.
            If POs.dtPurchaseOrders.Rows.Count <= 0 Then
                mnuFileExport.Enabled = False
            Else
                SaveFileDialog1.Title = "Where To save file"
                SaveFileDialog1.FileName = "Purchase Order Export " & Format(Now(), "dd-MM-yy")
                If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    SaveChecksToDatatable() 'saving the ticks to datatable
                    If SaveFileDialog1.FilterIndex = 2 Then
                        POs.dtPurchaseOrders.TableName = "PurchaseOrders"
                        POs.dtPurchaseOrders.WriteXml(SaveFileDialog1.FileName, XmlWriteMode.WriteSchema)
                    ElseIf SaveFileDialog1.FilterIndex = 1 Then
                        ExportDatasetToCsv(True, SaveFileDialog1.FileName, POs.dtPurchaseOrders)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every item below follows one flag, true only when the grid shows at least one row.
    ''' </summary>
    Private Sub EnableOrDisableButtons()
        Dim _import As Boolean = False
        If grdOutput.Rows.Count > 0 Then
            _import = True
        Else
            _import = False
        End If
        mnuInvoiceSelect.Enabled = _import
        mnuImportSelectAll.Enabled = _import
        mnuInvoiceUnSelect.Enabled = _import
        mnuInvoiceUnSelectAll.Enabled = _import
        mnuInvoiceEdit.Enabled = _import

        tbtnSendToSage.Enabled = _import
        mnuFileSage.Enabled = _import
        mnuFileExport.Enabled = _import
        SelectToolStripMenuItem1.Enabled = _import
        SelectAllToolStripMenuItem1.Enabled = _import
        UnSelectToolStripMenuItem1.Enabled = _import
        UnSelectAllToolStripMenuItem1.Enabled = _import
        EditInvoiceToolStripMenuItem1.Enabled = _import
        mnuToolsMarkInvoiced.Enabled = _import
    End Sub

    ''' <summary>
    ''' Downloads a text list from the vendor's server and stops the program when the configured
    ''' service username appears in it. The result is stored with SaveSetting, so it persists in the
    ''' user's registry between runs.
    ''' </summary>
    Private Sub CheckIsOkToRun()
        Dim objStream As Stream, objReader As StreamReader = Nothing ' Read the block list from the web server
        Try
            Dim request As WebRequest = CreateWebRequest(SmartRegister.clsRegistration2.ServerUrl("https://www.vendor.example/software/draravik/block.txt"))
            Dim response As WebResponse = request.GetResponse()
            objStream = response.GetResponseStream()
            objReader = New StreamReader(objStream)
            ' InStr matches substrings, so the name "abcdef" also matches a list entry "abcdefg".
            ' Names of 5 characters or fewer are never matched.
            If InStr(objReader.ReadToEnd.ToString, Settings.AutotaskUsername) > 0 And Settings.AutotaskUsername.Length > 5 Then
                ' End terminates the process at once, without closing forms or running Finally
                ' blocks.
                SaveSetting("D2", "class", "ipsec", "false")
                End
            Else
                SaveSetting("D2", "class", "ipsec", "true")
            End If
        Catch ex As Exception

        Finally
            ' Guarded separately because objReader is Nothing when the request failed, and Close
            ' would then throw.
            Try
                objReader.Close()
                objStream.Close()
                ' Runs only when both Close calls succeed, and ends the program when the stored
                ' flag reads "false".
                If GetSetting("D2", "class", "ipsec", "") = "false" Then End
            Catch ex As Exception

            End Try
        End Try
    End Sub
End Class
