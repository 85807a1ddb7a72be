' Code-behind for the line-item dialog. Load hides the item type row when the caller has set no
' selection before showing the form, then lays out the cards through UpdateDetailPanels and fills
' the total through UpdateLineTotal. Changing the item type re-runs the layout, and editing
' quantity or price re-runs the total. OK closes with DialogResult.OK only once its checks pass.
Public Class frmEditLineItem
    ''' <summary>
    ''' Set to False in Load when no item type was selected.
    ''' </summary>
    Private _hasItemType As Boolean = True

    Private Sub frmEditLineItem_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Purchase line items have no item type: hide that row, move the rows
        ' below it up and shrink the product card by the row's height.
        If cboItemType.SelectedIndex < 0 Then
            _hasItemType = False

            Label9.Visible = False
            cboItemType.Visible = False

            ' The gap between the two rows' tops, 65 - 36 = 29 with the designer layout, so Label1
            ' moves from 68 to 39 and the card shrinks from 130 to 101.
            Dim rowHeight As Integer = txtProductCode.Top - cboItemType.Top
            For Each c As Control In {Label1, txtProductCode, Label2, txtDescription}
                c.Top -= rowHeight
            Next

            cardProduct.Height -= rowHeight

            lblSubtitle.Text = "Changes only apply to this purchase order - Autotask is not updated."
        End If

        ' Must run after the card shrinks, because UpdateDetailPanels places the pricing card
        ' below cardProduct.Bottom.
        UpdateDetailPanels()
        UpdateLineTotal()
    End Sub

    Private Sub cboItemType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboItemType.SelectedIndexChanged
        UpdateDetailPanels()
    End Sub

    ''' <summary>
    ''' Shows the details panel that matches the item type: Details for service
    ''' items, the two stock comments for non-stock and stock items.  Repositions
    ''' the cards and resizes the window to fit whatever is showing.
    ''' </summary>
    Private Sub UpdateDetailPanels()
        ' With no item type the text is empty, so this is False and the stock comment panel shows.
        Dim isService As Boolean = (LCase(cboItemType.Text) = "service item")

        pnlService.Visible = isService
        pnlStock.Visible = Not isService

        lblDetailsSection.Text = If(isService, "DETAILS", "COMMENTS")

        ' Each card sits 12 pixels under the one above: product at 80 with height 130 ends at 210,
        ' so pricing starts at 222.
        cardPricing.Top = cardProduct.Bottom + 12
        cardDetails.Top = cardPricing.Bottom + 12
        ' The height fits the visible panel: for service, 36 + 90 + 14 = 140; for stock, 36 + 52 +
        ' 14 = 102.
        cardDetails.Height = If(isService, pnlService.Top + txtDetails.Bottom + 14, pnlStock.Top + txtComment2.Bottom + 14)

        ' With the service panel, 335 + 140 + 16 + 60 = 551, the designer height.
        ClientSize = New Size(ClientSize.Width, cardDetails.Bottom + 16 + pnlFooter.Height)
    End Sub

    Private Sub Amounts_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtQty.TextChanged, txtPrice.TextChanged
        UpdateLineTotal()
    End Sub

    Private Sub UpdateLineTotal()
        Dim qty As Double
        Dim price As Double
        ' Both fields must parse, or the total shows "-". A negative result, possible because
        ' price accepts a minus, shows in the danger colour.
        If Double.TryParse(txtQty.Text, qty) AndAlso Double.TryParse(txtPrice.Text, price) Then
            Dim extended = qty * price
            lblLineTotal.Text = FormatCurrency(extended)
            lblLineTotal.ForeColor = If(extended < 0, UITheme.Danger, UITheme.TextPrimary)
        Else
            lblLineTotal.Text = "-"
            lblLineTotal.ForeColor = UITheme.TextSecondary
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' btnOK has no DialogResult of its own, so each Return below leaves the dialog open for
    ''' correction.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click

        ' Details are required for a Service Item (mirrors the Sales Order dialog,
        ' where Details only carries meaning for a Service Item).
        If cboItemType.Text = "Service Item" And txtDetails.Text.Trim = "" Then
            MessageBox.Show(Me, "Please enter the Details for a Service Item.", "Edit Line Item", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtDetails.Focus()
            Return
        End If

        Dim missingFields As New List(Of String)
        If txtProductCode.Text.Trim = "" Then missingFields.Add("Product code")
        If txtQty.Text.Trim = "" Then missingFields.Add("Quantity")
        If txtPrice.Text.Trim = "" Then missingFields.Add("Unit price")
        If missingFields.Count > 0 Then
            ' Every empty required field is listed in one message, each on its own indented line.
            MessageBox.Show(Me, "Please fill in:" & vbCrLf & "  " & String.Join(vbCrLf & "  ", missingFields), "Edit Line Item", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        'check numerics
        If Not (IsNumeric(txtPrice.Text)) Or Not (IsNumeric(txtQty.Text)) Then
            MessageBox.Show(Me, "Quantity and Unit price must be numbers.", "Edit Line Item", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub txtQty_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtQty.KeyPress
        'allow only numbers
        If "0123456789".IndexOf(e.KeyChar) = -1 And e.KeyChar <> vbBack And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtPrice_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPrice.KeyPress
        'allow only numbers, point and minus
        If "0123456789.-".IndexOf(e.KeyChar) = -1 And e.KeyChar <> vbBack And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtNominalCode_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtNominalCode.KeyPress
        'allow only numbers
        If "0123456789".IndexOf(e.KeyChar) = -1 And e.KeyChar <> vbBack And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

End Class
