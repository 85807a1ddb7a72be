' Holds shared objects read across the tool, plus a helper that sorts a table's default view using
' ListSortDirection values. The helper changes the view in place and returns the same table, so
' callers see sorted rows only through DefaultView.
Imports System.ComponentModel
Imports SmartRegister

Module Module1
    Public Settings As clsSettings
    Public WithEvents Autotask As clsAutotaskDownloadTables
    Public SageInvoices As clsSageInv
    Public SagePurchaseOrders As clsSagePOP
    Public POs As New clsPurchaseOrders
    Public blnPurchaseOrderMode As Boolean = False
    Public MessagePrompt As New clsDisplayOrEmailMessage

#Region "Sort functions"
    ''' <summary>
    ''' The order arguments are matched against ListSortDirection, so 0 means ascending and 1
    ''' descending; any other number falls back to ascending.
    ''' </summary>
    Public Function AlphabeticSort(dtTable As DataTable, sortOrder As Int32, strColumnName As String, _
                                   Optional sortOrder2 As Int32 = 0, Optional strColumnName2 As String = "") As DataTable

        Dim ds As New DataSet
        Dim strSortOrder As String = ""
        Dim strSortOrder2 As String = ""
        Dim strSortString As String = "{0} {1}"
        Dim strSortString2 As String = "{0} {1}, {2} {3}"

        ' An empty table comes back with its view sort untouched.
        If dtTable.Rows.Count > 0 Then
            Select Case sortOrder
                Case ListSortDirection.Ascending
                    strSortOrder = "ASC"
                Case ListSortDirection.Descending
                    strSortOrder = "DESC"
                Case Else
                    strSortOrder = "ASC"
            End Select

            Select Case sortOrder2
                Case ListSortDirection.Ascending
                    strSortOrder2 = "ASC"
                Case ListSortDirection.Descending
                    strSortOrder2 = "DESC"
                Case Else
                    strSortOrder2 = "ASC"
            End Select

            ' For example, "Name" with 1 and "Date" with 0 gives "Name DESC, Date ASC"; an empty
            ' second name ignores sortOrder2.
            If strColumnName2.Length > 0 Then
                dtTable.DefaultView.Sort = String.Format(strSortString2, strColumnName, strSortOrder, strColumnName2, strSortOrder2)
            Else
                dtTable.DefaultView.Sort = String.Format(strSortString, strColumnName, strSortOrder)
            End If

        End If

        ' DefaultView.Table is the passed table itself, so its row order stays unchanged.
        Return dtTable.DefaultView.Table
    End Function

#End Region


End Module
