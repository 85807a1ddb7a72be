' Describes, for XML serialization, the payloads exchanged with the SOAP service. There are
' loosely typed entity records for classification icons, quote locations and attachment metadata,
' a strongly typed per-entity capability record, and an attachment that pairs raw bytes with its
' metadata. For each asynchronous service operation, a completion-arguments class holds the
' untyped results array passed in when the call finishes. It exposes the first element of that
' array, cast to the operation's return type, through Result. A matching delegate gives the
' handler signature for that completion. Handlers must check Error and Cancelled before reading
' Result, because Result throws in either case.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace atws16
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     Global.System.SerializableAttribute(),  _
     Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class ClassificationIcon
        Inherits Entity
        
        ''' <summary>
        ''' Every field in this class is typed Object. XmlSerializer therefore writes the runtime
        ''' type as an xsi:type attribute, and on read it builds whatever type the incoming element
        ''' declares. An element with no xsi:type comes back as an XmlNode array rather than a
        ''' string. With Option Strict Off above, callers can assign and read these without explicit
        ''' casts.
        ''' </summary>
        Private activeField As Object
        
        ''' <summary>
        ''' The fields are independent of one another, and nothing in this class requires any of
        ''' them to be set before the object is serialized.
        ''' </summary>
        Private descriptionField As Object
        
        Private nameField As Object
        
        Private relativeUrlField As Object
        
        ''' <summary>
        ''' This field backs the property named System. Inside this class body that name resolves to
        ''' the property before the framework namespace, so any reference to the namespace here has
        ''' to start with Global.
        ''' </summary>
        Private systemField As Object
        
        '''<remarks/>
        Public Property Active() As Object
            Get
                ' A field left at Nothing is skipped when the object is serialized, so an unset
                ' property is absent from the request rather than sent as an empty element.
                Return Me.activeField
            End Get
            Set
                ' Assignment does no validation or conversion. Whatever object is stored is what
                ' the serializer tries to write, so a runtime type the serializer does not know
                ' fails only when the request is built, not here.
                Me.activeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Description() As Object
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Name() As Object
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RelativeUrl() As Object
            Get
                Return Me.relativeUrlField
            End Get
            Set
                Me.relativeUrlField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property System() As Object
            Get
                ' Returns whatever was last assigned or deserialized. Code that treats this as a
                ' Boolean or a string must convert it, and an XmlNode array from an untyped
                ' element will not pass such a conversion.
                Return Me.systemField
            End Get
            Set
                Me.systemField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class QuoteLocation
        Inherits Entity
        
        ''' <summary>
        ''' The address parts are separate Object fields with the same loose typing as the icon
        ''' record above. A caller can store text, numbers or any other serializable value in each
        ''' part.
        ''' </summary>
        Private address1Field As Object
        
        Private address2Field As Object
        
        Private cityField As Object
        
        Private stateField As Object
        
        ''' <summary>
        ''' Because this is typed Object, a postal code stored as a number loses its leading zeros
        ''' before it is serialized: 01234 held as an Integer is written as 1234. Storing it as a
        ''' string keeps the digits as entered.
        ''' </summary>
        Private postalCodeField As Object
        
        '''<remarks/>
        Public Property Address1() As Object
            Get
                ' The five address properties only store and return values. This class does no
                ' trimming, formatting or joining of address lines.
                Return Me.address1Field
            End Get
            Set
                Me.address1Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Address2() As Object
            Get
                Return Me.address2Field
            End Get
            Set
                Me.address2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property City() As Object
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property State() As Object
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PostalCode() As Object
            Get
                Return Me.postalCodeField
            End Get
            Set
                Me.postalCodeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class AttachmentInfo
        Inherits Entity
        
        ''' <summary>
        ''' This class has fourteen Object fields, one per property. None is required here, and any
        ''' field left at Nothing is left out of the serialized element.
        ''' </summary>
        Private parentIDField As Object
        
        Private parentTypeField As Object
        
        Private typeField As Object
        
        Private titleField As Object
        
        Private fullPathField As Object
        
        ''' <summary>
        ''' Held as Object rather than Date. A DateTime stored here is written with an xsi:type of
        ''' dateTime, and reading it back as a Date needs a conversion that this class does not
        ''' perform.
        ''' </summary>
        Private attachDateField As Object
        
        ''' <summary>
        ''' No numeric range is enforced. A boxed Long and a boxed Integer serialize under different
        ''' xsi:type values (long versus int), even when they carry the same number.
        ''' </summary>
        Private fileSizeField As Object
        
        Private attachedByResourceIDField As Object
        
        Private attachedByContactIDField As Object
        
        ''' <summary>
        ''' A Boolean, a number or a string can all be stored here, and each is written with its own
        ''' xsi:type.
        ''' </summary>
        Private publishField As Object
        
        Private contentTypeField As Object
        
        Private opportunityIDField As Object
        
        Private impersonatorCreatorResourceIDField As Object
        
        Private creatorTypeField As Object
        
        '''<remarks/>
        Public Property ParentID() As Object
            Get
                Return Me.parentIDField
            End Get
            Set
                Me.parentIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ParentType() As Object
            Get
                Return Me.parentTypeField
            End Get
            Set
                Me.parentTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Type() As Object
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Title() As Object
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FullPath() As Object
            Get
                Return Me.fullPathField
            End Get
            Set
                Me.fullPathField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AttachDate() As Object
            Get
                Return Me.attachDateField
            End Get
            Set
                Me.attachDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FileSize() As Object
            Get
                Return Me.fileSizeField
            End Get
            Set
                Me.fileSizeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AttachedByResourceID() As Object
            Get
                Return Me.attachedByResourceIDField
            End Get
            Set
                Me.attachedByResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AttachedByContactID() As Object
            Get
                Return Me.attachedByContactIDField
            End Get
            Set
                Me.attachedByContactIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Publish() As Object
            Get
                Return Me.publishField
            End Get
            Set
                Me.publishField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContentType() As Object
            Get
                Return Me.contentTypeField
            End Get
            Set
                Me.contentTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OpportunityID() As Object
            Get
                Return Me.opportunityIDField
            End Get
            Set
                Me.opportunityIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ImpersonatorCreatorResourceID() As Object
            Get
                Return Me.impersonatorCreatorResourceIDField
            End Get
            Set
                Me.impersonatorCreatorResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreatorType() As Object
            Get
                Return Me.creatorTypeField
            End Get
            Set
                Me.creatorTypeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class EntityInfo
        
        ''' <summary>
        ''' Unlike the Object-typed records above, this class has concrete member types and does not
        ''' inherit Entity. The deserializer therefore converts each value to String or Boolean
        ''' while reading the response.
        ''' </summary>
        Private nameField As String
        
        ''' <summary>
        ''' Boolean fields start as False. A flag whose element is missing from the response reads
        ''' as False, which cannot be told apart from an explicit false.
        ''' </summary>
        Private canUpdateField As Boolean
        
        Private canDeleteField As Boolean
        
        Private canCreateField As Boolean
        
        Private canQueryField As Boolean
        
        ''' <summary>
        ''' The four UserAccessFor values are kept as text exactly as received. Nothing in this
        ''' class relates them to the Can flags, which are set separately.
        ''' </summary>
        Private userAccessForCreateField As String
        
        Private userAccessForQueryField As String
        
        Private userAccessForUpdateField As String
        
        Private userAccessForDeleteField As String
        
        Private hasUserDefinedFieldsField As Boolean
        
        Private supportsWebhookCalloutsField As Boolean
        
        '''<remarks/>
        Public Property Name() As String
            Get
                ' Stays Nothing if the response has no Name element, so code that keys lookups on
                ' this value needs to handle Nothing.
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CanUpdate() As Boolean
            Get
                Return Me.canUpdateField
            End Get
            Set
                Me.canUpdateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CanDelete() As Boolean
            Get
                Return Me.canDeleteField
            End Get
            Set
                Me.canDeleteField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CanCreate() As Boolean
            Get
                Return Me.canCreateField
            End Get
            Set
                Me.canCreateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CanQuery() As Boolean
            Get
                Return Me.canQueryField
            End Get
            Set
                Me.canQueryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserAccessForCreate() As String
            Get
                Return Me.userAccessForCreateField
            End Get
            Set
                Me.userAccessForCreateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserAccessForQuery() As String
            Get
                Return Me.userAccessForQueryField
            End Get
            Set
                Me.userAccessForQueryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserAccessForUpdate() As String
            Get
                Return Me.userAccessForUpdateField
            End Get
            Set
                Me.userAccessForUpdateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserAccessForDelete() As String
            Get
                Return Me.userAccessForDeleteField
            End Get
            Set
                Me.userAccessForDeleteField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HasUserDefinedFields() As Boolean
            Get
                ' This is one of the two Boolean flags with no matching UserAccessFor string. Like
                ' the rest, it stays False unless the response sets it.
                Return Me.hasUserDefinedFieldsField
            End Get
            Set
                Me.hasUserDefinedFieldsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SupportsWebhookCallouts() As Boolean
            Get
                Return Me.supportsWebhookCalloutsField
            End Get
            Set
                Me.supportsWebhookCalloutsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class Attachment
        
        ''' <summary>
        ''' Holds the raw file bytes. The DataType on the Data property makes the serializer write
        ''' them as base64 text and decode that text back into a byte array on read. The text is
        ''' about four thirds the size of the bytes: a 3,000-byte file becomes 4,000 characters.
        ''' </summary>
        Private dataField() As Byte
        
        ''' <summary>
        ''' Metadata for the same attachment, serialized as a nested element. Data and Info are set
        ''' independently, so either one can be Nothing.
        ''' </summary>
        Private infoField As AttachmentInfo
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property Data() As Byte()
            Get
                ' Returns the stored array itself rather than a copy, so changing its bytes after
                ' reading changes the attachment held by this object.
                Return Me.dataField
            End Get
            Set
                ' Assigning Nothing removes the Data element from the serialized output.
                Me.dataField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Info() As AttachmentInfo
            Get
                Return Me.infoField
            End Get
            Set
                Me.infoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetAttachmentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The untyped results array from the finished call. Only element 0 is read, and it holds
        ''' the operation's return value.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Declared Friend, so only code in this assembly can create these arguments. The creator
        ''' passes the call's results together with its error, cancellation flag and the caller's
        ''' state token.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class keeps the exception, the cancellation flag and the state token, and
            ' exposes them to the handler as Error, Cancelled and UserState.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array reference as passed, without copying it.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Attachment
            Get
                ' Throws before any cast if the call failed or was cancelled. A failure surfaces
                ' as a TargetInvocationException whose InnerException is the original error, and
                ' cancellation surfaces as an InvalidOperationException. The check runs again on
                ' every read of Result.
                Me.RaiseExceptionIfNecessary
                ' CType of Nothing to Attachment yields Nothing, and any other runtime type throws
                ' InvalidCastException. An empty results array would throw
                ' IndexOutOfRangeException at this index.
                Return CType(Me.results(0),Attachment)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class CreateAttachmentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout as the other completion classes: element 0 holds the return value of the
        ''' create-attachment call.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Construction matches the other argument classes. The base class stores the error, the
        ''' cancellation flag and the state, and this class stores only the results.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' CLng converts the boxed return value and passes a boxed Long through unchanged.
                ' If element 0 is Nothing, the result is 0 instead of an exception, so a zero here
                ' can mean either a returned zero or no value at all.
                Return CLng(Me.results(0))
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class DeleteAttachmentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 carries the delete-attachment reply as a String.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the reply string unchanged. A missing value comes back as Nothing, not
                ' as an empty string.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getEntityInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 carries an array with one EntityInfo per entity that the service reports.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As EntityInfo()
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast yields Nothing when element 0 is Nothing, so callers looping over the
                ' result need to test for Nothing as well as for an empty array.
                Return CType(Me.results(0),EntityInfo())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetFieldInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 carries a Field array describing the fields of the requested entity.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Field()
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the same Field array type as the user-defined-field lookup below. The
                ' two results can be handled by shared code, but they come from different service
                ' operations.
                Return CType(Me.results(0),Field())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getUDFInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same single-slot results array, holding a Field array.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Field()
            Get
                Me.RaiseExceptionIfNecessary
                ' Cast failure and the pre-check on Error and Cancelled behave exactly as in
                ' GetFieldInfoCompletedEventArgs, so reading Result is only valid after both
                ' checks pass.
                Return CType(Me.results(0),Field())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class queryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 carries the ATWSResponse returned by the query call.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ATWSResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' The query, create, update, delete and getThresholdAndUsageInfo completions all
                ' return ATWSResponse. A handler can read Result the same way for all five, but
                ' each event still has its own argument class and delegate.
                Return CType(Me.results(0),ATWSResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class createCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ATWSResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the create call's ATWSResponse. Reading it after a failed call throws
                ' instead of returning Nothing.
                Return CType(Me.results(0),ATWSResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class updateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ATWSResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the update call's ATWSResponse, or Nothing if element 0 was Nothing.
                Return CType(Me.results(0),ATWSResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class deleteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ATWSResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the delete call's ATWSResponse. As with the others, a cancelled call
                ' raises InvalidOperationException here.
                Return CType(Me.results(0),ATWSResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getZoneInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 carries the ATWSZoneInfo returned by the zone lookup.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ATWSZoneInfo
            Get
                Me.RaiseExceptionIfNecessary
                ' This is the only completion here that returns ATWSZoneInfo. Its cast fails with
                ' InvalidCastException if element 0 holds any other type.
                Return CType(Me.results(0),ATWSZoneInfo)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getThresholdAndUsageInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ATWSResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Uses the same ATWSResponse type as the query and write operations, so shared
                ' handling code applies here too.
                Return CType(Me.results(0),ATWSResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetWsdlVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 carries the version text reported by the service.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the version string exactly as received, with no parsing or comparison
                ' done here.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetInvoiceMarkupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the markup text as a single String, or Nothing when element 0 is empty.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class IntegrationCodeCheckCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 carries an ATWSIntegrationCodeCheckResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ATWSIntegrationCodeCheckResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' This is the only completion here that returns ATWSIntegrationCodeCheckResponse.
                ' As with every Result in this file, the error and cancellation checks run before
                ' the cast.
                Return CType(Me.results(0),ATWSIntegrationCodeCheckResponse)
            End Get
        End Property
    End Class
    
End Namespace

Namespace atws16
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Public Enum EntityReturnInfoDatabaseAction
        
        '''<remarks/>
        None
        
        '''<remarks/>
        Created
        
        '''<remarks/>
        Updated
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub GetAttachmentCompletedEventHandler(ByVal sender As Object, ByVal e As GetAttachmentCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub CreateAttachmentCompletedEventHandler(ByVal sender As Object, ByVal e As CreateAttachmentCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub DeleteAttachmentCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteAttachmentCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub getEntityInfoCompletedEventHandler(ByVal sender As Object, ByVal e As getEntityInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub GetFieldInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetFieldInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub getUDFInfoCompletedEventHandler(ByVal sender As Object, ByVal e As getUDFInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub queryCompletedEventHandler(ByVal sender As Object, ByVal e As queryCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub createCompletedEventHandler(ByVal sender As Object, ByVal e As createCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub updateCompletedEventHandler(ByVal sender As Object, ByVal e As updateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub deleteCompletedEventHandler(ByVal sender As Object, ByVal e As deleteCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub getZoneInfoCompletedEventHandler(ByVal sender As Object, ByVal e As getZoneInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub getThresholdAndUsageInfoCompletedEventHandler(ByVal sender As Object, ByVal e As getThresholdAndUsageInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub GetWsdlVersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetWsdlVersionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub GetInvoiceMarkupCompletedEventHandler(ByVal sender As Object, ByVal e As GetInvoiceMarkupCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub IntegrationCodeCheckCompletedEventHandler(ByVal sender As Object, ByVal e As IntegrationCodeCheckCompletedEventArgs)
    
End Namespace
