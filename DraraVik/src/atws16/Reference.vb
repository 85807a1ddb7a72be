' Holds records that XmlSerializer writes into and reads back from the ticketing service's
' web-service messages. Each class derives from Entity and keeps every value in a private Object
' field behind a property with no logic, so whatever is assigned is exactly what gets serialized.
' Because the members are typed Object, the runtime .NET type of a value decides the xsi:type
' written on the wire, and on reading, the xsi:type in the message decides which .NET type comes
' back. No class here calls another, and nothing enforces a call order, a required value or a
' range. Option Strict Off lets callers assign these values straight to typed variables; the
' conversion then runs at run time and throws InvalidCastException when it cannot succeed.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace atws16
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class TagAlias
        Inherits Entity
        
        ''' <summary>
        ''' Holds an Alias value and a TagID value for one record, and both start as Nothing. The
        ''' class is Partial, so members declared in another Partial TagAlias in this namespace join
        ''' these. XmlType places the type in the service's XML namespace, and with no XmlElement
        ''' attributes each element takes its property's name.
        ''' </summary>
        Private aliasField As Object
        
        ''' <summary>
        ''' A field left as Nothing is omitted when XmlSerializer writes the object, because these
        ''' Object members are not marked IsNullable. After deserializing, Nothing can therefore
        ''' mean either that the element was absent or that it was never sent.
        ''' </summary>
        Private tagIDField As Object
        
        '''<remarks/>
        Public Property [Alias]() As Object
            Get
                ' Alias is bracketed only because it is a Visual Basic keyword. The brackets are
                ' not part of the name, so XmlSerializer still reads and writes an element called
                ' Alias.
                Return Me.aliasField
            End Get
            Set
                ' The setter accepts any type without checks. Assigning 7 writes xsi:type xsd:int,
                ' while assigning the string "7" writes xsd:string, so the caller's choice of .NET
                ' type shapes the outgoing message.
                Me.aliasField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TagID() As Object
            Get
                ' If the incoming element carries no xsi:type, XmlSerializer cannot pick a .NET
                ' type for an Object member and returns an array of XmlNode. Casting TagID
                ' straight to Integer would then throw at run time.
                Return Me.tagIDField
            End Get
            Set
                Me.tagIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class Tag
        Inherits Entity
        
        ''' <summary>
        ''' Holds seven values for one tag record. The properties named as timestamps and flags are
        ''' still plain Object, not Date or Boolean, so callers must convert after reading.
        ''' SerializableAttribute lets binary serialization copy these private fields, but that
        ''' succeeds only when each stored value is itself serializable.
        ''' </summary>
        Private createDateTimeField As Object
        
        Private isActiveField As Object
        
        Private isExcludedFromAutomaticTaggingField As Object
        
        Private isSystemField As Object
        
        Private labelField As Object
        
        Private lastModifiedDateTimeField As Object
        
        Private tagGroupIDField As Object
        
        '''<remarks/>
        Public Property CreateDateTime() As Object
            Get
                ' An element typed xsd:dateTime comes back as a boxed DateTime, so CDate works on
                ' it. An element with another xsi:type comes back as that other type instead.
                Return Me.createDateTimeField
            End Get
            Set
                ' A Date assigned here is written as xsd:dateTime. Whether the text carries Z, an
                ' offset or neither follows the value's Kind: Utc, Local or Unspecified.
                Me.createDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsActive() As Object
            Get
                ' With Option Strict Off, "If tag.IsActive Then" compiles and converts at run
                ' time. A boxed True works and Nothing becomes False, but an XmlNode array throws
                ' InvalidCastException.
                Return Me.isActiveField
            End Get
            Set
                Me.isActiveField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsExcludedFromAutomaticTagging() As Object
            Get
                ' This flag is read and written separately from IsActive and IsSystem. No property
                ' derives one flag from another or checks them against each other.
                Return Me.isExcludedFromAutomaticTaggingField
            End Get
            Set
                Me.isExcludedFromAutomaticTaggingField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsSystem() As Object
            Get
                Return Me.isSystemField
            End Get
            Set
                Me.isSystemField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Label() As Object
            Get
                ' Label has no length or emptiness rule. An empty String is written as an empty
                ' element, whereas Nothing leaves the element out altogether.
                Return Me.labelField
            End Get
            Set
                Me.labelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastModifiedDateTime() As Object
            Get
                ' Nothing orders this value against CreateDateTime. A LastModifiedDateTime earlier
                ' than CreateDateTime is stored and sent exactly as given.
                Return Me.lastModifiedDateTimeField
            End Get
            Set
                Me.lastModifiedDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TagGroupID() As Object
            Get
                Return Me.tagGroupIDField
            End Get
            Set
                ' TagGroupID holds a plain value, not a TagGroup object. Resolving it to a group
                ' is left to the calling code.
                Me.tagGroupIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class TagGroup
        Inherits Entity
        
        ''' <summary>
        ''' Shares IsActive, IsSystem and Label with Tag by name only, with no common base beyond
        ''' Entity. A change to the shape of one class has to be repeated by hand in the other.
        ''' DebuggerStepThrough makes the debugger step over these accessors, so watch a value
        ''' change from the calling code instead.
        ''' </summary>
        Private displayColorField As Object
        
        Private isActiveField As Object
        
        Private isSystemField As Object
        
        Private labelField As Object
        
        '''<remarks/>
        Public Property DisplayColor() As Object
            Get
                ' DisplayColor passes through in whatever form the message carries, for example a
                ' boxed Integer when the element is typed xsd:int. Nothing here parses or
                ' validates it.
                Return Me.displayColorField
            End Get
            Set
                Me.displayColorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsActive() As Object
            Get
                Return Me.isActiveField
            End Get
            Set
                Me.isActiveField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsSystem() As Object
            Get
                Return Me.isSystemField
            End Get
            Set
                Me.isSystemField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Label() As Object
            Get
                Return Me.labelField
            End Get
            Set
                Me.labelField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class DeletedTaskActivityLog
        Inherits Entity
        
        ''' <summary>
        ''' Holds eleven values for one removed task activity entry. The class mirrors
        ''' DeletedTicketActivityLog field for field, except that TaskID and TaskNumber stand where
        ''' that class has TicketID and TicketNumber.
        ''' </summary>
        Private typeIDField As Object
        
        Private taskIDField As Object
        
        Private taskNumberField As Object
        
        Private noteOrAttachmentTitleField As Object
        
        Private createdByResourceIDField As Object
        
        Private activityDateTimeField As Object
        
        Private startDateTimeField As Object
        
        Private endDateTimeField As Object
        
        ''' <summary>
        ''' HoursWorked is not computed from StartDateTime and EndDateTime. All three are stored
        ''' independently, so an entry running from 09:00 to 11:30 can carry any HoursWorked value,
        ''' not necessarily 2.5.
        ''' </summary>
        Private hoursWorkedField As Object
        
        Private deletedByResourceIDField As Object
        
        Private deletedDateTimeField As Object
        
        '''<remarks/>
        Public Property TypeID() As Object
            Get
                ' TypeID is kept exactly as received, and no lookup maps it to anything here.
                ' Under Option Strict Off, "TypeID = 1" is a late-bound comparison that throws if
                ' the value came back as an XmlNode array.
                Return Me.typeIDField
            End Get
            Set
                Me.typeIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TaskID() As Object
            Get
                Return Me.taskIDField
            End Get
            Set
                Me.taskIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TaskNumber() As Object
            Get
                ' TaskNumber sits beside TaskID as a separate value. The two are never
                ' cross-checked, so setting one leaves the other untouched.
                Return Me.taskNumberField
            End Get
            Set
                Me.taskNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NoteOrAttachmentTitle() As Object
            Get
                Return Me.noteOrAttachmentTitleField
            End Get
            Set
                Me.noteOrAttachmentTitleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreatedByResourceID() As Object
            Get
                Return Me.createdByResourceIDField
            End Get
            Set
                Me.createdByResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ActivityDateTime() As Object
            Get
                Return Me.activityDateTimeField
            End Get
            Set
                Me.activityDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StartDateTime() As Object
            Get
                Return Me.startDateTimeField
            End Get
            Set
                Me.startDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EndDateTime() As Object
            Get
                Return Me.endDateTimeField
            End Get
            Set
                Me.endDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HoursWorked() As Object
            Get
                ' Assigning 1.5D writes xsd:decimal, while the Double literal 1.5 writes
                ' xsd:double. The reader gets back whichever type the message names.
                Return Me.hoursWorkedField
            End Get
            Set
                Me.hoursWorkedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DeletedByResourceID() As Object
            Get
                ' DeletedByResourceID and CreatedByResourceID are independent values. Nothing
                ' requires them to match or to differ.
                Return Me.deletedByResourceIDField
            End Get
            Set
                Me.deletedByResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DeletedDateTime() As Object
            Get
                ' DeletedDateTime is not checked against ActivityDateTime, StartDateTime or
                ' EndDateTime. Any combination is accepted.
                Return Me.deletedDateTimeField
            End Get
            Set
                Me.deletedDateTimeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class DeletedTicketActivityLog
        Inherits Entity
        
        ''' <summary>
        ''' Has the same eleven-value shape as DeletedTaskActivityLog, with the ticket pair in place
        ''' of the task pair. No shared interface is declared for the common members, so code
        ''' handling both classes must branch on the type.
        ''' </summary>
        Private typeIDField As Object
        
        Private ticketIDField As Object
        
        Private ticketNumberField As Object
        
        Private noteOrAttachmentTitleField As Object
        
        Private createdByResourceIDField As Object
        
        Private activityDateTimeField As Object
        
        Private startDateTimeField As Object
        
        Private endDateTimeField As Object
        
        Private hoursWorkedField As Object
        
        Private deletedByResourceIDField As Object
        
        Private deletedDateTimeField As Object
        
        '''<remarks/>
        Public Property TypeID() As Object
            Get
                Return Me.typeIDField
            End Get
            Set
                Me.typeIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TicketID() As Object
            Get
                ' TicketID here and in DeletedTicketLog and TicketRmaCredit are separate
                ' properties that may hold different boxed types. Object.Equals on boxed 5 and 5L
                ' returns False, while a late-bound "=" compares them as numbers and returns True.
                Return Me.ticketIDField
            End Get
            Set
                Me.ticketIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TicketNumber() As Object
            Get
                ' TicketNumber is stored apart from TicketID, and the class never checks that the
                ' two refer to the same ticket.
                Return Me.ticketNumberField
            End Get
            Set
                Me.ticketNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NoteOrAttachmentTitle() As Object
            Get
                Return Me.noteOrAttachmentTitleField
            End Get
            Set
                Me.noteOrAttachmentTitleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreatedByResourceID() As Object
            Get
                Return Me.createdByResourceIDField
            End Get
            Set
                Me.createdByResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ActivityDateTime() As Object
            Get
                Return Me.activityDateTimeField
            End Get
            Set
                Me.activityDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StartDateTime() As Object
            Get
                Return Me.startDateTimeField
            End Get
            Set
                Me.startDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EndDateTime() As Object
            Get
                Return Me.endDateTimeField
            End Get
            Set
                Me.endDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HoursWorked() As Object
            Get
                Return Me.hoursWorkedField
            End Get
            Set
                ' Follows the same decimal-versus-double rule as HoursWorked in
                ' DeletedTaskActivityLog. The assigned type decides the xsi:type that is sent.
                Me.hoursWorkedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DeletedByResourceID() As Object
            Get
                Return Me.deletedByResourceIDField
            End Get
            Set
                ' Nothing here rejects a Nothing DeletedByResourceID. The element is simply
                ' omitted from the message.
                Me.deletedByResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DeletedDateTime() As Object
            Get
                Return Me.deletedDateTimeField
            End Get
            Set
                Me.deletedDateTimeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class DeletedTicketLog
        Inherits Entity
        
        ''' <summary>
        ''' Holds five values: the ticket's ID, number and title, plus the deleting resource and the
        ''' deletion time. Unlike DeletedTicketActivityLog, it has no activity, time-range or hours
        ''' fields.
        ''' </summary>
        Private ticketIDField As Object
        
        Private ticketNumberField As Object
        
        Private ticketTitleField As Object
        
        Private deletedByResourceIDField As Object
        
        Private deletedDateTimeField As Object
        
        '''<remarks/>
        Public Property TicketID() As Object
            Get
                Return Me.ticketIDField
            End Get
            Set
                Me.ticketIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TicketNumber() As Object
            Get
                Return Me.ticketNumberField
            End Get
            Set
                Me.ticketNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TicketTitle() As Object
            Get
                ' TicketTitle is returned exactly as stored. Any trimming or truncation a consumer
                ' needs happens outside this class.
                Return Me.ticketTitleField
            End Get
            Set
                Me.ticketTitleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DeletedByResourceID() As Object
            Get
                Return Me.deletedByResourceIDField
            End Get
            Set
                Me.deletedByResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DeletedDateTime() As Object
            Get
                ' An element typed xsd:dateTime comes back as a boxed DateTime, as it does for the
                ' other timestamp properties.
                Return Me.deletedDateTimeField
            End Get
            Set
                Me.deletedDateTimeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class TicketRmaCredit
        Inherits Entity
        
        ''' <summary>
        ''' Keeps CreditAmount and InternalCurrencyCreditAmount side by side with no conversion
        ''' between them. Each is sent and read independently, so the consumer chooses which one to
        ''' use.
        ''' </summary>
        Private ticketIDField As Object
        
        Private creditAmountField As Object
        
        Private internalCurrencyCreditAmountField As Object
        
        Private creditDetailsField As Object
        
        '''<remarks/>
        Public Property TicketID() As Object
            Get
                Return Me.ticketIDField
            End Get
            Set
                Me.ticketIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreditAmount() As Object
            Get
                ' For money, a Decimal keeps exact digits: 19.99D is written as xsd:decimal 19.99.
                ' A Double 19.99 goes out as xsd:double and comes back as a Double, whose binary
                ' form cannot hold 19.99 exactly.
                Return Me.creditAmountField
            End Get
            Set
                Me.creditAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalCurrencyCreditAmount() As Object
            Get
                ' No rule ties this amount to CreditAmount. Either may be Nothing while the other
                ' is set, and a Nothing amount is left out of the message.
                Return Me.internalCurrencyCreditAmountField
            End Get
            Set
                Me.internalCurrencyCreditAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreditDetails() As Object
            Get
                ' CreditDetails is stored untouched. No format or length is imposed here.
                Return Me.creditDetailsField
            End Get
            Set
                Me.creditDetailsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class InstalledProductCategoryUdfAssociation
        Inherits Entity
        
        ''' <summary>
        ''' Links an InstalledProductCategoryID to a UserDefinedFieldDefinitionID by value, plus an
        ''' IsRequired flag. Nothing in the class stops two instances from holding the same pair.
        ''' </summary>
        Private installedProductCategoryIDField As Object
        
        Private userDefinedFieldDefinitionIDField As Object
        
        Private isRequiredField As Object
        
        '''<remarks/>
        Public Property InstalledProductCategoryID() As Object
            Get
                Return Me.installedProductCategoryIDField
            End Get
            Set
                Me.installedProductCategoryIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserDefinedFieldDefinitionID() As Object
            Get
                Return Me.userDefinedFieldDefinitionIDField
            End Get
            Set
                Me.userDefinedFieldDefinitionIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsRequired() As Object
            Get
                ' IsRequired is stored, not enforced. No code here checks that a value exists for
                ' the linked definition.
                Return Me.isRequiredField
            End Get
            Set
                Me.isRequiredField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class InstalledProductCategory
        Inherits Entity
        
        ''' <summary>
        ''' Holds six values for a category. Name and Nickname are separate, with no fallback from
        ''' one to the other, so a Nothing Nickname stays Nothing.
        ''' </summary>
        Private nameField As Object
        
        Private nicknameField As Object
        
        Private activeField As Object
        
        Private displayColorRGBField As Object
        
        Private globalDefaultField As Object
        
        Private clientPortalDefaultField As Object
        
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
        Public Property Nickname() As Object
            Get
                Return Me.nicknameField
            End Get
            Set
                Me.nicknameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Active() As Object
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DisplayColorRGB() As Object
            Get
                ' DisplayColorRGB is kept opaque, the same way TagGroup.DisplayColor is. Nothing
                ' here splits it into colour channels or checks its range.
                Return Me.displayColorRGBField
            End Get
            Set
                Me.displayColorRGBField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property GlobalDefault() As Object
            Get
                ' GlobalDefault and ClientPortalDefault are stored per instance. Nothing here
                ' ensures that at most one category holds either flag.
                Return Me.globalDefaultField
            End Get
            Set
                Me.globalDefaultField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ClientPortalDefault() As Object
            Get
                Return Me.clientPortalDefaultField
            End Get
            Set
                Me.clientPortalDefaultField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class WebhookEventErrorLog
        Inherits Entity
        
        ''' <summary>
        ''' Carries both an AccountWebhookID and a ContactWebhookID. The class does not require
        ''' exactly one of them to be set, so callers must check each for Nothing.
        ''' </summary>
        Private accountWebhookIDField As Object
        
        Private contactWebhookIDField As Object
        
        Private sequenceNumberField As Object
        
        Private payloadField As Object
        
        Private errorMessageField As Object
        
        Private createDateTimeField As Object
        
        '''<remarks/>
        Public Property AccountWebhookID() As Object
            Get
                Return Me.accountWebhookIDField
            End Get
            Set
                Me.accountWebhookIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContactWebhookID() As Object
            Get
                Return Me.contactWebhookIDField
            End Get
            Set
                Me.contactWebhookIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SequenceNumber() As Object
            Get
                ' Convert SequenceNumber before sorting a list of these logs. Comparer.Default
                ' throws on mixed boxed types such as Integer 9 and Long 10, because
                ' Int32.CompareTo rejects an Int64.
                Return Me.sequenceNumberField
            End Get
            Set
                Me.sequenceNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Payload() As Object
            Get
                ' Payload holds one value of whatever type arrives, such as a String when the
                ' element is typed xsd:string. It is never parsed here, so any structure inside it
                ' stays opaque to this class.
                Return Me.payloadField
            End Get
            Set
                Me.payloadField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ErrorMessage() As Object
            Get
                ' ErrorMessage is kept as received. No check links it to Payload or
                ' SequenceNumber.
                Return Me.errorMessageField
            End Get
            Set
                Me.errorMessageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreateDateTime() As Object
            Get
                Return Me.createDateTimeField
            End Get
            Set
                Me.createDateTimeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class InstalledProductWebhookUdfField
        Inherits Entity
        
        ''' <summary>
        ''' Links a webhook to one UdfFieldID with two flags. ContactWebhookUdfField and
        ''' AccountWebhookUdfField hold the same four properties, declared in a different order, so
        ''' keep all three in step when changing one.
        ''' </summary>
        Private isDisplayAlwaysFieldField As Object
        
        Private isSubscribedFieldField As Object
        
        Private udfFieldIDField As Object
        
        Private webhookIDField As Object
        
        '''<remarks/>
        Public Property IsDisplayAlwaysField() As Object
            Get
                ' IsDisplayAlwaysField and IsSubscribedField are independent. This class accepts
                ' any combination of the two, including both set or neither.
                Return Me.isDisplayAlwaysFieldField
            End Get
            Set
                Me.isDisplayAlwaysFieldField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsSubscribedField() As Object
            Get
                Return Me.isSubscribedFieldField
            End Get
            Set
                Me.isSubscribedFieldField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UdfFieldID() As Object
            Get
                ' UdfFieldID plays the part that FieldID plays in InstalledProductWebhookField.
                ' Because the property names differ, the two classes cannot be handled by the same
                ' late-bound member name.
                Return Me.udfFieldIDField
            End Get
            Set
                Me.udfFieldIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property WebhookID() As Object
            Get
                Return Me.webhookIDField
            End Get
            Set
                Me.webhookIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class ContactWebhookUdfField
        Inherits Entity
        
        ''' <summary>
        ''' Has the same four members as AccountWebhookUdfField, and neither class shares a base
        ''' beyond Entity with the other. Copying values between them has to be done property by
        ''' property.
        ''' </summary>
        Private webhookIDField As Object
        
        Private udfFieldIDField As Object
        
        Private isSubscribedFieldField As Object
        
        Private isDisplayAlwaysFieldField As Object
        
        '''<remarks/>
        Public Property WebhookID() As Object
            Get
                Return Me.webhookIDField
            End Get
            Set
                Me.webhookIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UdfFieldID() As Object
            Get
                Return Me.udfFieldIDField
            End Get
            Set
                Me.udfFieldIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsSubscribedField() As Object
            Get
                ' The flag is stored without validation. Nothing here requires WebhookID or
                ' UdfFieldID to be set before it.
                Return Me.isSubscribedFieldField
            End Get
            Set
                Me.isSubscribedFieldField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsDisplayAlwaysField() As Object
            Get
                Return Me.isDisplayAlwaysFieldField
            End Get
            Set
                Me.isDisplayAlwaysFieldField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class AccountWebhookUdfField
        Inherits Entity
        
        ''' <summary>
        ''' Holds the same four untyped values as the contact variant, with no cross-field rules.
        ''' DesignerCategory("code") keeps Visual Studio opening these classes in the code editor
        ''' rather than a designer.
        ''' </summary>
        Private webhookIDField As Object
        
        Private udfFieldIDField As Object
        
        Private isSubscribedFieldField As Object
        
        Private isDisplayAlwaysFieldField As Object
        
        '''<remarks/>
        Public Property WebhookID() As Object
            Get
                Return Me.webhookIDField
            End Get
            Set
                Me.webhookIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UdfFieldID() As Object
            Get
                Return Me.udfFieldIDField
            End Get
            Set
                Me.udfFieldIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsSubscribedField() As Object
            Get
                Return Me.isSubscribedFieldField
            End Get
            Set
                Me.isSubscribedFieldField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsDisplayAlwaysField() As Object
            Get
                Return Me.isDisplayAlwaysFieldField
            End Get
            Set
                Me.isDisplayAlwaysFieldField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class InstalledProductWebhookField
        Inherits Entity
        
        ''' <summary>
        ''' Mirrors InstalledProductWebhookUdfField but uses FieldID in place of UdfFieldID. Each
        ''' instance describes one field for one webhook, so several fields need several instances.
        ''' </summary>
        Private fieldIDField As Object
        
        Private isDisplayAlwaysFieldField As Object
        
        Private isSubscribedFieldField As Object
        
        Private webhookIDField As Object
        
        '''<remarks/>
        Public Property FieldID() As Object
            Get
                Return Me.fieldIDField
            End Get
            Set
                Me.fieldIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsDisplayAlwaysField() As Object
            Get
                Return Me.isDisplayAlwaysFieldField
            End Get
            Set
                Me.isDisplayAlwaysFieldField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsSubscribedField() As Object
            Get
                Return Me.isSubscribedFieldField
            End Get
            Set
                Me.isSubscribedFieldField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property WebhookID() As Object
            Get
                Return Me.webhookIDField
            End Get
            Set
                Me.webhookIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class ContactWebhookField
        Inherits Entity
        
        ''' <summary>
        ''' Contact counterpart of InstalledProductWebhookField, with the same four values in a
        ''' different declaration order. Nothing here checks that WebhookID is set.
        ''' </summary>
        Private webhookIDField As Object
        
        Private fieldIDField As Object
        
        Private isSubscribedFieldField As Object
        
        Private isDisplayAlwaysFieldField As Object
        
        '''<remarks/>
        Public Property WebhookID() As Object
            Get
                Return Me.webhookIDField
            End Get
            Set
                Me.webhookIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FieldID() As Object
            Get
                Return Me.fieldIDField
            End Get
            Set
                Me.fieldIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsSubscribedField() As Object
            Get
                Return Me.isSubscribedFieldField
            End Get
            Set
                Me.isSubscribedFieldField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsDisplayAlwaysField() As Object
            Get
                Return Me.isDisplayAlwaysFieldField
            End Get
            Set
                Me.isDisplayAlwaysFieldField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class AccountWebhookField
        Inherits Entity
        
        ''' <summary>
        ''' Account counterpart of ContactWebhookField, with the same members. No property holds a
        ''' collection, so several fields for one webhook need several instances.
        ''' </summary>
        Private webhookIDField As Object
        
        Private fieldIDField As Object
        
        Private isSubscribedFieldField As Object
        
        Private isDisplayAlwaysFieldField As Object
        
        '''<remarks/>
        Public Property WebhookID() As Object
            Get
                Return Me.webhookIDField
            End Get
            Set
                Me.webhookIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FieldID() As Object
            Get
                Return Me.fieldIDField
            End Get
            Set
                Me.fieldIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsSubscribedField() As Object
            Get
                Return Me.isSubscribedFieldField
            End Get
            Set
                Me.isSubscribedFieldField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsDisplayAlwaysField() As Object
            Get
                Return Me.isDisplayAlwaysFieldField
            End Get
            Set
                Me.isDisplayAlwaysFieldField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class InstalledProductWebhookExcludedResource
        Inherits Entity
        
        ''' <summary>
        ''' Holds only a ResourceID and a WebhookID. Each instance covers one resource, so excluding
        ''' several resources from one webhook takes several instances, and nothing here detects
        ''' duplicate pairs.
        ''' </summary>
        Private resourceIDField As Object
        
        Private webhookIDField As Object
        
        '''<remarks/>
        Public Property ResourceID() As Object
            Get
                Return Me.resourceIDField
            End Get
            Set
                Me.resourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property WebhookID() As Object
            Get
                Return Me.webhookIDField
            End Get
            Set
                Me.webhookIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class ContactWebhookExcludedResource
        Inherits Entity
        
        ''' <summary>
        ''' Has the same two values as InstalledProductWebhookExcludedResource, declared in the
        ''' opposite order, and is also stored without validation.
        ''' </summary>
        Private webhookIDField As Object
        
        Private resourceIDField As Object
        
        '''<remarks/>
        Public Property WebhookID() As Object
            Get
                Return Me.webhookIDField
            End Get
            Set
                Me.webhookIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ResourceID() As Object
            Get
                Return Me.resourceIDField
            End Get
            Set
                Me.resourceIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class AccountWebhookExcludedResource
        Inherits Entity
        
        ''' <summary>
        ''' Account counterpart of ContactWebhookExcludedResource. As everywhere else in these
        ''' classes, a Nothing ID is omitted from the message rather than sent as empty.
        ''' </summary>
        Private webhookIDField As Object
        
        Private resourceIDField As Object
        
        '''<remarks/>
        Public Property WebhookID() As Object
            Get
                Return Me.webhookIDField
            End Get
            Set
                Me.webhookIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ResourceID() As Object
            Get
                Return Me.resourceIDField
            End Get
            Set
                Me.resourceIDField = value
            End Set
        End Property
    End Class
    
End Namespace
