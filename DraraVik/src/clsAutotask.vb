' Pulls records, field metadata and picklists from the remote SOAP service into DataTables, and
' writes invoice numbers, external PO numbers and account numbers back. ConnectToAT builds one
' master proxy under a lock and bumps a generation counter whenever that proxy is replaced.
' GetClient gives each thread its own proxy copied from the master, and rebuilds it when the
' generation moves. Calls routed through Throttled share one process-wide semaphore with three
' slots. Field metadata is cached per entity name until the next fresh connection.
' ReportQueryError either shows a message at once or, between BeginErrorCollection and
' EndErrorCollection, gathers unique messages for one grouped display.
Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

Public Class clsAutotask

    ''' <summary>
    ''' Master proxy built by ConnectToATCore. The listing and write-back methods call it directly,
    ''' outside the throttle. GetClient copies its URL, credentials, integration header and timeout
    ''' into per-thread proxies.
    ''' </summary>
    Dim myATWS As atws16.ATWS
    Dim cred As System.Net.NetworkCredential
    ''' <summary>
    ''' Set from the outcome at the end of ConnectToATCore's main path. DisconnectFromAT clears it
    ''' so that the next ConnectToAT rebuilds everything.
    ''' </summary>
    Dim blnConnected As Boolean = False

    ' Maximum number of concurrent API calls
    Public Const MaxParallelRequests As Integer = 3

    ' Semaphore that limits total concurrent HTTP requests across all threads.
    Private Shared ReadOnly _requestThrottle As New SemaphoreSlim(MaxParallelRequests, MaxParallelRequests)

    ' Thread-safe connection management.
    ' Use Property so module code can set/read the value normally.
    Public Property AutotaskWebUrl As String = ""

    ' Each thread needs its own proxy object because the SOAP proxy
    ' is not thread safe.
    Private Class ThreadClient
        ''' <summary>
        ''' Holds the value of _connectionGeneration when Client was built; a mismatch tells
        ''' GetClient that the proxy belongs to an older connection.
        ''' </summary>
        Public Generation As Integer
        Public Client As atws16.ATWS
    End Class

    ''' <summary>
    ''' ConnectToAT holds this lock for the whole connect, and GetClient holds it while copying from
    ''' myATWS, so a copy never mixes settings from two connections.
    ''' </summary>
    Private ReadOnly _connectLock As New Object()
    ''' <summary>
    ''' Bumped only when a successful connect replaced myATWS with a new object; GetClient reads it
    ''' with Volatile.Read.
    ''' </summary>
    Private _connectionGeneration As Integer = 0

    ''' <summary>
    ''' Holds one ThreadClient per thread, so each per-thread SOAP proxy is only ever used by the
    ''' thread that built it.
    ''' </summary>
    Private ReadOnly _threadClient As New ThreadLocal(Of ThreadClient)()

    ' Error collection for parallel downloads.
    Private ReadOnly _errorLock As New Object()
    ''' <summary>
    ''' While True, ReportQueryError appends to _collectedErrors instead of showing a message box;
    ''' both fields are guarded by _errorLock.
    ''' </summary>
    Private _collectErrors As Boolean = False
    ''' <summary>
    ''' Replaced with a new list rather than cleared, so a list handed out by EndErrorCollection is
    ''' not changed afterwards.
    ''' </summary>
    Private _collectedErrors As New List(Of String)

    ' Field info cache to avoid redundant API calls within the same session.
    Private ReadOnly _fieldInfoCache As New Dictionary(Of String, atws16.Field())(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly _fieldInfoLock As New Object()

    ''' <summary>
    ''' No setup happens here; the first ConnectToAT builds the master proxy.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Only clears the connected flag. The next ConnectToAT then skips its reuse check, builds a
    ''' new master and bumps the generation.
    ''' </summary>
    Public Function DisconnectFromAT()
        blnConnected = False
        Return True
    End Function

    Protected ReadOnly Property ApiCredentials As System.Net.ICredentials
        Get
            ' Builds a new credential from the current settings on every read.
            Return New System.Net.NetworkCredential(
                Settings.AutotaskUsername, Settings.AutotaskPassword)
        End Get
    End Property

    ''' <summary>
    ''' Runs one throttled query on this thread's proxy. It returns an empty array rather than
    ''' Nothing when the response is missing, carries any error or has no results, and it never
    ''' shows a message.
    ''' </summary>
    Protected Function QueryEntitiesQuiet(strXML As String) As atws16.Entity()
        Dim res = Throttled(Function() GetClient().query(strXML))
        If res IsNot Nothing AndAlso res.Errors.Count <= 0 AndAlso res.EntityResults IsNot Nothing Then
            Return res.EntityResults
        End If
        Return New atws16.Entity() {}
    End Function

    ''' <summary>
    ''' Needs a prior successful ConnectToAT, because the copy reads from myATWS.
    ''' </summary>
    Protected Function GetClient() As atws16.ATWS
        Dim tc = _threadClient.Value
        Dim currentGeneration = Volatile.Read(_connectionGeneration)

        ' A proxy is rebuilt on a thread's first call, after any reconnect that replaced the
        ' master, or if its client is missing.
        If tc Is Nothing OrElse tc.Generation <> currentGeneration OrElse tc.Client Is Nothing Then
            Dim client As New atws16.ATWS()
            ' Taking the lock makes the copy wait until any connect in progress has finished, so
            ' Url and Credentials always come from the same master.
            SyncLock _connectLock
                client.Url = myATWS.Url
                client.Credentials = myATWS.Credentials
                client.AutotaskIntegrationsValue = myATWS.AutotaskIntegrationsValue
                client.Timeout = myATWS.Timeout
            End SyncLock

            ' These two flags are set here because they are not among the settings copied from the
            ' master.
            client.PreAuthenticate = True
            client.EnableDecompression = True

            tc = New ThreadClient With {.Generation = currentGeneration, .Client = client}
            _threadClient.Value = tc
        End If

        Return tc.Client
    End Function

    ' Executes f with throttling so that at most MaxParallelRequests SOAP calls
    ' are in-flight at any given time regardless of calling context.
    ' Callers that already serialise their calls (e.g. streaming batch processing)
    ' can safely continue to call methods that use this helper -- they will simply
    ' never exceed the shared limit.
    Protected Function Throttled(Of T)(apiCall As Func(Of T)) As T
        ' Blocks with no timeout until a slot is free. Release sits in Finally so that a throwing
        ' call still returns its slot; otherwise the limit of three would shrink for the rest of
        ' the process.
        _requestThrottle.Wait()
        Try
            Return apiCall()
        Finally
            _requestThrottle.Release()
        End Try
    End Function

    ' --- Batch error collection ---
    ' Call BeginErrorCollection before a parallel batch to accumulate all
    ' per-record errors.  Call EndErrorCollection when done to retrieve and
    ' clear the collected messages for a single grouped display.
    Public Sub BeginErrorCollection()
        ' Starts with a fresh list, so messages from an earlier collection that was never ended
        ' are dropped.
        SyncLock _errorLock
            _collectErrors = True
            _collectedErrors = New List(Of String)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Switches back to immediate display and hands the caller the whole list; the field gets a new
    ''' empty one.
    ''' </summary>
    Public Function EndErrorCollection() As List(Of String)
        SyncLock _errorLock
            _collectErrors = False
            Dim collected = _collectedErrors
            _collectedErrors = New List(Of String)
            Return collected
        End SyncLock
    End Function

    Public ReadOnly Property HasCollectedErrors As Boolean
        Get
            SyncLock _errorLock
                ' Returns False right after EndErrorCollection, because the list has just been
                ' replaced.
                Return _collectedErrors.Count > 0
            End SyncLock
        End Get
    End Property

    ' Routes a query error to the collector during batch processing, or shows
    ' it immediately as a popup MessageBox when not in batch mode.
    Protected Sub ReportQueryError(strMessage As String, icon As MsgBoxStyle)
        ' Duplicate text is stored once, so fifty records failing with the same message give one
        ' entry. The message box is shown only after the lock is released, so a modal prompt does
        ' not block other threads that are reporting errors.
        SyncLock _errorLock
            If _collectErrors Then
                ' During batch: collect for grouped display after the batch.
                If Not _collectedErrors.Contains(strMessage) Then _collectedErrors.Add(strMessage)
                Return
            End If
        End SyncLock
        ' The cast relies on MsgBoxStyle.Critical and Exclamation having the same numeric values
        ' as MessageBoxIcon.Error and Exclamation.
        MessagePrompt.DoMessage(strMessage, CType(icon, MessageBoxIcon), MessageBoxButtons.OK)
    End Sub


    ''' <summary>
    ''' The generation moves only when the connect succeeded and myATWS is a new object. The reuse
    ''' path in ConnectToATCore keeps the same object, so existing thread proxies stay valid.
    ''' </summary>
    Public Function ConnectToAT(Optional blnTestDownload As Boolean = False, Optional blnSilent As Boolean = False) As Boolean
        SyncLock _connectLock
            Dim previousWs = myATWS
            Dim connected = ConnectToATCore(blnTestDownload, blnSilent)
            If connected AndAlso Not ReferenceEquals(previousWs, myATWS) Then
                Interlocked.Increment(_connectionGeneration)
            End If
            Return connected
        End SyncLock
    End Function

    Private Function ConnectToATCore(Optional blnTestDownload As Boolean = False, Optional blnSilent As Boolean = False) As Boolean
        Dim blnReturn As Boolean = False
        ' The existing connection is reused only when the stored username, password and URL all
        ' still equal the settings; any difference falls through and rebuilds the proxy.
        ' myATWS.Url ends up as the zone URL that is also saved into Settings, so an unchanged
        ' setup matches on the next call.
        If blnConnected = True Then
            If cred.UserName.ToString() <> Settings.AutotaskUsername Or cred.Password.ToString() <> Settings.AutotaskPassword Or myATWS.Url.ToString() <> Settings.AutotaskAPI_URL Then
            Else
                Return True
            End If
        End If
        Try
            ' A blank username, password or API URL stops here with a message and makes no network
            ' call.
            If Settings.AutotaskPassword = "" Or Settings.AutotaskUsername = "" Or Settings.AutotaskAPI_URL = "" Then
                blnReturn = False
                MessagePrompt.DoMessage("Error connecting to Autotask, please check you have entered your Autotask username and password in Tools > Options", MessageBoxIcon.Error, MessageBoxButtons.OK)
            ElseIf Not clsInternetConnected.IsInternetConnected() Then
                blnReturn = False
                MessagePrompt.DoMessage("Error connecting to Autotask, please check your internet connection", MessageBoxIcon.Error, MessageBoxButtons.OK)
            Else
                ' This first proxy points at the fixed lookup endpoint only to ask which server
                ' hosts this user.
                myATWS = New atws16.ATWS()
                cred = New System.Net.NetworkCredential(Settings.AutotaskUsername, Settings.AutotaskPassword)

                '2022/23 Update:
                'Now set the URL to the Zone URL - see API Documentation > PLEASE DO NOT USE THE API URL IN ANY OF YOUR SOFTWARE
                myATWS.Url = Settings.AutotaskZoneURL
                Dim ZoneCC As New System.Net.CredentialCache()
                ' CredentialCache entries are keyed by URI, so the Basic credentials are
                ' registered for this exact lookup URL and would not apply to a different host.
                ZoneCC.Add(New Uri(myATWS.Url), "Basic", cred)
                myATWS.Credentials = ZoneCC
                myATWS.AutotaskIntegrationsValue = New atws16.AutotaskIntegrations()
                myATWS.AutotaskIntegrationsValue.IntegrationCode = "YOUR_INTEGRATION_CODE"

                'Now verify that the hardcoded URL is a valid URL by calling GetZoneInformation() and it will return you the specific URL for the given user.
                'If it throws an error it is bad so please if your code cant connect it may be something you should check in your code
                Try
                    ' An ErrorCode of zero or more counts as success. A negative code or an
                    ' exception shows a message and returns False early, which leaves blnConnected
                    ' as it was.
                    Dim ZoneInfo As atws16.ATWSZoneInfo = myATWS.getZoneInfo(Settings.AutotaskUsername)
                    If ZoneInfo.ErrorCode >= 0 Then
                        'Finally if no error is returned then set the ATWS.url to the value returned by the ZoneInformation call
                        Settings.AutotaskAPI_URL = ZoneInfo.URL
                        ' A blank WebUrl keeps the previous AutotaskWebUrl value.
                        If Not String.IsNullOrWhiteSpace(ZoneInfo.WebUrl) Then
                            AutotaskWebUrl = ZoneInfo.WebUrl
                        End If
                    Else
                        MessagePrompt.DoMessage("There was an error identifying your Autotask Zone, please check your username is correct." & vbNewLine &
                                                "ZoneInfo Error: [" & ZoneInfo.ErrorCode.ToString & "]:" & vbNewLine & ZoneInfo.URL, MessageBoxIcon.Exclamation, MessageBoxButtons.OK)
                        Return False
                    End If
                Catch ex As Exception
                    MessagePrompt.DoMessage("Connection Test Failed" & vbNewLine & ex.Message, MessageBoxIcon.Error, MessageBoxButtons.OK)
                    Return False
                End Try

                myATWS.Url = Settings.AutotaskAPI_URL
                cred = New System.Net.NetworkCredential(Settings.AutotaskUsername, Settings.AutotaskPassword)
                ' A new cache keyed to the zone URL is needed because the earlier one only matches
                ' the lookup endpoint.
                Dim CC As New System.Net.CredentialCache()
                CC.Add(New Uri(myATWS.Url), "Basic", cred)
                myATWS.Credentials = CC

                ' --- Performance: connection & protocol optimisations ---
                myATWS.PreAuthenticate = True
                myATWS.EnableDecompression = True
                ' These are process-wide ServicePointManager settings. Turning off Expect:
                ' 100-continue saves a round trip on each SOAP POST, and the connection limit is
                ' raised to at least 8 so that parallel calls are not queued behind the default
                ' per-host limit of 2.
                Net.ServicePointManager.Expect100Continue = False
                If Net.ServicePointManager.DefaultConnectionLimit < 8 Then Net.ServicePointManager.DefaultConnectionLimit = 8

                ' Reset field cache whenever a new connection is established,
                ' since field metadata may change with a new Autotask account.
                ClearFieldInfoCache()

                Dim atFieldInfo As atws16.Field()
                If blnTestDownload Then
                    atFieldInfo = myATWS.GetFieldInfo("Resource")
                End If
                ' blnReturn is still False at this point, so a Resource field-info call always
                ' runs as a live check. A bad credential or URL throws here and lands in the Catch
                ' below.
                If blnReturn = False Then
                    atFieldInfo = myATWS.GetFieldInfo("Resource")
                End If
                blnReturn = True
            End If
        Catch ex As Exception
            Dim strErrMessage As String = ex.Message
            ' Pulls readable text out of an HTML error page. For "...<h2> <i>Access
            ' denied</i></h2>", the text after the 8-character marker up to the next "<" gives
            ' "Access denied".
            If InStr(strErrMessage, "<h2> <i>") > 0 Then
                strErrMessage = Mid(strErrMessage, InStr(strErrMessage, "<h2> <i>") + 8)
                strErrMessage = Mid(strErrMessage, 1, InStr(strErrMessage, "<") - 1)
            End If
            MessagePrompt.DoMessage("Error connecting to Autotask, please check your Autotask credentials" & vbNewLine & vbNewLine & "Autotask Error Message: " & strErrMessage, MessageBoxIcon.Error, MessageBoxButtons.OK)
            blnReturn = False
        End Try
        ' Stores the outcome that ConnectToAT uses for the generation bump and that the reuse
        ' check tests on the next call.
        blnConnected = blnReturn
        Return blnReturn
    End Function


    Public Function TestAutotaskConnection() As Boolean
        'Purpose is to connect to AT via the API application, if we can successfully connect to AT then its completed successfully.
        Dim datatbl As New DataTable
        Dim blnReturn As Boolean = False
        Dim strXMLQuery As String = ""
        ' Empty conditions make ReturnXMLQuery fetch every Resource row with an id above 0. Any
        ' returned row counts as a working connection, so an account with no Resource rows reports
        ' False.
        datatbl = ReturnXMLQuery(strXMLQuery, "Resource", False)
        If Not IsNothing(datatbl) And datatbl.Rows.Count > 0 Then
            blnReturn = True
        Else
            blnReturn = False
        End If
        Return blnReturn
    End Function

    ''' <summary>
    ''' Calls getEntityInfo on the master proxy, outside the throttle, after ConnectToAT.
    ''' </summary>
    Public Function DownloadEntityTableNames() As String()
        Dim myDataset As New DataSet
        If Not ConnectToAT(False) Then Return New String() {}
        ' The array starts with length one and grows by one per entity, so with no entities it
        ' comes back as a single Nothing element.
        Dim strTableNames(0) As String
        Dim i As Integer = 0
        Dim atEntityInfo() As atws16.EntityInfo = myATWS.getEntityInfo()
        For Each ai As atws16.EntityInfo In atEntityInfo
            ReDim Preserve strTableNames(i)
            strTableNames(i) = ai.Name
            i = i + 1
        Next
        Return strTableNames
    End Function

    ''' <summary>
    ''' Returns Nothing for a failed connection.
    ''' </summary>
    Public Function GetUDFFields(strEntity As String) As DataTable
        If Not ConnectToAT(False) Then Return Nothing
        Dim atFieldInfoRows As DataRow
        Dim datatbl As New DataTable
        Dim atEntityInfo() As atws16.EntityInfo
        Dim myDataset As New DataSet
        atEntityInfo = myATWS.getEntityInfo()

        datatbl = myDataset.Tables.Add(strEntity)
        datatbl.Columns.Add("name")
        datatbl.Columns.Add("type")
        datatbl.Columns.Add("isRequired")
        datatbl.Columns.Add("isUDF")
        datatbl.Columns.Add("datatype")

        ' Use cached field info when available instead of making another API call.
        Dim atFieldInfo() As atws16.Field = GetFieldInfoCached(strEntity)

        ' Only user-defined fields become rows: type stays empty, isUDF holds the text UDF, and
        ' datatype carries the field's type name.
        Dim atUDFInfo() As atws16.Field = myATWS.getUDFInfo(strEntity)
        For Each singleatUDFField As atws16.Field In atUDFInfo
            atFieldInfoRows = datatbl.NewRow
            ' Item("Name") finds the "name" column because DataTable column lookup falls back to a
            ' case-insensitive match when no exact match exists.
            atFieldInfoRows.Item("Name") = singleatUDFField.Name.ToString
            atFieldInfoRows.Item("Type") = String.Empty
            atFieldInfoRows.Item("isRequired") = singleatUDFField.IsRequired.ToString
            atFieldInfoRows.Item("isUDF") = "UDF"
            atFieldInfoRows.Item("datatype") = singleatUDFField.Type
            datatbl.Rows.Add(atFieldInfoRows)
        Next
        Return datatbl
    End Function

    Public Function DownloadEntityTable(strTableName As String) As DataTable
        Dim atFieldInfoRows As DataRow
        Dim myDataset As New DataSet
        Dim datatbl As New DataTable

        ' Returns Nothing for a blank name or a failed connection; otherwise it returns one row
        ' per standard field, taken from the field-info cache.
        If strTableName.Trim = "" Then Return Nothing
        If ConnectToAT(False) Then
            datatbl = myDataset.Tables.Add(strTableName)

            datatbl.Columns.Add("name")
            datatbl.Columns.Add("type")
            datatbl.Columns.Add("isRequired")
            datatbl.Columns.Add("isUDF")
            datatbl.Columns.Add("datatype")
            datatbl.Columns.Add("defaultvalue")
            datatbl.Columns.Add("description")
            datatbl.Columns.Add("isreadonly")
            datatbl.Columns.Add("length")
            datatbl.Columns.Add("ispicklist")
            datatbl.Columns.Add("isqueryable")
            datatbl.Columns.Add("isreference")
            ' Both isRequired and isrequired exist and get the same value; exact-case lookup keeps
            ' them apart.
            datatbl.Columns.Add("isrequired")
            datatbl.Columns.Add("label")
            datatbl.Columns.Add("picklistparentvaluefield")
            datatbl.Columns.Add("picklistvalues")
            datatbl.Columns.Add("referenceentitytype")
            ' Use cached field info when available instead of making another API call.
            Dim atFieldInfo() As atws16.Field = GetFieldInfoCached(strTableName)

            For Each singleatField As atws16.Field In atFieldInfo
                atFieldInfoRows = datatbl.NewRow
                atFieldInfoRows.Item("Name") = singleatField.Name.ToString
                atFieldInfoRows.Item("type") = singleatField.Type.ToString
                atFieldInfoRows.Item("isRequired") = singleatField.IsRequired
                atFieldInfoRows.Item("isUDF") = String.Empty
                atFieldInfoRows.Item("datatype") = singleatField.Type
                atFieldInfoRows.Item("defaultvalue") = singleatField.DefaultValue
                atFieldInfoRows.Item("description") = singleatField.Description
                atFieldInfoRows.Item("isreadonly") = singleatField.IsReadOnly
                atFieldInfoRows.Item("length") = singleatField.Length
                atFieldInfoRows.Item("ispicklist") = singleatField.IsPickList
                atFieldInfoRows.Item("isqueryable") = singleatField.IsQueryable
                atFieldInfoRows.Item("isreference") = singleatField.IsReference
                atFieldInfoRows.Item("isrequired") = singleatField.IsRequired
                atFieldInfoRows.Item("label") = singleatField.Label
                atFieldInfoRows.Item("picklistparentvaluefield") = singleatField.PicklistParentValueField
                If Not IsNothing(singleatField.PicklistValues) Then
                    For Each atPicklistVal As atws16.PickListValue In singleatField.PicklistValues
                        ' Values are flattened into one text cell as label, colon and value, each
                        ' followed by " . ". Labels High and Low with values 1 and 2 give "High: 1
                        ' . Low: 2 . ".
                        atFieldInfoRows.Item("picklistvalues") &= atPicklistVal.Label & ": " & atPicklistVal.Value & " . "
                    Next
                End If
                atFieldInfoRows.Item("referenceentitytype") = singleatField.ReferenceEntityType
                datatbl.Rows.Add(atFieldInfoRows)
            Next
            Return myDataset.Tables(strTableName)
        Else
            Return Nothing
        End If
    End Function

    ' ==========================================================================
    ' PropertyInfo[] cache per concrete type.
    ' Used in the hot ReturnRow loop to avoid GetProperties() being called once
    ' per row - reflection metadata for a type never changes.
    ' Thread-safe via ConcurrentDictionary.
    ' ==========================================================================
    Private Shared ReadOnly _propertyCache As New ConcurrentDictionary(Of Type, PropertyInfo())

    Private Shared Function GetEntityProperties(t As Type) As PropertyInfo()
        ' Under a race, GetOrAdd may run GetProperties twice, but either result holds the same
        ' metadata, so the cache stays consistent.
        Return _propertyCache.GetOrAdd(t, Function(x) x.GetProperties())
    End Function

    ''' <summary>
    ''' Copies each readable property of the entity into the column of the same name, then adds the
    ''' row to dt and returns it. Properties without a matching column are ignored, Nothing values
    ''' leave DBNull, and any exception while reading or assigning one property is swallowed so that
    ''' only that column stays empty.
    ''' </summary>
    Private Function ReturnRow(ByRef dt As DataTable, ByRef ent As atws16.Entity) As DataRow
        Dim row As DataRow = dt.NewRow
        Dim proplist As PropertyInfo() = GetEntityProperties(ent.GetType())

        For Each prop As PropertyInfo In proplist
            Try
                If prop.CanRead Then
                    If row.Table.Columns.Contains(prop.Name) Then
                        Try
                            Dim value As Object = prop.GetValue(ent, Nothing)
                            If Not IsNothing(value) Then
                                ' For a DateTime column, a value that IsDate rejects is replaced
                                ' with today's date at midnight rather than left empty.
                                If dt.Columns(prop.Name).DataType Is GetType(System.DateTime) Then
                                    If IsDate(value) Then
                                        row(prop.Name) = value
                                    Else
                                        row(prop.Name) = Now.Date
                                    End If
                                Else
                                    If TypeOf value Is String Then
                                        ' Bare line feeds become CR LF pairs, so "a" LF "b" is
                                        ' stored as "a" CR LF "b".
                                        row(prop.Name) = Replace(CStr(value), Chr(10), Chr(13) & Chr(10))
                                    Else
                                        row(prop.Name) = value
                                    End If
                                End If
                            End If
                        Catch exInner As Exception

                        End Try
                    Else
                        If prop.Name = "UserDefinedFields" Then
                        End If
                    End If
                End If
            Catch exOuter As Exception

            End Try
        Next

        ' Each UDF with a value gets a String column on first sight, so the schema grows during a
        ' download and rows added earlier hold DBNull there. A UDF whose value is Nothing adds no
        ' column.
        For Each udf As atws16.UserDefinedField In ent.UserDefinedFields
            Dim fieldName As String = udf.Name
            Dim fieldValue As String = udf.Value
            If Not IsNothing(udf.Value) Then
                If Not row.Table.Columns.Contains(fieldName) Then row.Table.Columns.Add(fieldName)
                row(fieldName) = udf.Value.ToString
            End If
        Next

        dt.Rows.Add(row)
        Return row
    End Function

    ''' <summary>
    ''' Downloads every row of strTableName that matches strXMLConditions into a table typed by
    ''' ReturnBlankDatatable, paging by id. strXMLConditions must be zero or more field elements
    ''' that fit inside the query element next to the id filter. After a failure the partly filled
    ''' table is still returned, and errors go through ReportQueryError so that batch runs collect
    ''' them.
    ''' </summary>
    Public Function ReturnXMLQuery(strXMLConditions As String, strTableName As String, Optional blnSilent As Boolean = False) As DataTable
        Dim blnFinishedDownloading As Boolean = False
        Dim strLastID As String = "0"
        Dim datatbl As New DataTable
        ' When DebugXML is set, a modal dialog shows the table name and conditions, and the
        ' download waits until the dialog is closed.
        If Settings.DebugXML Then
            Using frmDebugXMLDialog As New frmDebugXML
                frmDebugXMLDialog.txtXML.Text = "Table Name: " & strTableName & vbNewLine & vbNewLine & strXMLConditions
                frmDebugXMLDialog.ShowDialog()
            End Using
        End If

        datatbl = ReturnBlankDatatable(strTableName, blnSilent)

        'Sometimes Autotask will refuse to connect when datatbl is empty. As a temporary measure retry up to 4 more times
        If IsNothing(datatbl) OrElse datatbl.Columns.Count = 0 Then
            ' Only silent runs retry; other callers get the empty table back at once. The waits
            ' are 1, 2, 3 and 4 minutes plus 6 seconds of pauses each, so four failed tries add
            ' about 10 minutes 24 seconds.
            If blnSilent Then
                For i As Integer = 1 To 4
                    Threading.Thread.Sleep(i * 60 * 1000) 'Sleep for i minutes
                    ''Disconnect and reconnect to Autotask
                    DisconnectFromAT()
                    Threading.Thread.Sleep(3000)
                    ConnectToAT(False)
                    Threading.Thread.Sleep(3000) 'Wait 3 seconds
                    datatbl = ReturnBlankDatatable(strTableName, blnSilent)
                    If Not IsNothing(datatbl) AndAlso datatbl.Columns.Count > 0 Then Exit For
                Next
            End If
        End If

        If Not IsNothing(datatbl) AndAlso datatbl.Columns.Count > 0 Then
            Try
                ' A failed connection skips the loop and returns the typed table with no rows.
                If ConnectToAT(False) Then
                    While blnFinishedDownloading = False
                        ' Route through Throttled() so this call is counted
                        ' in the shared concurrency semaphore.
                        Dim atWSResponse As New atws16.ATWSResponse()
                        Dim queryString As String = "<queryxml>"
                        queryString += "<entity>" + strTableName + "</entity>"
                        queryString += "<query>"
                        ' Each page asks for ids strictly greater than the last id seen, starting
                        ' from 0; the caller's conditions are ANDed alongside.
                        queryString += "<field>id<expression op=""greaterthan"">" + strLastID + "</expression></field>"
                        queryString += Replace(strXMLConditions, vbNewLine, "")
                        queryString += "</query>"
                        queryString += "</queryxml>"

                        atWSResponse = Throttled(Function() GetClient().query(queryString))

                        If atWSResponse.EntityResults.Count > 0 Then
                            For Each entity As atws16.Entity In atWSResponse.EntityResults
                                ReturnRow(datatbl, entity)
                                ' The last entity's id becomes the next lower bound, so paging
                                ' moves forward correctly only when each page ends with its
                                ' highest id.
                                strLastID = entity.id
                            Next
                        Else
                            blnFinishedDownloading = True
                        End If

                        ' A page under 500 rows is taken as the last one. For 1,200 matching rows
                        ' the loop fetches 500, 500 and 200, then stops; a full final page costs
                        ' one more query that returns nothing.
                        If atWSResponse.EntityResults.Count < 500 Then blnFinishedDownloading = True

                        ' Errors end the loop after this page's rows have been added, and only the
                        ' first error's message is reported.
                        If atWSResponse.Errors.Count > 0 Then
                            ReportQueryError("Error downloading from Autotask table " & strTableName & vbNewLine & atWSResponse.Errors.Item(0).Message.ToString, MsgBoxStyle.Critical)
                            blnFinishedDownloading = True
                        End If
                    End While

                End If
            Catch exOuter As Exception
                Dim strBaseEx As String = ""
                Dim strEx As String = ""
                If Not IsNothing(exOuter.InnerException) Then
                    strBaseEx = exOuter.InnerException.Message.ToString()
                End If
                If Not IsNothing(exOuter.Message) Then
                    strEx = exOuter.Message.ToString()
                End If
                ' Timeouts are recognised by comparing the lower-cased exception text to a fixed
                ' message; any other failure gets the general message with both inner and outer
                ' text.
                If strEx.ToLower = "the operation has timed out" Then
                    ReportQueryError("The download has timed out, this may be caused by a slow internet connection, downloading large amounts of data, or Autotask web servers may currently be under high demand." & vbNewLine & "Try downloading a smaller amount of invoices/purchase orders", MsgBoxStyle.Exclamation)
                Else
                    ReportQueryError("Problem downloading the Autotask " & strTableName & " table" & vbNewLine & "This can sometimes be caused by symbols within the summary notes of tickets" & vbNewLine & strEx & vbNewLine & strBaseEx, MsgBoxStyle.Critical)
                End If
            End Try
        End If
        Return datatbl
    End Function

    ''' <summary>
    ''' Lookups ignore case, so Account and account share one entry.
    ''' </summary>
    Public Function GetFieldInfoCached(strAutotaskTable As String) As atws16.Field()
        SyncLock _fieldInfoLock
            Dim fieldInfo As atws16.Field() = Nothing
            If _fieldInfoCache.TryGetValue(strAutotaskTable, fieldInfo) Then Return fieldInfo
        End SyncLock
        ' The lock is not held during the web call, so two threads missing the same entity can
        ' both fetch it, and the later write wins.
        Dim result = Throttled(Function() GetClient().GetFieldInfo(strAutotaskTable))
        SyncLock _fieldInfoLock
            ' A Nothing result is returned but not cached, so the next call asks the service
            ' again.
            If result IsNot Nothing Then _fieldInfoCache(strAutotaskTable) = result
        End SyncLock
        Return result
    End Function

    Public Sub ClearFieldInfoCache()
        SyncLock _fieldInfoLock
            _fieldInfoCache.Clear()
        End SyncLock
    End Sub

    ''' <summary>
    ''' Builds an empty table whose column types follow each field's type name, for ReturnRow to
    ''' fill. If the connection fails, the table has no columns, which ReturnXMLQuery treats as a
    ''' reason to retry. If field info throws, it holds only the columns added before the exception.
    ''' </summary>
    Public Function ReturnBlankDatatable(strAutotaskTable As String, Optional blnSilent As Boolean = False) As DataTable
        Dim datatbl As New DataTable
        datatbl = New DataTable(strAutotaskTable)
        If ConnectToAT(False) Then
            Try
                Dim atFieldInfo() As atws16.Field = GetFieldInfoCached(strAutotaskTable)
                For Each singleatField As atws16.Field In atFieldInfo
                    Select Case LCase(singleatField.Type)
                        Case "string"
                            datatbl.Columns.Add(singleatField.Name, GetType(String))
                        Case "long"
                            datatbl.Columns.Add(singleatField.Name, GetType(Long))
                        Case "integer"
                            datatbl.Columns.Add(singleatField.Name, GetType(Integer))
                        Case "datetime"
                            datatbl.Columns.Add(singleatField.Name, GetType(DateTime))
                        Case "double"
                            datatbl.Columns.Add(singleatField.Name, GetType(Double))
                        Case "boolean"
                            datatbl.Columns.Add(singleatField.Name, GetType(Boolean))
                        Case "short"
                            datatbl.Columns.Add(singleatField.Name, GetType(Short))
                        ' float and decimal both become Double columns.
                        Case "float"
                            datatbl.Columns.Add(singleatField.Name, GetType(Double))
                        Case "decimal"
                            datatbl.Columns.Add(singleatField.Name, GetType(Double))
                        Case Else
                            ' An unknown type name shows a message and leaves that field out, so
                            ' ReturnRow later drops its values at the column check.
                            MessagePrompt.DoMessage("Sorry, I have not come across the datatype: " & singleatField.Type.ToString, MessageBoxIcon.Exclamation, MessageBoxButtons.OK)
                    End Select
                Next
            Catch ex As Exception
                ReportQueryError(ex.Message & vbNewLine & "Please check your internet connection and Autotask credentials" & vbNewLine & "Autotask Entity: " & strAutotaskTable, MsgBoxStyle.Critical)
            End Try
        End If
        Return datatbl
    End Function

    ''' <summary>
    ''' Maps a stored picklist value to its label. The field name must match exactly, while the
    ''' value comparison ignores case and surrounding spaces, so " 3 " finds value "3". Returns
    ''' Nothing for a blank table name, a failed connection, a field-info exception or no match.
    ''' </summary>
    Public Function GetPicklistLabel(strQuery As String, strField As String, strTableName As String) As String
        Dim atFieldInfoRows As DataRow
        Dim myDataset As New DataSet
        Dim datatbl As New DataTable

        If strTableName.Trim = "" Then Return Nothing
        If ConnectToAT(False) Then
            Dim atFieldInfo() As atws16.Field
            Try
                atFieldInfo = GetFieldInfoCached(strTableName)
            Catch ex As Exception
                Return Nothing
            End Try
            For Each singleatField As atws16.Field In atFieldInfo
                If singleatField.Name.ToString = strField Then
                    If Not IsNothing(singleatField.PicklistValues) Then
                        For Each atPicklistVal As atws16.PickListValue In singleatField.PicklistValues
                            If atPicklistVal.Value.ToLower.Trim = strQuery.ToLower.Trim Then
                                Return atPicklistVal.Label.ToString
                            End If
                        Next
                    End If
                End If
            Next
        Else
            Return Nothing
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' The reverse of GetPicklistLabel, with a label in and a value out under the same matching
    ''' rules. Unlike GetPicklistLabel, it lets a field-info exception propagate.
    ''' </summary>
    Public Function GetPicklistValue(strQuery As String, strField As String, strTableName As String) As String
        Dim atFieldInfoRows As DataRow
        Dim myDataset As New DataSet
        Dim datatbl As New DataTable
        If strTableName.Trim = "" Then Return Nothing
        If ConnectToAT(False) Then
            Dim atFieldInfo() As atws16.Field = GetFieldInfoCached(strTableName)
            For Each singleatField As atws16.Field In atFieldInfo
                If singleatField.Name.ToString = strField Then
                    If Not IsNothing(singleatField.PicklistValues) Then
                        For Each atPicklistVal As atws16.PickListValue In singleatField.PicklistValues
                            If atPicklistVal.Label.ToLower.Trim = strQuery.ToLower.Trim Then
                                Return atPicklistVal.Value
                            End If
                        Next
                    End If
                End If
            Next
        End If
        Return Nothing
    End Function


    ''' <summary>
    ''' Walks the shared dtOutput rows in ascending id order and writes each included invoice's
    ''' SageInvoiceNumber back with datInvoiceDate. The first failure stops the loop and returns
    ''' False, leaving earlier invoices already updated. An empty table returns False.
    ''' </summary>
    Public Function MarkInvoicesAsInvoiced(datInvoiceDate As DateTime, tbar As System.Windows.Forms.ToolStripProgressBar, Optional blnSilent As Boolean = False) As Boolean
        Dim blnReturn As Boolean = True
        tbar.Value = 0
        tbar.Maximum = dtOutput.Rows.Count
        If dtOutput.Rows.Count > 0 Then
            dvOutput = dtOutput.DefaultView
            ' Setting Sort on DefaultView changes the order for every binding that uses this view.
            dvOutput.Sort = "id ASC"
            For Each drv As DataRowView In dvOutput
                If drv.Item("ToInclude") = True Then
                    If Not MarkAutotaskInvoicesComplete(drv.Item("id"), datInvoiceDate, drv.Item("SageInvoiceNumber"), blnSilent) Then
                        blnReturn = False
                        Exit For
                    End If
                End If
                ' Advances for every row, included or not, so a full run ends at the row count.
                tbar.Value += 1
            Next
        Else
            blnReturn = False
        End If
        Return blnReturn
    End Function

    ''' <summary>
    ''' Sends a new Invoice object holding only id, InvoiceNumber and WebServiceDate as the update,
    ''' through the master proxy and outside the throttle.
    ''' </summary>
    Private Function MarkAutotaskInvoicesComplete(strInvoiceID As String, datInvoiceDate As DateTime, strInvoiceNumber As String, Optional blnSilent As Boolean = False) As Boolean
        Dim blnReturn As Boolean = False

        If ConnectToAT(False) Then
            Dim atWSResponse As atws16.ATWSResponse
            Dim atInvoice As New atws16.Invoice
            Dim atInvoices(0) As atws16.Invoice
            atInvoice.id = strInvoiceID
            atInvoice.InvoiceNumber = strInvoiceNumber.ToString
            atInvoice.WebServiceDate = datInvoiceDate
            atInvoices(0) = atInvoice
            Dim atInvoiceEntity() As atws16.Entity = atInvoices
            atWSResponse = myATWS.update(atInvoiceEntity)
            ' Only a ReturnCode of 1 counts as success; anything else shows the first error's
            ' message and returns False.
            If atWSResponse.ReturnCode = 1 Then
                blnReturn = True
            Else
                MessagePrompt.DoMessage("Error connecting to Autotask" & vbNewLine & atWSResponse.Errors.Item(0).Message.ToString, MessageBoxIcon.Exclamation, MessageBoxButtons.OK)
                blnReturn = False
            End If
        End If
        Return blnReturn
    End Function


    Private Function UpdateContractSubdivision(strContractID As String) As Boolean
        Dim blnReturn As Boolean = False
        Return blnReturn
    End Function

    ''' <summary>
    ''' Makes two passes over the shared purchase-order view, sorted by id. The first pass only
    ''' decides whether to warn once that included orders not in New status will be skipped; the
    ''' second updates each included order whose Status is New. The first failed update stops with
    ''' False, and an empty table returns True, unlike MarkInvoicesAsInvoiced.
    ''' </summary>
    Public Function SavePOsBackToAutotask(tbar As System.Windows.Forms.ToolStripProgressBar, Optional blnSilent As Boolean = False) As Boolean
        Dim blnReturn As Boolean = True
        Dim blnWarnError As Boolean = False
        tbar.Value = 0
        tbar.Maximum = POs.dtPurchaseOrders.Rows.Count

        If POs.dtPurchaseOrders.Rows.Count > 0 Then
            POs.dvPurchaseOrders = POs.dtPurchaseOrders.DefaultView
            POs.dvPurchaseOrders.Sort = "id ASC"
            For Each drv As DataRowView In POs.dvPurchaseOrders
                If drv.Item("Status") <> "New" And drv.Item("ToInclude") = True Then
                    blnWarnError = True
                End If
            Next

            If blnWarnError Then MessagePrompt.DoMessage("Some of your Purchase Orders are set as  Submitted/Received Partial/Received Full/Canceled." & vbNewLine &
                                                    "Unfortunately Autotask will only allow us to save the External PO Number to Purchase Orders set as New." & vbNewLine &
                                                    "We will skip updating all Purchase Orders not set as New.", MessageBoxIcon.Exclamation, MessageBoxButtons.OK)

            If POs.dtPurchaseOrders.Rows.Count > 0 Then
                POs.dvPurchaseOrders = POs.dtPurchaseOrders.DefaultView
                POs.dvPurchaseOrders.Sort = "id ASC"
                For Each drv As DataRowView In POs.dvPurchaseOrders
                    ' The progress bar advances for skipped rows too, so it reaches the row count
                    ' on a full run.
                    If drv.Item("ToInclude") = True AndAlso drv.Item("Status") = "New" Then
                        If Not SaveAutotaskPONumber(drv) Then
                            blnReturn = False
                            Exit For
                        End If
                    End If
                    tbar.Value += 1
                Next
            Else
                blnReturn = False
            End If
        End If
        Return blnReturn
    End Function

    ''' <summary>
    ''' Reads the whole PurchaseOrder by id, changes only ExternalPONumber and sends the full object
    ''' back, so the other fields go back with the values just read. If the query finds nothing, it
    ''' returns False without a message.
    ''' </summary>
    Private Function SaveAutotaskPONumber(dvr As DataRowView) As Boolean
        Dim blnReturn As Boolean = False
        If ConnectToAT(False) Then
            Dim atPO As New atws16.PurchaseOrder
            Dim atPOs(0) As atws16.PurchaseOrder
            Dim strquery As String = "<queryxml><entity>PurchaseOrder</entity><query><field>id<expression op=""equals"">" & dvr.Item("id") & "</expression></field></query>" & "</queryxml>"
            Dim atWSResponse As atws16.ATWSResponse = myATWS.query(strquery)
            If atWSResponse.EntityResults.Count > 0 Then
                ' With an equals filter on id, at most one entity is expected; the loop keeps the
                ' last one.
                For Each ent As atws16.Entity In atWSResponse.EntityResults
                    atPO = ent
                Next
                If ConnectToAT(False) Then
                    atPO.id = dvr.Item("id")
                    atPO.ExternalPONumber = dvr.Item("SagePONumber").ToString
                    atPOs(0) = atPO
                    Dim atEntity() As atws16.Entity = atPOs
                    atWSResponse = myATWS.update(atEntity)
                    ' A ReturnCode other than 1 shows the first error's message.
                    If atWSResponse.ReturnCode = 1 Then
                        blnReturn = True
                    Else
                        MessagePrompt.DoMessage("Error updating Purchase Order External PO Number" & vbNewLine & atWSResponse.Errors.Item(0).Message, MessageBoxIcon.Exclamation, MessageBoxButtons.OK)
                        blnReturn = False
                    End If
                End If
            End If
        End If
        Return blnReturn
    End Function

    ''' <summary>
    ''' Uses the same read-modify-write pattern as SaveAutotaskPONumber, for an Account's
    ''' AccountNumber. It returns False silently when no account has that id, and shows the first
    ''' error when the update's ReturnCode is not 1.
    ''' </summary>
    Public Function UpdateAutotaskAccountNumber(strAccountID As String, strAccountNumber As String) As Boolean
        Dim blnReturn As Boolean = False
        If ConnectToAT(False) Then
            Dim strquery As String = "<queryxml><entity>Account</entity><query><field>id<expression op=""equals"">" & strAccountID & "</expression></field></query>" & "</queryxml>"
            Dim atWSResponse As atws16.ATWSResponse = myATWS.query(strquery)
            If atWSResponse.EntityResults.Count > 0 Then
                Dim atAccount As New atws16.Account
                For Each ent As atws16.Entity In atWSResponse.EntityResults
                    ' The fetched entity is reused so that all its other fields are sent back
                    ' unchanged.
                    atAccount = ent
                Next
                If ConnectToAT(False) Then
                    Dim atAccounts(0) As atws16.Account
                    Dim atResp As atws16.ATWSResponse
                    atAccount.id = strAccountID
                    atAccount.AccountNumber = strAccountNumber
                    atAccounts(0) = atAccount
                    Dim atEntity() As atws16.Entity = atAccounts
                    atResp = myATWS.update(atEntity)
                    If atResp.ReturnCode = 1 Then
                        blnReturn = True
                    Else
                        MessagePrompt.DoMessage("Error updating Autotask Account Number" & vbNewLine & atResp.Errors.Item(0).Message, MessageBoxIcon.Exclamation, MessageBoxButtons.OK)
                        blnReturn = False
                    End If
                End If
            End If

        End If

        Return blnReturn
    End Function
End Class
