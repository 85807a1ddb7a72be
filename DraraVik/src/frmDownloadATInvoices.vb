' Collects a date range, an optional division and an optional invoice number, then hands them to a
' background worker that calls Autotask.DownloadFullInvoices while the dialog shows a progress
' page. Progress comes in through the Autotask.DownloadItemComplete event, which is attached just
' before the worker starts and detached when it completes. The completion handler picks one of
' four outcomes: error, cancelled, failed step or finished. It then enables Close, and closing is
' refused while the worker is busy.
Imports System.ComponentModel

Public Class frmDownloadATInvoices

    ' The display names of the steps shown when downloading records from Autotask, in the order
    ' that they occur during the download.
    Private ReadOnly DownloadSteps() As String = {"Invoices", "Accounts and billing items", "Tickets, projects, contracts and time entries", "Products", "Preparing invoices"}

    ''' <summary>
    ''' A single-digit day is shown without a leading zero, followed by the abbreviated month name
    ''' and the four-digit year.
    ''' </summary>
    Private Const DateDisplayFormat As String = "d MMM yyyy"

    Private Sub frmDownloadATInvoices_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' load dates etc
        chkDownloadInvoiced.Checked = Settings.DownloadMarkedInvoices

        ' Binding only when the list is empty leaves an existing list and its selection untouched.
        If cboSubdivision.Items.Count = 0 Then
            ' load cbo
            With cboSubdivision
                ' DisplayMember and ValueMember are set before DataSource so the binding uses them
                ' from the start.
                .DisplayMember = "DivisionSubdivision"
                .ValueMember = "id"
                .DataSource = Settings.BusinessDivisions
            End With
            ' This runs after binding so there are items to match. It selects the entry whose id
            ' is 0.
            cboSubdivision.SelectedValue = 0
        End If

        ' The step names are handed to the progress control here, before any download can report
        ' progress against them.
        progressSteps.SetSteps(DownloadSteps)
    End Sub

    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click

        ' Validate the date range first so an inverted range cannot start a download.
        If cboFromInvoiceDate.Value.Date > cboToInvoiceDate.Value.Date Then
            ' Only the Date parts are compared, so a From and a To on the same day pass even when
            ' From's time of day is later.
            MessageBox.Show(Me, "The 'From' date must be on or before the 'To' date.", "Download Invoices", MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboFromInvoiceDate.Focus()
            Exit Sub
        End If

        ' Persist the "Include invoices already marked as invoiced" checkbox on every download,
        ' so the option is remembered for the next run.
        Settings.DownloadMarkedInvoices = chkDownloadInvoiced.Checked

        ' status message
        If txtInvoiceID.Text.Trim <> "" Then
            ' When an invoice ID is entered, the message leaves out the dates, but the worker
            ' still receives them.
            lblStatus.Text = "Downloading invoice " & txtInvoiceID.Text.Trim & " and its related records from Autotask."
        Else
            lblStatus.Text = "Downloading invoices raised between " & cboFromInvoiceDate.Value.ToString(DateDisplayFormat) & " and " & cboToInvoiceDate.Value.ToString(DateDisplayFormat) & " from Autotask."
        End If

        ' Switch to the progress page before starting the work.
        ShowProgressPage()

        ' The wait cursor is reset and the progress handler removed in RunWorkerCompleted.
        Cursor = Cursors.WaitCursor

        ' handle and display progress
        AddHandler Autotask.DownloadItemComplete, AddressOf DisplayProgress

        ' Download dates and cbo selection (selected ID, or empty string for all) to BGW
        BackgroundWorker1.RunWorkerAsync(New Object() {cboFromInvoiceDate.Value, cboToInvoiceDate.Value, txtInvoiceID.Text.Trim, GetSelectedSubdivision()})
    End Sub

    Private Sub ShowProgressPage()

        lblSubtitle.Text = "Please wait - this can take a few minutes for large date ranges."

        pnlOptions.Visible = False
        pnlProgress.Visible = True

        ' Download and Cancel are hidden, and Close stays disabled until the worker completes.
        ' AcceptButton moves to Close so that Enter targets the only visible button.
        btnDownload.Visible = False
        btnCancel.Visible = False
        btnClose.Visible = True
        btnClose.Enabled = False
        Me.AcceptButton = btnClose

        ' Size the window to the progress page plus the footer, keeping its header position.
        Dim neededHeight = pnlHeader.Height + progressSteps.Top + progressSteps.PreferredHeight + 12 + pnlFooter.Height
        ' Header height plus the control's offset within the progress panel gives where it sits.
        ' For example, 76 + 62 + a preferred height of 150 + 12 + 60 = 360, which against the
        ' designed 358 is a change of 2.
        Dim heightChange = neededHeight - Me.ClientSize.Height
        Me.ClientSize = New Size(Me.ClientSize.Width, neededHeight)
        ' Moving up by half the growth keeps the window's centre in place; integer division turns
        ' a change of 3 into a move of 1.
        Me.Top -= heightChange \ 2
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        ' The array order (from, to, invoice ID, subdivision) must match the order built in
        ' btnDownload_Click.
        Dim args As Object() = e.Argument

        ' Download invoices, passing the selected subdivision (or empty string for all)
        e.Result = Autotask.DownloadFullInvoices(args(0), args(1), args(2), args(3), False)

        ' The flag is checked only after the download call returns, so it marks the result as
        ' cancelled rather than interrupting the call.
        If BackgroundWorker1.CancellationPending Then
            e.Cancel = True
        End If
    End Sub

    Private Sub DisplayProgress(intProgress As Integer)
        progressSteps.ReportStep(intProgress)
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Turn off progress reporting
        RemoveHandler Autotask.DownloadItemComplete, AddressOf DisplayProgress

        Me.Cursor = Cursors.Default

        ' Close is enabled whatever the outcome, since by now the worker is no longer busy and
        ' Closing will allow it.
        btnClose.Enabled = True
        btnClose.Focus()

        ' Error is checked first because reading e.Result when Error is set throws.
        If e.Error IsNot Nothing Then
            ' Any failure during the download lands here. The options page is hidden while the
            ' work runs, so report it on the progress page with a close-only outcome.
            progressSteps.Finish(False)
            lblSubtitle.Text = "The download did not complete."
            ' Include the inner exception - it holds the underlying error detail.
            Dim message As String = e.Error.Message
            If e.Error.InnerException IsNot Nothing Then
                message &= vbCrLf & vbCrLf & e.Error.InnerException.Message
            End If
            MessageBox.Show(Me, "There was a problem downloading from Autotask:" & vbCrLf & vbCrLf & message, "Download Invoices", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf e.Cancelled = True Then
            progressSteps.Finish(False)
            lblSubtitle.Text = "The download was cancelled."
        ElseIf Autotask.LastDownloadFailed Then
            ' A download step failed, so stop here rather than reporting a successful download.
            progressSteps.Finish(False)
            lblSubtitle.Text = "The download did not complete - nothing has been imported."
        Else
            progressSteps.Finish(True)
            ' A True result leads to invoices to review, and False means nothing new was found.
            lblSubtitle.Text = If(CBool(e.Result), "Finished. Click Close to review the invoices.", "Finished - there was nothing new to download.")
        End If

    End Sub

    ' Thread-safe access to the subdivision dropdown.
    Private Function GetSelectedSubdivision() As String
        ' A call from another thread is marshalled through Invoke, where the recursive call takes
        ' the Else branch on the UI thread.
        If cboSubdivision.InvokeRequired Then
            Return CStr(cboSubdivision.Invoke(New Func(Of String)(AddressOf GetSelectedSubdivision)))
        Else
            Return CStr(cboSubdivision.SelectedValue)
        End If
    End Function

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' OK is returned after every outcome, including failure and cancellation.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmDownloadATInvoices_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' This also stops the title-bar close button from dismissing the dialog mid-download.
        If BackgroundWorker1.IsBusy = True Then e.Cancel = True
    End Sub

    Private Sub lblLastWeek_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblLastWeek.LinkClicked
        cboFromInvoiceDate.Value = Now.AddDays(-7)
        cboToInvoiceDate.Value = Now
    End Sub

    Private Sub lblLastMonth_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblLastMonth.LinkClicked
        ' AddMonths clamps to the shorter month's last day, so day 31 can become day 30 or 28.
        cboFromInvoiceDate.Value = Now.AddMonths(-1)
        cboToInvoiceDate.Value = Now
    End Sub

    Private Sub lblLast3Months_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblLast3Months.LinkClicked
        cboFromInvoiceDate.Value = Now.AddMonths(-3)
        cboToInvoiceDate.Value = Now
    End Sub

    Private Sub txtInvoiceID_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtInvoiceID.KeyPress
        ' Control characters are let through so that Backspace still works alongside digits.
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

End Class
