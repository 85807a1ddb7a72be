' Collects a date range and status filter, then downloads the matching purchase orders on a
' BackgroundWorker and converts the result into POs.dtPurchaseOrders. The UI thread copies the
' choices into _dateFrom, _dateTo and _status before starting the worker, and DoWork reads only
' those fields. DisplayProgress is attached to Autotask.DownloadItemComplete before the worker
' starts and detached in RunWorkerCompleted, where the outcome picks the progress result and
' subtitle. Closing is blocked while the worker is busy.
Imports System.ComponentModel
Public Class frmDownloadATPOs
    ' Download purchase orders from Autotask

    Dim convert As New clsConvertDatatable

    ' Form-level variables
    Private ReadOnly DownloadSteps() As String = {"Purchase orders",
                                                  "Vendor accounts",
                                                  "Purchase order items",
                                                  "Products",
                                                  "Allocation codes"}
    ''' <summary>
    ''' Shows the day without a leading zero, the abbreviated month name and a four-digit year.
    ''' </summary>
    Private Const DateDisplayFormat As String = "d MMM yyyy"  ' Format used to display date range

    Private _dateFrom As Date
    Private _dateTo As Date
    ''' <summary>
    ''' Holds the PurchaseOrderStatus value as an Integer; DoWork casts it back to the enum.
    ''' </summary>
    Private _status As Integer

    Private Sub frmDownloadATPOs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Index 0 is "All", so every status is included unless the user picks another.
        cboStatus.SelectedIndex = 0
        ' Registers the five step names in download order, so that later ReportStep calls have
        ' steps to mark.
        progressSteps.SetSteps(DownloadSteps)
    End Sub

    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click

        ' Download purchase orders between the selected dates

        ' On entry, ensure from date is not after the to date
        If cboFromInvoiceDate.Value.Date > cboToInvoiceDate.Value.Date Then
            ' Only the calendar dates are compared, because quick select fills in the time of day
            ' too. Equal dates are allowed.
            MessageBox.Show(Me, "The 'From' date must be on or before the 'To' date.", "Download Purchase Orders", MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboFromInvoiceDate.Focus()
            Exit Sub
        End If

        ' Get purchase order status - default to All
        Select Case cboStatus.Text
            ' Matches the exact combo text. "All", or any text not listed here, falls to
            ' StatusAll.
            Case "New"
                _status = clsAutotaskDownloadTables.PurchaseOrderStatus.NewStatus
            Case "Submitted"
                _status = clsAutotaskDownloadTables.PurchaseOrderStatus.SubmittedStatus
            Case "Received Partial"
                _status = clsAutotaskDownloadTables.PurchaseOrderStatus.ReceivedPartialStatus
            Case "Received Full"
                _status = clsAutotaskDownloadTables.PurchaseOrderStatus.ReceivedFullStats
            Case Else
                _status = clsAutotaskDownloadTables.PurchaseOrderStatus.AllStatus
        End Select

        ' Get selected dates so we can use them in a background worker
        _dateFrom = cboFromInvoiceDate.Value
        ' The values keep their time of day. Copying them here keeps DoWork from reading controls
        ' on the worker thread.
        _dateTo = cboToInvoiceDate.Value

        ' With "Submitted" this reads "Downloading submitted purchase orders raised between …".
        ' With All, the status word and its space are left out.
        lblStatus.Text = "Downloading " & If(_status = clsAutotaskDownloadTables.PurchaseOrderStatus.AllStatus, "", cboStatus.Text.ToLower & " ") &
                         "purchase orders raised between " & _dateFrom.ToString(DateDisplayFormat) &
                         " and " & _dateTo.ToString(DateDisplayFormat) & " from Autotask."

        ' Set up the screen ready for the download
        ShowProgressPage()

        ' The cursor is reset in RunWorkerCompleted, whatever the outcome.
        Me.Cursor = Cursors.WaitCursor

        ' Start the AT extraction (in a separate thread so it can report progress and be cancelled)
        AddHandler Autotask.DownloadItemComplete, AddressOf DisplayProgress
        ' The handler is added before starting so no step event is missed. RemoveHandler in
        ' RunWorkerCompleted must match it.
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub ShowProgressPage()

        ' Show progress page
        lblSubtitle.Text = "Please wait while the purchase orders are downloaded."
        ' Download and Cancel are hidden so a second run cannot start. Close stays disabled until
        ' RunWorkerCompleted enables it.
        pnlOptions.Visible = False
        pnlProgress.Visible = True
        btnDownload.Visible = False
        btnCancel.Visible = False
        btnClose.Visible = True
        btnClose.Enabled = False

        ' Makes Enter press Close once it is enabled.
        AcceptButton = btnClose

        ' progressSteps.Top is measured within pnlProgress, which sits directly under the header.
        ' With a header of 76, Top 62, PreferredHeight 150, margin 12 and footer 60, the new
        ' height is 360, 60 more than the designed 300.
        Dim intExtraHeight As Integer = pnlHeader.Height + progressSteps.Top + progressSteps.PreferredHeight + 12 + pnlFooter.Height
        Dim intGrowHeight As Integer = intExtraHeight - ClientSize.Height
        ClientSize = New Size(ClientSize.Width, intExtraHeight)
        ' Moves the form up by half the growth (30 in that example), so it grows evenly above and
        ' below. A negative growth moves it down.
        Top = Top - intGrowHeight \ 2
    End Sub

#Region "... magic incantations to update the progress screen as the download happens ..."

    ' *** INVOCATION OF BACKGROUND WORKER ***

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' This works in a background thread
        e.Result = Autotask.DownloadFullPurchaseOrders(_dateFrom, _dateTo, CType(_status, clsAutotaskDownloadTables.PurchaseOrderStatus), False)
    End Sub

    ' *** UPDATE PROGRESS DURING DOWNLOAD ***

    Private Sub DisplayProgress(intProgress As Integer)
        progressSteps.ReportStep(intProgress)
    End Sub

    ' *** TRANSITION WHEN DOWNLOAD IS COMPLETED ***

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' After the download is completed:

        ' This works in the main UI thread
        RemoveHandler Autotask.DownloadItemComplete, AddressOf DisplayProgress
        Me.Cursor = Cursors.Default

        btnClose.Enabled = True
        btnClose.Focus()

        ' Error must be checked first, because reading e.Result after an exception throws.
        If e.Error IsNot Nothing Then
            ' For some reason, the process didn't complete
            progressSteps.Finish(False)

            ' ... display a message with the error
            lblSubtitle.Text = "The download did not complete."
            Dim msgError As String = e.Error.Message
            ' The inner exception usually carries the more specific cause, so its message is added
            ' below.
            If e.Error.InnerException IsNot Nothing Then msgError &= vbNewLine & vbNewLine & e.Error.InnerException.Message  ' Add inner exception (more detail) if it exists
            MessageBox.Show(Me, "There was a problem downloading from Autotask:" & vbNewLine & vbNewLine & msgError,
                            "Download Purchase Orders", MessageBoxButtons.OK, MessageBoxIcon.Error)

        ElseIf CBool(e.Result) Then
            ' Everything completed successfully...
            ' ... transfer the full PO information into a more useful (single) table for POing in Sage
            POs.dtPurchaseOrders = convert.PurchaseOrdersDatatable(Autotask.dsAutotaskDownload)
            progressSteps.Finish(True)
            lblSubtitle.Text = "Finished. Click Close to review the purchase orders."

        ElseIf Autotask.LastDownloadFailed Then
            ' A cancellation or an error occurred
            progressSteps.Finish(False)
            ' A False result with LastDownloadFailed set covers both cancellation and a failed
            ' download.
            lblSubtitle.Text = "The download did not complete - nothing has been imported."

        Else
            ' There are no purchase orders
            progressSteps.Finish(True)
            ' A False result without a failure flag means the download found nothing. The steps
            ' are still shown as successful.
            lblSubtitle.Text = "No purchase orders matched the selected dates and status."
        End If


    End Sub

#End Region

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Close the form when the close button is clicked.
        DialogResult = DialogResult.OK
        ' OK is returned whatever the outcome, because Close is the only footer button left after
        ' the progress page is shown.
        Me.Close()
    End Sub

    ''' <summary>
    ''' The close is refused while the worker is busy. This prevents the form from disposing while
    ''' DisplayProgress and RunWorkerCompleted still expect its controls.
    ''' </summary>
    Private Sub frmDownloadATPOs_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Don't allow form to be closed while Autotask download is active

        If BackgroundWorker1.IsBusy Then
            ' If it's busy then we need to cancel the close
            e.Cancel = True
        End If
    End Sub

    Private Sub lblLastWeek_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblLastWeek.LinkClicked
        ' When "last week" is clicked, fill in the options to the last 7 days
        cboFromInvoiceDate.Value = DateAndTime.Now.AddDays(-7)
        cboToInvoiceDate.Value = DateAndTime.Now
    End Sub

    Private Sub lblLastMonth_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblLastMonth.LinkClicked
        ' When "last month" is clicked, fill in the options to the last 1 month
        cboFromInvoiceDate.Value = DateAndTime.Now.AddMonths(-1)
        cboToInvoiceDate.Value = DateAndTime.Now
    End Sub

End Class
