' Exposes each operation of one SOAP endpoint as methods on a single client class derived from
' SoapHttpClientProtocol, so callers pass typed records, arrays and strings instead of building
' XML messages. Each operation has three parts: a blocking function that passes its arguments to
' the base Invoke and casts the first returned object, a pair of Async subs that start the same
' call through InvokeAsync, and a private callback that repackages the completion arguments and
' raises a matching public event. The header property is shared state read by every operation
' marked with a SOAP header attribute, so it must be set before those calls. The shadowed Url and
' UseDefaultCredentials properties work with a private flag to decide whether default credentials
' stay on when the address moves away from a local host.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace atws16
    
    ''' <summary>
    ''' These attributes bind the methods to the SOAP binding named ATWSSoap in the service
    ''' namespace. That namespace is repeated in every SOAPAction and request and response namespace
    ''' below, so all of them must change together for the messages to keep one consistent
    ''' namespace. DebuggerStepThrough makes the debugger step over these members instead of into
    ''' them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ATWSSoap", [Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ATWS
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Backing field for the header object. It is Nothing until a caller assigns the property,
        ''' and every call made through this instance reads this one field.
        ''' </summary>
        Private autotaskIntegrationsValueField As AutotaskIntegrations
        
        ''' <summary>
        ''' Filled by GetAttachmentAsync on its first use with a delegate to its completion handler,
        ''' then reused. Each OperationCompleted field below follows the same pattern for its own
        ''' operation and stays Nothing if only the blocking method is used.
        ''' </summary>
        Private GetAttachmentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateAttachmentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteAttachmentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getEntityInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetFieldInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getUDFInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private queryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private createOperationCompleted As System.Threading.SendOrPostCallback
        
        Private updateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getZoneInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getThresholdAndUsageInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWsdlVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetInvoiceMarkupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IntegrationCodeCheckOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether the UseDefaultCredentials setting was chosen deliberately. When it is
        ''' true, the Url setter leaves credentials alone. It is false only after the constructor
        ''' itself switched default credentials on for a local address, and nothing ever sets it
        ''' back to false.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigned through the shadowed setter below, not the base property, so the same
            ' local-host credential rule runs here as for any later change of address.
            Me.Url = "https://webservices4.autotask.net/ATServices/1.6/atws.asmx"
            ' Worked example: the fixed address is HTTPS with no explicit port, so Uri.Port is
            ' 443. That is below 1024, the check returns false and the Else branch runs, leaving
            ' default credentials at the base class setting. Only a localhost address on a port
            ' such as 8080 takes the first branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed setter, which sets the flag to true.
                ' The next line must come after it to reset the flag, recording that the choice
                ' was automatic and not the caller's.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any non-local address the flag becomes true at once, so the Url setter never
                ' resets credentials for the life of this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' The object in this property is sent as a SOAP header with every operation whose method
        ''' carries a SoapHeaderAttribute naming it. The attributes refer to the property by its
        ''' string name, so renaming it needs the same change in each attribute.
        ''' </summary>
        Public Property AutotaskIntegrationsValue() As AutotaskIntegrations
            Get
                Return Me.autotaskIntegrationsValueField
            End Get
            Set
                Me.autotaskIntegrationsValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows instead of overriding the base Url. The credential rule therefore runs only when
        ''' the property is reached through a variable typed as this class. Code that holds the
        ''' object as SoapHttpClientProtocol sets the base Url directly and skips the rule.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are switched off only when all three conditions hold: the
                ' current address is local, the constructor (not a caller) turned them on, and the
                ' new address is not local. Example: moving from localhost on port 8080 to a
                ' remote host clears them, while moving between two local ports leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Written to the base property directly, so the flag stays false. Going
                    ' through the shadowed setter would mark the choice as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new address is stored only after the check, because the check needs the old
                ' value still held in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows like Url, so only access through this class's type updates the flag. Any
        ''' assignment, even of the value already set, counts as an explicit choice and permanently
        ''' stops the Url setter from changing credentials.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each event is raised once for every finished async call of its operation, from the
        ''' private handler for that operation. If the event has no subscriber when the call
        ''' completes, the result and any error are discarded.
        ''' </summary>
        Public Event GetAttachmentCompleted As GetAttachmentCompletedEventHandler
        
        Public Event CreateAttachmentCompleted As CreateAttachmentCompletedEventHandler
        
        Public Event DeleteAttachmentCompleted As DeleteAttachmentCompletedEventHandler
        
        Public Event getEntityInfoCompleted As getEntityInfoCompletedEventHandler
        
        Public Event GetFieldInfoCompleted As GetFieldInfoCompletedEventHandler
        
        Public Event getUDFInfoCompleted As getUDFInfoCompletedEventHandler
        
        Public Event queryCompleted As queryCompletedEventHandler
        
        Public Event createCompleted As createCompletedEventHandler
        
        Public Event updateCompleted As updateCompletedEventHandler
        
        Public Event deleteCompleted As deleteCompletedEventHandler
        
        Public Event getZoneInfoCompleted As getZoneInfoCompletedEventHandler
        
        Public Event getThresholdAndUsageInfoCompleted As getThresholdAndUsageInfoCompletedEventHandler
        
        Public Event GetWsdlVersionCompleted As GetWsdlVersionCompletedEventHandler
        
        Public Event GetInvoiceMarkupCompleted As GetInvoiceMarkupCompletedEventHandler
        
        Public Event IntegrationCodeCheckCompleted As IntegrationCodeCheckCompletedEventHandler
        
        ''' <summary>
        ''' The first argument is the SOAPAction sent with the request. Wrapped literal style puts
        ''' the parameters inside one element named after the operation, with child elements named
        ''' after the parameters, so renaming attachmentId changes the XML that is sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AutotaskIntegrationsValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://autotask.net/ATWS/v1_6/GetAttachment", RequestNamespace:="http://autotask.net/ATWS/v1_6/", ResponseNamespace:="http://autotask.net/ATWS/v1_6/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAttachment(ByVal attachmentId As Long) As Attachment
            ' Invoke looks up this method's SOAP metadata by the name given as its first argument,
            ' so the string must equal the function's name. The object array lists the arguments
            ' in parameter order. A SOAP fault or transport failure surfaces here as an exception,
            ' not as a return value.
            Dim results() As Object = Me.Invoke("GetAttachment", New Object() {attachmentId})
            ' Element 0 of the results holds the return value. Under Option Strict Off this cast
            ' is checked only at run time.
            Return CType(results(0),Attachment)
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as the user state. Callers that need to cancel or tell
        ''' apart a specific call should use the other overload with their own object.
        ''' </summary>
        Public Overloads Sub GetAttachmentAsync(ByVal attachmentId As Long)
            Me.GetAttachmentAsync(attachmentId, Nothing)
        End Sub
        
        Public Overloads Sub GetAttachmentAsync(ByVal attachmentId As Long, ByVal userState As Object)
            ' The delegate is created on the first async call and kept in the field, so later
            ' calls reuse one delegate whose target is this instance's handler.
            If (Me.GetAttachmentOperationCompleted Is Nothing) Then
                Me.GetAttachmentOperationCompleted = AddressOf Me.OnGetAttachmentOperationCompleted
            End If
            ' InvokeAsync returns at once. When the call finishes, the framework passes an
            ' InvokeCompletedEventArgs to the stored delegate through the synchronization context
            ' captured when the call started, so with a UI context the event is raised on the UI
            ' thread.
            Me.InvokeAsync("GetAttachment", New Object() {attachmentId}, Me.GetAttachmentOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAttachmentOperationCompleted(ByVal arg As Object)
            ' GetAttachmentCompletedEvent is the hidden backing field Visual Basic creates for the
            ' event. Testing it for Nothing skips building event arguments when nobody listens.
            If (Not (Me.GetAttachmentCompletedEvent) Is Nothing) Then
                ' The cast relies on the framework passing InvokeCompletedEventArgs to callbacks
                ' registered through InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are handed on unchanged. Subscribers
                ' should check Error and Cancelled before using the result.
                RaiseEvent GetAttachmentCompleted(Me, New GetAttachmentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AutotaskIntegrationsValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://autotask.net/ATWS/v1_6/CreateAttachment", RequestNamespace:="http://autotask.net/ATWS/v1_6/", ResponseNamespace:="http://autotask.net/ATWS/v1_6/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateAttachment(ByVal attachment As Attachment) As Long
            ' The reply is unboxed to Long, and that number is all the caller gets back from this
            ' operation.
            Dim results() As Object = Me.Invoke("CreateAttachment", New Object() {attachment})
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub CreateAttachmentAsync(ByVal attachment As Attachment)
            ' Same pattern as GetAttachmentAsync: the one-argument form defers to the two-argument
            ' form with no user state.
            Me.CreateAttachmentAsync(attachment, Nothing)
        End Sub
        
        Public Overloads Sub CreateAttachmentAsync(ByVal attachment As Attachment, ByVal userState As Object)
            If (Me.CreateAttachmentOperationCompleted Is Nothing) Then
                Me.CreateAttachmentOperationCompleted = AddressOf Me.OnCreateAttachmentOperationCompleted
            End If
            ' Uses the same operation name as the blocking CreateAttachment, so both forms share
            ' one set of SOAP metadata and send identical messages.
            Me.InvokeAsync("CreateAttachment", New Object() {attachment}, Me.CreateAttachmentOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateAttachmentOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateAttachmentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments carry the raw results array, so the Long value is taken from
                ' it by the CreateAttachmentCompletedEventArgs class.
                RaiseEvent CreateAttachmentCompleted(Me, New CreateAttachmentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AutotaskIntegrationsValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://autotask.net/ATWS/v1_6/DeleteAttachment", RequestNamespace:="http://autotask.net/ATWS/v1_6/", ResponseNamespace:="http://autotask.net/ATWS/v1_6/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteAttachment(ByVal attachmentId As Long) As String
            ' Returns whatever text the service puts in the result element. This code does not
            ' inspect it, so the caller has to interpret it.
            Dim results() As Object = Me.Invoke("DeleteAttachment", New Object() {attachmentId})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub DeleteAttachmentAsync(ByVal attachmentId As Long)
            Me.DeleteAttachmentAsync(attachmentId, Nothing)
        End Sub
        
        Public Overloads Sub DeleteAttachmentAsync(ByVal attachmentId As Long, ByVal userState As Object)
            If (Me.DeleteAttachmentOperationCompleted Is Nothing) Then
                Me.DeleteAttachmentOperationCompleted = AddressOf Me.OnDeleteAttachmentOperationCompleted
            End If
            ' The attachment id is boxed into the argument array, as in the blocking call.
            Me.InvokeAsync("DeleteAttachment", New Object() {attachmentId}, Me.DeleteAttachmentOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteAttachmentOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteAttachmentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteAttachmentCompleted(Me, New DeleteAttachmentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The wire names GetEntityInfo and GetEntityInfoResponse start with a capital G, while the
        ''' method is getEntityInfo. This attribute maps between them, and the XmlArray attribute on
        ''' the return value reads the result from an element named GetEntityInfoResult, so renaming
        ''' the method must keep these element names.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AutotaskIntegrationsValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://autotask.net/ATWS/v1_6/GetEntityInfo", RequestElementName:="GetEntityInfo", RequestNamespace:="http://autotask.net/ATWS/v1_6/", ResponseElementName:="GetEntityInfoResponse", ResponseNamespace:="http://autotask.net/ATWS/v1_6/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getEntityInfo() As <System.Xml.Serialization.XmlArrayAttribute("GetEntityInfoResult")> EntityInfo()
            ' The string is the method name getEntityInfo, not the wire name. New Object(-1) {} is
            ' an empty argument array because the operation takes no parameters.
            Dim results() As Object = Me.Invoke("getEntityInfo", New Object(-1) {})
            Return CType(results(0),EntityInfo())
        End Function
        
        Public Overloads Sub getEntityInfoAsync()
            Me.getEntityInfoAsync(Nothing)
        End Sub
        
        Public Overloads Sub getEntityInfoAsync(ByVal userState As Object)
            If (Me.getEntityInfoOperationCompleted Is Nothing) Then
                Me.getEntityInfoOperationCompleted = AddressOf Me.OngetEntityInfoOperationCompleted
            End If
            ' Sends the same empty argument array as the blocking call, so only the user state
            ' distinguishes concurrent getEntityInfo calls.
            Me.InvokeAsync("getEntityInfo", New Object(-1) {}, Me.getEntityInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OngetEntityInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.getEntityInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised with the results array as received; the array of EntityInfo is read from
                ' it by getEntityInfoCompletedEventArgs.
                RaiseEvent getEntityInfoCompleted(Me, New getEntityInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AutotaskIntegrationsValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://autotask.net/ATWS/v1_6/GetFieldInfo", RequestNamespace:="http://autotask.net/ATWS/v1_6/", ResponseNamespace:="http://autotask.net/ATWS/v1_6/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFieldInfo(ByVal psObjectType As String) As Field()
            ' psObjectType is sent as the single child element of that name inside the wrapped
            ' request, and the reply is cast to an array of Field.
            Dim results() As Object = Me.Invoke("GetFieldInfo", New Object() {psObjectType})
            Return CType(results(0),Field())
        End Function
        
        Public Overloads Sub GetFieldInfoAsync(ByVal psObjectType As String)
            Me.GetFieldInfoAsync(psObjectType, Nothing)
        End Sub
        
        Public Overloads Sub GetFieldInfoAsync(ByVal psObjectType As String, ByVal userState As Object)
            If (Me.GetFieldInfoOperationCompleted Is Nothing) Then
                Me.GetFieldInfoOperationCompleted = AddressOf Me.OnGetFieldInfoOperationCompleted
            End If
            ' The object type string travels in the same one-element array as in the blocking
            ' form.
            Me.InvokeAsync("GetFieldInfo", New Object() {psObjectType}, Me.GetFieldInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetFieldInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetFieldInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetFieldInfoCompleted(Me, New GetFieldInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AutotaskIntegrationsValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://autotask.net/ATWS/v1_6/getUDFInfo", RequestNamespace:="http://autotask.net/ATWS/v1_6/", ResponseNamespace:="http://autotask.net/ATWS/v1_6/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getUDFInfo(ByVal psTable As String) As Field()
            ' Returns the same Field array type as GetFieldInfo, so one code path can handle both
            ' results. Its only argument is the psTable string.
            Dim results() As Object = Me.Invoke("getUDFInfo", New Object() {psTable})
            Return CType(results(0),Field())
        End Function
        
        Public Overloads Sub getUDFInfoAsync(ByVal psTable As String)
            Me.getUDFInfoAsync(psTable, Nothing)
        End Sub
        
        Public Overloads Sub getUDFInfoAsync(ByVal psTable As String, ByVal userState As Object)
            If (Me.getUDFInfoOperationCompleted Is Nothing) Then
                Me.getUDFInfoOperationCompleted = AddressOf Me.OngetUDFInfoOperationCompleted
            End If
            ' Shares the operation name getUDFInfo with the blocking call, so the two forms cannot
            ' drift apart in the SOAP metadata they use.
            Me.InvokeAsync("getUDFInfo", New Object() {psTable}, Me.getUDFInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OngetUDFInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.getUDFInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getUDFInfoCompleted(Me, New getUDFInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AutotaskIntegrationsValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://autotask.net/ATWS/v1_6/query", RequestNamespace:="http://autotask.net/ATWS/v1_6/", ResponseNamespace:="http://autotask.net/ATWS/v1_6/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function query(ByVal sXML As String) As ATWSResponse
            ' The query travels as one string built by the caller. The serializer writes it as
            ' text content, so any markup characters in it are escaped on the wire, not embedded
            ' as XML elements.
            Dim results() As Object = Me.Invoke("query", New Object() {sXML})
            Return CType(results(0),ATWSResponse)
        End Function
        
        Public Overloads Sub queryAsync(ByVal sXML As String)
            Me.queryAsync(sXML, Nothing)
        End Sub
        
        Public Overloads Sub queryAsync(ByVal sXML As String, ByVal userState As Object)
            If (Me.queryOperationCompleted Is Nothing) Then
                Me.queryOperationCompleted = AddressOf Me.OnqueryOperationCompleted
            End If
            ' Each queryAsync call sends its own copy of the argument array, so several queries
            ' can be pending at once, told apart by userState.
            Me.InvokeAsync("query", New Object() {sXML}, Me.queryOperationCompleted, userState)
        End Sub
        
        Private Sub OnqueryOperationCompleted(ByVal arg As Object)
            If (Not (Me.queryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent queryCompleted(Me, New queryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AutotaskIntegrationsValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://autotask.net/ATWS/v1_6/create", RequestNamespace:="http://autotask.net/ATWS/v1_6/", ResponseNamespace:="http://autotask.net/ATWS/v1_6/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function create(ByVal Entities() As Entity) As ATWSResponse
            ' Wrapping Entities in New Object() {Entities} makes the whole array one argument.
            ' Passing Entities alone would, through array covariance, be read as one argument per
            ' record.
            Dim results() As Object = Me.Invoke("create", New Object() {Entities})
            Return CType(results(0),ATWSResponse)
        End Function
        
        Public Overloads Sub createAsync(ByVal Entities() As Entity)
            Me.createAsync(Entities, Nothing)
        End Sub
        
        Public Overloads Sub createAsync(ByVal Entities() As Entity, ByVal userState As Object)
            If (Me.createOperationCompleted Is Nothing) Then
                Me.createOperationCompleted = AddressOf Me.OncreateOperationCompleted
            End If
            ' Same single-argument wrapping as the blocking create, for the same reason.
            Me.InvokeAsync("create", New Object() {Entities}, Me.createOperationCompleted, userState)
        End Sub
        
        Private Sub OncreateOperationCompleted(ByVal arg As Object)
            If (Not (Me.createCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent createCompleted(Me, New createCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AutotaskIntegrationsValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://autotask.net/ATWS/v1_6/update", RequestNamespace:="http://autotask.net/ATWS/v1_6/", ResponseNamespace:="http://autotask.net/ATWS/v1_6/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function update(ByVal Entities() As Entity) As ATWSResponse
            ' Same shape as create: one Entity array goes in as a single argument and one
            ' ATWSResponse comes back, however many records are in the request.
            Dim results() As Object = Me.Invoke("update", New Object() {Entities})
            Return CType(results(0),ATWSResponse)
        End Function
        
        Public Overloads Sub updateAsync(ByVal Entities() As Entity)
            Me.updateAsync(Entities, Nothing)
        End Sub
        
        Public Overloads Sub updateAsync(ByVal Entities() As Entity, ByVal userState As Object)
            If (Me.updateOperationCompleted Is Nothing) Then
                Me.updateOperationCompleted = AddressOf Me.OnupdateOperationCompleted
            End If
            ' The Entities array is wrapped as one argument here as well, otherwise each record
            ' would count as a separate parameter.
            Me.InvokeAsync("update", New Object() {Entities}, Me.updateOperationCompleted, userState)
        End Sub
        
        Private Sub OnupdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.updateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent updateCompleted(Me, New updateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AutotaskIntegrationsValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://autotask.net/ATWS/v1_6/delete", RequestNamespace:="http://autotask.net/ATWS/v1_6/", ResponseNamespace:="http://autotask.net/ATWS/v1_6/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function delete(ByVal Entities() As Entity) As ATWSResponse
            ' Same argument wrapping as create and update, so one request carries all the records
            ' passed in.
            Dim results() As Object = Me.Invoke("delete", New Object() {Entities})
            Return CType(results(0),ATWSResponse)
        End Function
        
        Public Overloads Sub deleteAsync(ByVal Entities() As Entity)
            Me.deleteAsync(Entities, Nothing)
        End Sub
        
        Public Overloads Sub deleteAsync(ByVal Entities() As Entity, ByVal userState As Object)
            If (Me.deleteOperationCompleted Is Nothing) Then
                Me.deleteOperationCompleted = AddressOf Me.OndeleteOperationCompleted
            End If
            ' Completion goes to OndeleteOperationCompleted, which raises deleteCompleted only if
            ' a handler is attached.
            Me.InvokeAsync("delete", New Object() {Entities}, Me.deleteOperationCompleted, userState)
        End Sub
        
        Private Sub OndeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.deleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent deleteCompleted(Me, New deleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike every other operation here, this method has no SoapHeaderAttribute, so the header
        ''' object is not sent with it even when it is set.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://autotask.net/ATWS/v1_6/getZoneInfo", RequestNamespace:="http://autotask.net/ATWS/v1_6/", ResponseNamespace:="http://autotask.net/ATWS/v1_6/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getZoneInfo(ByVal UserName As String) As ATWSZoneInfo
            ' UserName is the only input, and the reply is cast to ATWSZoneInfo.
            Dim results() As Object = Me.Invoke("getZoneInfo", New Object() {UserName})
            Return CType(results(0),ATWSZoneInfo)
        End Function
        
        Public Overloads Sub getZoneInfoAsync(ByVal UserName As String)
            Me.getZoneInfoAsync(UserName, Nothing)
        End Sub
        
        Public Overloads Sub getZoneInfoAsync(ByVal UserName As String, ByVal userState As Object)
            If (Me.getZoneInfoOperationCompleted Is Nothing) Then
                Me.getZoneInfoOperationCompleted = AddressOf Me.OngetZoneInfoOperationCompleted
            End If
            ' Also runs without the header, matching the blocking getZoneInfo, because both use
            ' the same method metadata.
            Me.InvokeAsync("getZoneInfo", New Object() {UserName}, Me.getZoneInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OngetZoneInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.getZoneInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getZoneInfoCompleted(Me, New getZoneInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AutotaskIntegrationsValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://autotask.net/ATWS/v1_6/getThresholdAndUsageInfo", RequestNamespace:="http://autotask.net/ATWS/v1_6/", ResponseNamespace:="http://autotask.net/ATWS/v1_6/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getThresholdAndUsageInfo() As ATWSResponse
            ' Takes no arguments, hence the empty array, and returns the same ATWSResponse type as
            ' query, create, update and delete.
            Dim results() As Object = Me.Invoke("getThresholdAndUsageInfo", New Object(-1) {})
            Return CType(results(0),ATWSResponse)
        End Function
        
        Public Overloads Sub getThresholdAndUsageInfoAsync()
            Me.getThresholdAndUsageInfoAsync(Nothing)
        End Sub
        
        Public Overloads Sub getThresholdAndUsageInfoAsync(ByVal userState As Object)
            If (Me.getThresholdAndUsageInfoOperationCompleted Is Nothing) Then
                Me.getThresholdAndUsageInfoOperationCompleted = AddressOf Me.OngetThresholdAndUsageInfoOperationCompleted
            End If
            ' Empty argument array as in the blocking form, so results can only be matched to
            ' calls through userState.
            Me.InvokeAsync("getThresholdAndUsageInfo", New Object(-1) {}, Me.getThresholdAndUsageInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OngetThresholdAndUsageInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.getThresholdAndUsageInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getThresholdAndUsageInfoCompleted(Me, New getThresholdAndUsageInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AutotaskIntegrationsValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://autotask.net/ATWS/v1_6/GetWsdlVersion", RequestNamespace:="http://autotask.net/ATWS/v1_6/", ResponseNamespace:="http://autotask.net/ATWS/v1_6/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWsdlVersion() As String
            ' No arguments, and the reply element is read as a plain string.
            Dim results() As Object = Me.Invoke("GetWsdlVersion", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetWsdlVersionAsync()
            Me.GetWsdlVersionAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetWsdlVersionAsync(ByVal userState As Object)
            If (Me.GetWsdlVersionOperationCompleted Is Nothing) Then
                Me.GetWsdlVersionOperationCompleted = AddressOf Me.OnGetWsdlVersionOperationCompleted
            End If
            ' The completion handler below raises GetWsdlVersionCompleted with the string still
            ' inside the results array.
            Me.InvokeAsync("GetWsdlVersion", New Object(-1) {}, Me.GetWsdlVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWsdlVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetWsdlVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetWsdlVersionCompleted(Me, New GetWsdlVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AutotaskIntegrationsValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://autotask.net/ATWS/v1_6/GetInvoiceMarkup", RequestNamespace:="http://autotask.net/ATWS/v1_6/", ResponseNamespace:="http://autotask.net/ATWS/v1_6/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetInvoiceMarkup(ByVal InvoiceId As Integer, ByVal Format As String) As String
            ' InvoiceId and Format are placed in the array in parameter order. Invoke maps
            ' arguments to elements by position, so the order must follow the parameter list.
            Dim results() As Object = Me.Invoke("GetInvoiceMarkup", New Object() {InvoiceId, Format})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetInvoiceMarkupAsync(ByVal InvoiceId As Integer, ByVal Format As String)
            Me.GetInvoiceMarkupAsync(InvoiceId, Format, Nothing)
        End Sub
        
        Public Overloads Sub GetInvoiceMarkupAsync(ByVal InvoiceId As Integer, ByVal Format As String, ByVal userState As Object)
            If (Me.GetInvoiceMarkupOperationCompleted Is Nothing) Then
                Me.GetInvoiceMarkupOperationCompleted = AddressOf Me.OnGetInvoiceMarkupOperationCompleted
            End If
            ' The two arguments keep the same positions as in the blocking call, and userState is
            ' passed separately, outside the argument array.
            Me.InvokeAsync("GetInvoiceMarkup", New Object() {InvoiceId, Format}, Me.GetInvoiceMarkupOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetInvoiceMarkupOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetInvoiceMarkupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetInvoiceMarkupCompleted(Me, New GetInvoiceMarkupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AutotaskIntegrationsValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://autotask.net/ATWS/v1_6/IntegrationCodeCheck", RequestNamespace:="http://autotask.net/ATWS/v1_6/", ResponseNamespace:="http://autotask.net/ATWS/v1_6/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IntegrationCodeCheck(ByVal userName As String) As ATWSIntegrationCodeCheckResponse
            ' userName is sent as the single parameter, and the reply is cast to
            ' ATWSIntegrationCodeCheckResponse.
            Dim results() As Object = Me.Invoke("IntegrationCodeCheck", New Object() {userName})
            Return CType(results(0),ATWSIntegrationCodeCheckResponse)
        End Function
        
        Public Overloads Sub IntegrationCodeCheckAsync(ByVal userName As String)
            Me.IntegrationCodeCheckAsync(userName, Nothing)
        End Sub
        
        Public Overloads Sub IntegrationCodeCheckAsync(ByVal userName As String, ByVal userState As Object)
            If (Me.IntegrationCodeCheckOperationCompleted Is Nothing) Then
                Me.IntegrationCodeCheckOperationCompleted = AddressOf Me.OnIntegrationCodeCheckOperationCompleted
            End If
            ' Carries the header like the blocking form, because both use the same method
            ' metadata.
            Me.InvokeAsync("IntegrationCodeCheck", New Object() {userName}, Me.IntegrationCodeCheckOperationCompleted, userState)
        End Sub
        
        Private Sub OnIntegrationCodeCheckOperationCompleted(ByVal arg As Object)
            If (Not (Me.IntegrationCodeCheckCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IntegrationCodeCheckCompleted(Me, New IntegrationCodeCheckCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows only to expose the base method on this class. It cancels the pending async call
        ''' that was started with the same userState object.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns true only for an address whose host is exactly localhost, in any letter case, on
        ''' port 1024 or above. Nothing returns false without parsing.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri throws UriFormatException for a relative or malformed address, and that
            ' exception propagates out of the Url setter and the constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
