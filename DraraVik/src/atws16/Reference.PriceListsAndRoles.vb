' These classes carry records exchanged with a SOAP service: price list entries, currencies, work
' type modifiers, notification history, account alerts, resource and role links, ticket and task
' links, departments and payment terms. Each class inherits Entity and keeps its values in private
' fields behind properties that pass values straight through, with no checks, conversions or links
' between classes. XmlSerializer reads and writes the public properties. Each becomes an element
' named after the property, in declaration order after any members Entity contributes, within the
' namespace set by XmlType. Almost every member is typed Object, so the type of the stored value
' decides the xsi:type written, and Option Strict Off lets this file's code convert those Object
' values implicitly. No state is shared between instances, and properties may be set in any order.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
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
    Partial Public Class PriceListWorkTypeModifier
        Inherits Entity
        
        ''' <summary>
        ''' Every member of this class is typed Object, so the serializer writes whatever runtime
        ''' value is stored and tags it with an xsi:type. A member left as Nothing is left out of
        ''' the XML rather than sent as an empty element. Serializable applies to these private
        ''' fields, while XmlSerializer works through the public properties, so the two mechanisms
        ''' see the same data by different routes.
        ''' </summary>
        Private workTypeModifierIDField As Object
        
        ''' <summary>
        ''' ModifierValue and ModifierType are stored independently. No code here relates them, so a
        ''' caller that changes one must keep the other consistent itself.
        ''' </summary>
        Private modifierValueField As Object
        
        Private modifierTypeField As Object
        
        ''' <summary>
        ''' Each of the six PriceList classes declares its own CurrencyID and
        ''' UsesInternalCurrencyPrice. Changing how either is typed or serialized means changing
        ''' every one of them.
        ''' </summary>
        Private currencyIDField As Object
        
        ''' <summary>
        ''' This member is Object rather than Boolean, so it can also be Nothing, which keeps it out
        ''' of the XML. A Boolean field, like those in NotificationHistory, could not be left unset
        ''' that way.
        ''' </summary>
        Private usesInternalCurrencyPriceField As Object
        
        '''<remarks/>
        Public Property WorkTypeModifierID() As Object
            Get
                ' The getter returns the stored reference itself, so a mutable object placed here
                ' is shared between the caller and this instance, not copied.
                Return Me.workTypeModifierIDField
            End Get
            Set
                ' The setter stores the value as given, with no type, range or null check, so any
                ' rule about valid values is left to the caller and the service.
                Me.workTypeModifierIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ModifierValue() As Object
            Get
                Return Me.modifierValueField
            End Get
            Set
                Me.modifierValueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ModifierType() As Object
            Get
                Return Me.modifierTypeField
            End Get
            Set
                Me.modifierTypeField = value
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
                Me.usesInternalCurrencyPriceField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class PriceListServiceBundle
        Inherits Entity
        
        ''' <summary>
        ''' This class has the same shape as PriceListService, PriceListProduct and
        ''' PriceListMaterialCode: one key member followed by CurrencyID, UsesInternalCurrencyPrice
        ''' and UnitPrice, serialized in that order.
        ''' </summary>
        Private serviceBundleIDField As Object
        
        Private currencyIDField As Object
        
        Private usesInternalCurrencyPriceField As Object
        
        ''' <summary>
        ''' UnitPrice is Object, so a Decimal, a Double or a String all serialize, each under its
        ''' own xsi:type. The service therefore receives a different XML type depending on which one
        ''' the caller stored.
        ''' </summary>
        Private unitPriceField As Object
        
        '''<remarks/>
        Public Property ServiceBundleID() As Object
            Get
                Return Me.serviceBundleIDField
            End Get
            Set
                Me.serviceBundleIDField = value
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
                Me.usesInternalCurrencyPriceField = value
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
    Partial Public Class PriceListRole
        Inherits Entity
        
        ''' <summary>
        ''' This class differs from the other price list classes only in carrying HourlyRate where
        ''' they carry UnitPrice. Its key and currency members match theirs in name and order.
        ''' </summary>
        Private roleIDField As Object
        
        Private currencyIDField As Object
        
        Private usesInternalCurrencyPriceField As Object
        
        ''' <summary>
        ''' The rate is stored as given. Nothing in these classes computes, rounds or converts
        ''' prices, even though Currency carries an ExchangeRate.
        ''' </summary>
        Private hourlyRateField As Object
        
        '''<remarks/>
        Public Property RoleID() As Object
            Get
                Return Me.roleIDField
            End Get
            Set
                Me.roleIDField = value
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
                Me.usesInternalCurrencyPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HourlyRate() As Object
            Get
                Return Me.hourlyRateField
            End Get
            Set
                Me.hourlyRateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class PriceListMaterialCode
        Inherits Entity
        
        ''' <summary>
        ''' The key property is named AllocationCodeID in a class named PriceListMaterialCode. The
        ''' XML element name comes from the property name, so this is the name the service sees and
        ''' the name the serializer expects when reading.
        ''' </summary>
        Private allocationCodeIDField As Object
        
        Private currencyIDField As Object
        
        Private usesInternalCurrencyPriceField As Object
        
        Private unitPriceField As Object
        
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
                Me.usesInternalCurrencyPriceField = value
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
    Partial Public Class PriceListProduct
        Inherits Entity
        
        ''' <summary>
        ''' ProductID is the only member that sets this class apart from PriceListService, so code
        ''' choosing between them by shape must look at the key name.
        ''' </summary>
        Private productIDField As Object
        
        Private currencyIDField As Object
        
        Private usesInternalCurrencyPriceField As Object
        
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
                Me.usesInternalCurrencyPriceField = value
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
    Partial Public Class PriceListService
        Inherits Entity
        
        ''' <summary>
        ''' Property names become XML element names, so renaming ServiceID would change the element
        ''' that is written and stop incoming values from landing in this field.
        ''' </summary>
        Private serviceIDField As Object
        
        Private currencyIDField As Object
        
        Private usesInternalCurrencyPriceField As Object
        
        Private unitPriceField As Object
        
        '''<remarks/>
        Public Property ServiceID() As Object
            Get
                Return Me.serviceIDField
            End Get
            Set
                Me.serviceIDField = value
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
                Me.usesInternalCurrencyPriceField = value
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
    Partial Public Class Currency
        Inherits Entity
        
        ''' <summary>
        ''' Currency carries ten members, all Object, written in this declaration order. Reordering
        ''' the properties reorders the elements in the XML.
        ''' </summary>
        Private nameField As Object
        
        Private descriptionField As Object
        
        Private displaySymbolField As Object
        
        ''' <summary>
        ''' The type stored here decides what the service receives. A Decimal keeps its exact digits
        ''' in the XML. A Double goes through XmlConvert and can come out in exponent form, for
        ''' example 0.00001 written as 1E-05.
        ''' </summary>
        Private exchangeRateField As Object
        
        ''' <summary>
        ''' A DateTime stored here is written as an xsd:dateTime whose offset follows the value's
        ''' Kind. For example, a Utc value gets a trailing Z and an Unspecified one gets no offset.
        ''' A String stored instead is written as plain text.
        ''' </summary>
        Private lastModifiedDateTimeField As Object
        
        ''' <summary>
        ''' The casing "Id" here differs from the "ID" used by every other key in this file. Element
        ''' names come from property names, so the two spellings are distinct in the XML and must
        ''' stay as they are.
        ''' </summary>
        Private updateResourceIdField As Object
        
        ''' <summary>
        ''' IsInternalCurrency and Active are Object, so either can be Nothing and be omitted,
        ''' rather than defaulting to False as a Boolean would.
        ''' </summary>
        Private isInternalCurrencyField As Object
        
        Private activeField As Object
        
        ''' <summary>
        ''' Both format members are kept as opaque values. Nothing in this class applies them to any
        ''' amount.
        ''' </summary>
        Private currencyPositiveFormatField As Object
        
        Private currencyNegativeFormatField As Object
        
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
        Public Property Description() As Object
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DisplaySymbol() As Object
            Get
                Return Me.displaySymbolField
            End Get
            Set
                Me.displaySymbolField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExchangeRate() As Object
            Get
                Return Me.exchangeRateField
            End Get
            Set
                Me.exchangeRateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastModifiedDateTime() As Object
            Get
                Return Me.lastModifiedDateTimeField
            End Get
            Set
                Me.lastModifiedDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UpdateResourceId() As Object
            Get
                Return Me.updateResourceIdField
            End Get
            Set
                Me.updateResourceIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsInternalCurrency() As Object
            Get
                Return Me.isInternalCurrencyField
            End Get
            Set
                Me.isInternalCurrencyField = value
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
        Public Property CurrencyPositiveFormat() As Object
            Get
                Return Me.currencyPositiveFormatField
            End Get
            Set
                Me.currencyPositiveFormatField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CurrencyNegativeFormat() As Object
            Get
                Return Me.currencyNegativeFormatField
            End Get
            Set
                Me.currencyNegativeFormatField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class WorkTypeModifier
        Inherits Entity
        
        ''' <summary>
        ''' This class holds the same ModifierValue and ModifierType pair as
        ''' PriceListWorkTypeModifier but carries no work type or currency link. The two classes
        ''' share no code, so a change to one is not picked up by the other.
        ''' </summary>
        Private modifierValueField As Object
        
        Private modifierTypeField As Object
        
        '''<remarks/>
        Public Property ModifierValue() As Object
            Get
                Return Me.modifierValueField
            End Get
            Set
                Me.modifierValueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ModifierType() As Object
            Get
                Return Me.modifierTypeField
            End Get
            Set
                Me.modifierTypeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class NotificationHistory
        Inherits Entity
        
        ''' <summary>
        ''' This is the largest type here, with nineteen members. Three of them are Boolean and all
        ''' the others are Object.
        ''' </summary>
        Private notificationSentTimeField As Object
        
        Private templateNameField As Object
        
        Private notificationHistoryTypeIDField As Object
        
        Private entityTitleField As Object
        
        Private entityNumberField As Object
        
        ''' <summary>
        ''' Unlike the Object members, the three Boolean members default to False and cannot be
        ''' Nothing. A new instance therefore already reads as not deleted, not active and not a
        ''' template job, and "not set" cannot be told apart from False.
        ''' </summary>
        Private isDeletedField As Boolean
        
        ''' <summary>
        ''' Because IsActive defaults to False, an instance built by hand that never sets this
        ''' property reports itself inactive.
        ''' </summary>
        Private isActiveField As Boolean
        
        Private isTemplateJobField As Boolean
        
        ''' <summary>
        ''' InitiatingResourceID and InitiatingContactID are independent fields. Nothing here
        ''' requires one, the other, or both to be set.
        ''' </summary>
        Private initiatingResourceIDField As Object
        
        Private initiatingContactIDField As Object
        
        ''' <summary>
        ''' The address is stored as given, with no format check, so any value, including Nothing or
        ''' an empty String, passes through to the XML.
        ''' </summary>
        Private recipientEmailAddressField As Object
        
        Private recipientDisplayNameField As Object
        
        ''' <summary>
        ''' AccountID through TimeEntryID are seven separate link members. The class does not limit
        ''' how many are set, so any combination, including none, is stored and serialized.
        ''' </summary>
        Private accountIDField As Object
        
        Private quoteIDField As Object
        
        Private opportunityIDField As Object
        
        Private projectIDField As Object
        
        Private taskIDField As Object
        
        Private ticketIDField As Object
        
        Private timeEntryIDField As Object
        
        '''<remarks/>
        Public Property NotificationSentTime() As Object
            Get
                Return Me.notificationSentTimeField
            End Get
            Set
                Me.notificationSentTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TemplateName() As Object
            Get
                Return Me.templateNameField
            End Get
            Set
                Me.templateNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NotificationHistoryTypeID() As Object
            Get
                Return Me.notificationHistoryTypeIDField
            End Get
            Set
                Me.notificationHistoryTypeIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EntityTitle() As Object
            Get
                Return Me.entityTitleField
            End Get
            Set
                Me.entityTitleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EntityNumber() As Object
            Get
                Return Me.entityNumberField
            End Get
            Set
                Me.entityNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsDeleted() As Boolean
            Get
                ' The getter returns the Boolean by value, so the caller receives a copy and
                ' changing it does not affect this instance.
                Return Me.isDeletedField
            End Get
            Set
                Me.isDeletedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsActive() As Boolean
            Get
                Return Me.isActiveField
            End Get
            Set
                Me.isActiveField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsTemplateJob() As Boolean
            Get
                Return Me.isTemplateJobField
            End Get
            Set
                Me.isTemplateJobField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InitiatingResourceID() As Object
            Get
                Return Me.initiatingResourceIDField
            End Get
            Set
                Me.initiatingResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InitiatingContactID() As Object
            Get
                Return Me.initiatingContactIDField
            End Get
            Set
                Me.initiatingContactIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RecipientEmailAddress() As Object
            Get
                Return Me.recipientEmailAddressField
            End Get
            Set
                Me.recipientEmailAddressField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RecipientDisplayName() As Object
            Get
                Return Me.recipientDisplayNameField
            End Get
            Set
                Me.recipientDisplayNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AccountID() As Object
            Get
                Return Me.accountIDField
            End Get
            Set
                Me.accountIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property QuoteID() As Object
            Get
                Return Me.quoteIDField
            End Get
            Set
                Me.quoteIDField = value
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
        Public Property ProjectID() As Object
            Get
                Return Me.projectIDField
            End Get
            Set
                Me.projectIDField = value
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
        Public Property TicketID() As Object
            Get
                Return Me.ticketIDField
            End Get
            Set
                Me.ticketIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TimeEntryID() As Object
            Get
                Return Me.timeEntryIDField
            End Get
            Set
                Me.timeEntryIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class AccountAlert
        Inherits Entity
        
        ''' <summary>
        ''' This class has three Object members only. Its AccountID shares a name with
        ''' NotificationHistory.AccountID, but each class stores its own, with nothing linking
        ''' instances of the two.
        ''' </summary>
        Private accountIDField As Object
        
        Private alertTypeIDField As Object
        
        Private alertTextField As Object
        
        '''<remarks/>
        Public Property AccountID() As Object
            Get
                Return Me.accountIDField
            End Get
            Set
                Me.accountIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AlertTypeID() As Object
            Get
                Return Me.alertTypeIDField
            End Get
            Set
                Me.alertTypeIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AlertText() As Object
            Get
                Return Me.alertTextField
            End Get
            Set
                Me.alertTextField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class ServiceBundleService
        Inherits Entity
        
        ''' <summary>
        ''' This class pairs two keys and nothing else. It does not check that they refer to
        ''' existing records, and a duplicate pair can be built as easily as a new one.
        ''' </summary>
        Private serviceBundleIDField As Object
        
        Private serviceIDField As Object
        
        '''<remarks/>
        Public Property ServiceBundleID() As Object
            Get
                Return Me.serviceBundleIDField
            End Get
            Set
                Me.serviceBundleIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ServiceID() As Object
            Get
                Return Me.serviceIDField
            End Get
            Set
                Me.serviceIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class ResourceRole
        Inherits Entity
        
        ''' <summary>
        ''' ResourceRole has five Object members. Its Active member is Object rather than Boolean,
        ''' unlike NotificationHistory.IsActive, so it can be left as Nothing and omitted.
        ''' </summary>
        Private departmentIDField As Object
        
        Private queueIDField As Object
        
        Private resourceIDField As Object
        
        Private roleIDField As Object
        
        Private activeField As Object
        
        '''<remarks/>
        Public Property DepartmentID() As Object
            Get
                Return Me.departmentIDField
            End Get
            Set
                Me.departmentIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property QueueID() As Object
            Get
                Return Me.queueIDField
            End Get
            Set
                Me.queueIDField = value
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
        
        '''<remarks/>
        Public Property RoleID() As Object
            Get
                Return Me.roleIDField
            End Get
            Set
                Me.roleIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Active() As Object
            Get
                Return Me.activeField
            End Get
            Set
                ' The setter stores the value unchanged, so assigning the String "True" keeps a
                ' String, which is written as xsd:string rather than xsd:boolean.
                Me.activeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class TicketSecondaryResource
        Inherits Entity
        
        ''' <summary>
        ''' TicketSecondaryResource and TaskSecondaryResource have the same three-member shape but
        ''' different key names, TicketID and TaskID. They serialize to different element names and
        ''' cannot stand in for each other.
        ''' </summary>
        Private ticketIDField As Object
        
        Private resourceIDField As Object
        
        Private roleIDField As Object
        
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
        Public Property ResourceID() As Object
            Get
                Return Me.resourceIDField
            End Get
            Set
                Me.resourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RoleID() As Object
            Get
                Return Me.roleIDField
            End Get
            Set
                Me.roleIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class TicketAdditionalContact
        Inherits Entity
        
        ''' <summary>
        ''' ContactID is declared before TicketID, the reverse of the ticket-first order in
        ''' TicketSecondaryResource. Element order in the XML follows this declaration order.
        ''' </summary>
        Private contactIDField As Object
        
        Private ticketIDField As Object
        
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
        Public Property TicketID() As Object
            Get
                Return Me.ticketIDField
            End Get
            Set
                Me.ticketIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class TaskSecondaryResource
        Inherits Entity
        
        ''' <summary>
        ''' This class mirrors TicketSecondaryResource member for member except for TaskID, so a
        ''' change to one of the two usually needs matching in the other.
        ''' </summary>
        Private taskIDField As Object
        
        Private resourceIDField As Object
        
        Private roleIDField As Object
        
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
        Public Property ResourceID() As Object
            Get
                Return Me.resourceIDField
            End Get
            Set
                Me.resourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RoleID() As Object
            Get
                Return Me.roleIDField
            End Get
            Set
                Me.roleIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class TaskPredecessor
        Inherits Entity
        
        ''' <summary>
        ''' LagDays is stored without a range check. A negative number, zero or Nothing is kept as
        ''' given and sent as is.
        ''' </summary>
        Private lagDaysField As Object
        
        ''' <summary>
        ''' The class does not stop PredecessorTaskID and SuccessorTaskID from holding the same
        ''' value, and it does not check for chains that loop back.
        ''' </summary>
        Private predecessorTaskIDField As Object
        
        Private successorTaskIDField As Object
        
        '''<remarks/>
        Public Property LagDays() As Object
            Get
                Return Me.lagDaysField
            End Get
            Set
                Me.lagDaysField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PredecessorTaskID() As Object
            Get
                Return Me.predecessorTaskIDField
            End Get
            Set
                Me.predecessorTaskIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SuccessorTaskID() As Object
            Get
                Return Me.successorTaskIDField
            End Get
            Set
                Me.successorTaskIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class Department
        Inherits Entity
        
        ''' <summary>
        ''' Name, PrimaryLocationID, Number and Description are all Object. Number is not forced to
        ''' be numeric, so a String stored there serializes as xsd:string rather than a numeric
        ''' type.
        ''' </summary>
        Private nameField As Object
        
        Private primaryLocationIDField As Object
        
        Private numberField As Object
        
        Private descriptionField As Object
        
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
        Public Property PrimaryLocationID() As Object
            Get
                Return Me.primaryLocationIDField
            End Get
            Set
                Me.primaryLocationIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Number() As Object
            Get
                Return Me.numberField
            End Get
            Set
                Me.numberField = value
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class PaymentTerm
        Inherits Entity
        
        ''' <summary>
        ''' PaymentTerm stores its four members independently. Active is Object, so it can be
        ''' Nothing rather than False.
        ''' </summary>
        Private nameField As Object
        
        Private descriptionField As Object
        
        Private activeField As Object
        
        ''' <summary>
        ''' This value is kept as an Object with no range check. For example, storing the Integer 30
        ''' writes an xsi:type of xsd:int, while storing the String "30" writes xsd:string, and the
        ''' class treats both alike.
        ''' </summary>
        Private paymentDueInDaysField As Object
        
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
        Public Property Description() As Object
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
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
        Public Property PaymentDueInDays() As Object
            Get
                Return Me.paymentDueInDaysField
            End Get
            Set
                ' The setter accepts zero, negative values and Nothing without complaint, so any
                ' limit on the number of days has to be enforced before the value reaches this
                ' property.
                Me.paymentDueInDaysField = value
            End Set
        End Property
    End Class
    
End Namespace
