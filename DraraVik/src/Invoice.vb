' Holds one invoice's header, customer and order fields together with its LineItem rows. The due
' date is derived when PaymentsDueInDays is set, so InvoiceDate must be assigned first.
' GroupLineItemsByContract reworks the rows in place. Contract lines are priced as totals for
' their quantity, later rows with the same contract and date are added into an earlier one, and
' queued rows are removed only after both loops finish.
Public Class Invoice


    Property LineItems As List(Of LineItem) = New List(Of LineItem)
    Property Id As Integer = 0
    Property InvoiceNumber As String = ""
    Property InvoiceDate As Date
    Property OrderDate As Date
    Property InvoiceDueDate As Date
    Private _PaymentsDueInDays As Integer = 0
    ''' <summary>
    ''' Setting this stamps InvoiceDueDate as InvoiceDate plus the days, so 30 gives a date 30 days
    ''' after the invoice date; later changes to InvoiceDate do not move it.
    ''' </summary>
    Property PaymentsDueInDays As Integer
        Get
            Return _PaymentsDueInDays
        End Get
        Set(value As Integer)
            _PaymentsDueInDays = value
            InvoiceDueDate = InvoiceDate.AddDays(value)
        End Set
    End Property
    Property AccountNumber As String = ""
    Property AccountName As String = ""
    Property AccountOwner As String = ""
    Property AccountID As String = ""
    Property ContactName As String = ""
    Property CompanyName As String = ""
    Property Address1 As String = ""
    Property Address2 As String = ""
    Property City As String = ""
    Property County As String = ""
    Property PostCode As String = ""
    Property CountryCode As String = ""
    Property Phone As String = ""
    Property Fax As String = ""
    Property Email As String = ""
    Property OrderID As String = ""
    Property ToInclude As Boolean = True
    Private _OrderNumber As String = ""
    ''' <summary>
    ''' Keeps at most the first 7 characters, so "ABC12345" is stored as "ABC1234"; setting Nothing
    ''' throws, since Length is read first.
    ''' </summary>
    Property OrderNumber As String
        Get
            Return _OrderNumber
        End Get
        Set(value As String)
            If value.Length > 7 Then
                _OrderNumber = Mid(value, 1, 7)
            Else
                _OrderNumber = value
            End If
        End Set
    End Property
    Public Overrides Function GetHashCode() As Integer
        Return Id
    End Function
    Public Function FindBillingItemIndex(intBillingItemID As Integer) As Integer
        Return LineItems.FindIndex(Function(lineitem) lineitem.Id = intBillingItemID)
    End Function
    Public Sub New(id As Integer)
        Me.Id = id
    End Sub
    ''' <summary>
    ''' Returns False for a missing or empty list and True otherwise, whether or not anything was
    ''' merged.
    ''' </summary>
    Public Function GroupLineItemsByContract() As Boolean
        Dim i As Integer = 0
        Dim intAsterix = 0
        Dim intPosition As Integer = 0
        Dim lineListToRemove As New List(Of LineItem)
        Dim blnMakeAdjustments = False
        If IsNothing(LineItems) Then Return False
        If LineItems.Count = 0 Then Return False
        For Each item In LineItems
            intPosition = 0
            ' Only contract lines are touched: Price and Cost become totals and Qty becomes 1, so
            ' Qty 2 at Price 5 becomes Price 10.
            If item.ContractID.Length > 0 Then
                item.Cost = item.Cost * item.Qty
                item.Price = item.Qty * item.Price
                item.Qty = 1

                ' Lines whose Description holds an asterisk neither absorb other lines nor get
                ' absorbed.
                If Not InStr(item.Description, "*") > 0 Then
                    For Each thisItem In LineItems
                        ' i and intPosition are positions in LineItems, so only lines after the
                        ' current one are compared, and lines already relabelled 999999 are passed
                        ' over.
                        If Not thisItem.Description = "999999" And i < intPosition Then
                            If Not InStr(thisItem.Description, "*") > 0 And thisItem.ContractID.Length > 0 Then
                                If item.ContractID = thisItem.ContractID Then
                                    If item.ItemDate = thisItem.ItemDate Then
                                        If item.Id = thisItem.Id Then
                                            Debugger.Break()
                                        Else
                                            ' Adds the later line's Price and Cost times its Qty,
                                            ' so 10 plus 2 at 4 gives 18.
                                            item.Price = Val(item.Price) + Val(thisItem.Price) * thisItem.Qty
                                            item.Cost = Val(item.Cost) + Val(thisItem.Cost) * thisItem.Qty
                                        End If
                                        item.Qty = 1
                                        thisItem.Description = "999999"
                                        lineListToRemove.Add(thisItem)

                                    End If
                                End If
                            End If
                        End If

                        intPosition = intPosition + 1
                    Next

                End If
            End If

            i = i + 1
        Next
        Try

            ' Removal waits until both loops end, because changing LineItems inside a For Each
            ' over it throws.
            For Each removeitem In lineListToRemove
                ' Remove matches through LineItem.Equals, taking the first line with the same
                ' positive Id on each call.
                LineItems.Remove(removeitem)
            Next

        Catch ex As Exception
            Dim inner = ""
            If Not IsNothing(ex.InnerException) Then
                inner = ex.InnerException.Message.ToString
            End If
            ' Failures are shown to the user instead of being rethrown, and the method still
            ' returns True.
            MessagePrompt.DoMessage("Error grouping line items by Contract" & vbCrLf & ex.Message & vbCrLf & inner, MessageBoxIcon.Exclamation, MessageBoxButtons.OK)
        End Try
        Return True
    End Function


End Class
