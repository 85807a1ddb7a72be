' Declares the fields behind the main window: menu, toolbar, context-menu and status-strip items,
' the invoice grid and its total labels, file and folder dialogs, a tray icon, a timer and a
' background worker. It also holds a few pieces of form state: an open date, a registration
' object, the splash form, a registration flag and an update-check timestamp. Controls declared
' WithEvents can be wired to handlers through Handles clauses, while the four Private panels and
' labels at the top would need AddHandler instead. A P/Invoke of user32 SendMessage with the
' WM_SETREDRAW constant lets the class switch a window's painting off and back on.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMain
    Inherits ThemedForm

    ''' <summary>
    ''' These are plain Private fields, not WithEvents, so no Handles clause can name them and any
    ''' event wiring must use AddHandler; each stays Nothing until something creates and assigns it.
    ''' </summary>
    Private pnlApiBanner As System.Windows.Forms.Panel
    Private pnlEmpty As System.Windows.Forms.Panel
    Private lblEmptyTitle As System.Windows.Forms.Label
    Private lblEmptyText As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public reg As SmartRegister.clsRegistration2

    ''' <summary>
    ''' Win32 message 11, WM_SETREDRAW: sent through SendMessage with a zero wParam it stops a
    ''' window repainting, and with a non-zero wParam it lets painting resume, after which the
    ''' window usually needs an explicit refresh.
    ''' </summary>
    Private Const WM_SETREDRAW As Integer = 11
    ''' <summary>
    ''' An hour count of 12, kept beside dtLastUpdateCheck. Because Date is a value type,
    ''' dtLastUpdateCheck holds 1 January of year 1 until it is set, so any hours-elapsed figure
    ''' taken against it comes out very large on first use rather than raising an error.
    ''' </summary>
    Private Const UPDATE_CHECK_HOURS As Integer = 12

    ''' <summary>
    ''' The parameters and return value are all IntPtr, so the declaration matches the pointer-sized
    ''' native signature in both 32-bit and 64-bit processes; IntPtr.Zero is passed for an argument
    ''' the message does not use.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="SendMessage")>
    Private Shared Function SendMessage(ByVal hWnd As IntPtr,
                            ByVal msg As Integer, ByVal wParam As IntPtr,
                            ByVal lParam As IntPtr) As IntPtr
    End Function
    Friend WithEvents AutoSyncToolStripMenuItem As ToolStripMenuItem
End Class
