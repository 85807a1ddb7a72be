' Pulls Autotask records through ReturnXMLQuery into one DataSet, and keeps per-user XML caches of
' slow-changing lookup tables and of account icons. A full invoice or purchase-order download runs
' in stages. Each stage fetches, in parallel, the tables whose ids were collected in the stage
' before, and checks collected query errors afterwards, so a failing stage ends the run. Id
' lookups are split into OR'ed chunks that run concurrently and are then merged and de-duplicated
' by id. ReturnDatatableValue reads values back through a lazily built id index, which is dropped
' whenever its table changes. Icons come from memory, disk or a background download, with a drawn
' placeholder shown meanwhile.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Collections.Concurrent
Imports System.Threading
Imports System.Threading.Tasks
Imports System.Drawing
Imports System.Drawing.Imaging

Public Class clsAutotaskDownloadTables
    Inherits clsAutotask
    ''' <summary>
    ''' Reset to False at the start of each full download and set to True only when connecting fails
    ''' or StopOnErrors finds collected errors. An empty result returns False without setting it, so
    ''' callers can tell "nothing to import" from a failed download.
    ''' </summary>
    Public Property LastDownloadFailed As Boolean

    ''' <summary>
    ''' Cache files older than this, measured from their last write time, are ignored and downloaded
    ''' again.
    ''' </summary>
    Private Shared ReadOnly CacheMaxAge As TimeSpan = TimeSpan.FromHours(24)
    ''' <summary>
    ''' Matches filters of the exact form id = 123, optionally quoted or negative, with any spacing
    ''' and in any case. ReturnDatatableValue can then answer them from the id index instead of
    ''' DataTable.Select. Group 1 holds the bare number.
    ''' </summary>
    Private Shared ReadOnly IdFilter As New Regex("^\s*id\s*=\s*'?(-?\d+)'?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Compiled)

    ''' <summary>
    ''' Per-table map from id text to row. It is built on first lookup and discarded by the table
    ''' event handlers whenever rows change, are deleted or the table is cleared. Every access
    ''' happens under _indexLock.
    ''' </summary>
    Private ReadOnly _idIndexes As New Dictionary(Of DataTable, Dictionary(Of String, DataRow))
    Private ReadOnly _indexLock As New Object()

    ''' <summary>
    ''' Edge length in pixels of every icon produced here; EnsureThreadPool also uses it as the
    ''' minimum worker-thread count.
    ''' </summary>
    Public Const IconSize As Integer = 16

    ''' <summary>
    ''' Finished icons by icon id. Each holds a disk-loaded or downloaded image or, when a download
    ''' returned nothing, the placeholder.
    ''' </summary>
    Private ReadOnly _iconImages As New ConcurrentDictionary(Of Integer, Image)
    ''' <summary>
    ''' Name and relative URL per icon id, filled by EnsureIconList from the ClassificationIcon
    ''' table.
    ''' </summary>
    Private ReadOnly _iconInfo As New ConcurrentDictionary(Of Integer, IconInfo)
    ''' <summary>
    ''' Ids that have ever been queued for download. Entries are never removed, so each id is
    ''' fetched at most once per instance, even when the attempt fails.
    ''' </summary>
    Private ReadOnly _iconsLoading As New ConcurrentDictionary(Of Integer, Boolean)
    ''' <summary>
    ''' Set under _iconListLock once the icon list has been loaded. PrefetchAccountIcons reads it
    ''' without the lock only to avoid starting a task that has nothing to do.
    ''' </summary>
    Private _iconListLoaded As Boolean = False
    Private ReadOnly _iconListLock As New Object()

    ''' <summary>
    ''' Raised from a pool thread after a prefetch batch finishes, so handlers on a form must
    ''' marshal to the UI thread before repainting.
    ''' </summary>
    Public Event AccountIconsUpdated()
    ''' <summary>
    ''' Placeholder image per icon id. It is cleared when the icon list loads, so badges drawn
    ''' before names were known are rebuilt with the name's letter.
    ''' </summary>
    Private ReadOnly _fallbacks As New ConcurrentDictionary(Of Integer, Image)
    ''' <summary>
    ''' Replaced with a new DataSet at the start of each full download. Tables are added under their
    ''' entity names, so each name can appear only once.
    ''' </summary>
    Public dsAutotaskDownload As DataSet
    ''' <summary>
    ''' Progress signal carrying the stage just reached: 0 when a download starts, up to 5 when it
    ''' has finished.
    ''' </summary>
    Public Event DownloadItemComplete(intItemComplete As Integer)
    ''' <summary>
    ''' Passed through to every ReturnXMLQuery and ReturnBlankDatatable call made by this class.
    ''' </summary>
    Public blnSilent As Boolean = False

    ''' <summary>
    ''' Numbers sent as the AccountType filter by DownloadAccounts.
    ''' </summary>
    Public Enum AccountTypes As Integer
        Customer = 1
        Lead = 2
        Prospect = 3
        Dead = 4
        Cancellation = 6
        Vendor = 7
        Partner = 8
    End Enum

    ''' <summary>
    ''' DownloadPurchaseOrders treats AllStatus (0) as every status except 5, the CancelledStatus
    ''' value. Any other member is sent as its own status number.
    ''' </summary>
    Public Enum PurchaseOrderStatus As Integer
        AllStatus = 0
        NewStatus = 1
        SubmittedStatus = 2
        ReceivedPartialStatus = 3
        ReceivedFullStats = 4
        CancelledStatus = 5
    End Enum

    ''' <summary>
    ''' Display name and relative image path of one classification icon, as read from the service.
    ''' </summary>
    Private Class IconInfo
        Public Name As String = ""
        Public RelativeUrl As String = ""
    End Class

    ''' <summary>
    ''' Returns the distinct, non-empty, trimmed values of the named columns in first-seen order,
    ''' pooled across all listed columns. Missing columns, deleted or detached rows and nulls are
    ''' skipped, and a Nothing table gives an empty list. Example: AccountID values " 12", "12", ""
    ''' and "7" yield "12" and "7".
    ''' </summary>
    Private Shared Function CollectIds(dt As DataTable, ParamArray columns As String()) As List(Of String)
        Dim seen As New HashSet(Of String)
        Dim result As New List(Of String)
        If dt Is Nothing Then Return result
        For Each colName In columns
            If Not dt.Columns.Contains(colName) Then Continue For
            For Each row As DataRow In dt.Rows
                If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then Continue For
                Dim v = row(colName)
                If v Is Nothing OrElse v Is DBNull.Value Then Continue For
                Dim s = Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture).Trim()
                If s = "" Then Continue For
                If seen.Add(s) Then result.Add(s)
            Next
        Next
        Return result
    End Function

    ''' <summary>
    ''' Runs work as a LongRunning task, which the default scheduler gives its own thread rather
    ''' than a pool thread. The stage tasks block while waiting on their own chunk queries, so this
    ''' keeps them from using up the pool threads those chunk tasks need.
    ''' </summary>
    Private Shared Function StartLong(Of T)(work As Func(Of T)) As Task(Of T)
        Return Task.Factory.StartNew(work, CancellationToken.None,
                                     TaskCreationOptions.LongRunning, TaskScheduler.Default)
    End Function

    ''' <summary>
    ''' Raises the pool's minimum worker threads to IconSize (16) when it is lower, because the pool
    ''' adds threads above its minimum only gradually while many chunk queries block at once.
    ''' Completion-port threads are left unchanged.
    ''' </summary>
    Private Shared Sub EnsureThreadPool()
        Dim minWorkerThreads As Integer
        Dim minCompletionPortThreads As Integer
        ThreadPool.GetMinThreads(minWorkerThreads, minCompletionPortThreads)
        If (minWorkerThreads < IconSize) Then
            ThreadPool.SetMinThreads(IconSize, minCompletionPortThreads)
        End If
    End Sub

    ''' <summary>
    ''' Takes the entity's blank schema from ReturnBlankDatatable and falls back to a column-less
    ''' table if that returns Nothing. The result is always named after the entity, so it can be
    ''' added to the DataSet under that name.
    ''' </summary>
    Protected Function ReturnEmptyTable(entity As String) As DataTable
        Dim dt As DataTable = ReturnBlankDatatable(entity, blnSilent)
        If dt Is Nothing Then dt = New DataTable
        dt.TableName = entity
        Return dt


    End Function

    ''' <summary>
    ''' Keeps the first row for each id text and removes later ones. Rows are gathered first because
    ''' removing rows while enumerating Rows would throw. Rows with a null id all read as the empty
    ''' string, so only the first of them stays. Tables without an id column are left untouched.
    ''' </summary>
    Private Shared Sub RemoveDuplicateIds(dt As DataTable)
        If dt Is Nothing OrElse Not dt.Columns.Contains("id") Then Return
        Dim seen As New HashSet(Of String)
        Dim dupes As New List(Of DataRow)
        For Each row As DataRow In dt.Rows
            If Not seen.Add(row("id").ToString()) Then dupes.Add(row)
        Next
        For Each row In dupes
            dt.Rows.Remove(row)
        Next
    End Sub


    ''' <summary>
    ''' Downloads every row of entity whose field equals one of ids, using queries of at most
    ''' chunkSize ids that run in parallel. Ids are trimmed, blanks dropped and duplicates removed
    ''' first; no ids means no query and the entity's blank table. Example: 250 distinct ids with
    ''' chunkSize 100 give three queries of 100, 100 and 50 ids. extraConditions is appended after
    ''' the OR group in every chunk, so it narrows each chunk as a sibling condition.
    ''' </summary>
    Public Function DownloadByIds(entity As String, field As String, ids As IEnumerable(Of String),
        Optional chunkSize As Integer = 100, Optional extraConditions As String = "") As DataTable
        Dim clean As New List(Of String)
        Dim distinctIds As New HashSet(Of String)
        If ids IsNot Nothing Then
            For Each id In ids
                If String.IsNullOrWhiteSpace(id) Then Continue For
                Dim t = id.Trim()
                If distinctIds.Add(t) Then clean.Add(t)
            Next
        End If

        Dim chunks As New List(Of String)
        For start = 0 To clean.Count - 1 Step chunkSize
            ' Each chunk is one outer condition holding an inner condition per id. The first has
            ' no operator and the rest carry OR, so the group reads field = a OR field = b and so
            ' on. Id values are XML-escaped; the field name is not.
            Dim sb As New System.Text.StringBuilder("<condition>")
            For j = start To Math.Min(start + chunkSize, clean.Count) - 1
                sb.Append(If(j = start, "<condition>", "<condition operator=""OR"">"))
                sb.Append("<field>").Append(field).Append("<expression op=""equals"">")
                sb.Append(System.Security.SecurityElement.Escape(clean(j))).Append("</expression></field></condition>")
            Next
            sb.Append("</condition>").Append(extraConditions)
            chunks.Add(sb.ToString())
        Next

        Return RunChunkedQuery(entity, chunks)
    End Function

    ''' <summary>
    ''' Runs one query per condition chunk and returns a single table named after entity, never
    ''' Nothing. One chunk runs on the calling thread; several run concurrently on pool tasks, and
    ''' their results are merged into the first usable one, adding any columns it lacks. If a chunk
    ''' throws, ReportQueryError receives the first inner exception's message and the finished
    ''' chunks are still merged, so the table can be partial. Zero chunks give the entity's blank
    ''' table.
    ''' </summary>
    Private Function RunChunkedQuery(entity As String, conditionChunks As List(Of String)) As DataTable
        Dim dtDownload As DataTable = Nothing
        If conditionChunks.Count = 1 Then
            dtDownload = ReturnXMLQuery(conditionChunks(0), entity, blnSilent)
        ElseIf conditionChunks.Count > 1 Then
            Dim tasks = (
            From cond In conditionChunks
            Let c = cond
            Select Task.Run(Function() ReturnXMLQuery(c, entity, blnSilent))
        ).ToArray()
            Try
                Task.WaitAll(tasks)
            Catch ex As AggregateException
                ReportQueryError("Problem downloading the Autotask " + entity + " table" & vbNewLine & ex.InnerException.Message, MsgBoxStyle.Critical)
            End Try
            For Each t In tasks
                ' Result is read only after checking for RanToCompletion, so faulted tasks are
                ' skipped without rethrowing. Nothing and column-less results are skipped too.
                If t.Status <> TaskStatus.RanToCompletion OrElse t.Result Is Nothing OrElse t.Result.Columns.Count = 0 Then Continue For
                If dtDownload Is Nothing Then
                    dtDownload = t.Result
                Else
                    dtDownload.Merge(t.Result, False, MissingSchemaAction.Add)
                End If
            Next
        End If

        If dtDownload Is Nothing OrElse dtDownload.Columns.Count = 0 Then dtDownload = ReturnEmptyTable(entity)
        ' Merging without a primary key appends rows, so a row returned by more than one chunk is
        ' removed here by id.
        RemoveDuplicateIds(dtDownload)
        dtDownload.TableName = entity
        Return dtDownload
    End Function


    ''' <summary>
    ''' Fetches billing items for the given invoices, 100 invoice ids per query. Optional filters
    ''' keep only non-zero TotalAmount and only one division-subdivision. A blank or "0" subdivision
    ''' applies no subdivision filter, which matches the "none" row with id 0 that
    ''' GetBusinessDivisions puts first.
    ''' </summary>
    Private Function DownloadBillingItemsForInvoices(invoiceIds As IEnumerable(Of String),
        skipZeroValueItems As Boolean, businessDivisionSubdivisionID As String) As DataTable
        Dim extra As String = ""
        If skipZeroValueItems Then
            extra &= "<condition><field>TotalAmount<expression op=""notequal"">0</expression></field></condition>"
        End If
        If Not String.IsNullOrWhiteSpace(businessDivisionSubdivisionID) AndAlso businessDivisionSubdivisionID.Trim() <> "0" Then
            extra &= "<condition><field>BusinessDivisionSubdivisionID<expression op=""equals"">" &
                         businessDivisionSubdivisionID.Trim() & "</expression></field></condition>"
        End If
        Return DownloadByIds("BillingItem", "InvoiceID", invoiceIds, 100, extra)
    End Function

    ''' <summary>
    ''' Fetches contract service units matching (ContractID, StartDate) pairs, 100 pairs per query.
    ''' Each pair is an inner condition whose two fields must both match, and pairs are OR'ed
    ''' together. Pairs are de-duplicated on the trimmed contract id plus the date as yyyy-MM-dd, so
    ''' the time of day is dropped: two items for contract 42 on the same day become one pair. No
    ''' pairs gives the blank ContractServiceUnit table.
    ''' </summary>
    Private Function DownloadContractServiceUnitsForPairs(pairs As IEnumerable(Of KeyValuePair(Of String, Date))) As DataTable
        Dim clean As New List(Of KeyValuePair(Of String, String))
        Dim distinct As New HashSet(Of String)
        For Each p In pairs
            Dim d As String = p.Value.ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
            If distinct.Add(p.Key.Trim() & "|" & d) Then
                clean.Add(New KeyValuePair(Of String, String)(p.Key.Trim(), d))
            End If
        Next

        Dim chunks As New List(Of String)
        For start = 0 To clean.Count - 1 Step 100
            Dim sb As New System.Text.StringBuilder("<condition>")
            For j = start To Math.Min(start + 100, clean.Count) - 1
                sb.Append(If(j = start, "<condition>", "<condition operator=""OR"">"))
                sb.Append("<field>ContractID<expression op=""equals"">").Append(clean(j).Key).Append("</expression></field>")
                sb.Append("<field>StartDate<expression op=""Equals"">").Append(clean(j).Value).Append("</expression></field>")
                sb.Append("</condition>")
            Next
            sb.Append("</condition>")
            chunks.Add(sb.ToString())
        Next

        Return RunChunkedQuery("ContractServiceUnit", chunks)
    End Function

    ''' <summary>
    ''' Collects a (ContractID, ItemDate) pair from every billing item that has a contract id and a
    ''' date IsDate accepts. Duplicates are kept here; DownloadContractServiceUnitsForPairs removes
    ''' them. Without a ContractID column the list is empty.
    ''' </summary>
    Private Function ContractServiceUnitPairs(billingItems As DataTable) As List(Of KeyValuePair(Of String, Date))
        Dim pairs As New List(Of KeyValuePair(Of String, Date))
        If billingItems Is Nothing OrElse Not billingItems.Columns.Contains("ContractID") Then Return pairs
        For Each row As DataRow In billingItems.Rows
            If row("ContractID").ToString() <> "" AndAlso IsDate(row("ItemDate")) Then
                pairs.Add(New KeyValuePair(Of String, Date)(row("ContractID").ToString(), CType(row("ItemDate"), Date)))
            End If
        Next
        Return pairs
    End Function

    ''' <summary>
    ''' Returns, creating it if needed, the per-user cache folder under the application's user data
    ''' path. The Autotask user name is lower-cased and every character that is not a letter or
    ''' digit becomes an underscore, so "Api.User-1" becomes "api_user_1". A missing or empty name
    ''' uses "default". Different logins therefore never read each other's cached tables or icons.
    ''' </summary>
    Private Function CacheFolder() As String
        Dim raw = If(Settings.AutotaskUsername, "")
        Dim safe As New System.Text.StringBuilder
        For Each c In raw.ToLowerInvariant()
            safe.Append(If(Char.IsLetterOrDigit(c), c, "_"c))
        Next
        Dim folder = System.IO.Path.Combine(
            Application.UserAppDataPath, "AutotaskCache",
            If(safe.Length > 0, safe.ToString(), "default"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Returns the cached copy of entity when its file is under CacheMaxAge old, has columns and,
    ''' if requiredIds is given, contains every one of them; otherwise it calls download. Any error
    ''' while reading the cache falls through to download. Example: the cache holds PaymentTerm ids
    ''' 1 and 2 but an invoice needs 3, so the whole table is downloaded again.
    ''' </summary>
    Public Function GetCachedTable(entity As String, download As Func(Of DataTable),
        Optional requiredIds As IEnumerable(Of String) = Nothing) As DataTable

        Try
            Dim cachePath = Path.Combine(CacheFolder(), entity & ".xml")
            If IO.File.Exists(cachePath) AndAlso DateTime.Now - IO.File.GetLastWriteTime(cachePath) < CacheMaxAge Then
                Dim dt As New DataTable()
                dt.ReadXml(cachePath)
                If dt.Columns.Count > 0 AndAlso ContainsAllIds(dt, requiredIds) Then
                    dt.TableName = entity
                    Return dt
                End If
            End If
        Catch
        End Try

        Dim fresh = download()
        If fresh IsNot Nothing Then
            fresh.TableName = entity
            ' A fresh table is saved only when it has rows and no query errors have been
            ' collected, so an empty or failed download never overwrites or re-dates the cache
            ' file.
            If fresh.Rows.Count > 0 AndAlso Not HasCollectedErrors Then SaveCachedTable(entity, fresh)
        End If
        Return fresh
    End Function

    ''' <summary>
    ''' Writes a copy together with its schema, so ReadXml in GetCachedTable restores column types.
    ''' The rename happens on the copy, so the caller's table, which may already sit in a DataSet,
    ''' keeps its name. Write errors are ignored; they only cost a later download.
    ''' </summary>
    Public Sub SaveCachedTable(entity As String, dt As DataTable)
        Try
            Dim copy = dt.Copy()
            copy.TableName = entity
            copy.WriteXml(Path.Combine(CacheFolder(), entity & ".xml"), XmlWriteMode.WriteSchema)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current user's cached table files. Only top-level XML files are removed, so icon
    ''' images in the icons subfolder stay.
    ''' </summary>
    Public Sub ClearCache()
        Try
            Dim folder = CacheFolder()
            For Each f In Directory.GetFiles(folder, "*.xml")
                IO.File.Delete(f)
            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' True when requiredIds is Nothing, or when every non-blank id, trimmed, appears as the text
    ''' of some row's id. A table without an id column fails any non-Nothing list, even an empty
    ''' one.
    ''' </summary>
    Private Shared Function ContainsAllIds(dt As DataTable, requiredIds As IEnumerable(Of String)) As Boolean
        If requiredIds Is Nothing Then Return True
        If Not dt.Columns.Contains("id") Then Return False
        Dim have As New HashSet(Of String)
        For Each r As DataRow In dt.Rows
            have.Add(r("id").ToString())
        Next
        For Each id In requiredIds
            If Not String.IsNullOrWhiteSpace(id) AndAlso Not have.Contains(id.Trim()) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Drops every id index and unhooks its event handlers. The full downloads call it before
    ''' replacing the DataSet, so old tables are no longer referenced or indexed.
    ''' </summary>
    Private Sub ClearRowIndexes()
        SyncLock _indexLock
            For Each t In _idIndexes.Keys
                RemoveHandler t.RowChanged, AddressOf OnIndexedTableChanged
                RemoveHandler t.RowDeleted, AddressOf OnIndexedTableChanged
                RemoveHandler t.TableCleared, AddressOf OnIndexedTableCleared
            Next
            _idIndexes.Clear()
        End SyncLock
    End Sub
    ''' <summary>
    ''' RowChanged fires for adds, edits, accepts and rejects alike, so any of them drops the index.
    ''' </summary>
    Private Sub OnIndexedTableChanged(sender As Object, e As DataRowChangeEventArgs)
        InvalidateIndex(CType(sender, DataTable))
    End Sub
    Private Sub OnIndexedTableCleared(sender As Object, e As DataTableClearEventArgs)
        InvalidateIndex(CType(sender, DataTable))
    End Sub

    ''' <summary>
    ''' Removes the table's index so the next FindRowById rebuilds it. Handlers are unhooked only
    ''' when an index existed, which keeps each table subscribed at most once.
    ''' </summary>
    Private Sub InvalidateIndex(t As DataTable)
        SyncLock _indexLock
            If _idIndexes.Remove(t) Then
                RemoveHandler t.RowChanged, AddressOf OnIndexedTableChanged
                RemoveHandler t.RowDeleted, AddressOf OnIndexedTableChanged
                RemoveHandler t.TableCleared, AddressOf OnIndexedTableCleared
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' Looks up a row by id text. On first use it builds the table's index from its non-deleted,
    ''' non-null rows and hooks change events so that edits invalidate it. The lock covers both the
    ''' build and the lookup. The table must have an id column. Keys use invariant text, so 42
    ''' stored as a Long is found by "42"; when ids repeat, the last row wins.
    ''' </summary>
    Private Function FindRowById(t As DataTable, id As String) As DataRow

        SyncLock _indexLock
            Dim index As Dictionary(Of String, DataRow) = Nothing
            If Not _idIndexes.TryGetValue(t, index) Then
                index = New Dictionary(Of String, DataRow)()
                Dim idCol As DataColumn = t.Columns("id")
                For Each row As DataRow In t.Rows
                    If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then Continue For
                    Dim v = row(idCol)
                    If v Is DBNull.Value Then Continue For
                    index(Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture)) = row
                Next
                _idIndexes(t) = index
                AddHandler t.RowChanged, AddressOf OnIndexedTableChanged
                AddHandler t.RowDeleted, AddressOf OnIndexedTableChanged
                AddHandler t.TableCleared, AddressOf OnIndexedTableCleared
            End If

            Dim hit As DataRow = Nothing
            index.TryGetValue(id, hit)
            Return hit

        End SyncLock

    End Function

    ''' <summary>
    ''' Returns strField of the row that strSQL selects in the named downloaded table, or "" when
    ''' the DataSet, table, row or field is missing. Any filter that is not a plain id test goes
    ''' through DataTable.Select, and the last matching row's value is returned. Exceptions, such as
    ''' a bad filter expression or an id too large for a Long, are swallowed and return whatever was
    ''' found so far.
    ''' </summary>
    Public Function ReturnDatatableValue(strTable As String, strSQL As String, strField As String) As String
        Dim strReturn As String

        strReturn = ""

        If IsNothing(dsAutotaskDownload) Then Return strReturn
        Dim dt As DataTable = dsAutotaskDownload.Tables(strTable)
        If IsNothing(dt) Then Return strReturn

        Try
            Dim idOnly = IdFilter.Match(If(strSQL, ""))
            If idOnly.Success AndAlso dt.Columns.Contains("id") Then
                Dim searchId As String = idOnly.Groups(1).Value
                Dim hit As DataRow = FindRowById(dt, searchId)
                ' On a miss, leading zeros are stripped through CLng and the lookup is retried, so
                ' "0042" finds the row keyed "42". An id of "0" stays "0" and misses again.
                If hit Is Nothing AndAlso searchId.StartsWith("0") Then
                    hit = FindRowById(dt, CLng(searchId).ToString(System.Globalization.CultureInfo.InvariantCulture))
                End If
                If hit IsNot Nothing AndAlso dt.Columns.Contains(strField) Then
                    strReturn = hit(strField).ToString()
                End If
                Return strReturn
            End If

            Dim drFound() As DataRow = dt.Select(strSQL)
            For i As Integer = 0 To drFound.GetUpperBound(0)
                strReturn = drFound(i)(strField).ToString
            Next
        Catch omException As Exception

        End Try

        Return strReturn
    End Function

    ''' <summary>
    ''' Downloads unbilled invoices and everything they refer to into a new dsAutotaskDownload, then
    ''' groups and converts the data and stores timings, allocation codes and business divisions in
    ''' Settings. Stages run in order because each one collects the ids the next needs: invoices;
    ''' then accounts, billing items, payment terms and divisions; then the items' tickets,
    ''' projects, contracts, costs, services and time entries; then products. It returns False on
    ''' connection failure, collected errors, an AggregateException, or when no invoices or billing
    ''' items are found.
    ''' </summary>
    Public Function DownloadFullInvoices(datInvoiceDateFrom As Date, datInvoiceDateTo As Date, strInvoiceID As String, strBusinessDivisionSubdivisionID As String, Optional blnSilentDownload As Boolean = False) As Boolean
        Dim timeTaken As New StringBuilder
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Dim totalSw As Stopwatch = Stopwatch.StartNew()
        ' Appends one line per stage with the minutes since the previous stage and the number of
        ' rows fetched, then restarts the stage stopwatch. The lines end up in
        ' Settings.TimeToDownload.
        Dim logStep As Action(Of String, DataTable()) =
            Sub(stepName As String, tables As DataTable())
                Dim total As Integer = tables.Where(Function(t) t IsNot Nothing).Sum(Function(t) t.Rows.Count)
                timeTaken.AppendFormat("{0}={1:0.00}, Total items={2}{3}", stepName, sw.Elapsed.TotalMinutes, total, vbNewLine)
                sw.Restart()
            End Sub

        LastDownloadFailed = False

        EnsureThreadPool()
        ' The existing indexes belong to the old DataSet's tables, so they are dropped before that
        ' DataSet is replaced.
        ClearRowIndexes()
        dsAutotaskDownload = New DataSet
        RaiseEvent DownloadItemComplete(0)
        Dim blnOkay As Boolean

        ' If connecting fails, error collection has not started yet, so only the failure flag is
        ' set.
        blnOkay = ConnectToAT(False, False)

        If blnOkay = False Then
            LastDownloadFailed = True
            Return False
        End If

        ' From here on, query errors are gathered instead of ending the run; StopOnErrors checks
        ' them after each stage.
        BeginErrorCollection()

        Try

            ' A Nothing invoice id becomes "", which DownloadInvoices treats as no id filter.
            Dim dtDownload As DataTable = DownloadInvoices(datInvoiceDateFrom, datInvoiceDateTo, If(strInvoiceID, ""))
            dtDownload.TableName = "Invoice"
            ' The table is added before the error check, so it is already in the DataSet even if
            ' the run stops here.
            dsAutotaskDownload.Tables.Add(dtDownload)
            logStep("Invoice", {dtDownload})
            If StopOnErrors() Then
                Return False
            End If
            ' Finding no matching invoices is not a failure: LastDownloadFailed stays False, and
            ' the message is suppressed in silent mode.
            If dtDownload.Rows.Count <= 0 Then
                If blnSilentDownload = False Then
                    MessagePrompt.DoMessage("Could not find any invoices that have not been billed between these dates.", MessageBoxIcon.Warning, MessageBoxButtons.OK)
                End If
                Return False
            End If

            RaiseEvent DownloadItemComplete(1)


            'call the preloading functions in parallel but storing the preloaded tables in memory so all the other functions can use them
            'for more efficient downloading
            Dim invoiceIDs = CollectIds(dtDownload, "id")
            Dim batchIDs = CollectIds(dtDownload, "BatchID")
            Dim accountIDs = CollectIds(dtDownload, "AccountID")
            Dim paymentTermIDs = CollectIds(dtDownload, "PaymentTerm")
            Dim taskPreloadedAdditionalInvoiceFieldValue As Task(Of DataTable) = StartLong(Function() DownloadByIds("AdditionalInvoiceFieldValue", "invoicebatchid", batchIDs, 100))
            Dim taskPreloadedAccounts As Task(Of DataTable) = StartLong(Function() DownloadByIds("Account", "id", accountIDs, 100))
            Dim taskPreloadedBillingItems As Task(Of DataTable) = StartLong(Function() DownloadBillingItemsForInvoices(invoiceIDs, Settings.SkipZeroValueLines, strBusinessDivisionSubdivisionID))
            Dim taskPreloadedPaymentTerms As Task(Of DataTable) = StartLong(Function() GetCachedTable("PaymentTerm", AddressOf DownloadPaymentTerms, paymentTermIDs))
            Dim taskPreloadedBusinessDivisions As Task(Of DataTable) = StartLong(Function() GetBusinessDivisions())

            ' Accounts are awaited first because the parent-account and resource step below needs
            ' them; the other four tasks keep running meanwhile.
            Dim preloadedAccount As DataTable = taskPreloadedAccounts.Result

            Dim knownAccountSet As New HashSet(Of String)(CollectIds(preloadedAccount, "id"))
            ' Only parent accounts not already downloaded are requested, so an account that is
            ' both an invoice account and a parent is fetched once.
            Dim accountParentIDs As List(Of String) = CollectIds(preloadedAccount, "ParentAccountID").Where(Function(id) Not knownAccountSet.Contains(id)).ToList()
            ' Merges the parent accounts into the same account table, de-duplicates it, and
            ' downloads the owner resources of all accounts, parents included. Its result is the
            ' Resource table. The main thread does not touch preloadedAccount again until WaitAll
            ' returns.
            Dim taskPreloadedAdditionalAccounts As Task(Of DataTable) = StartLong(Function()
                                                                                      Dim dtAccountParent = DownloadByIds("Account", "id", accountParentIDs, 100)
                                                                                      If dtAccountParent.Rows.Count > 0 Then preloadedAccount.Merge(dtAccountParent, False, MissingSchemaAction.Add)
                                                                                      RemoveDuplicateIds(preloadedAccount)
                                                                                      Return DownloadByIds("Resource", "id", CollectIds(preloadedAccount, "OwnerResourceID"), 100)
                                                                                  End Function)
            ' WaitAll throws an AggregateException if any task faulted, and the Catch below
            ' reports it. The business-division table is waited for here but goes into Settings
            ' later rather than into the DataSet.
            Task.WaitAll(taskPreloadedAdditionalInvoiceFieldValue, taskPreloadedBillingItems, taskPreloadedPaymentTerms, taskPreloadedBusinessDivisions, taskPreloadedAdditionalAccounts)
            Dim PreloadedResources As DataTable = taskPreloadedAdditionalAccounts.Result
            Dim preloadedBillingItems As DataTable = taskPreloadedBillingItems.Result

            dsAutotaskDownload.Tables.Add(taskPreloadedAdditionalInvoiceFieldValue.Result)
            dsAutotaskDownload.Tables.Add(preloadedAccount)
            dsAutotaskDownload.Tables.Add(PreloadedResources)
            dsAutotaskDownload.Tables.Add(taskPreloadedPaymentTerms.Result)
            dsAutotaskDownload.Tables.Add(preloadedBillingItems)
            logStep("Account, BillingItem, Resource, PaymentTerm", {preloadedAccount, preloadedBillingItems, PreloadedResources})
            If StopOnErrors() Then
                Return False
            End If


            'check to see if any billing items were found
            If preloadedBillingItems.Rows.Count <= 0 Then
                ' As with invoices, finding no billing items counts as nothing to import rather
                ' than a failure.
                If blnSilentDownload = False Then
                    MessagePrompt.DoMessage("Could not find any BillingItems that have not been billed between these dates.", MessageBoxIcon.Warning, MessageBoxButtons.OK)
                End If
                Return False
            End If

            RaiseEvent DownloadItemComplete(2)

            'call the preloading functions in parallel but storing the preloaded tables in memory so all the other functions can use them
            'for more efficient downloading
            Dim taskPreloadedInstalledProducts As Task(Of DataTable) = StartLong(Function() DownloadByIds("InstalledProduct", "id", CollectIds(preloadedBillingItems, "InstalledProductID"), 50))
            ' Projects, tickets, installed products and time entries are fetched 50 ids per query;
            ' the cost, contract and service lookups use 100. All thirteen lookups key off the
            ' billing items and run at the same time.
            Dim taskPreloadedProjects As Task(Of DataTable) = StartLong(Function() DownloadByIds("Project", "id", CollectIds(preloadedBillingItems, "ProjectID"), 50))

            Dim taskPreloadedTickets As Task(Of DataTable) = StartLong(Function() DownloadByIds("Ticket", "id", CollectIds(preloadedBillingItems, "TicketID"), 50))
            Dim taskPreloadedTicketCosts As Task(Of DataTable) = StartLong(Function() DownloadByIds("TicketCost", "id", CollectIds(preloadedBillingItems, "TicketCostID"), 100))
            Dim taskPreloadedProjectCosts As Task(Of DataTable) = StartLong(Function() DownloadByIds("ProjectCost", "id", CollectIds(preloadedBillingItems, "ProjectCostID"), 100))
            Dim taskPreloadedContractCosts As Task(Of DataTable) = StartLong(Function() DownloadByIds("ContractCost", "id", CollectIds(preloadedBillingItems, "ContractCostID"), 100))


            Dim taskPreloadedContract As Task(Of DataTable) = StartLong(Function() DownloadByIds("Contract", "id", CollectIds(preloadedBillingItems, "ContractID"), 100))
            ' Contract services are fetched by contract id, so every service of each billed
            ' contract comes back, not only the billed ones.
            Dim taskPreloadedContractService As Task(Of DataTable) = StartLong(Function() DownloadByIds("ContractService", "ContractID", CollectIds(preloadedBillingItems, "ContractID"), 100))
            ' Service units are matched on the contract plus the item's date; see
            ' DownloadContractServiceUnitsForPairs.
            Dim taskPreloadedContractServiceUnits As Task(Of DataTable) = StartLong(Function() DownloadContractServiceUnitsForPairs(ContractServiceUnitPairs(preloadedBillingItems)))
            Dim taskPreloadedService As Task(Of DataTable) = StartLong(Function() DownloadByIds("Service", "id", CollectIds(preloadedBillingItems, "ServiceID"), 100))
            Dim taskPreloadedServiceBundle As Task(Of DataTable) = StartLong(Function() DownloadByIds("ServiceBundle", "id", CollectIds(preloadedBillingItems, "ServiceBundleID"), 100))
            Dim taskPreloadedTimeEntries As Task(Of DataTable) = StartLong(Function() DownloadByIds("TimeEntry", "id", CollectIds(preloadedBillingItems, "TimeEntryID"), 50))
            ' Allocation codes come from the 24-hour cache unless a billing item refers to a code
            ' that is missing from it.
            Dim taskPreloadedAllocationCode As Task(Of DataTable) = StartLong(Function() GetCachedTable("AllocationCode", AddressOf DownloadAllocationCodes, CollectIds(preloadedBillingItems, "AllocationCodeID")))
            Dim taskList As Task(Of DataTable)() = {taskPreloadedInstalledProducts, taskPreloadedProjects, taskPreloadedTickets, taskPreloadedTicketCosts, taskPreloadedProjectCosts, taskPreloadedContractCosts, taskPreloadedContract, taskPreloadedContractService, taskPreloadedContractServiceUnits, taskPreloadedService, taskPreloadedServiceBundle, taskPreloadedTimeEntries, taskPreloadedAllocationCode}
            Task.WaitAll(taskList)

            'A few extra steps to add the preloaded tables created in the initial setup above
            For Each tsk As Task(Of DataTable) In taskList
                If tsk.Result IsNot Nothing Then
                    ' Tables that came back Nothing are skipped, and a name already in the DataSet
                    ' is not added again, since Tables.Add would reject it.
                    If dsAutotaskDownload.Tables.Contains(tsk.Result.TableName) = False Then dsAutotaskDownload.Tables.Add(tsk.Result)
                End If
            Next

            logStep("Ticket, Project, Contract, Cost, Service, TimeEntry, AllocationCode",
                    taskList.Select(Function(tk) tk.Result).ToArray())

            If StopOnErrors() Then
                Return False
            End If


            '--------------------------------------------------------------------
            '-Download Products----------------------------------------------
            RaiseEvent DownloadItemComplete(3)

            ' collate the required product IDs from the various tables
            Dim productIDs = CollectIds(taskPreloadedTicketCosts.Result, "ProductID")
            ' The four lists can repeat an id across tables. DownloadByIds removes those repeats,
            ' so a product used by both a ticket cost and a contract cost is requested once.
            productIDs.AddRange(CollectIds(taskPreloadedProjectCosts.Result, "ProductID"))
            productIDs.AddRange(CollectIds(taskPreloadedInstalledProducts.Result, "ProductID"))
            productIDs.AddRange(CollectIds(taskPreloadedContractCosts.Result, "ProductID"))
            Dim dtProduct As DataTable = DownloadByIds("Product", "id", productIDs, 100)
            dsAutotaskDownload.Tables.Add(dtProduct)
            logStep("Product", {dtProduct})
            If StopOnErrors() Then
                Return False
            End If

            RaiseEvent DownloadItemComplete(4)

            ' Collection ends before grouping and conversion, so problems after this point no
            ' longer stop the download.
            EndErrorCollection()

            If taskPreloadedAllocationCode.Result IsNot Nothing Then
                ' A copy is stored so that renaming it does not rename the AllocationCode table
                ' inside dsAutotaskDownload.
                Settings.AllocationCodes = taskPreloadedAllocationCode.Result.Copy()
                Settings.AllocationCodes.TableName = "AllocationCodes"
            End If
            ' The business-division table is not in the DataSet, so it is renamed in place.
            Settings.BusinessDivisions = taskPreloadedBusinessDivisions.Result
            Settings.BusinessDivisions.TableName = "BusinessDivisions"

            Try
                ' Grouping runs on the finished DataSet before ConvertAutotaskDataset. If it
                ' throws, the user is warned and conversion continues on the data as it was left.
                GroupDownloadedContractItems(dsAutotaskDownload)
                GroupDownloadedLabourItems(dsAutotaskDownload)
            Catch ex As Exception
                MessagePrompt.DoMessage("Error grouping contract and labour items", MessageBoxIcon.Warning, MessageBoxButtons.OK)
            End Try

            ConvertAutotaskDataset(dsAutotaskDownload)
            logStep("Convert", New DataTable() {})

            RaiseEvent DownloadItemComplete(5)

            timeTaken.AppendFormat("Total Download Time= {0:0.00}", totalSw.Elapsed.TotalMinutes)
            Settings.TimeToDownload = timeTaken.ToString()

            ' A failed settings save is only a warning; the download still returns True.
            If Not Settings.SaveSettings() Then
                If blnSilentDownload = False Then
                    MessagePrompt.DoMessage("Error saving settings", MessageBoxIcon.Warning, MessageBoxButtons.OK)
                End If
            End If

            Return True
        Catch ex As AggregateException
            ReportQueryError("Problem downloading from Autotask" & vbNewLine & ex.InnerException.Message, MsgBoxStyle.Critical)
            StopOnErrors()
            Return False
        Finally
            ' Also runs on the early False returns, after StopOnErrors has already ended
            ' collection.
            EndErrorCollection()
        End Try

    End Function

    ''' <summary>
    ''' Returns False when no query errors were collected. Otherwise it ends collection, marks the
    ''' download failed, and shows the first five errors separated by blank lines, plus a count of
    ''' the rest: eight errors show five plus "(and 3 more)". The message appears even in silent
    ''' mode.
    ''' </summary>
    Private Function StopOnErrors() As Boolean
        If Not HasCollectedErrors Then Return False
        Dim errors = EndErrorCollection()
        LastDownloadFailed = True
        MessagePrompt.DoMessage(
            "The download from Autotask did not complete, so nothing has been imported:" & vbNewLine & vbNewLine &
            String.Join(vbNewLine & vbNewLine, errors.Take(5)) &
            If(errors.Count > 5, vbNewLine & vbNewLine & "(and " & (errors.Count - 5) & " more)", ""),
            MessageBoxIcon.Error, MessageBoxButtons.OK)
        Return True
    End Function

    ''' <summary>
    ''' Downloads purchase orders created in the date range with the given status into a new
    ''' dsAutotaskDownload. It then fetches their vendor accounts and line items in parallel, then
    ''' the items' products, then the allocation codes those products use. It follows the invoice
    ''' download's pattern of resetting, connecting and collecting errors, checking them after each
    ''' stage, and returns False on failure or when no purchase orders are found.
    ''' </summary>
    Public Function DownloadFullPurchaseOrders(
            datInvoiceDateFrom As Date,
            datInvoiceDateTo As Date,
            strStatus As PurchaseOrderStatus,
            Optional blnSilent As Boolean = False) As Boolean

        LastDownloadFailed = False

        EnsureThreadPool()
        ClearRowIndexes()
        dsAutotaskDownload = New DataSet
        RaiseEvent DownloadItemComplete(0)
        If ConnectToAT(False, False) = False Then
            LastDownloadFailed = True
            Return False
        End If
        BeginErrorCollection()

        Try

            'Download Purchase Orders
            Dim PurchaseOrders As DataTable = DownloadPurchaseOrders(datInvoiceDateFrom, datInvoiceDateTo, strStatus, blnSilent)
            PurchaseOrders.TableName = "PurchaseOrder"
            dsAutotaskDownload.Tables.Add(PurchaseOrders)
            If StopOnErrors() Then
                Return False
            End If

            RaiseEvent DownloadItemComplete(1)
            ' No purchase orders is not a failure. The message is skipped when
            ' MessagePrompt.SendEmail is set.
            If PurchaseOrders.Rows.Count <= 0 Then
                If MessagePrompt.SendEmail = False Then
                    MessagePrompt.DoMessage("Could not find any purchase orders that have not been sent to Sage and were created between these dates.", MessageBoxIcon.Warning, MessageBoxButtons.OK)
                End If
                Return False
            End If

            'account
            'call the preloading functions in parallel but storing the preloaded tables in memory so all the other functions can use them
            'for more efficient downloading
            Dim taskPreloadedAccount As Task(Of DataTable) = StartLong(Function() DownloadByIds("Account", "id", CollectIds(PurchaseOrders, "VendorID"), 100))
            ' Vendor accounts and order items download at the same time. The account result is
            ' awaited and added first, while the items may still be arriving.
            Dim taskPreloadedPurchaseOrderItems As Task(Of DataTable) = StartLong(Function() DownloadByIds("PurchaseOrderItem", "OrderID", CollectIds(PurchaseOrders, "id"), 100))
            Dim PreloadedAccount As DataTable = taskPreloadedAccount.Result
            dsAutotaskDownload.Tables.Add(PreloadedAccount)
            RaiseEvent DownloadItemComplete(2)
            Dim PreloadedPurchaseOrderItem As DataTable = taskPreloadedPurchaseOrderItems.Result
            dsAutotaskDownload.Tables.Add(PreloadedPurchaseOrderItem)
            If StopOnErrors() Then
                Return False
            End If
            ' Products depend on the item rows, so they are fetched only after both parallel tasks
            ' are done.
            RaiseEvent DownloadItemComplete(3)

            'do after download
            Dim PreloadedProduct As DataTable = DownloadByIds("Product", "id", CollectIds(PreloadedPurchaseOrderItem, "ProductID"), 100)
            dsAutotaskDownload.Tables.Add(PreloadedProduct)
            If StopOnErrors() Then
                Return False
            End If

            RaiseEvent DownloadItemComplete(4)
            ' Allocation codes come from the cache unless a product's cost or product allocation
            ' code is missing from it; both id columns are pooled into one required list.
            Dim PreloadedAllocationCodes As DataTable = GetCachedTable(
                "AllocationCode", AddressOf DownloadAllocationCodes,
                CollectIds(PreloadedProduct, "CostAllocationCodeID", "ProductAllocationCodeID"))
            dsAutotaskDownload.Tables.Add(PreloadedAllocationCodes)
            If StopOnErrors() Then
                Return False
            End If

            RaiseEvent DownloadItemComplete(5)

            Return True
        Catch ex As AggregateException
            ReportQueryError("Problem downloading from Autotask" & vbNewLine & ex.InnerException.Message, MsgBoxStyle.Critical)
            StopOnErrors()
            Return False
        Finally
            EndErrorCollection()
        End Try

    End Function

    ''' <summary>
    ''' Returns the icon for a classification icon id, trying memory first and then the PNG saved on
    ''' disk. Otherwise it queues a background download and returns a placeholder at once. Ids of
    ''' zero or less have no icon. Once AccountIconsUpdated fires, a second call finds the
    ''' downloaded image or the stored placeholder.
    ''' </summary>
    Public Function GetAccountIcon(iconId As Integer) As Image
        If iconId <= 0 Then Return Nothing
        Dim img As Image = Nothing
        If _iconImages.TryGetValue(iconId, img) Then Return img
        img = LoadIconFromDisk(iconId)
        If img IsNot Nothing Then
            _iconImages(iconId) = img
            Return img
        End If
        PrefetchAccountIcons({iconId})
        Return FallbackIcon(iconId)
    End Function

    ''' <summary>
    ''' Returns "" until EnsureIconList has loaded the list, and for unknown ids.
    ''' </summary>
    Public Function GetAccountIconName(iconId As Integer) As String
        Dim info As IconInfo = Nothing
        If _iconInfo.TryGetValue(iconId, info) Then Return info.Name
        Return ""
    End Function
    ''' <summary>
    ''' Queues a download for each icon that is neither held nor already queued, and loads the icon
    ''' list even when nothing new is queued. TryAdd both filters and claims each id, so a
    ''' concurrent call cannot queue it again. Work runs on a pool thread; when a download returns
    ''' nothing, the placeholder is stored in its place. AccountIconsUpdated fires whenever this
    ''' call queued ids, even if loading threw.
    ''' </summary>
    Public Sub PrefetchAccountIcons(iconIds As IEnumerable(Of Integer))
        Dim todo = iconIds.Where(Function(id) id > 0 AndAlso _iconImages.ContainsKey(id) = False AndAlso _iconsLoading.TryAdd(id, True)).ToList()
        If todo.Count = 0 AndAlso _iconListLoaded = True Then Return

        Task.Run(
        Sub()
            Dim any As Boolean = False
            Try
                EnsureIconList()
                For Each id In todo
                    Dim img As Image = DownloadIcon(id)
                    _iconImages(id) = If(img, FallbackIcon(id))
                    any = True
                Next
            Catch
            End Try
            If any OrElse todo.Count > 0 Then RaiseEvent AccountIconsUpdated()
        End Sub)
    End Sub
    ''' <summary>
    ''' Loads the icon list through the 24-hour cache and marks it loaded even when the table is
    ''' empty or has no id column, so an empty list is not requested again. Ids that do not parse as
    ''' Integer are skipped, and missing Name or RelativeUrl columns give empty strings.
    ''' </summary>
    Private Sub EnsureIconList()
        SyncLock _iconListLock
            If _iconListLoaded = True Then Return
            Dim dt = GetCachedTable("ClassificationIcon", AddressOf DownloadClassificationIcons)
            If dt IsNot Nothing AndAlso dt.Columns.Contains("id") Then
                For Each row As DataRow In dt.Rows
                    Dim intId As Integer
                    If Integer.TryParse(row("id").ToString(), intId) Then
                        _iconInfo(intId) = New IconInfo With {
                                .Name = If(dt.Columns.Contains("Name"), row("Name").ToString(), ""),
                                .RelativeUrl = If(dt.Columns.Contains("RelativeUrl"), row("RelativeUrl").ToString(), "")
                            }
                    End If
                Next
            End If
            _iconListLoaded = True
            ' Placeholders built before names were known show only the id number, so they are
            ' discarded and rebuilt with the name's first letter.
            _fallbacks.Clear()
        End SyncLock
    End Sub

    ''' <summary>
    ''' Builds the icon table with a fixed id, Name and RelativeUrl schema, so EnsureIconList always
    ''' sees those columns. When the connection fails it returns the empty table, which
    ''' GetCachedTable does not cache.
    ''' </summary>
    Private Function DownloadClassificationIcons() As DataTable
        Dim dt As New DataTable("ClassificationIcon")
        dt.Columns.Add("id", GetType(Long))
        dt.Columns.Add("Name", GetType(String))
        dt.Columns.Add("RelativeUrl", GetType(String))

        If ConnectToAT(False, False) = False Then Return dt

        ' The id greater than -1 condition matches every icon with a non-negative id.
        Const strQueryXML As String = "<queryxml><entity>ClassificationIcon</entity><query><field>id<expression op=""greaterthan"">-1</expression></field></query></queryxml>"

        Dim foundEntities = QueryEntitiesQuiet(strQueryXML)

        For Each e In foundEntities

            ' Results that are not ClassificationIcon objects are skipped; null names and URLs
            ' become empty strings.
            Dim cl = TryCast(e, atws16.ClassificationIcon)

            If cl Is Nothing Then Continue For

            dt.Rows.Add(cl.id, If(cl.Name, "").ToString(), If(cl.RelativeUrl, "").ToString())
        Next

        Return dt
    End Function

    ''' <summary>
    ''' Path of the cached PNG for an icon, in an icons folder inside the per-user cache folder,
    ''' which is created if absent.
    ''' </summary>
    Private Function IconFile(iconId As Integer) As String
        Dim folder As String = Path.Combine(CacheFolderPublic(), "icons")
        Directory.CreateDirectory(folder)
        Return Path.Combine(folder, iconId & ".png")
    End Function

    Private Function CacheFolderPublic() As String
        Return CacheFolder()
    End Function

    ''' <summary>
    ''' Reads the saved PNG and returns a copy, so the file stream and the decoded image can be
    ''' closed at once instead of staying open for the bitmap's life. A missing or unreadable file
    ''' gives Nothing.
    ''' </summary>
    Private Function LoadIconFromDisk(iconId As Integer) As Image
        Try
            Dim iconPath As String = IconFile(iconId)
            If Not File.Exists(iconPath) Then Return Nothing
            Using fs As New FileStream(iconPath, FileMode.Open, FileAccess.Read)
                Using original As Image = Image.FromStream(fs)
                    Return New Bitmap(original)
                End Using
            End Using
        Catch
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Downloads an icon from its RelativeUrl, trying anonymously first and then with the API
    ''' credentials. The first attempt that downloads, decodes and saves the image returns a
    ''' 16-pixel copy, which is also written as PNG for LoadIconFromDisk. It returns Nothing when
    ''' there is no URL, no base address, or both attempts fail.
    ''' </summary>
    Private Function DownloadIcon(iconId As Integer) As Image
        Dim info As IconInfo = Nothing
        If Not _iconInfo.TryGetValue(iconId, info) OrElse String.IsNullOrWhiteSpace(info.RelativeUrl) Then Return Nothing
        Dim url As String = info.RelativeUrl.Trim()
        ' Anything not starting with http, in any case, is treated as relative to AutotaskWebUrl.
        ' Slashes are trimmed from both sides so that exactly one joins them.
        If Not url.StartsWith("http", StringComparison.OrdinalIgnoreCase) Then
            If String.IsNullOrWhiteSpace(AutotaskWebUrl) Then Return Nothing
            url = AutotaskWebUrl.TrimEnd("/"c) & "/" & url.TrimStart("/"c)
        End If
        ' try anonymous first, then with API-User Credentials for endpoints that require auth
        For Each useAuth As Boolean In {False, True}
            Try
                Using client = modHttp.CreateWebClient()
                    If useAuth Then client.Credentials = ApiCredentials
                    Dim data() As Byte = client.DownloadData(url)
                    Using ms As New MemoryStream(data)
                        Using original As Image = Image.FromStream(ms)
                            Dim resized As Bitmap = ResizeIcon(original)
                            resized.Save(IconFile(iconId), ImageFormat.Png)
                            Return resized
                        End Using
                    End Using
                End Using
            Catch
            End Try
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Draws src into a transparent 16-pixel square, scaled to fit while keeping its aspect ratio,
    ''' and centred. Example: a 32 by 16 image scales by 0.5 to 16 by 8 and is drawn 4 pixels from
    ''' the top. Smaller images are scaled up, so 8 by 8 becomes 16 by 16.
    ''' </summary>
    Private Shared Function ResizeIcon(src As Image) As Bitmap
        Dim bmp As New Bitmap(IconSize, IconSize)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
            g.Clear(Color.Transparent)
            Dim s As Double = Math.Min(16 / src.Width, 16 / src.Height)
            Dim w As Integer = CInt(src.Width * s)
            Dim h As Integer = CInt(src.Height * s)
            g.DrawImage(src, (IconSize - w) \ 2, (IconSize - h) \ 2, w, h)
        End Using
        Return bmp
    End Function
    ''' <summary>
    ''' Returns the placeholder for an icon id, built once per id and kept in _fallbacks. Ids with a
    ''' bundled image get that image resized; every other id gets a badge showing the icon's name
    ''' letter or its number. Under concurrent first calls GetOrAdd may build the image more than
    ''' once, but it keeps only one.
    ''' </summary>
    Private Function FallbackIcon(iconId As Integer) As Image
        Return _fallbacks.GetOrAdd(iconId,
            Function(id As Integer)
                Dim img As Image = Nothing
                Select Case id
                    Case 1
                        img = My.Resources.redcircle
                    Case 2
                        img = My.Resources.bluecircle
                    Case 3
                        img = My.Resources.goldcircle
                    Case 5
                        img = My.Resources.blockhour
                    Case 7
                        img = My.Resources.target
                    Case 9
                        img = My.Resources.cancelled
                    Case 10
                        img = My.Resources.delinquent
                    Case 12
                        img = My.Resources.tm
                    Case 13
                        img = My.Resources.residential
                    Case 14
                        img = My.Resources.jeopardy
                End Select
                If img IsNot Nothing Then Return ResizeIcon(img)
                Return BadgeIcon(id, GetAccountIconName(id))
            End Function)
    End Function

    ''' <summary>
    ''' Draws a filled circle whose colour is picked from the eight-entry palette by the id modulo
    ''' 8, with white centred text. The text is the upper-cased first letter of name or, failing
    ''' that, the first two digits of the id, drawn in a smaller font when two characters are shown.
    ''' Example: id 123 with no name gives "12" on palette index 3; id 9 named "alpha" gives "A" on
    ''' index 1.
    ''' </summary>
    Private Shared Function BadgeIcon(id As Integer, name As String) As Image
        Dim palette() As Color = {ColorTranslator.FromHtml("#0078D4"), ColorTranslator.FromHtml("#107C10"),
                                  ColorTranslator.FromHtml("#CA5010"), ColorTranslator.FromHtml("#8764B8"),
                                  ColorTranslator.FromHtml("#0099BC"), ColorTranslator.FromHtml("#C42B1C"),
                                  ColorTranslator.FromHtml("#808000"), ColorTranslator.FromHtml("#E3008C")}
        Dim bmp As New Bitmap(IconSize, IconSize)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
            Using brush As New SolidBrush(palette(Math.Abs(id) Mod palette.Length))
                g.FillEllipse(brush, 0, 0, 15, 15)
            End Using
            Dim txt As String = If(String.IsNullOrWhiteSpace(name), id.ToString(), name.Trim().Substring(0, 1).ToUpper())
            If txt.Length > 2 Then txt = txt.Substring(0, 2)
            Using font As New Font("Segoe UI", If(txt.Length > 1, 5.5F, 7.0F), FontStyle.Bold, GraphicsUnit.Point)
                Using sf As New StringFormat() With {
                          .Alignment = StringAlignment.Center,
                          .LineAlignment = StringAlignment.Center
                      }
                    g.DrawString(txt, font, Brushes.White, New RectangleF(0, 0.5F, 16, 16), sf)
                End Using
            End Using
        End Using
        Return bmp
    End Function

    ''' <summary>
    ''' The id-list downloads return the entity's blank table for a Nothing array; otherwise they go
    ''' through DownloadByIds, which trims, de-duplicates and chunks the ids.
    ''' </summary>
    Public Function DownloadContractServices(strContractIDs() As String) As DataTable
        If IsNothing(strContractIDs) Then Return ReturnEmptyTable("ContractService")
        Return DownloadByIds("ContractService", "ContractID", strContractIDs, 100)
    End Function

    ''' <summary>
    ''' Pairs ids with start dates by position, so the dates array must be at least as long as the
    ''' ids array. Entries with a blank id or a date IsDate rejects are dropped.
    ''' </summary>
    Public Function DownloadContractServiceUnits(strContractServiceUnitIDs() As String, strContractServiceUnitStartDates() As String) As DataTable
        If IsNothing(strContractServiceUnitIDs) Then Return ReturnEmptyTable("ContractServiceUnit")

        Dim pairs As New List(Of KeyValuePair(Of String, Date))
        For i As Integer = 0 To strContractServiceUnitIDs.Length - 1
            If Not String.IsNullOrWhiteSpace(strContractServiceUnitIDs(i)) AndAlso IsDate(strContractServiceUnitStartDates(i)) Then
                pairs.Add(New KeyValuePair(Of String, Date)(strContractServiceUnitIDs(i), CDate(strContractServiceUnitStartDates(i))))
            End If
        Next
        Return DownloadContractServiceUnitsForPairs(pairs)
    End Function

    Public Function DownloadContracts(strContractIDs() As String) As DataTable
        If IsNothing(strContractIDs) Then Return ReturnEmptyTable("Contract")
        Return DownloadByIds("Contract", "id", strContractIDs, 100)

    End Function

    ''' <summary>
    ''' Fetches billing items by item date, both ends inclusive and sent as yyyy-MM-dd. It excludes
    ''' voided items and, unless DownloadMarkedInvoices is set, items that already have a
    ''' WebServiceDate. Unlike the invoice-based path, which drops only exact zeros, the skip option
    ''' here keeps only amounts above zero, so negative items are dropped too.
    ''' </summary>
    Public Function DownloadBillingItems(datDateFrom As Date, datDateTo As Date, blnSkipZeroValueItems As Boolean) As DataTable
        Dim dtBillingItems As New DataTable
        Dim strQueryXML As String
        Dim strDateFormatting As String
        Dim strDisplayDateFormatting As String

        If Settings.UseAmericianDates Then
            strDisplayDateFormatting = "MM/dd/yyyy"
        Else
            strDisplayDateFormatting = "dd/MM/yyyy"
        End If

        strDateFormatting = "yyyy-MM-dd"
        'Date From

        strQueryXML = "<condition>"
        strQueryXML &= "<field>ItemDate<expression op=""GreaterThanorEquals"">" & Format(datDateFrom, strDateFormatting) & "</expression></field>"
        strQueryXML &= "</condition>"

        'Date To
        strQueryXML &= "<condition>"
        strQueryXML &= "<field>ItemDate<expression op=""LessThanOrEquals"">" & Format(datDateTo, strDateFormatting) & "</expression></field>"
        strQueryXML &= "</condition>"

        'Voided
        strQueryXML &= "<condition>"
        ' False concatenated into the string is sent as the text False.
        strQueryXML &= "<field>IsVoided<expression op=""Equals"">" & False & "</expression></field>"
        strQueryXML &= "</condition>"

        If blnSkipZeroValueItems Then
            strQueryXML &= "<condition>"
            strQueryXML &= "<field>TotalAmount<expression op=""GreaterThan"">" & 0 & "</expression></field>"
            strQueryXML &= "</condition>"
        End If

        If Settings.DownloadMarkedInvoices = False Then
            'Only download unposted billing items
            strQueryXML &= "<condition>"
            strQueryXML &= "<field>WebServiceDate<expression op=""IsNull""></expression></field>"
            strQueryXML &= "<field>IsVoided<expression op=""Equals"">" & False & "</expression></field>"
            strQueryXML &= "</condition>"
        End If

        dtBillingItems = ReturnXMLQuery(strQueryXML, "BillingItem", blnSilent)
        dtBillingItems.TableName = "BillingItem"

        Return dtBillingItems
    End Function

    ''' <summary>
    ''' A subdivision of "0", the default, applies no subdivision filter.
    ''' </summary>
    Public Function DownloadBillingItems(strInvoiceIDs() As String, blnSkipZeroValueItems As Boolean, Optional strBusinessDivisionSubdivisionID As String = "0") As DataTable
        If IsNothing(strInvoiceIDs) Then Return ReturnEmptyTable("BillingItem")
        Return DownloadBillingItemsForInvoices(strInvoiceIDs, blnSkipZeroValueItems, strBusinessDivisionSubdivisionID)

    End Function

    Public Function DownloadPurchaseOrderItems(strPurchaseOrderIDs() As String) As DataTable
        If IsNothing(strPurchaseOrderIDs) Then Return ReturnEmptyTable("PurchaseOrderItem")
        Return DownloadByIds("PurchaseOrderItem", "OrderID", strPurchaseOrderIDs, 100)
    End Function

    Public Function DownloadTicketCosts(strTicketCostIDs() As String) As DataTable
        If IsNothing(strTicketCostIDs) Then Return ReturnEmptyTable("TicketCost")
        Return DownloadByIds("TicketCost", "id", strTicketCostIDs, 100)
    End Function

    Public Function DownloadProjectCosts(strProjectCostIDs() As String) As DataTable
        If IsNothing(strProjectCostIDs) Then Return ReturnEmptyTable("ProjectCost")
        Return DownloadByIds("ProjectCost", "id", strProjectCostIDs, 100)
    End Function

    Public Function DownloadInstalledProducts(strInstalledProductIDs() As String) As DataTable
        If IsNothing(strInstalledProductIDs) Then Return ReturnEmptyTable("InstalledProduct")
        Return DownloadByIds("InstalledProduct", "id", strInstalledProductIDs, 50)
    End Function

    Public Function DownloadProjects(strProjectIDs() As String) As DataTable
        If IsNothing(strProjectIDs) Then Return ReturnEmptyTable("Project")
        Return DownloadByIds("Project", "id", strProjectIDs, 50)
    End Function

    Public Function DownloadTickets(strTicketIDs() As String) As DataTable
        If IsNothing(strTicketIDs) Then Return ReturnEmptyTable("Ticket")
        Return DownloadByIds("Ticket", "id", strTicketIDs, 50)
    End Function

    Public Function DownloadTimeEntrys(strTimeEntryIDs() As String) As DataTable
        If IsNothing(strTimeEntryIDs) Then Return ReturnEmptyTable("TimeEntry")
        Return DownloadByIds("TimeEntry", "id", strTimeEntryIDs, 50)
    End Function

    ''' <summary>
    ''' Downloads the whole Resource entity; the empty condition string adds no field restriction.
    ''' </summary>
    Public Function DownloadResources() As DataTable
        'Download resources
        Dim dtResources As New DataTable
        Dim strQueryXML As String

        strQueryXML = ""

        dtResources = ReturnXMLQuery(strQueryXML, "Resource", blnSilent)

        Return dtResources
    End Function

    ''' <summary>
    ''' Whole BusinessDivision entity, with no condition; GetBusinessDivisions reads it through the
    ''' cache.
    ''' </summary>
    Public Function DownloadBusinessDivision() As DataTable

        Dim dtDivision As New DataTable
        Dim strQueryXML As String

        strQueryXML = ""

        dtDivision = ReturnXMLQuery(strQueryXML, "BusinessDivision", blnSilent)

        Return dtDivision
    End Function

    ''' <summary>
    ''' Builds the division-subdivision picklist. It starts with a "none" row with id 0, then adds
    ''' one row per active BusinessDivisionSubdivision link whose division and subdivision both
    ''' exist, labelled "Division --&gt; Subdivision". The three source tables come through the
    ''' 24-hour cache. The row id is the link's id, which DownloadBillingItemsForInvoices uses as
    ''' its BusinessDivisionSubdivisionID filter. Without the link table or its Active column, only
    ''' the "none" row is returned.
    ''' </summary>
    Public Function GetBusinessDivisions() As DataTable
        'We have to join the BusinessDivisionSubdivision table to the BusinessDivision AND Business Subdivision Tables

        'First get the Business Division table
        'from that table we also need the Business Subdivision table

        'Get the BusinessDivision table
        Dim dtFinalTable As New DataTable
        Dim dtBusDiv As DataTable = GetCachedTable("BusinessDivision", AddressOf DownloadBusinessDivision)
        Dim dtBusDivSub As DataTable = GetCachedTable("BusinessDivisionSubdivision", AddressOf DownloadBusinessDivisionSubdivision)

        Dim dtBusSub As DataTable = GetCachedTable("BusinessSubdivision", AddressOf DownloadBusinessSubDivision)

        dtFinalTable.Columns.Add("id")
        dtFinalTable.Columns.Add("Division")
        dtFinalTable.Columns.Add("Subdivision")
        dtFinalTable.Columns.Add("DivisionSubdivision")
        Dim drNewRow As DataRow = dtFinalTable.NewRow
        drNewRow("id") = 0
        drNewRow("Division") = "none"
        drNewRow("Subdivision") = "none"
        drNewRow("DivisionSubdivision") = "none"
        dtFinalTable.Rows.Add(drNewRow)
        'now we have the business divisions and subdivisions cobined.
        'Loop thru them and build the final table with the combo
        If dtBusDivSub Is Nothing OrElse dtBusDivSub.Columns.Contains("Active") = False Then Return dtFinalTable
        For Each drDivSubID As DataRow In dtBusDivSub.Rows
            If drDivSubID("Active") = True Then

                ' The link's ids go straight into numeric Select filters. A link whose division or
                ' subdivision is absent is skipped rather than added half-named.
                Dim drFoundDiv() As DataRow = dtBusDiv.Select("id=" & drDivSubID("BusinessDivisionID"))
                Dim drFoundSub() As DataRow = dtBusSub.Select("id=" & drDivSubID("BusinessSubdivisionID"))
                If drFoundDiv.Length = 0 OrElse drFoundSub.Length = 0 Then
                    Continue For
                End If
                drNewRow = dtFinalTable.NewRow
                drNewRow("id") = drDivSubID("id")
                drNewRow("Division") = drFoundDiv(0)("Name").ToString
                drNewRow("Subdivision") = drFoundSub(0)("Name").ToString
                drNewRow("DivisionSubdivision") = drNewRow("Division") & " --> " & drNewRow("Subdivision")
                dtFinalTable.Rows.Add(drNewRow)

            End If
        Next

        Return dtFinalTable
    End Function

    ''' <summary>
    ''' Whole BusinessSubdivision entity, with no condition.
    ''' </summary>
    Public Function DownloadBusinessSubDivision() As DataTable

        Dim dtDivision As New DataTable
        Dim strQueryXML As String

        strQueryXML = ""

        dtDivision = ReturnXMLQuery(strQueryXML, "BusinessSubdivision", blnSilent)

        Return dtDivision
    End Function

    ''' <summary>
    ''' Whole BusinessDivisionSubdivision link entity, with no condition; GetBusinessDivisions joins
    ''' it to both name tables.
    ''' </summary>
    Public Function DownloadBusinessDivisionSubdivision() As DataTable

        Dim dtDivision As New DataTable
        Dim strQueryXML As String

        strQueryXML = ""

        dtDivision = ReturnXMLQuery(strQueryXML, "BusinessDivisionSubdivision", blnSilent)

        Return dtDivision
    End Function

    ''' <summary>
    ''' Looks up the Resource whose UserName equals the part of strUsername before the "@", trimmed
    ''' and lower-cased, so "name@domain" becomes "name". It returns True only when the first
    ''' match's UserType equals the picklist value labelled "API User (System)"; no matching
    ''' resource returns False.
    ''' </summary>
    Public Function CheckUserIsAPIUser(strUsername As String) As Boolean
        'Download resources
        Dim dtResources As New DataTable
        Dim strQueryXML As String

        strQueryXML = ""
        'We have to search for the user name alone, so strip out the gumpf. We have user@domain.com, we want user
        strUsername = Mid(strUsername, 1, InStr(strUsername, "@") - 1).Trim.ToLower()
        'And we need to also match it against the test for AD domain login
        strQueryXML = "<condition>"
        strQueryXML &= "<field>UserName<expression op=""Equals"">" & System.Security.SecurityElement.Escape(strUsername) & "</expression></field>"
        strQueryXML &= "</condition>"

        dtResources = ReturnXMLQuery(strQueryXML, "Resource", blnSilent)

        'Check to see if user is actually an API user
        Dim intAPIType As Integer = 0
        ' The API user type is found by its picklist label rather than a fixed number.
        intAPIType = GetPicklistValue("API User (System)", "UserType", "Resource")
        If dtResources.Rows.Count > 0 AndAlso dtResources.Rows(0).Item("UserType") = intAPIType Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Whole PaymentTerm entity; the invoice download reads it through the cache, keyed by the
    ''' invoices' PaymentTerm ids.
    ''' </summary>
    Public Function DownloadPaymentTerms() As DataTable
        'Download payment terms
        Dim dtTerms As New DataTable
        Dim strQueryXML As String

        strQueryXML = ""

        dtTerms = ReturnXMLQuery(strQueryXML, "PaymentTerm", blnSilent)

        Return dtTerms

    End Function

    ''' <summary>
    ''' Whole Product entity, with no condition; the full downloads fetch only the products they
    ''' need through DownloadByIds instead.
    ''' </summary>
    Public Function DownloadProducts() As DataTable
        'Download products
        Dim dtProducts As New DataTable
        Dim strQueryXML As String

        strQueryXML = ""

        dtProducts = ReturnXMLQuery(strQueryXML, "Product", blnSilent)

        Return dtProducts

    End Function

    ''' <summary>
    ''' Whole Service entity, with no condition.
    ''' </summary>
    Public Function DownloadServices() As DataTable
        'Download services
        Dim dt As New DataTable
        Dim strQueryXML As String

        strQueryXML = ""

        dt = ReturnXMLQuery(strQueryXML, "Service", blnSilent)

        Return dt

    End Function

    ''' <summary>
    ''' Whole ServiceBundle entity, with no condition.
    ''' </summary>
    Public Function DownloadServiceBundles() As DataTable
        'Download service bundles
        Dim dt As New DataTable
        Dim strQueryXML As String

        strQueryXML = ""

        dt = ReturnXMLQuery(strQueryXML, "ServiceBundle", blnSilent)

        Return dt

    End Function
    ''' <summary>
    ''' Whole Contract entity, with no condition; the overload taking ids fetches only the listed
    ''' contracts.
    ''' </summary>
    Public Function DownloadContracts() As DataTable
        'Download contracts
        Dim dt As New DataTable
        Dim strQueryXML As String

        strQueryXML = ""

        dt = ReturnXMLQuery(strQueryXML, "Contract", blnSilent)

        Return dt

    End Function


    ''' <summary>
    ''' Fetches invoices dated within the range, both ends inclusive as yyyy-MM-dd. Voided invoices
    ''' are excluded, and so are those already marked with a WebServiceDate unless
    ''' DownloadMarkedInvoices is set.
    ''' </summary>
    Public Function DownloadInvoices(datDateFrom As Date, datDateTo As Date, strInvoiceID As String) As DataTable
        'Download invoices
        Dim dtInvoices As New DataTable
        Dim strQueryXML As String
        Dim strDateFormatting As String
        Dim strDisplayDateFormatting As String

        If Settings.UseAmericianDates Then
            strDisplayDateFormatting = "MM/dd/yyyy"
        Else
            strDisplayDateFormatting = "dd/MM/yyyy"
        End If

        strDateFormatting = "yyyy-MM-dd"
        'Date From

        strQueryXML = "<condition>"
        strQueryXML &= "<field>InvoiceDateTime<expression op=""GreaterThanorEquals"">" & Format(datDateFrom, strDateFormatting) & "</expression></field>"
        strQueryXML &= "</condition>"

        'Date To
        strQueryXML &= "<condition>"
        strQueryXML &= "<field>InvoiceDateTime<expression op=""LessThanOrEquals"">" & Format(datDateTo, strDateFormatting) & "</expression></field>"
        strQueryXML &= "</condition>"

        'Invoice ID
        If strInvoiceID.Length > 2 Then
            ' The invoice id is added, XML-escaped, only when it is longer than two characters, so
            ' an empty or short id leaves the date range as the only selection.
            strQueryXML &= "<condition>"
            strQueryXML &= "<field>id<expression op=""Equals"">" & System.Security.SecurityElement.Escape(strInvoiceID) & "</expression></field>"
            strQueryXML &= "</condition>"
        End If

        'Exclude Vocid Invoices
        strQueryXML &= "<condition>"
        strQueryXML &= "<field>IsVoided<expression op=""Equals"">" & False & "</expression></field>"
        strQueryXML &= "</condition>"

        If Settings.DownloadMarkedInvoices = False Then
            'Only download unposted invoices
            strQueryXML &= "<condition>"
            strQueryXML &= "<field>WebServiceDate<expression op=""IsNull""></expression></field>"
            strQueryXML &= "</condition>"
        End If

        dtInvoices = ReturnXMLQuery(strQueryXML, "Invoice", blnSilent)

        Return dtInvoices

    End Function

    ''' <summary>
    ''' Fetches purchase orders by creation date. The upper bound is the day after datDateTo, so
    ''' orders created at any time on the last day are included. AllStatus sends "Status not equal
    ''' to 5", the CancelledStatus value; any other choice sends its own number with Equals.
    ''' blnExcludeExternalPOs keeps only orders with no ExternalPONumber.
    ''' </summary>
    Public Function DownloadPurchaseOrders(
                datDateFrom As Date,
                datDateTo As Date,
                strStatus As PurchaseOrderStatus,
                Optional blnExcludeExternalPOs As Boolean = False) As DataTable
        'Download PurchaseOrders
        Dim dtPurchaseOrders As New DataTable
        Dim strQueryXML As String
        Dim strDateFormatting As String
        Dim strDisplayDateFormatting As String

        If Settings.UseAmericianDates Then
            strDisplayDateFormatting = "MM/dd/yyyy"
        Else
            strDisplayDateFormatting = "dd/MM/yyyy"
        End If

        strDateFormatting = "yyyy-MM-dd"
        'Date From

        strQueryXML = "<condition>"
        strQueryXML &= "<field>CreateDateTime<expression op=""GreaterThanorEquals"">" &
                    Format(datDateFrom, strDateFormatting) &
                    "</expression></field>"
        strQueryXML &= "</condition>"

        'Date To
        strQueryXML &= "<condition>"
        strQueryXML &= "<field>CreateDateTime<expression op=""LessThanOrEquals"">" &
                    Format(datDateTo.AddDays(1), strDateFormatting) &
                    "</expression></field>"
        strQueryXML &= "</condition>"

        'Selected Status
        If strStatus = PurchaseOrderStatus.AllStatus Then
            strQueryXML &= "<condition>"
            strQueryXML &= "<field>Status<expression op=""NotEqual"">" & CStr(5) & "</expression></field>"
            strQueryXML &= "</condition>"
        Else
            strQueryXML &= "<condition>"
            strQueryXML &= "<field>Status<expression op=""Equals"">" & strStatus & "</expression></field>"
            strQueryXML &= "</condition>"
        End If

        If blnExcludeExternalPOs Then
            strQueryXML &= "<condition>"
            strQueryXML &= "<field>ExternalPONumber<expression op=""IsNull""></expression></field>"
            strQueryXML &= "</condition>"
        End If

        dtPurchaseOrders = ReturnXMLQuery(strQueryXML, "PurchaseOrder", blnSilent)

        Return dtPurchaseOrders

    End Function

    ''' <summary>
    ''' Fetches every account of one AccountType, sent as the enum's number; the default is Customer
    ''' (1).
    ''' </summary>
    Public Function DownloadAccounts(
                Optional TypeOfAccounts As AccountTypes = AccountTypes.Customer
                ) As DataTable
        'Download accounts
        Dim dtAccounts As New DataTable
        Dim strQueryXML As String

        strQueryXML = ""
        strQueryXML = "<condition>"
        strQueryXML &= "<field>AccountType<expression op=""equals"">" & TypeOfAccounts & "</expression></field>"
        strQueryXML &= "</condition>"

        dtAccounts = ReturnXMLQuery(strQueryXML, "Account", blnSilent)

        Return dtAccounts

    End Function

    ''' <summary>
    ''' Removes repeats while keeping first-seen order. Nothing and "" count as the same value, and
    ''' a Nothing array is returned as is.
    ''' </summary>
    Public Function RemoveDuplicatesFromArray(strArray() As String) As String()
        If IsNothing(strArray) Then Return strArray

        ' Preserve first-seen order while dropping duplicates
        Dim seen As New HashSet(Of String)
        Dim result As New List(Of String)
        For Each s In strArray
            If seen.Add(If(s, "")) Then result.Add(s)
        Next
        Return result.ToArray()
    End Function

    ''' <summary>
    ''' Account overload for id lists, 100 ids per query.
    ''' </summary>
    Public Function DownloadAccounts(strAccountIDs() As String) As DataTable
        'Download accounts
        If IsNothing(strAccountIDs) Then Return ReturnEmptyTable("Account")
        Return DownloadByIds("Account", "id", strAccountIDs, 100)
    End Function

    Public Function DownloadAdditionalInvoiceFieldValue(strBatchIDs() As String) As DataTable
        If IsNothing(strBatchIDs) Then Return ReturnEmptyTable("AdditionalInvoiceFieldValue")
        Return DownloadByIds("AdditionalInvoiceFieldValue", "invoicebatchid", strBatchIDs, 100)
    End Function

    ''' <summary>
    ''' Fetches a single account by its XML-escaped id, in one unchunked query.
    ''' </summary>
    Public Function DownloadAccount(strAccountID As String) As DataTable
        'Download account
        Dim dtAccount As New DataTable
        Dim strQueryXML As String

        strQueryXML = "<condition>"
        strQueryXML &= "<field>id<expression op=""equals"">" & System.Security.SecurityElement.Escape(strAccountID) & "</expression></field>"
        strQueryXML &= "</condition>"

        dtAccount = ReturnXMLQuery(strQueryXML, "Account", blnSilent)

        Return dtAccount

    End Function

    ''' <summary>
    ''' Downloads every allocation code and passes each non-empty GeneralLedgerCode through
    ''' GetPicklistLabel; only numeric labels are written back, as integers. A lookup that throws or
    ''' returns a non-numeric label leaves the stored value. The table is also cached here, on the
    ''' same has-rows and no-errors condition GetCachedTable uses.
    ''' </summary>
    Public Function DownloadAllocationCodes() As DataTable
        'Download allocation codes
        Dim dtAllocationCodes As New DataTable
        Dim strQueryXML As String

        strQueryXML = ""

        dtAllocationCodes = ReturnXMLQuery(strQueryXML, "AllocationCode", blnSilent)

        'Add in the code so we invo throwing up errors if a General Led Id is deleted
        Dim aqcRows() As DataRow = dtAllocationCodes.Select("GeneralLedgerCode IS NOT NULL ")
        For Each aqcRow As DataRow In aqcRows
            If aqcRow("GeneralLedgerCode").ToString <> "" Then
                'Two accounts based on the same template can differ here:
                'for one, GeneralLedgerCode is set to "<integer value="10"></integer>"
                'while for the other, GeneralLedgerCode = "<picklist ref="635" label=""></picklist>"
                Dim strCode As String = Nothing

                Try
                    strCode = GetPicklistLabel(aqcRow("GeneralLedgerCode").ToString, "GeneralLedgerCode", "AllocationCode").ToString
                Catch ex As Exception

                End Try

                If IsNumeric(strCode) Then
                    aqcRow("GeneralLedgerCode") = CInt(strCode)
                End If
            End If
        Next

        If dtAllocationCodes IsNot Nothing AndAlso dtAllocationCodes.Rows.Count > 0 AndAlso Not HasCollectedErrors Then SaveCachedTable("AllocationCode", dtAllocationCodes)

        Return dtAllocationCodes

    End Function

    ''' <summary>
    ''' Sums TotalAmount over the billing items that carry each non-voided invoice's id, and warns,
    ''' naming the invoice, when the sum differs from its total. It returns False if any invoice
    ''' differs. Blank or non-numeric invoice totals are first set to 0.
    ''' </summary>
    Private Function CheckInvoiceTotals() As Boolean
        'checks to see that the billing item amounts add up to the invoice total. If not then it displays a warning at this stage with invoice ID.
        'Most common cause is one or more billing items have not been downloaded

        Dim blnOkay As Boolean = True
        Dim dblInvoiceTotal As Double

        For Each drInvoice As DataRow In dsAutotaskDownload.Tables("Invoice").Rows
            If drInvoice("IsVoided") = False Then
                dblInvoiceTotal = 0.0

                For Each dataBillingItem As DataRow In dsAutotaskDownload.Tables("BillingItem").Rows
                    If drInvoice("id").ToString = dataBillingItem("InvoiceID").ToString Then
                        dblInvoiceTotal = dblInvoiceTotal + dataBillingItem("TotalAmount")
                        Debug.Print(dataBillingItem("id").ToString & " total=" & dataBillingItem("TotalAmount") & " invoiceid=" & dataBillingItem("InvoiceID"))
                    End If
                Next

                If drInvoice("InvoiceTotal").ToString.Trim = "" Or IsNumeric(drInvoice("InvoiceTotal")) = False Then
                    drInvoice("InvoiceTotal") = 0
                End If

                ' The sum and the stored total are compared as text; a match only prints a debug
                ' line.
                If dblInvoiceTotal.ToString = drInvoice("InvoiceTotal").ToString Then
                    Debug.Print("Invoice ID: " & drInvoice("id") & " Totals Match " & vbTab & drInvoice("InvoiceTotal").ToString & vbTab & dblInvoiceTotal.ToString)
                ElseIf IsNumeric(drInvoice("InvoiceTotal")) Then
                    'Invoice Total Should Match
                    MessagePrompt.DoMessage("We found an invoice where the billing items don't seem to add up to the invoice total.  We reccommend checking the following invoice and making sure the invoice is correct, any problems please call BelbeTra for support" & vbCrLf _
                     & "Invoice ID: " & drInvoice("id").ToString & vbCrLf & "Account ID: " & drInvoice("AccountID").ToString & vbCrLf _
                     & "Invoice Number: " & drInvoice("InvoiceNumber").ToString & vbCrLf _
                     & "Invoice Total: " & drInvoice("InvoiceTotal").ToString & vbCrLf _
                     & "Billing Items Total: " & dblInvoiceTotal.ToString, MessageBoxIcon.Warning, MessageBoxButtons.OK)
                    blnOkay = False
                End If
            End If
        Next

        Return blnOkay
    End Function

End Class
