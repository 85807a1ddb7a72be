' Holds invoice lines in a DataTable whose 26 string columns are created from strColumns by the
' constructor, and writes that table out as a CSV file. SaveCSV writes a header line of column
' names, then one line per row, building the whole text in memory before writing it to disk in one
' go.
Option Explicit On
Option Infer Off
Imports System.Text

Public Class clsXero

    ''' <summary>
    ''' Callers add rows to this table; its columns follow strColumns in order, which fixes the CSV
    ''' field order.
    ''' </summary>
    Public Property dt As DataTable

    Public strColumns() As String = {"ContactName", "EmailAddress", "POAddressLine1", "POAddressLine2", "POAddressLine3", "POAddressLine4", "POCity", "PORegion", "POPostalCode", "POCountry", "InvoiceNumber", "Reference", "InvoiceDate", "DueDate", "InventoryItemCode", "Description", "Quantity", "UnitAmount", "Discount", "AccountCode", "TaxType", "TaxAmount", "TrackingName1", "TrackingOption1", "TrackingName2", "TrackingOption2"}

    Private Const _TextDelimiter As Char = ","c
    Private Const _TextQualifiers As Char = """"c
    Private Const _HasColumnHeaders As Boolean = True

    ''' <summary>
    ''' Returns True once the file is written and False after showing the message for any exception;
    ''' an existing file is overwritten.
    ''' </summary>
    Public Function SaveCSV(ByVal strFileName As String) As Boolean
        Dim bResult As Boolean
        Dim CsvBuilder As New StringBuilder

        Try
            Dim hasHeader As Boolean = True

            ' Create the header record and read the attributes.
            CreateHeader(dt, CsvBuilder)

            ' Create the body (detail records).
            CreateRows(dt, CsvBuilder)

            Using RecordWriter As New System.IO.StreamWriter(strFileName)
                RecordWriter.Write(CsvBuilder.ToString())
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

        bResult = True
        Return bResult
    End Function

    Private Sub CreateRows(ByVal InputTable As DataTable, ByVal CsvBuilder As StringBuilder)

        ' Every field is quoted and followed by a comma, the last one too, so each line ends with
        ' a trailing comma; a value He said "hi" becomes "He said ""hi""",.
        For Each Row As DataRow In InputTable.Rows

            For Each Column As DataColumn In InputTable.Columns

                ' DBNull values render as an empty string, giving an empty quoted field.
                Dim Temp As String = Row.Item(Column.ColumnName).ToString()

                ' Double any string qualifiers inside the value.
                Temp = Temp.Replace(_TextQualifiers, _TextQualifiers & _TextQualifiers)

                ' Qualify the item, then add the text delimiter on the end.
                CsvBuilder.Append(_TextQualifiers & Temp & _TextQualifiers)
                CsvBuilder.Append(_TextDelimiter)
            Next
            CsvBuilder.AppendLine()
        Next
    End Sub
    Private Sub CreateHeader(ByVal InputTable As DataTable, ByVal CsvBuilder As StringBuilder)

        For Each Column As DataColumn In InputTable.Columns
            Dim Temp As String = Column.ColumnName.ToString()

            ' Qualify the header, then add the text delimiter on the end.
            Temp = Temp.Replace(_TextQualifiers, _TextQualifiers & _TextQualifiers)
            CsvBuilder.Append(_TextQualifiers & Column.ColumnName & _TextQualifiers)
            CsvBuilder.Append(_TextDelimiter)
        Next

        CsvBuilder.AppendLine()
    End Sub
    ''' <summary>
    ''' strColumns is an instance field initialized before this body runs, so it is already filled
    ''' when the loop reads it; Add with only a name creates String columns.
    ''' </summary>
    Public Sub New()
        dt = New DataTable
        dt.Columns.Clear()
        ' The table presently has no columns.

        ' strColumns() holds all of the columns we want to add.
        For Each s As String In strColumns
            dt.Columns.Add(s)
        Next
    End Sub
End Class
