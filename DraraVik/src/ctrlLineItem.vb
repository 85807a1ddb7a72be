' Edits one invoice line through text boxes and an item-type drop-down. The chosen type shows
' either the details panel for service items or the comment panel for the other types. Each
' property reads back from its control, so the controls rather than the backing fields hold the
' current value. On load the comment panel is moved over the details panel so the two take turns
' in one place.
Public Class ctrlLineItem

    Private _strDescription As String = "" : Private _strDetails As String = "" : Private _strComment1 As String = "" : Private _strComment2 As String = ""
    Private _SageItemType As clsSage50.StockItemType

    ''' <summary>
    ''' Each getter copies the text box into its field before returning it; setters need a
    ''' non-Nothing value because ToString is called on it.
    ''' </summary>
    Public Property Description As String
        Get
            _strDescription = txtDescription.Text.ToString
            Return _strDescription
        End Get
        Set(value As String)
            _strDescription = value
            txtDescription.Text = value.ToString
        End Set
    End Property
    Public Property Details As String
        Get
            _strDetails = txtDetails.Text.ToString
            Return _strDetails
        End Get
        Set(value As String)
            _strDetails = value
            txtDetails.Text = value.ToString
        End Set
    End Property
    Public Property Comment1 As String
        Get
            _strComment1 = txtComment1.Text.ToString
            Return _strComment1
        End Get
        Set(value As String)
            _strComment1 = value
            txtComment1.Text = value.ToString
        End Set
    End Property
    Public Property Comment2 As String
        Get
            _strComment2 = txtComment2.Text.ToString
            Return _strComment2
        End Get
        Set(value As String)
            _strComment2 = value
            txtComment2.Text = value.ToString
        End Set
    End Property
    Public Property SageItemType As clsSage50.StockItemType
        Get
            ' Text is matched case-insensitively and anything unknown or empty maps to StockItem;
            ' in design mode the last stored value is returned.
            If Me.DesignMode = False Then
                Select Case cboSageItemType.Text.ToLower
                    Case "non-stock item"
                        _SageItemType = clsSage50.StockItemType.NonStockItem
                    Case "stock item"
                        _SageItemType = clsSage50.StockItemType.StockItem
                    Case "service item"
                        _SageItemType = clsSage50.StockItemType.ServiceItem
                    Case Else
                        _SageItemType = clsSage50.StockItemType.StockItem
                End Select
            End If
            Return _SageItemType
        End Get
        Set(value As clsSage50.StockItemType)
            _SageItemType = value
            ' The enum value is used as the list index, so it lands on the right entry only if its
            ' numbers follow the list order Stock Item, Non-Stock Item, Service Item; this also
            ' raises SelectedIndexChanged, which switches panels.
            cboSageItemType.SelectedIndex = value
        End Set
    End Property
    Private Sub cboSageItemType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboSageItemType.SelectedIndexChanged
        If Me.DesignMode = False Then
            If cboSageItemType.Text = "Service Item" Then
                pnlService.Visible = True
                pnlStock.Visible = False
            Else
                pnlService.Visible = False
                pnlStock.Visible = True
            End If
        End If
    End Sub
    Private Sub ctrlLineItem_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If Me.DesignMode = False Then
            pnlStock.Left = pnlService.Left : pnlStock.Top = pnlService.Top
            ' Stacks the comment fields from the details label's top, with 2-pixel gaps below
            ' labels and 4 pixels below boxes; with the designer sizes and lblDetails.Top of 6,
            ' this gives tops 6, 21, 45 and 60 and a panel height of 82.
            lblComment1.Top = lblDetails.Top : txtComment1.Top = lblComment1.Bottom + 2 : lblComment2.Top = txtComment1.Bottom + 4 : txtComment2.Top = lblComment2.Bottom + 2
            pnlStock.Height = txtComment2.Bottom + 2
        End If
    End Sub

End Class
