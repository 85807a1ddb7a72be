' Holds the record types that the SOAP client serializes into requests and reads back from
' responses. Each class is a flat set of Object-typed backing fields behind pass-through
' properties, with no logic, validation or computation of its own; members of the base class
' Entity come from that class. XmlSerializer maps each public property to a child element of the
' same name, and each class to an XML type named after the class in the namespace given by its
' XmlTypeAttribute. Because every member is typed Object, each value's runtime type travels as an
' xsi:type attribute, so callers must convert whatever they read back. Instances share no state,
' and their properties can be filled or read in any order around a service call.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace atws16
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class InstalledProductWebhook
        Inherits Entity
        
        ''' <summary>
        ''' Every backing field starts as Nothing. XmlSerializer leaves out an Object member whose
        ''' value is Nothing, so a property that is never assigned is missing from the XML rather
        ''' than sent as an empty element.
        ''' </summary>
        Private deactivationUrlField As Object
        
        ''' <summary>
        ''' This field is typed Object rather than Boolean, so it can also hold Nothing, meaning
        ''' "not sent". When it holds True, the serializer writes the element with an xsi:type
        ''' naming the XML Schema boolean type and the text "true".
        ''' </summary>
        Private activeField As Object
        
        Private readyField As Object
        
        ''' <summary>
        ''' The three subscription fields are independent of one another and of Active. Nothing here
        ''' requires any of them to be set or keeps them consistent.
        ''' </summary>
        Private isSubscribedToCreateEventsField As Object
        
        Private isSubscribedToDeleteEventsField As Object
        
        Private isSubscribedToUpdateEventsField As Object
        
        Private nameField As Object
        
        Private notificationEmailAddressField As Object
        
        Private ownerResourceIDField As Object
        
        ''' <summary>
        ''' This value is stored and serialized exactly as assigned. The class neither generates it
        ''' nor inspects its contents.
        ''' </summary>
        Private secretKeyField As Object
        
        Private sendThresholdExceededNotificationField As Object
        
        ''' <summary>
        ''' The .NET type assigned here decides which xsi:type is written. A value read back takes
        ''' whatever type the response declares, which need not match the type that was assigned.
        ''' </summary>
        Private webhookGUIDField As Object
        
        Private webhookUrlField As Object
        
        '''<remarks/>
        Public Property DeactivationUrl() As Object
            Get
                ' Returns the stored reference unchanged. A caller expecting a String must allow
                ' for Nothing when the element was absent, and for an XmlNode array when the
                ' element had no xsi:type.
                Return Me.deactivationUrlField
            End Get
            Set
                ' Accepts any object without checking it. If the runtime type has no XML mapping
                ' the serializer knows, the failure comes when the request is serialized, not at
                ' this assignment.
                Me.deactivationUrlField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Active() As Object
            Get
                ' After deserialization, a boolean-typed element comes back as a Boolean, so CBool
                ' on this result works. An element without xsi:type comes back as an XmlNode
                ' array, and CBool then throws InvalidCastException.
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Ready() As Object
            Get
                ' Read-only in meaning only: the setter below is public, so a caller can assign it
                ' and the value will be serialized like any other member.
                Return Me.readyField
            End Get
            Set
                Me.readyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsSubscribedToCreateEvents() As Object
            Get
                Return Me.isSubscribedToCreateEventsField
            End Get
            Set
                Me.isSubscribedToCreateEventsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsSubscribedToDeleteEvents() As Object
            Get
                Return Me.isSubscribedToDeleteEventsField
            End Get
            Set
                Me.isSubscribedToDeleteEventsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsSubscribedToUpdateEvents() As Object
            Get
                Return Me.isSubscribedToUpdateEventsField
            End Get
            Set
                Me.isSubscribedToUpdateEventsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Name() As Object
            Get
                ' Holds whatever the response supplied for the element with this name. No trimming
                ' or length rule is applied in either direction.
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NotificationEmailAddress() As Object
            Get
                Return Me.notificationEmailAddressField
            End Get
            Set
                Me.notificationEmailAddressField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OwnerResourceID() As Object
            Get
                ' An identifier assigned as an Integer is written with the XML Schema int type.
                ' Assigning a Long writes the long type instead, so the .NET type chosen changes
                ' what the service receives.
                Return Me.ownerResourceIDField
            End Get
            Set
                Me.ownerResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SecretKey() As Object
            Get
                Return Me.secretKeyField
            End Get
            Set
                Me.secretKeyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SendThresholdExceededNotification() As Object
            Get
                Return Me.sendThresholdExceededNotificationField
            End Get
            Set
                Me.sendThresholdExceededNotificationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property WebhookGUID() As Object
            Get
                Return Me.webhookGUIDField
            End Get
            Set
                ' A value assigned here replaces the earlier reference outright; nothing is merged
                ' or compared.
                Me.webhookGUIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property WebhookUrl() As Object
            Get
                Return Me.webhookUrlField
            End Get
            Set
                Me.webhookUrlField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ContactWebhook
        Inherits Entity
        
        ''' <summary>
        ''' Has the same members as InstalledProductWebhook but declared in a different order. Since
        ''' the serializer follows property order, the two classes write their child elements in
        ''' different sequences.
        ''' </summary>
        Private webhookGUIDField As Object
        
        Private activeField As Object
        
        Private nameField As Object
        
        Private webhookUrlField As Object
        
        Private isSubscribedToCreateEventsField As Object
        
        Private isSubscribedToUpdateEventsField As Object
        
        Private isSubscribedToDeleteEventsField As Object
        
        Private deactivationUrlField As Object
        
        Private notificationEmailAddressField As Object
        
        Private sendThresholdExceededNotificationField As Object
        
        Private ownerResourceIDField As Object
        
        Private secretKeyField As Object
        
        Private readyField As Object
        
        '''<remarks/>
        Public Property WebhookGUID() As Object
            Get
                ' Returns exactly what was stored. When an instance came from a response, that is
                ' the deserialized object for this element, or Nothing if the element was absent.
                Return Me.webhookGUIDField
            End Get
            Set
                Me.webhookGUIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Active() As Object
            Get
                Return Me.activeField
            End Get
            Set
                ' Nothing links this flag to the subscription flags or to Ready. Each one is sent
                ' only if it has been assigned.
                Me.activeField = value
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
        Public Property WebhookUrl() As Object
            Get
                Return Me.webhookUrlField
            End Get
            Set
                ' The address is stored as an opaque object. The class does not parse it or check
                ' it as a URI.
                Me.webhookUrlField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsSubscribedToCreateEvents() As Object
            Get
                Return Me.isSubscribedToCreateEventsField
            End Get
            Set
                Me.isSubscribedToCreateEventsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsSubscribedToUpdateEvents() As Object
            Get
                Return Me.isSubscribedToUpdateEventsField
            End Get
            Set
                Me.isSubscribedToUpdateEventsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsSubscribedToDeleteEvents() As Object
            Get
                Return Me.isSubscribedToDeleteEventsField
            End Get
            Set
                ' Setting this to False sends an explicit false. Leaving it as Nothing omits the
                ' element, and these are two different requests.
                Me.isSubscribedToDeleteEventsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DeactivationUrl() As Object
            Get
                Return Me.deactivationUrlField
            End Get
            Set
                Me.deactivationUrlField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NotificationEmailAddress() As Object
            Get
                Return Me.notificationEmailAddressField
            End Get
            Set
                Me.notificationEmailAddressField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SendThresholdExceededNotification() As Object
            Get
                Return Me.sendThresholdExceededNotificationField
            End Get
            Set
                Me.sendThresholdExceededNotificationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OwnerResourceID() As Object
            Get
                Return Me.ownerResourceIDField
            End Get
            Set
                ' Whatever numeric type is assigned is kept as is. Reading the value back from a
                ' response may yield a different numeric type, depending on the xsi:type the
                ' service used.
                Me.ownerResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SecretKey() As Object
            Get
                Return Me.secretKeyField
            End Get
            Set
                Me.secretKeyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Ready() As Object
            Get
                Return Me.readyField
            End Get
            Set
                ' An assignment here affects only this instance. No other object holds a reference
                ' to this field.
                Me.readyField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class AccountWebhook
        Inherits Entity
        
        ''' <summary>
        ''' Members are declared in the same order as ContactWebhook, so both classes write
        ''' identically ordered elements. They still share no base type beyond Entity, so code that
        ''' fills one cannot take the other without its own branch.
        ''' </summary>
        Private webhookGUIDField As Object
        
        Private activeField As Object
        
        Private nameField As Object
        
        Private webhookUrlField As Object
        
        Private isSubscribedToCreateEventsField As Object
        
        Private isSubscribedToUpdateEventsField As Object
        
        Private isSubscribedToDeleteEventsField As Object
        
        Private deactivationUrlField As Object
        
        Private notificationEmailAddressField As Object
        
        Private sendThresholdExceededNotificationField As Object
        
        Private ownerResourceIDField As Object
        
        Private secretKeyField As Object
        
        Private readyField As Object
        
        '''<remarks/>
        Public Property WebhookGUID() As Object
            Get
                Return Me.webhookGUIDField
            End Get
            Set
                ' Stores the reference without copying or validation. The identifier's format is
                ' whatever the caller or the response supplied.
                Me.webhookGUIDField = value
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
        Public Property Name() As Object
            Get
                Return Me.nameField
            End Get
            Set
                ' A String assigned here is written with the XML Schema string type. An empty
                ' String is still written, unlike Nothing, which drops the element.
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property WebhookUrl() As Object
            Get
                Return Me.webhookUrlField
            End Get
            Set
                Me.webhookUrlField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsSubscribedToCreateEvents() As Object
            Get
                Return Me.isSubscribedToCreateEventsField
            End Get
            Set
                ' When deserialized from an element typed as boolean, the value is a Boolean, not
                ' a String. Compare it after conversion rather than against "True".
                Me.isSubscribedToCreateEventsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsSubscribedToUpdateEvents() As Object
            Get
                Return Me.isSubscribedToUpdateEventsField
            End Get
            Set
                Me.isSubscribedToUpdateEventsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsSubscribedToDeleteEvents() As Object
            Get
                Return Me.isSubscribedToDeleteEventsField
            End Get
            Set
                Me.isSubscribedToDeleteEventsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DeactivationUrl() As Object
            Get
                Return Me.deactivationUrlField
            End Get
            Set
                ' Kept separate from WebhookUrl, and nothing here requires the two to differ or
                ' both to be set.
                Me.deactivationUrlField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NotificationEmailAddress() As Object
            Get
                Return Me.notificationEmailAddressField
            End Get
            Set
                Me.notificationEmailAddressField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SendThresholdExceededNotification() As Object
            Get
                Return Me.sendThresholdExceededNotificationField
            End Get
            Set
                Me.sendThresholdExceededNotificationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OwnerResourceID() As Object
            Get
                Return Me.ownerResourceIDField
            End Get
            Set
                ' The value is passed through unchanged. Nothing here checks that it refers to an
                ' existing record.
                Me.ownerResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SecretKey() As Object
            Get
                Return Me.secretKeyField
            End Get
            Set
                ' No transformation is applied to this value on set or get. It is sent exactly as
                ' stored.
                Me.secretKeyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Ready() As Object
            Get
                Return Me.readyField
            End Get
            Set
                Me.readyField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ComanagedAssociation
        Inherits Entity
        
        ''' <summary>
        ''' Pairs an account identifier with a resource identifier. Neither one is required here, so
        ''' an instance with only one of them set serializes with just that element.
        ''' </summary>
        Private accountIDField As Object
        
        Private resourceIDField As Object
        
        '''<remarks/>
        Public Property AccountID() As Object
            Get
                ' After a response is read, this holds the deserialized value for the element, or
                ' Nothing when the response left it out.
                Return Me.accountIDField
            End Get
            Set
                Me.accountIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ResourceID() As Object
            Get
                Return Me.resourceIDField
            End Get
            Set
                ' Accepts any object. If a String holding digits is assigned, it is sent with the
                ' string type rather than a numeric one.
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
    Public Class ProductNote
        Inherits Entity
        
        ''' <summary>
        ''' A DateTime assigned here is written with the XML Schema dateTime type. Its Kind decides
        ''' the text: a UTC value ends in Z, a local value carries an offset, and an unspecified
        ''' value carries neither.
        ''' </summary>
        Private createDateTimeField As Object
        
        Private creatorResourceIDField As Object
        
        Private descriptionField As Object
        
        Private impersonatorCreatorResourceIDField As Object
        
        Private impersonatorUpdaterResourceIDField As Object
        
        ''' <summary>
        ''' This is the only member in which this class differs from InstalledProductNote. The other
        ''' eight members match field for field and in the same order.
        ''' </summary>
        Private productIDField As Object
        
        Private lastActivityDateField As Object
        
        ''' <summary>
        ''' Whatever code is assigned is sent unchanged. The class holds no list of allowed values.
        ''' </summary>
        Private noteTypeField As Object
        
        Private titleField As Object
        
        '''<remarks/>
        Public Property CreateDateTime() As Object
            Get
                ' When read from a response, the value is a DateTime only if the element declared
                ' the dateTime type. Otherwise it is an XmlNode array, and CDate on it fails.
                Return Me.createDateTimeField
            End Get
            Set
                Me.createDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreatorResourceID() As Object
            Get
                Return Me.creatorResourceIDField
            End Get
            Set
                ' The class keeps no relation between the creator fields and the impersonator
                ' fields. Each is set and sent on its own.
                Me.creatorResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Description() As Object
            Get
                Return Me.descriptionField
            End Get
            Set
                ' Holds arbitrary text with no length limit applied here. Any limit is enforced
                ' only by the service, outside this class.
                Me.descriptionField = value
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
        Public Property ImpersonatorUpdaterResourceID() As Object
            Get
                Return Me.impersonatorUpdaterResourceIDField
            End Get
            Set
                Me.impersonatorUpdaterResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductID() As Object
            Get
                Return Me.productIDField
            End Get
            Set
                Me.productIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastActivityDate() As Object
            Get
                Return Me.lastActivityDateField
            End Get
            Set
                ' Not updated when other properties change. The value stays whatever was last
                ' assigned or deserialized.
                Me.lastActivityDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NoteType() As Object
            Get
                Return Me.noteTypeField
            End Get
            Set
                Me.noteTypeField = value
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class InstalledProductNote
        Inherits Entity
        
        ''' <summary>
        ''' The field layout mirrors ProductNote, so code that copies one note type into the other
        ''' can map member to member, except that the product reference lives in InstalledProductID
        ''' here.
        ''' </summary>
        Private createDateTimeField As Object
        
        Private creatorResourceIDField As Object
        
        Private descriptionField As Object
        
        Private impersonatorCreatorResourceIDField As Object
        
        Private impersonatorUpdaterResourceIDField As Object
        
        ''' <summary>
        ''' Holds the reference to the parent record. Leaving it Nothing omits the element, and this
        ''' class does not stop that.
        ''' </summary>
        Private installedProductIDField As Object
        
        Private lastActivityDateField As Object
        
        Private noteTypeField As Object
        
        Private titleField As Object
        
        '''<remarks/>
        Public Property CreateDateTime() As Object
            Get
                Return Me.createDateTimeField
            End Get
            Set
                ' Storing a DateTime with Kind Unspecified writes the text without any offset. How
                ' the receiver interprets that time zone is outside this class.
                Me.createDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreatorResourceID() As Object
            Get
                Return Me.creatorResourceIDField
            End Get
            Set
                Me.creatorResourceIDField = value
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
        Public Property ImpersonatorCreatorResourceID() As Object
            Get
                Return Me.impersonatorCreatorResourceIDField
            End Get
            Set
                Me.impersonatorCreatorResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ImpersonatorUpdaterResourceID() As Object
            Get
                Return Me.impersonatorUpdaterResourceIDField
            End Get
            Set
                Me.impersonatorUpdaterResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InstalledProductID() As Object
            Get
                Return Me.installedProductIDField
            End Get
            Set
                ' Stored as given. If a Long is assigned where the service expects an int, the
                ' xsi:type sent is the long type.
                Me.installedProductIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastActivityDate() As Object
            Get
                Return Me.lastActivityDateField
            End Get
            Set
                Me.lastActivityDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NoteType() As Object
            Get
                Return Me.noteTypeField
            End Get
            Set
                ' The value is not checked against any range or set of codes before it is sent.
                Me.noteTypeField = value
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ChangeOrderCost
        Inherits Entity
        
        ''' <summary>
        ''' Every cost, price and quantity member below is an independent Object. The class computes
        ''' no totals and enforces no relation among them.
        ''' </summary>
        Private allocationCodeIDField As Object
        
        ''' <summary>
        ''' Not derived from UnitPrice and UnitQuantity. With UnitQuantity 3 and UnitPrice 20
        ''' assigned, BillableAmount stays whatever was assigned, or Nothing, rather than becoming
        ''' 60.
        ''' </summary>
        Private billableAmountField As Object
        
        Private billableToAccountField As Object
        
        ''' <summary>
        ''' Typed Object, so it has three states: Nothing omits the element, while True and False
        ''' are sent explicitly with the boolean type.
        ''' </summary>
        Private billedField As Object
        
        Private costTypeField As Object
        
        Private createDateField As Object
        
        Private creatorResourceIDField As Object
        
        Private datePurchasedField As Object
        
        Private descriptionField As Object
        
        ''' <summary>
        ''' Like BillableAmount, this is stored rather than calculated. Changing UnitCost or
        ''' UnitQuantity leaves it untouched.
        ''' </summary>
        Private extendedCostField As Object
        
        Private internalPurchaseOrderNumberField As Object
        
        Private productIDField As Object
        
        Private purchaseOrderNumberField As Object
        
        Private nameField As Object
        
        Private contractServiceIDField As Object
        
        Private contractServiceBundleIDField As Object
        
        ''' <summary>
        ''' Changing Status does not touch StatusLastModifiedBy or StatusLastModifiedDate. Those
        ''' change only when they are assigned themselves.
        ''' </summary>
        Private statusField As Object
        
        Private statusLastModifiedByField As Object
        
        Private statusLastModifiedDateField As Object
        
        ''' <summary>
        ''' UnitCost and UnitPrice are separate values. Nothing here derives a margin or checks that
        ''' price exceeds cost.
        ''' </summary>
        Private unitCostField As Object
        
        Private unitPriceField As Object
        
        ''' <summary>
        ''' A Decimal 2.5 assigned here is written with the decimal type and the text 2.5. A Double
        ''' 2.5 is written with the double type, so the .NET numeric type chosen changes the XML
        ''' type sent.
        ''' </summary>
        Private unitQuantityField As Object
        
        ''' <summary>
        ''' The internal-currency members are kept alongside the ordinary amounts. No conversion
        ''' between them happens here, so both sides must be set explicitly if both are to be sent.
        ''' </summary>
        Private internalCurrencyBillableAmountField As Object
        
        Private internalCurrencyUnitPriceField As Object
        
        Private businessDivisionSubdivisionIDField As Object
        
        Private taskIDField As Object
        
        ''' <summary>
        ''' The hours are stored exactly as given, with no rounding. A Decimal 1.25 is sent as 1.25
        ''' with the decimal type.
        ''' </summary>
        Private changeOrderHoursField As Object
        
        Private notesField As Object
        
        '''<remarks/>
        Public Property AllocationCodeID() As Object
            Get
                Return Me.allocationCodeIDField
            End Get
            Set
                Me.allocationCodeIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillableAmount() As Object
            Get
                ' A value read from a response comes back as Decimal, Double or another type,
                ' depending on the xsi:type the response declared. Convert with CDec before doing
                ' arithmetic on it.
                Return Me.billableAmountField
            End Get
            Set
                Me.billableAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillableToAccount() As Object
            Get
                Return Me.billableToAccountField
            End Get
            Set
                Me.billableToAccountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Billed() As Object
            Get
                Return Me.billedField
            End Get
            Set
                Me.billedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CostType() As Object
            Get
                Return Me.costTypeField
            End Get
            Set
                Me.costTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreateDate() As Object
            Get
                Return Me.createDateField
            End Get
            Set
                ' Accepts any object. A String such as a formatted date is sent with the string
                ' type, not the dateTime type.
                Me.createDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreatorResourceID() As Object
            Get
                Return Me.creatorResourceIDField
            End Get
            Set
                Me.creatorResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DatePurchased() As Object
            Get
                Return Me.datePurchasedField
            End Get
            Set
                Me.datePurchasedField = value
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
        Public Property ExtendedCost() As Object
            Get
                Return Me.extendedCostField
            End Get
            Set
                Me.extendedCostField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalPurchaseOrderNumber() As Object
            Get
                Return Me.internalPurchaseOrderNumberField
            End Get
            Set
                Me.internalPurchaseOrderNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductID() As Object
            Get
                Return Me.productIDField
            End Get
            Set
                Me.productIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PurchaseOrderNumber() As Object
            Get
                Return Me.purchaseOrderNumberField
            End Get
            Set
                Me.purchaseOrderNumberField = value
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
        Public Property ContractServiceID() As Object
            Get
                Return Me.contractServiceIDField
            End Get
            Set
                Me.contractServiceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContractServiceBundleID() As Object
            Get
                Return Me.contractServiceBundleIDField
            End Get
            Set
                Me.contractServiceBundleIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Status() As Object
            Get
                Return Me.statusField
            End Get
            Set
                ' No transition rules are applied here. Any status value can replace any other.
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StatusLastModifiedBy() As Object
            Get
                Return Me.statusLastModifiedByField
            End Get
            Set
                Me.statusLastModifiedByField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StatusLastModifiedDate() As Object
            Get
                Return Me.statusLastModifiedDateField
            End Get
            Set
                Me.statusLastModifiedDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UnitCost() As Object
            Get
                Return Me.unitCostField
            End Get
            Set
                Me.unitCostField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UnitPrice() As Object
            Get
                Return Me.unitPriceField
            End Get
            Set
                ' Replacing the unit price leaves BillableAmount and InternalCurrencyUnitPrice as
                ' they were, so a caller changing prices must update the related members itself if
                ' they are meant to agree.
                Me.unitPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UnitQuantity() As Object
            Get
                Return Me.unitQuantityField
            End Get
            Set
                ' Zero and negative quantities are stored and sent like any other value. This
                ' class has no lower bound.
                Me.unitQuantityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalCurrencyBillableAmount() As Object
            Get
                Return Me.internalCurrencyBillableAmountField
            End Get
            Set
                Me.internalCurrencyBillableAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalCurrencyUnitPrice() As Object
            Get
                Return Me.internalCurrencyUnitPriceField
            End Get
            Set
                Me.internalCurrencyUnitPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BusinessDivisionSubdivisionID() As Object
            Get
                Return Me.businessDivisionSubdivisionIDField
            End Get
            Set
                Me.businessDivisionSubdivisionIDField = value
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
        Public Property ChangeOrderHours() As Object
            Get
                Return Me.changeOrderHoursField
            End Get
            Set
                ' The value is stored as given and is not compared with any task total.
                Me.changeOrderHoursField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Notes() As Object
            Get
                Return Me.notesField
            End Get
            Set
                ' The full text is held as is. Nothing here truncates or escapes it beyond the XML
                ' escaping the serializer applies on output.
                Me.notesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class PriceListProductTier
        Inherits Entity
        
        ''' <summary>
        ''' Holds one tier price for one currency. The tier and currency identifiers are plain
        ''' objects and are not checked against anything here.
        ''' </summary>
        Private productTierIDField As Object
        
        Private currencyIDField As Object
        
        ''' <summary>
        ''' This flag and UnitPrice are stored independently. Setting the flag leaves UnitPrice
        ''' unchanged, and setting UnitPrice leaves the flag unchanged.
        ''' </summary>
        Private usesInternalCurrencyPriceField As Object
        
        Private unitPriceField As Object
        
        '''<remarks/>
        Public Property ProductTierID() As Object
            Get
                Return Me.productTierIDField
            End Get
            Set
                Me.productTierIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CurrencyID() As Object
            Get
                Return Me.currencyIDField
            End Get
            Set
                Me.currencyIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UsesInternalCurrencyPrice() As Object
            Get
                Return Me.usesInternalCurrencyPriceField
            End Get
            Set
                ' Nothing here assigns it a default. Left as Nothing, it is omitted from the
                ' request rather than sent as false.
                Me.usesInternalCurrencyPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UnitPrice() As Object
            Get
                Return Me.unitPriceField
            End Get
            Set
                ' No currency conversion is applied. The number is sent exactly as assigned.
                Me.unitPriceField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ProductTier
        Inherits Entity
        
        Private productIDField As Object
        
        ''' <summary>
        ''' Holds the upper bound for one tier only. The class does not choose a tier for a
        ''' quantity, so any search across tiers, for example finding the first tier whose bound is
        ''' at least 7 units, is left to the caller.
        ''' </summary>
        Private upToUnitCountField As Object
        
        ''' <summary>
        ''' Kept separate from UnitPrice. Nothing here requires the price to be at least the cost.
        ''' </summary>
        Private unitCostField As Object
        
        Private unitPriceField As Object
        
        '''<remarks/>
        Public Property ProductID() As Object
            Get
                Return Me.productIDField
            End Get
            Set
                Me.productIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UpToUnitCount() As Object
            Get
                Return Me.upToUnitCountField
            End Get
            Set
                ' Any number, or Nothing, is accepted. Ordering between tiers of the same product
                ' is not checked here.
                Me.upToUnitCountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UnitCost() As Object
            Get
                Return Me.unitCostField
            End Get
            Set
                Me.unitCostField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UnitPrice() As Object
            Get
                Return Me.unitPriceField
            End Get
            Set
                Me.unitPriceField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class InstalledProductBillingProductAssociation
        Inherits Entity
        
        ''' <summary>
        ''' Links an installed product to a billing product for a date range. Both identifiers and
        ''' both dates are optional as far as this class is concerned.
        ''' </summary>
        Private installedProductIDField As Object
        
        Private billingProductIDField As Object
        
        Private effectiveDateField As Object
        
        ''' <summary>
        ''' Not compared with EffectiveDate. An expiration earlier than the effective date is
        ''' accepted and sent as given, and Nothing omits the element entirely.
        ''' </summary>
        Private expirationDateField As Object
        
        '''<remarks/>
        Public Property InstalledProductID() As Object
            Get
                Return Me.installedProductIDField
            End Get
            Set
                Me.installedProductIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillingProductID() As Object
            Get
                Return Me.billingProductIDField
            End Get
            Set
                Me.billingProductIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EffectiveDate() As Object
            Get
                Return Me.effectiveDateField
            End Get
            Set
                ' A DateTime with Kind Local is written with its UTC offset. Converting to UTC
                ' first changes the text sent, though not the instant.
                Me.effectiveDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExpirationDate() As Object
            Get
                Return Me.expirationDateField
            End Get
            Set
                ' After a response is read, this is Nothing when the element was absent. Test for
                ' Nothing before converting with CDate.
                Me.expirationDateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ContactBillingProductAssociation
        Inherits Entity
        
        ''' <summary>
        ''' Same shape as InstalledProductBillingProductAssociation, with ContactID taking the place
        ''' of InstalledProductID. Elements are written in the same order.
        ''' </summary>
        Private contactIDField As Object
        
        Private billingProductIDField As Object
        
        ''' <summary>
        ''' The effective date is stored without any rounding to midnight. Any time-of-day part in
        ''' the DateTime is sent as well.
        ''' </summary>
        Private effectiveDateField As Object
        
        Private expirationDateField As Object
        
        '''<remarks/>
        Public Property ContactID() As Object
            Get
                Return Me.contactIDField
            End Get
            Set
                Me.contactIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillingProductID() As Object
            Get
                Return Me.billingProductIDField
            End Get
            Set
                Me.billingProductIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EffectiveDate() As Object
            Get
                Return Me.effectiveDateField
            End Get
            Set
                Me.effectiveDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExpirationDate() As Object
            Get
                ' Returns the stored reference. For a record read from the service, this is
                ' whatever type the response declared for this element.
                Return Me.expirationDateField
            End Get
            Set
                ' Accepts any object, including a value earlier than EffectiveDate. No ordering of
                ' the two dates is enforced here.
                Me.expirationDateField = value
            End Set
        End Property
    End Class
    
End Namespace
