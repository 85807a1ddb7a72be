' Stand-in for the Autotask web service (SOAP 1.1, ATWS v1.6) that DraraVik's proxy atws16.ATWS
' calls: getZoneInfo, GetEntityInfo, GetFieldInfo, getUDFInfo, query and update, with Basic
' credentials. It works on its own data file (AutotaskData.xml): users, and per entity its typed
' fields, picklists, user-defined fields and rows. The field names are the proxy's entity
' properties, and answers are written with the proxy's own types, so they read back as the proxy
' expects. Queries are evaluated on the rows (ids ascending, 500 a page), updates change the rows
' and are saved to the file, and getZoneInfo answers with this server's own URL.
' Start: AutotaskServer.exe [base URL, default http://localhost:8092/] [data file].
Public Module AutotaskServer

    Private Const ATWS As String = "http://autotask.net/ATWS/v1_6/"
    Private xData As XDocument
    Private strDataFile As String
    Private strBaseUrl As String

    Public Sub Main(args As String())
        Dim strPrefix As String = If(args.Length > 0, args(0), "http://localhost:8092/")
        Start(strPrefix, If(args.Length > 1, args(1), IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AutotaskData.xml")))
        Console.WriteLine("Autotask stand-in listening on " & strBaseUrl)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>Answers on the base URL in the background from the data file; Stop the listener to end.</summary>
    Public Function Start(strPrefix As String, strFile As String) As HttpListener
        strDataFile = strFile
        xData = XDocument.Load(strFile)
        strBaseUrl = strPrefix & "atservices/1.6/atws.asmx"
        Dim listener As New HttpListener
        listener.Prefixes.Add(strPrefix)
        listener.Start()
        Dim worker As New Threading.Thread(
            Sub()
                While listener.IsListening
                    Try
                        Dim context As HttpListenerContext = listener.GetContext()
                        Threading.ThreadPool.QueueUserWorkItem(Sub() Reply(context))
                    Catch ex As Exception When Not listener.IsListening OrElse TypeOf ex Is HttpListenerException
                    End Try
                End While
            End Sub) With {.IsBackground = True}
        worker.Start()
        Return listener
    End Function

    Private Sub Reply(context As HttpListenerContext)
        Dim response As HttpListenerResponse = context.Response
        Dim strBody As String
        Dim xRequest As XElement = XDocument.Load(context.Request.InputStream).Root.Elements().First(Function(e) e.Name.LocalName = "Body").Elements().First()
        ' The zone lookup is open to all; every other call needs a known user and password.
        If xRequest.Name.LocalName <> "getZoneInfo" AndAlso Not Authorised(context.Request.Headers("Authorization")) Then
            response.StatusCode = 401
            response.AddHeader("WWW-Authenticate", "Basic realm=""ATWS""")
            strBody = "<html><body><h2> <i>Access denied</i></h2></body></html>"
        Else
            Try
                strBody = Envelope(Answer(xRequest))
            Catch ex As Exception
                response.StatusCode = 500
                strBody = Envelope(<soap:Fault xmlns:soap="http://schemas.xmlsoap.org/soap/envelope/"><faultcode>soap:Server</faultcode><faultstring><%= ex.Message %></faultstring></soap:Fault>)
            End Try
        End If
        Console.WriteLine(xRequest.Name.LocalName & " -> " & response.StatusCode)
        Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(strBody)
        response.ContentType = If(response.StatusCode = 401, "text/html", "text/xml; charset=utf-8")
        response.OutputStream.Write(bytes, 0, bytes.Length)
        response.Close()
    End Sub

    Private Function Authorised(strHeader As String) As Boolean
        If strHeader Is Nothing OrElse Not strHeader.StartsWith("Basic ") Then Return False
        Dim strPair As String() = Text.Encoding.UTF8.GetString(Convert.FromBase64String(strHeader.Substring(6))).Split({":"c}, 2)
        Return xData.Root.Elements("user").Any(Function(u) u.@name = strPair(0) AndAlso u.@password = strPair(1))
    End Function

    Private Function Envelope(xContent As XElement) As String
        Return "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema""><soap:Body>" &
            xContent.ToString(SaveOptions.DisableFormatting) & "</soap:Body></soap:Envelope>"
    End Function

    ''' <summary>Runs one operation and returns its wrapped response element.</summary>
    Private Function Answer(xRequest As XElement) As XElement
        Dim strOp As String = xRequest.Name.LocalName
        Dim Arg = Function(strName As String) xRequest.Elements().First(Function(e) e.Name.LocalName = strName).Value
        Dim result As Object
        Select Case strOp
            Case "getZoneInfo"
                Dim blnKnown As Boolean = xData.Root.Elements("user").Any(Function(u) u.@name = Arg("UserName"))
                result = New ATWSZoneInfo With {.URL = If(blnKnown, strBaseUrl, "Invalid user name"), .WebUrl = If(blnKnown, strBaseUrl.Replace("atservices/1.6/atws.asmx", ""), ""), .ErrorCode = If(blnKnown, 0, -1)}
            Case "GetEntityInfo"
                ' Every proxy entity class is reported here as queryable and updatable. The real
                ' service gives these flags per entity, and some of its entities are query-only.
                result = EntityTypes.Select(Function(t) New EntityInfo With {.Name = t.Name, .CanQuery = True, .CanUpdate = True}).ToArray()
            Case "GetFieldInfo"
                result = Fields(Arg("psObjectType"))
            Case "getUDFInfo"
                result = EntityData(Arg("psTable")).Elements("udf").Select(Function(u) New Field With {.Name = u.@name, .Label = u.@name, .Type = If(u.@type, "string")}).ToArray()
            Case "query"
                result = Query(XElement.Parse(Arg("sXML")))
            Case "update"
                result = Update(xRequest.Elements().First())
            Case Else
                Throw New NotSupportedException("Operation not supported: " & strOp)
        End Select
        Dim xResult As New XDocument
        Using writer = xResult.CreateWriter()
            Dim root As New Xml.Serialization.XmlRootAttribute(strOp & "Result") With {.Namespace = ATWS}
            Dim serializer As New Xml.Serialization.XmlSerializer(result.GetType(), Nothing, EntityTypes.ToArray(), root, ATWS)
            serializer.Serialize(writer, result)
        End Using
        Return New XElement(XName.Get(strOp & "Response", ATWS), xResult.Root)
    End Function

    Private Function EntityTypes() As IEnumerable(Of Type)
        Return GetType(Entity).Assembly.GetTypes().Where(Function(t) t.IsSubclassOf(GetType(Entity)) AndAlso t.Namespace = GetType(Entity).Namespace)
    End Function

    ''' <summary>The proxy's class of that entity, or Nothing where the proxy has none.</summary>
    Private Function EntityType(strEntity As String) As Type
        Return EntityTypes().FirstOrDefault(Function(x) String.Equals(x.Name, strEntity, StringComparison.OrdinalIgnoreCase))
    End Function

    Private Function EntityData(strEntity As String) As XElement
        Dim x As XElement = xData.Root.Elements("entity").FirstOrDefault(Function(e) String.Equals(e.@name, strEntity, StringComparison.OrdinalIgnoreCase))
        If x Is Nothing Then
            If EntityType(strEntity) Is Nothing Then Throw New ArgumentException("Invalid entity type: " & strEntity)
            x = New XElement("entity", New XAttribute("name", EntityType(strEntity).Name))
            xData.Root.Add(x)
        End If
        Return x
    End Function

    ''' <summary>
    ''' One field per property of the proxy's entity (for an entity that the proxy lacks, id and the
    ''' fields that the data file names); types and picklists come from the data file, else string.
    ''' </summary>
    Private Function Fields(strEntity As String) As Field()
        Dim xEntity As XElement = EntityData(strEntity)
        Dim names As IEnumerable(Of String) = If(EntityType(strEntity)?.GetProperties().Select(Function(p) p.Name).Where(Function(n) n <> "UserDefinedFields"),
            {"id"}.Concat(xEntity.Elements("field").Select(Function(f) f.@name)))
        Return names.Select(
            Function(strName)
                Dim x As XElement = xEntity.Elements("field").FirstOrDefault(Function(f) f.@name = strName)
                Return New Field With {.Name = strName, .Label = strName, .Type = If(x?.@type, If(strName = "id", "long", "string")),
                    .IsQueryable = True, .IsReadOnly = (strName = "id"), .IsPickList = x IsNot Nothing AndAlso x.Elements("pick").Any(),
                    .PicklistValues = x?.Elements("pick").Select(Function(v) New PickListValue With {.Value = v.@value, .Label = v.@label, .IsActive = True}).ToArray()}
            End Function).ToArray()
    End Function

    Private Function Query(xQuery As XElement) As ATWSResponse
        Dim strEntity As String = xQuery.Element("entity").Value.Trim
        Dim fieldList As Field() = Fields(strEntity)
        Dim rows As New List(Of Entity)
        SyncLock xData
            For Each xRow As XElement In EntityData(strEntity).Elements("row").Where(Function(r) Matches(xQuery.Element("query"), r, fieldList)).OrderBy(Function(r) CLng(r.@id)).Take(500)
                rows.Add(ToEntity(strEntity, xRow, fieldList))
            Next
        End SyncLock
        Return New ATWSResponse With {.ReturnCode = 1, .EntityResults = rows.ToArray()}
    End Function

    ''' <summary>The children of a query or condition joined left to right: AND, or OR where a condition says so.</summary>
    Private Function Matches(xGroup As XElement, xRow As XElement, fieldList As Field()) As Boolean
        Dim blnResult As Boolean = True
        Dim blnFirst As Boolean = True
        For Each x As XElement In xGroup.Elements()
            Dim blnThis As Boolean = If(x.Name = "condition", Matches(x, xRow, fieldList), FieldMatches(x, xRow, fieldList))
            If Not blnFirst AndAlso String.Equals(x.@operator, "OR", StringComparison.OrdinalIgnoreCase) Then
                blnResult = blnResult OrElse blnThis
            Else
                blnResult = blnResult AndAlso blnThis
            End If
            blnFirst = False
        Next
        Return blnResult
    End Function

    Private Function FieldMatches(xField As XElement, xRow As XElement, fieldList As Field()) As Boolean
        Dim strName As String = xField.Nodes().OfType(Of XText)().First().Value.Trim
        Dim field As Field = fieldList.FirstOrDefault(Function(f) String.Equals(f.Name, strName, StringComparison.OrdinalIgnoreCase))
        If field Is Nothing Then Throw New ArgumentException("Unable to find " & strName & " in the entity.")
        Dim strValue As String = xRow.Attribute(field.Name)?.Value
        For Each xExpression As XElement In xField.Elements("expression")
            Dim strWith As String = xExpression.Value
            Dim Cmp = Function() Compare(strValue, strWith, field.Type)
            Dim strText As String = If(strValue, "").ToLowerInvariant
            Dim blnMatch As Boolean
            Select Case xExpression.@op.ToLowerInvariant
                Case "isnull" : blnMatch = String.IsNullOrEmpty(strValue)
                Case "isnotnull" : blnMatch = Not String.IsNullOrEmpty(strValue)
                Case "equals" : blnMatch = strValue IsNot Nothing AndAlso Cmp() = 0
                Case "notequal" : blnMatch = strValue Is Nothing OrElse Cmp() <> 0
                Case "greaterthan" : blnMatch = strValue IsNot Nothing AndAlso Cmp() > 0
                Case "lessthan" : blnMatch = strValue IsNot Nothing AndAlso Cmp() < 0
                Case "greaterthanorequals" : blnMatch = strValue IsNot Nothing AndAlso Cmp() >= 0
                Case "lessthanorequals" : blnMatch = strValue IsNot Nothing AndAlso Cmp() <= 0
                Case "beginswith" : blnMatch = strText.StartsWith(xExpression.Value.ToLowerInvariant)
                Case "endswith" : blnMatch = strText.EndsWith(xExpression.Value.ToLowerInvariant)
                Case "contains" : blnMatch = strText.Contains(xExpression.Value.ToLowerInvariant)
                Case Else : Throw New ArgumentException("Unknown operator: " & xExpression.@op)
            End Select
            If Not blnMatch Then Return False
        Next
        Return True
    End Function

    Private Function Compare(strValue As String, strWith As String, strType As String) As Integer
        Select Case strType.ToLowerInvariant
            Case "long", "integer", "short", "double", "float", "decimal"
                Return Double.Parse(strValue, Globalization.CultureInfo.InvariantCulture).CompareTo(Double.Parse(strWith, Globalization.CultureInfo.InvariantCulture))
            Case "datetime" : Return Date.Parse(strValue, Globalization.CultureInfo.InvariantCulture).CompareTo(Date.Parse(strWith, Globalization.CultureInfo.InvariantCulture))
            Case "boolean" : Return Boolean.Parse(strValue).CompareTo(Boolean.Parse(strWith))
        End Select
        Return String.Compare(strValue, strWith, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function ToEntity(strEntity As String, xRow As XElement, fieldList As Field()) As Entity
        Dim ent As Entity = Activator.CreateInstance(EntityType(strEntity))
        For Each field As Field In fieldList
            Dim strValue As String = xRow.Attribute(field.Name)?.Value
            If strValue Is Nothing Then Continue For
            Dim value As Object = strValue
            Select Case field.Type.ToLowerInvariant
                Case "long" : value = CLng(strValue)
                Case "integer" : value = CInt(strValue)
                Case "short" : value = CShort(strValue)
                Case "double", "float", "decimal" : value = Double.Parse(strValue, Globalization.CultureInfo.InvariantCulture)
                Case "datetime" : value = Date.Parse(strValue, Globalization.CultureInfo.InvariantCulture)
                Case "boolean" : value = Boolean.Parse(strValue)
            End Select
            ent.GetType().GetProperty(field.Name).SetValue(ent, value)
        Next
        ent.UserDefinedFields = xRow.Parent.Elements("udf").Where(Function(u) xRow.Attribute(u.@name) IsNot Nothing).Select(
            Function(u) New UserDefinedField With {.Name = u.@name, .Value = xRow.Attribute(u.@name).Value}).ToArray()
        Return ent
    End Function

    ''' <summary>Writes each sent field that has a value into the row of that id, then saves the data file.</summary>
    Private Function Update(xEntities As XElement) As ATWSResponse
        Dim serializer As New Xml.Serialization.XmlSerializer(GetType(Entity()), Nothing, EntityTypes.ToArray(), New Xml.Serialization.XmlRootAttribute(xEntities.Name.LocalName) With {.Namespace = xEntities.Name.NamespaceName}, ATWS)
        Dim sent As Entity() = serializer.Deserialize(xEntities.CreateReader())
        Dim response As New ATWSResponse With {.ReturnCode = 1, .EntityResults = sent}
        SyncLock xData
            For Each ent As Entity In sent
                Dim xRow As XElement = EntityData(ent.GetType().Name).Elements("row").FirstOrDefault(Function(r) r.@id = ent.id.ToString)
                If xRow Is Nothing Then
                    response.ReturnCode = -1
                    response.Errors.Add(New ATWSError With {.Message = ent.GetType().Name & " not found: id " & ent.id})
                    Continue For
                End If
                ' UserDefinedFields sent in an update are skipped, so user-defined field values
                ' are never changed here. The real service accepts them in an update.
                For Each prop In ent.GetType().GetProperties().Where(Function(p) p.Name <> "UserDefinedFields" AndAlso p.Name <> "id")
                    Dim value As Object = prop.GetValue(ent)
                    If value IsNot Nothing Then xRow.SetAttributeValue(prop.Name, If(TypeOf value Is Date, CDate(value).ToString("s"), Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)))
                Next
            Next
            xData.Save(strDataFile)
        End SyncLock
        Return response
    End Function

End Module
