' Holds one billing line with its amounts, codes and source references, and defines identity by
' Id, so list lookups and removals match lines by number instead of by reference.
Public Class LineItem
    Property Id As Integer = 0
    Property Description As String = ""
    Property Comment1 As String = ""
    Property Comment2 As String = ""
    Property Details As String = ""
    Property Cost As Double = 0
    Property Price As Double = 0
    Property Qty As Double = 0
    Property NominalCode As String = ""
    Property ProductCode As String = ""
    Property TaxCode As String = ""
    Property ItemType As Integer = 0
    Property TicketNumber As String = ""
    Property TicketID As String = ""
    Property ContractID As String = ""
    Property BillingCode As String = ""
    Property ItemDate As Date
    ''' <summary>
    ''' Shows Id then Description, for example "12 Labour".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Id.ToString & " " & Description
    End Function
    ''' <summary>
    ''' Lines with an Id of 0 or less never equal anything, not even themselves, so List.Remove and
    ''' Contains cannot find them.
    ''' </summary>
    Public Overrides Function Equals(objTemp As Object) As Boolean
        If objTemp Is Nothing Then
            Return False
        End If

        Dim tempLineItem = TryCast(objTemp, LineItem)
        If tempLineItem Is Nothing Then
            Return False
        End If
        If Not tempLineItem.Id > 0 Then Return False
        Return Equals(tempLineItem)
    End Function
    ''' <summary>
    ''' Hashes by Id, in line with the Id-based equality.
    ''' </summary>
    Public Overrides Function GetHashCode() As Integer
        Return Id
    End Function
    Public Overloads Function Equals(tempLineItem As LineItem) As Boolean
        If tempLineItem Is Nothing OrElse tempLineItem.Id <= 0 Then
            Return False
        End If
        Return Me.Id.Equals(tempLineItem.Id)
    End Function
    Public Sub New(id As Integer)
        Me.Id = id
    End Sub
End Class
