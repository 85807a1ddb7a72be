' Holds a list of Invoice objects, created empty by the constructor, and answers questions about
' it: where an invoice with a given Id sits, and whether every invoice groups its line items by
' contract.
Imports System.Collections.Generic
Imports System.Windows.Forms

Public Class clsInvoices
    Protected Friend InvoiceList As List(Of Invoice)

    Public Function InvoiceTableToDGV(dgv As DataGridView) As Boolean


        Return True
    End Function
    Public Sub New()
        InvoiceList = New List(Of Invoice)
    End Sub
    ''' <summary>
    ''' Returns the index of the first invoice with that Id, or -1 when none matches.
    ''' </summary>
    Public Function FindInvoiceIndexByInvoiceID(intInvoiceID As Integer) As Integer
        If InvoiceList.Exists(Function(invoice) invoice.Id = intInvoiceID) Then
            Return InvoiceList.FindIndex(Function(invoice) invoice.Id = intInvoiceID)
        Else
            Return -1
        End If
    End Function
    Public Function GroupInvoicesByContract() As Boolean
        ' Starts True, so an empty list also reports True; any invoice with the flag False turns
        ' the result False.
        GroupInvoicesByContract = True
        For Each thisinvoice As Invoice In InvoiceList
            If thisinvoice.GroupLineItemsByContract = False Then GroupInvoicesByContract = False
        Next
    End Function
End Class
