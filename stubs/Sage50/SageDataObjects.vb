' Stand-in for Sage 50's data-object engine (SDO). Sage 50 is a host program and is not rebuilt:
' this assembly holds only the namespaces, types and members that DraraVik calls, and works on a
' local data folder. SETUP.DTA's first byte is the data version, which must match the engine's;
' USERS.TXT holds the log-on names and passwords; each record type is a tab-separated text file
' whose first line names the fields (SALES.TXT, PURCHASE.TXT, STOCK.TXT, CURRENCY.TXT,
' DEPARTMENT.TXT, CONTROL.TXT), and posted invoices and orders are written to INVOICES.TXT,
' INVOICES_ITEMS.TXT, POP.TXT and POP_ITEMS.TXT with the next free number.
Namespace SageDataObject260

    ' clsSageInv imports it; nothing of it is called.
    Public NotInheritable Class ICommon
    End Class

    Public Enum InvoiceType
        Invoice_SalesInvoice = 1
        Invoice_SOP = 2
    End Enum

    Public Interface ISDOEngine
        ReadOnly Property Workspaces As Workspaces
        ReadOnly Property LastError As SDOError
    End Interface

    Public Interface IWorkSpace
        Property UI As Boolean
        Function Connect(strDataPath As String, strUserName As String, strPassword As String, strMachine As String) As Boolean
        Sub Disconnect()
        Function CreateObject(strName As String) As Object
    End Interface

    Public Interface IRecord
        ReadOnly Property Fields As Fields
        ReadOnly Property Count As Integer
        Function Find() As Boolean
        Function AddNew() As Boolean
        Function Edit() As Boolean
        Function Update() As Boolean
        Function Read(intRecord As Integer) As Boolean
        Function MoveFirst() As Boolean
        Function MoveNext() As Boolean
    End Interface

    Public Interface ISalesRecord : Inherits IRecord : End Interface
    Public Interface IPurchaseRecord : Inherits IRecord : End Interface
    Public Interface IStockRecord : Inherits IRecord : End Interface
    Public Interface ICurrencyData : Inherits IRecord : End Interface
    Public Interface IDepartmentData : Inherits IRecord : End Interface
    Public Interface IPopRecord : Inherits IRecord : End Interface

    Public Interface IPost
        ReadOnly Property Header As Fields
        ReadOnly Property Items As PostItems
        Function Update() As Boolean
    End Interface

    Public Interface IInvoicePost : Inherits IPost
        Property Type As InvoiceType
    End Interface

    Public Interface IPopPost : Inherits IPost : End Interface

    Public Interface IInvoiceItem
        ReadOnly Property Fields As Fields
        Property Text As String
    End Interface

    Public Interface IPopItem : Inherits IInvoiceItem : End Interface

    ''' <summary>The code and text of the engine's last failure.</summary>
    Public Class SDOError
        Public Property Code As Integer
        Public Property Text As String = ""
        Public Overrides Function ToString() As String
            Return Text & " (" & Code & ")"
        End Function
    End Class

    ''' <summary>One named value of a record buffer, a posting header or an item.</summary>
    Public Class Field
        Private ReadOnly values As Dictionary(Of String, Object)
        Private ReadOnly strName As String
        Friend Sub New(values As Dictionary(Of String, Object), strName As String)
            Me.values = values
            Me.strName = strName
        End Sub
        Public Property Value As Object
            Get
                Return If(values.ContainsKey(strName), values(strName), "")
            End Get
            Set(value As Object)
                values(strName) = value
            End Set
        End Property
    End Class

    Public Class Fields
        Friend Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Default Public ReadOnly Property Item(strName As String) As Field
            Get
                Return New Field(Values, strName)
            End Get
        End Property
    End Class

    Public Class SDOEngine
        Implements ISDOEngine
        Friend ReadOnly Version As Integer
        Private ReadOnly objWorkspaces As Workspaces
        Private ReadOnly objLastError As New SDOError

        Public Sub New()
            Me.New(26)
        End Sub
        Protected Sub New(intVersion As Integer)
            Version = intVersion
            objWorkspaces = New Workspaces(Me)
        End Sub

        Public ReadOnly Property Workspaces As Workspaces Implements ISDOEngine.Workspaces
            Get
                Return objWorkspaces
            End Get
        End Property
        Public ReadOnly Property LastError As SDOError Implements ISDOEngine.LastError
            Get
                Return objLastError
            End Get
        End Property

        Friend Function Fail(intCode As Integer, strText As String) As Boolean
            objLastError.Code = intCode
            objLastError.Text = strText
            Return False
        End Function
    End Class

    Public Class Workspaces
        Private ReadOnly engine As SDOEngine
        Friend Sub New(engine As SDOEngine)
            Me.engine = engine
        End Sub
        ''' <summary>
        ''' The name is ignored and every call makes a new, separate workspace, whereas the SDO's
        ''' Workspaces collection keeps each workspace under the name it was added with.
        ''' </summary>
        Public Function Add(strName As String) As IWorkSpace
            Return New WorkSpace(engine)
        End Function
    End Class

    Friend Class WorkSpace
        Implements SageDataObject240.IWorkSpace
        Friend ReadOnly Engine As SDOEngine
        Friend DataPath As String
        Public Property UI As Boolean Implements IWorkSpace.UI

        Friend Sub New(engine As SDOEngine)
            Me.Engine = engine
        End Sub

        ''' <summary>
        ''' Opens the data folder: a folder without SETUP.DTA gives sdoBadDataPath, a data version
        ''' other than the engine's gives sdoWrongVersion and False, and a name and password that
        ''' USERS.TXT does not hold give sdoLogonPassword. The failures other than the version
        ''' raise an error, as the SDO does.
        ''' </summary>
        Public Function Connect(strDataPath As String, strUserName As String, strPassword As String, strMachine As String) As Boolean Implements IWorkSpace.Connect
            DataPath = Nothing
            Dim strSetup As String = Path.Combine(strDataPath, "SETUP.DTA")
            If Not File.Exists(strSetup) Then
                Engine.Fail(SageDataObject240.ErrorCode.sdoBadDataPath, "Invalid data path: " & strDataPath)
                Throw New IOException(Engine.LastError.Text)
            End If
            Dim bytVersion As Byte() = File.ReadAllBytes(strSetup)
            If bytVersion.Length = 0 OrElse bytVersion(0) <> Engine.Version Then
                Return Engine.Fail(SageDataObject240.ErrorCode.sdoWrongVersion, "The data is not version " & Engine.Version)
            End If
            Dim blnUser As Boolean = New Table(Path.Combine(strDataPath, "USERS.TXT")).Rows.Any(
                Function(r) String.Equals(r("NAME").ToString, strUserName, StringComparison.OrdinalIgnoreCase) AndAlso r("PASSWORD").ToString = strPassword)
            If Not blnUser Then
                Engine.Fail(SageDataObject240.ErrorCode.sdoLogonPassword, "Invalid username or password")
                Throw New UnauthorizedAccessException(Engine.LastError.Text)
            End If
            DataPath = strDataPath
            Return True
        End Function

        Public Sub Disconnect() Implements IWorkSpace.Disconnect
            DataPath = Nothing
        End Sub

        Public Function CreateObject(strName As String) As Object Implements IWorkSpace.CreateObject
            If DataPath Is Nothing Then Throw New InvalidOperationException("The workspace is not connected")
            Select Case strName
                Case "SalesRecord" : Return New Record(Me, "SALES.TXT", "ACCOUNT_REF")
                Case "PurchaseRecord" : Return New Record(Me, "PURCHASE.TXT", "ACCOUNT_REF")
                Case "StockRecord" : Return New Record(Me, "STOCK.TXT", "STOCK_CODE")
                Case "POPRecord" : Return New Record(Me, "POP.TXT", "ORDER_NUMBER")
                Case "CurrencyData" : Return New Record(Me, "CURRENCY.TXT", "NUMBER")
                Case "DepartmentData" : Return New Record(Me, "DEPARTMENT.TXT", "DEPT_REF")
                Case "ControlData" : Return New ControlData(Me)
                Case "InvoicePost" : Return New Post(Me, "INVOICES.TXT", "INVOICE_NUMBER", "SALES.TXT")
                Case "POPPost" : Return New Post(Me, "POP.TXT", "ORDER_NUMBER", "PURCHASE.TXT")
            End Select
            Throw New ArgumentException("Unknown object: " & strName)
        End Function
    End Class

    ''' <summary>A data file: its field names and rows.</summary>
    Friend Class Table
        Friend ReadOnly FileName As String
        Friend ReadOnly Columns As New List(Of String)
        Friend ReadOnly Rows As New List(Of Dictionary(Of String, Object))

        Friend Sub New(strFile As String, Optional blnNumbers As Boolean = True)
            FileName = strFile
            If Not File.Exists(strFile) Then Return
            Dim lines As String() = File.ReadAllLines(strFile)
            If lines.Length = 0 Then Return
            Columns.AddRange(lines(0).Split(ControlChars.Tab))
            For Each strLine As String In lines.Skip(1).Where(Function(l) l.Length > 0)
                Dim parts As String() = strLine.Split(ControlChars.Tab)
                Dim row As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                For n As Integer = 0 To Columns.Count - 1
                    Dim strValue As String = If(n < parts.Length, parts(n), "")
                    ' Rates, prices, the currency number and the item type are read as numbers, as in Sage;
                    ' posted lines keep the text that the program wrote.
                    If blnNumbers AndAlso IsNumeric(strValue) AndAlso (Columns(n).EndsWith("_RATE") OrElse Columns(n).EndsWith("_PRICE") OrElse Columns(n) = "CURRENCY" OrElse Columns(n) = "ITEM_TYPE") Then
                        row(Columns(n)) = Double.Parse(strValue, Globalization.CultureInfo.InvariantCulture)
                    Else
                        row(Columns(n)) = strValue
                    End If
                Next
                Rows.Add(row)
            Next
        End Sub

        Friend Function IndexOf(strKeyField As String, objKey As Object) As Integer
            Return Rows.FindIndex(Function(r) r.ContainsKey(strKeyField) AndAlso String.Equals(r(strKeyField).ToString.Trim, objKey.ToString.Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        Friend Sub Save()
            Dim lines As New List(Of String)
            For Each row In Rows
                For Each strName In row.Keys.Where(Function(k) Not Columns.Contains(k, StringComparer.OrdinalIgnoreCase)).ToList
                    Columns.Add(strName)
                Next
            Next
            lines.Add(String.Join(ControlChars.Tab, Columns))
            For Each row In Rows
                lines.Add(String.Join(ControlChars.Tab, Columns.Select(Function(c) If(row.ContainsKey(c), Convert.ToString(row(c)).Replace(ControlChars.Tab, " ").Replace(vbCr, " ").Replace(vbLf, " "), ""))))
            Next
            File.WriteAllLines(FileName, lines)
        End Sub
    End Class

    ''' <summary>
    ''' A record type: Fields is the buffer. Find looks up the key field's value (trimmed, in any
    ''' letter case) and loads that record; Read and the Move calls load a record by position;
    ''' AddNew empties the buffer and Edit takes the loaded record, and Update writes the buffer.
    ''' </summary>
    Public Class Record
        Implements ISalesRecord, IPurchaseRecord, IStockRecord, ICurrencyData, IDepartmentData, IPopRecord
        Friend ReadOnly WorkSpace As WorkSpace
        Private ReadOnly strFile As String
        Private ReadOnly strKeyField As String
        Private ReadOnly objFields As New Fields
        Private intCurrent As Integer = -1
        Private blnAdding As Boolean

        Friend Sub New(ws As WorkSpace, strFile As String, strKeyField As String)
            WorkSpace = ws
            Me.strFile = strFile
            Me.strKeyField = strKeyField
        End Sub

        Private Function Load() As Table
            Return New Table(Path.Combine(WorkSpace.DataPath, strFile))
        End Function

        Private Function Take(table As Table, intIndex As Integer) As Boolean
            objFields.Values.Clear()
            blnAdding = False
            If intIndex < 0 OrElse intIndex >= table.Rows.Count Then
                intCurrent = -1
                Return False
            End If
            intCurrent = intIndex
            For Each kv In table.Rows(intIndex)
                objFields.Values(kv.Key) = kv.Value
            Next
            Return True
        End Function

        Public ReadOnly Property Fields As Fields Implements IRecord.Fields
            Get
                Return objFields
            End Get
        End Property

        Public ReadOnly Property Count As Integer Implements IRecord.Count
            Get
                Return Load.Rows.Count
            End Get
        End Property

        Public Function Find() As Boolean Implements IRecord.Find
            Dim table As Table = Load()
            Return Take(table, table.IndexOf(strKeyField, objFields.Item(strKeyField).Value))
        End Function

        Public Function Read(intRecord As Integer) As Boolean Implements IRecord.Read
            Return Take(Load, intRecord - 1)
        End Function

        Public Function MoveFirst() As Boolean Implements IRecord.MoveFirst
            Return Take(Load, 0)
        End Function

        Public Function MoveNext() As Boolean Implements IRecord.MoveNext
            Return Take(Load, intCurrent + 1)
        End Function

        Public Function AddNew() As Boolean Implements IRecord.AddNew
            objFields.Values.Clear()
            objFields.Values("CURRENCY") = "0"
            intCurrent = -1
            blnAdding = True
            Return True
        End Function

        Public Function Edit() As Boolean Implements IRecord.Edit
            Return intCurrent >= 0
        End Function

        ''' <summary>A new record whose key is blank or already taken is refused.</summary>
        Public Function Update() As Boolean Implements IRecord.Update
            Dim table As Table = Load()
            Dim strKey As String = objFields.Item(strKeyField).Value.ToString.Trim
            If blnAdding Then
                If strKey = "" OrElse table.IndexOf(strKeyField, strKey) >= 0 Then
                    Return WorkSpace.Engine.Fail(101, "The record " & strKeyField & " '" & strKey & "' is blank or already exists")
                End If
                table.Rows.Add(New Dictionary(Of String, Object)(objFields.Values, StringComparer.OrdinalIgnoreCase))
                intCurrent = table.Rows.Count - 1
                blnAdding = False
            ElseIf intCurrent >= 0 AndAlso intCurrent < table.Rows.Count Then
                table.Rows(intCurrent) = New Dictionary(Of String, Object)(objFields.Values, StringComparer.OrdinalIgnoreCase)
            Else
                Return WorkSpace.Engine.Fail(102, "No record to update")
            End If
            table.Save()
            Return True
        End Function
    End Class

    ''' <summary>The company's control record, whose T0_RATE to T9_RATE hold the tax rates.</summary>
    Public Class ControlData
        Inherits Record
        Friend Sub New(ws As WorkSpace)
            MyBase.New(ws, "CONTROL.TXT", "NAME")
        End Sub
    End Class

    Public Class PostItem
        Implements IPopItem
        Private ReadOnly objFields As New Fields
        Public ReadOnly Property Fields As Fields Implements IInvoiceItem.Fields
            Get
                Return objFields
            End Get
        End Property
        Public Property Text As String Implements IInvoiceItem.Text
    End Class

    Public Class PostItems
        Friend ReadOnly List As New List(Of PostItem)
        Public Function Add() As PostItem
            Dim item As New PostItem
            List.Add(item)
            Return item
        End Function
    End Class

    ''' <summary>
    ''' An invoice or purchase order being posted: Update checks the account against its ledger,
    ''' gives the document the next number when none was set, refuses a number already used, and
    ''' writes the header and its items into the data folder.
    ''' </summary>
    Public Class Post
        Implements IInvoicePost, IPopPost
        Private ReadOnly ws As WorkSpace
        Private ReadOnly strFile As String
        Private ReadOnly strNumberField As String
        Private ReadOnly strLedger As String
        Private ReadOnly objHeader As New Fields
        Private ReadOnly objItems As New PostItems
        Public Property Type As InvoiceType = InvoiceType.Invoice_SalesInvoice Implements IInvoicePost.Type

        Friend Sub New(ws As WorkSpace, strFile As String, strNumberField As String, strLedger As String)
            Me.ws = ws
            Me.strFile = strFile
            Me.strNumberField = strNumberField
            Me.strLedger = strLedger
        End Sub

        Public ReadOnly Property Header As Fields Implements IPost.Header
            Get
                Return objHeader
            End Get
        End Property

        Public ReadOnly Property Items As PostItems Implements IPost.Items
            Get
                Return objItems
            End Get
        End Property

        Public Function Update() As Boolean Implements IPost.Update
            Dim strAccount As String = objHeader.Item("ACCOUNT_REF").Value.ToString.Trim
            If New Table(Path.Combine(ws.DataPath, strLedger)).IndexOf("ACCOUNT_REF", strAccount) < 0 Then
                Return ws.Engine.Fail(103, "Account reference '" & strAccount & "' not found")
            End If
            If objItems.List.Count = 0 Then Return ws.Engine.Fail(104, "The document has no items")
            Dim table As New Table(Path.Combine(ws.DataPath, strFile), False)
            Dim strNumber As String = objHeader.Item(strNumberField).Value.ToString.Trim
            If Val(strNumber) = 0 Then
                strNumber = (table.Rows.Select(Function(r) Val(r(strNumberField))).DefaultIfEmpty(0).Max + 1).ToString
            ElseIf table.IndexOf(strNumberField, strNumber) >= 0 Then
                Return ws.Engine.Fail(105, strNumberField & " " & strNumber & " already exists")
            End If
            objHeader.Item(strNumberField).Value = strNumber
            If strFile = "INVOICES.TXT" Then objHeader.Item("INVOICE_TYPE").Value = Type.ToString
            table.Rows.Add(New Dictionary(Of String, Object)(objHeader.Values, StringComparer.OrdinalIgnoreCase))
            table.Save()
            Dim items As New Table(Path.Combine(ws.DataPath, strFile.Replace(".TXT", "_ITEMS.TXT")), False)
            For Each item As PostItem In objItems.List
                Dim row As New Dictionary(Of String, Object)(item.Fields.Values, StringComparer.OrdinalIgnoreCase)
                row(strNumberField) = strNumber
                row("TEXT") = item.Text
                items.Rows.Add(row)
            Next
            items.Save()
            Return True
        End Function
    End Class

End Namespace

Namespace SageDataObject240
    Public Enum ErrorCode
        sdoLogonPassword = 22
        sdoLogonNameInUse = 23
        sdoLogonExclusive = 24
        sdoBadDataPath = 25
        sdoWrongVersion = 26
        sdoNotRegistered = 31
    End Enum
    Public Interface IWorkSpace : Inherits SageDataObject260.IWorkSpace : End Interface
    Public Class SDOEngine : Inherits SageDataObject260.SDOEngine
        Public Sub New()
            MyBase.New(24)
        End Sub
    End Class
End Namespace

Namespace SageDataObject250
    Public Class SDOEngine : Inherits SageDataObject260.SDOEngine
        Public Sub New()
            MyBase.New(25)
        End Sub
    End Class
End Namespace

Namespace SageDataObject270
    Public Class SDOEngine : Inherits SageDataObject260.SDOEngine
        Public Sub New()
            MyBase.New(27)
        End Sub
    End Class
End Namespace

Namespace SageDataObject280
    Public Class SDOEngine : Inherits SageDataObject260.SDOEngine
        Public Sub New()
            MyBase.New(28)
        End Sub
    End Class
End Namespace

Namespace SageDataObject290
    Public Class SDOEngine : Inherits SageDataObject260.SDOEngine
        Public Sub New()
            MyBase.New(29)
        End Sub
    End Class
End Namespace

Namespace SageDataObject300
    Public Class SDOEngine : Inherits SageDataObject260.SDOEngine
        Public Sub New()
            MyBase.New(30)
        End Sub
    End Class
End Namespace

Namespace SageDataObject310
    Public Class SDOEngine : Inherits SageDataObject260.SDOEngine
        Public Sub New()
            MyBase.New(31)
        End Sub
    End Class
End Namespace

Namespace SageDataObject320
    Public Class SDOEngine : Inherits SageDataObject260.SDOEngine
        Public Sub New()
            MyBase.New(32)
        End Sub
    End Class
End Namespace

Namespace SageDataObject330
    Public Class SDOEngine : Inherits SageDataObject260.SDOEngine
        Public Sub New()
            MyBase.New(33)
        End Sub
    End Class
End Namespace

Namespace SageDataObject340
    Public Class SDOEngine : Inherits SageDataObject260.SDOEngine
        Public Sub New()
            MyBase.New(34)
        End Sub
    End Class
End Namespace

Namespace SageDataObject350
    Public Class SDOEngine : Inherits SageDataObject260.SDOEngine
        Public Sub New()
            MyBase.New(35)
        End Sub
    End Class
End Namespace
