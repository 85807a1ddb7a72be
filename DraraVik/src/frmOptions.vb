' Declares the controls of a settings window for the invoice and purchase-order sync tool, as
' fields of a designer-generated partial form that derives from DraraVik.ThemedForm. Because the
' fields are Friend, other code in the same assembly can read and set each option directly through
' them. Every control field is declared WithEvents, so a method bound to one with a Handles clause
' follows the field: assigning a new control moves the handler from the old instance to the new
' one. The components container and the two DataView fields are the only private members, and the
' only ones not declared WithEvents.
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOptions
    Inherits DraraVik.ThemedForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkAutoSyncInvoices As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Button that sits alongside the auto-sync options, including the start-up option declared
    ''' after it.
    ''' </summary>
    Friend WithEvents btnAutoSyncShortcut As System.Windows.Forms.Button
    Friend WithEvents chkAutosyncOnStartup As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Two separate DataView instances, one for invoices and one for purchase orders. Each DataView
    ''' carries its own RowFilter, Sort and current position, so filtering or sorting the invoice
    ''' allocation list through one leaves the purchase-order list untouched, even when both views
    ''' read the same table.
    ''' </summary>
    Private dvInvoiceAllocationCodes As DataView
    ''' <summary>
    ''' Like any DataView, this one has no rows until its Table is set. Code that reads it before
    ''' then sees an empty view rather than an error from the view itself.
    ''' </summary>
    Private dvPOAllocationCodes As DataView
End Class
