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
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class ServiceCallTicketResource
        Inherits Entity
        
        ''' <summary>
        ''' Links a resource to a service-call ticket by two ID values plus creation and
        ''' last-modified stamps. Nothing here checks that ServiceCallTicketID names an existing
        ''' ServiceCallTicket or that the pair is unique, so duplicates pass through untouched. The
        ''' private fields are skipped by XmlSerializer, which handles only public members.
        ''' SerializableAttribute, however, makes these fields the state a runtime formatter such as
        ''' BinaryFormatter records by name, so renaming a field changes that format even though the
        ''' XML stays the same.
        ''' </summary>
        Private serviceCallTicketIDField As Object
        
        Private resourceIDField As Object
        
        Private createdByResourceIDField As Object
        
        Private createDateTimeField As Object
        
        Private lastModifiedByResourceIDField As Object
        
        Private lastModifiedDateTimeField As Object
        
        '''<remarks/>
        Public Property ServiceCallTicketID() As Object
            Get
                ' Returns the stored reference as is. A property that was never set returns
                ' Nothing, and XmlSerializer omits the element for a Nothing Object member instead
                ' of writing an empty one.
                Return Me.serviceCallTicketIDField
            End Get
            Set
                ' Accepts any object, and the runtime type of the value decides the xsi:type
                ' written on serialization. Assigning the Integer 42 writes xsd:int, while the
                ' String "42" writes xsd:string for the same element.
                Me.serviceCallTicketIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ResourceID() As Object
            Get
                Return Me.resourceIDField
            End Get
            Set
                ' Same pass-through as the other setters. ResourceID also appears on several other
                ' classes here, but each instance keeps its own field and nothing links them.
                Me.resourceIDField = value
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
        Public Property CreateDateTime() As Object
            Get
                ' A boxed DateTime serializes as xsd:dateTime, and its Kind decides whether a zone
                ' offset or Z is written. A date held as a String goes out as the text that was
                ' assigned.
                Return Me.createDateTimeField
            End Get
            Set
                ' Not tied to LastModifiedDateTime. Either stamp can be set alone, and no ordering
                ' between the two is enforced.
                Me.createDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastModifiedByResourceID() As Object
            Get
                Return Me.lastModifiedByResourceIDField
            End Get
            Set
                Me.lastModifiedByResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastModifiedDateTime() As Object
            Get
                ' After deserialization, an element that carried xsi:type xsd:dateTime comes back
                ' as a boxed DateTime. An element with no xsi:type comes back as an array of
                ' XmlNode, so callers converting this value should test its runtime type first.
                Return Me.lastModifiedDateTimeField
            End Get
            Set
                Me.lastModifiedDateTimeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class ServiceCallTaskResource
        Inherits Entity
        
        ''' <summary>
        ''' Pairs a service-call task ID with a resource ID and, unlike ServiceCallTicketResource,
        ''' carries no creation or modification stamps. The two classes share no type beyond Entity,
        ''' so code handling both must treat them separately. DebuggerStepThrough makes the debugger
        ''' step over these accessors rather than into them.
        ''' </summary>
        Private serviceCallTaskIDField As Object
        
        Private resourceIDField As Object
        
        '''<remarks/>
        Public Property ServiceCallTaskID() As Object
            Get
                Return Me.serviceCallTaskIDField
            End Get
            Set
                ' Stores the value without checking that both IDs are set. A record with only one
                ' of them still serializes, with the other element left out.
                Me.serviceCallTaskIDField = value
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
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class ServiceCall
        Inherits Entity
        
        ''' <summary>
        ''' Holds a service call's account, time window, description, completion flag, status and
        ''' cancellation details. Every value is Object, so flags and counts carry whatever type the
        ''' caller or the deserializer supplied.
        ''' </summary>
        Private accountIDField As Object
        
        Private startDateTimeField As Object
        
        Private endDateTimeField As Object
        
        Private descriptionField As Object
        
        Private completeField As Object
        
        Private creatorResourceIDField As Object
        
        Private createDateTimeField As Object
        
        Private lastModifiedDateTimeField As Object
        
        ''' <summary>
        ''' Duration is stored independently of StartDateTime and EndDateTime. Assigning a start of
        ''' 09:00 and an end of 11:00 leaves Duration as it was, because no accessor recomputes it,
        ''' so callers must keep the three consistent themselves.
        ''' </summary>
        Private durationField As Object
        
        Private statusField As Object
        
        Private canceledByResourceField As Object
        
        Private canceledDateTimeField As Object
        
        Private cancelationNoticeHoursField As Object
        
        Private accountPhysicalLocationIDField As Object
        
        Private impersonatorCreatorResourceIDField As Object
        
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
        Public Property StartDateTime() As Object
            Get
                Return Me.startDateTimeField
            End Get
            Set
                ' No check that the end comes after the start. An EndDateTime earlier than
                ' StartDateTime is kept and serialized as given.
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
        Public Property Description() As Object
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Complete() As Object
            Get
                ' Although this reads like a flag, it holds any object. A boxed Boolean writes
                ' xsd:boolean with true or false, but the String "True" goes out as xsd:string, so
                ' the value's type, not the property, fixes the wire type.
                Return Me.completeField
            End Get
            Set
                Me.completeField = value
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
        Public Property CreateDateTime() As Object
            Get
                Return Me.createDateTimeField
            End Get
            Set
                Me.createDateTimeField = value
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
        Public Property Duration() As Object
            Get
                Return Me.durationField
            End Get
            Set
                Me.durationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Status() As Object
            Get
                ' Returned as stored. An Integer status and its String form serialize under
                ' different xsi:type values, which matters to any receiver that checks the type.
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CanceledByResource() As Object
            Get
                Return Me.canceledByResourceField
            End Get
            Set
                ' Independent of CanceledDateTime and CancelationNoticeHours. Setting one neither
                ' sets nor clears the others, so a partly filled cancellation is possible.
                Me.canceledByResourceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CanceledDateTime() As Object
            Get
                Return Me.canceledDateTimeField
            End Get
            Set
                Me.canceledDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CancelationNoticeHours() As Object
            Get
                Return Me.cancelationNoticeHoursField
            End Get
            Set
                Me.cancelationNoticeHoursField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AccountPhysicalLocationID() As Object
            Get
                Return Me.accountPhysicalLocationIDField
            End Get
            Set
                Me.accountPhysicalLocationIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ImpersonatorCreatorResourceID() As Object
            Get
                Return Me.impersonatorCreatorResourceIDField
            End Get
            Set
                ' Declared last, so XmlSerializer writes it as the final element of a ServiceCall,
                ' after Entity's members and the properties above. Moving this property moves its
                ' element.
                Me.impersonatorCreatorResourceIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class ServiceCallTicket
        Inherits Entity
        
        ''' <summary>
        ''' Joins one ServiceCall to one ticket through ServiceCallID and TicketID. Attaching
        ''' several tickets to a call takes several instances sharing the same ServiceCallID, and
        ''' nothing here prevents two instances from naming the same pair.
        ''' </summary>
        Private serviceCallIDField As Object
        
        Private ticketIDField As Object
        
        Private createdByResourceIDField As Object
        
        Private createDateTimeField As Object
        
        '''<remarks/>
        Public Property ServiceCallID() As Object
            Get
                Return Me.serviceCallIDField
            End Get
            Set
                ' Only the ID value is kept, never a ServiceCall instance, so a change made to the
                ' call elsewhere does not reach this record.
                Me.serviceCallIDField = value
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
        Public Property CreatedByResourceID() As Object
            Get
                Return Me.createdByResourceIDField
            End Get
            Set
                Me.createdByResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreateDateTime() As Object
            Get
                ' Stored as given. No value is filled in when the record is created, so it stays
                ' Nothing until a caller or the deserializer sets it.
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
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class ServiceCallTask
        Inherits Entity
        
        ''' <summary>
        ''' Same join shape as ServiceCallTicket but for tasks, and without creator or creation
        ''' stamps.
        ''' </summary>
        Private serviceCallIDField As Object
        
        Private taskIDField As Object
        
        '''<remarks/>
        Public Property ServiceCallID() As Object
            Get
                Return Me.serviceCallIDField
            End Get
            Set
                Me.serviceCallIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TaskID() As Object
            Get
                Return Me.taskIDField
            End Get
            Set
                ' Any object is accepted. A task ID that came back as an XmlNode array after
                ' deserialization still compiles in a late-bound comparison under Option Strict
                ' Off, and fails only when that comparison runs.
                Me.taskIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class Appointment
        Inherits Entity
        
        ''' <summary>
        ''' Holds a resource's scheduled block with title, start, end and description, plus creator
        ''' and create and update stamps. It carries no account or service-call ID, so nothing here
        ''' ties an appointment to a ServiceCall.
        ''' </summary>
        Private resourceIDField As Object
        
        Private titleField As Object
        
        Private startDateTimeField As Object
        
        Private endDateTimeField As Object
        
        Private descriptionField As Object
        
        Private creatorResourceIDField As Object
        
        Private createDateTimeField As Object
        
        Private updateDateTimeField As Object
        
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
        Public Property Title() As Object
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StartDateTime() As Object
            Get
                Return Me.startDateTimeField
            End Get
            Set
                ' Start and end are stored separately and never compared, so a zero-length or
                ' reversed range is kept as given.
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
        Public Property Description() As Object
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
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
        Public Property CreateDateTime() As Object
            Get
                Return Me.createDateTimeField
            End Get
            Set
                Me.createDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UpdateDateTime() As Object
            Get
                ' Here the stamp is named UpdateDateTime, where other classes use
                ' LastModifiedDateTime. Code copying stamps between classes has to map the names
                ' itself.
                Return Me.updateDateTimeField
            End Get
            Set
                Me.updateDateTimeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class TimeEntry
        Inherits Entity
        
        ''' <summary>
        ''' Holds one block of worked time with its task or ticket, hours, notes, role, billing
        ''' approval and contract links. Both TaskID and TicketID are present, and nothing requires
        ''' exactly one of them to be set.
        ''' </summary>
        Private taskIDField As Object
        
        Private ticketIDField As Object
        
        Private internalAllocationCodeIDField As Object
        
        Private typeField As Object
        
        Private dateWorkedField As Object
        
        Private startDateTimeField As Object
        
        Private endDateTimeField As Object
        
        ''' <summary>
        ''' HoursWorked, HoursToBill and OffsetHours are three unrelated fields. With HoursWorked 2
        ''' and OffsetHours 0.5, HoursToBill is still whatever was assigned, or Nothing, because no
        ''' accessor derives one from another.
        ''' </summary>
        Private hoursWorkedField As Object
        
        Private hoursToBillField As Object
        
        Private offsetHoursField As Object
        
        Private summaryNotesField As Object
        
        Private internalNotesField As Object
        
        Private roleIDField As Object
        
        Private createDateTimeField As Object
        
        Private resourceIDField As Object
        
        ''' <summary>
        ''' Creator and last modifier are held as user IDs here, while the impersonator properties
        ''' below, and the creators on other classes, hold resource IDs. The two kinds of ID sit in
        ''' separate properties and are never converted.
        ''' </summary>
        Private creatorUserIDField As Object
        
        Private lastModifiedUserIDField As Object
        
        Private lastModifiedDateTimeField As Object
        
        Private allocationCodeIDField As Object
        
        Private contractIDField As Object
        
        Private showOnInvoiceField As Object
        
        ''' <summary>
        ''' NonBillable and ShowOnInvoice are independent. Nothing stops both from being true, and
        ''' neither affects HoursToBill.
        ''' </summary>
        Private nonBillableField As Object
        
        ''' <summary>
        ''' The three billing-approval values are stored separately. Setting a level leaves the
        ''' approving resource and time as they were.
        ''' </summary>
        Private billingApprovalLevelMostRecentField As Object
        
        Private billingApprovalResourceIDField As Object
        
        Private billingApprovalDateTimeField As Object
        
        Private contractServiceIDField As Object
        
        Private contractServiceBundleIDField As Object
        
        Private impersonatorCreatorResourceIDField As Object
        
        Private impersonatorUpdaterResourceIDField As Object
        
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
                ' Returns Nothing when never set or when the incoming element was absent. Callers
                ' choosing between TaskID and TicketID should test each for Nothing rather than
                ' assume one is filled.
                Return Me.ticketIDField
            End Get
            Set
                Me.ticketIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalAllocationCodeID() As Object
            Get
                Return Me.internalAllocationCodeIDField
            End Get
            Set
                Me.internalAllocationCodeIDField = value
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
        Public Property DateWorked() As Object
            Get
                ' Kept apart from StartDateTime and EndDateTime. A DateWorked whose day differs
                ' from StartDateTime is stored as is.
                Return Me.dateWorkedField
            End Get
            Set
                Me.dateWorkedField = value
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
                ' A Double 1.5 serializes with xsi:type xsd:double, and a Decimal 1.5D with
                ' xsd:decimal. The two compare equal after late-bound conversion but differ on the
                ' wire.
                Me.hoursWorkedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HoursToBill() As Object
            Get
                Return Me.hoursToBillField
            End Get
            Set
                Me.hoursToBillField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OffsetHours() As Object
            Get
                Return Me.offsetHoursField
            End Get
            Set
                Me.offsetHoursField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SummaryNotes() As Object
            Get
                Return Me.summaryNotesField
            End Get
            Set
                Me.summaryNotesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalNotes() As Object
            Get
                Return Me.internalNotesField
            End Get
            Set
                Me.internalNotesField = value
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
        Public Property CreateDateTime() As Object
            Get
                Return Me.createDateTimeField
            End Get
            Set
                Me.createDateTimeField = value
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
        Public Property CreatorUserID() As Object
            Get
                Return Me.creatorUserIDField
            End Get
            Set
                Me.creatorUserIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastModifiedUserID() As Object
            Get
                Return Me.lastModifiedUserIDField
            End Get
            Set
                Me.lastModifiedUserIDField = value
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
        Public Property AllocationCodeID() As Object
            Get
                Return Me.allocationCodeIDField
            End Get
            Set
                Me.allocationCodeIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContractID() As Object
            Get
                Return Me.contractIDField
            End Get
            Set
                ' Stored alongside ContractServiceID and ContractServiceBundleID, with no check
                ' that the service or bundle belongs to this contract.
                Me.contractIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShowOnInvoice() As Object
            Get
                Return Me.showOnInvoiceField
            End Get
            Set
                Me.showOnInvoiceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NonBillable() As Object
            Get
                Return Me.nonBillableField
            End Get
            Set
                Me.nonBillableField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillingApprovalLevelMostRecent() As Object
            Get
                Return Me.billingApprovalLevelMostRecentField
            End Get
            Set
                Me.billingApprovalLevelMostRecentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillingApprovalResourceID() As Object
            Get
                Return Me.billingApprovalResourceIDField
            End Get
            Set
                Me.billingApprovalResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillingApprovalDateTime() As Object
            Get
                Return Me.billingApprovalDateTimeField
            End Get
            Set
                Me.billingApprovalDateTimeField = value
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
                ' This is the last property of TimeEntry, so its element closes the serialized
                ' record. Properties declared after it would be written after it.
                Me.impersonatorUpdaterResourceIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class ContractService
        Inherits Entity
        
        ''' <summary>
        ''' Prices one service on a contract. It holds a unit price, an adjusted price and their
        ''' internal-currency counterparts, along with invoice and internal descriptions, a quote
        ''' item and a unit cost.
        ''' </summary>
        Private contractIDField As Object
        
        Private serviceIDField As Object
        
        ''' <summary>
        ''' The four price fields are kept apart. UnitPrice 100 with AdjustedPrice 90 leaves
        ''' InternalCurrencyUnitPrice and InternalCurrencyAdjustedPrice untouched, because no
        ''' accessor converts currency or applies the adjustment.
        ''' </summary>
        Private unitPriceField As Object
        
        Private adjustedPriceField As Object
        
        Private invoiceDescriptionField As Object
        
        Private quoteItemIDField As Object
        
        Private internalCurrencyUnitPriceField As Object
        
        Private internalCurrencyAdjustedPriceField As Object
        
        Private internalDescriptionField As Object
        
        ''' <summary>
        ''' UnitCost appears on ContractService but not on ContractServiceBundle, which otherwise
        ''' declares the same properties in the same order. Code mapping both types must handle the
        ''' missing cost.
        ''' </summary>
        Private unitCostField As Object
        
        '''<remarks/>
        Public Property ContractID() As Object
            Get
                Return Me.contractIDField
            End Get
            Set
                Me.contractIDField = value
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
        
        '''<remarks/>
        Public Property UnitPrice() As Object
            Get
                Return Me.unitPriceField
            End Get
            Set
                ' Any numeric type is accepted. A Decimal keeps exact cents where a Double may
                ' not, and the chosen type is what the xsi:type reports.
                Me.unitPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AdjustedPrice() As Object
            Get
                Return Me.adjustedPriceField
            End Get
            Set
                Me.adjustedPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InvoiceDescription() As Object
            Get
                ' Returned as stored. A String round-trips as xsd:string, while assigning Nothing
                ' drops the element from the output entirely.
                Return Me.invoiceDescriptionField
            End Get
            Set
                Me.invoiceDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property QuoteItemID() As Object
            Get
                Return Me.quoteItemIDField
            End Get
            Set
                Me.quoteItemIDField = value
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
        Public Property InternalCurrencyAdjustedPrice() As Object
            Get
                Return Me.internalCurrencyAdjustedPriceField
            End Get
            Set
                Me.internalCurrencyAdjustedPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalDescription() As Object
            Get
                Return Me.internalDescriptionField
            End Get
            Set
                Me.internalDescriptionField = value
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class ContractServiceBundle
        Inherits Entity
        
        ''' <summary>
        ''' Same shape as ContractService but keyed by ServiceBundleID and without UnitCost. The two
        ''' classes share no type beyond Entity, so a price update written for one does not apply to
        ''' the other.
        ''' </summary>
        Private contractIDField As Object
        
        Private serviceBundleIDField As Object
        
        Private unitPriceField As Object
        
        Private adjustedPriceField As Object
        
        Private invoiceDescriptionField As Object
        
        Private quoteItemIDField As Object
        
        Private internalCurrencyUnitPriceField As Object
        
        Private internalCurrencyAdjustedPriceField As Object
        
        Private internalDescriptionField As Object
        
        '''<remarks/>
        Public Property ContractID() As Object
            Get
                Return Me.contractIDField
            End Get
            Set
                Me.contractIDField = value
            End Set
        End Property
        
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
        Public Property UnitPrice() As Object
            Get
                Return Me.unitPriceField
            End Get
            Set
                ' The bundle price is not computed from the prices of the services in the bundle;
                ' it is whatever was assigned.
                Me.unitPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AdjustedPrice() As Object
            Get
                Return Me.adjustedPriceField
            End Get
            Set
                Me.adjustedPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InvoiceDescription() As Object
            Get
                Return Me.invoiceDescriptionField
            End Get
            Set
                Me.invoiceDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property QuoteItemID() As Object
            Get
                Return Me.quoteItemIDField
            End Get
            Set
                Me.quoteItemIDField = value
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
        Public Property InternalCurrencyAdjustedPrice() As Object
            Get
                Return Me.internalCurrencyAdjustedPriceField
            End Get
            Set
                Me.internalCurrencyAdjustedPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalDescription() As Object
            Get
                Return Me.internalDescriptionField
            End Get
            Set
                ' The last property of the bundle, so its element follows
                ' InternalCurrencyAdjustedPrice in the output, matching the order used by
                ' ContractService up to this point.
                Me.internalDescriptionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class ContractNote
        Inherits Entity
        
        ''' <summary>
        ''' Holds a titled note on a contract with creator, impersonator and creation values and a
        ''' last-activity date. LastActivityDate is its own field and is not refreshed when Title or
        ''' Description changes.
        ''' </summary>
        Private contractIDField As Object
        
        Private creatorResourceIDField As Object
        
        Private lastActivityDateField As Object
        
        Private titleField As Object
        
        Private descriptionField As Object
        
        Private impersonatorCreatorResourceIDField As Object
        
        Private impersonatorUpdaterResourceIDField As Object
        
        Private createDateTimeField As Object
        
        '''<remarks/>
        Public Property ContractID() As Object
            Get
                Return Me.contractIDField
            End Get
            Set
                Me.contractIDField = value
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
        Public Property LastActivityDate() As Object
            Get
                Return Me.lastActivityDateField
            End Get
            Set
                Me.lastActivityDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Title() As Object
            Get
                Return Me.titleField
            End Get
            Set
                ' Only assigns the field, so changing Title leaves LastActivityDate and the
                ' impersonator updater value as they were.
                Me.titleField = value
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
        Public Property CreateDateTime() As Object
            Get
                Return Me.createDateTimeField
            End Get
            Set
                ' Declared after the impersonator properties, so its element follows theirs in the
                ' serialized note.
                Me.createDateTimeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class ContractMilestone
        Inherits Entity
        
        ''' <summary>
        ''' Holds a dated, titled amount on a contract with a status, an initial-payment flag, an
        ''' allocation code and a business-division subdivision. The creation stamp is named
        ''' CreateDate here, unlike the CreateDateTime used by the other classes.
        ''' </summary>
        Private createDateField As Object
        
        Private creatorResourceIDField As Object
        
        Private statusField As Object
        
        Private dateDueField As Object
        
        ''' <summary>
        ''' Amount and InternalCurrencyAmount are stored separately. An Amount of 500 leaves
        ''' InternalCurrencyAmount as Nothing until it is assigned, because no conversion happens
        ''' here.
        ''' </summary>
        Private amountField As Object
        
        Private titleField As Object
        
        Private descriptionField As Object
        
        Private contractIDField As Object
        
        ''' <summary>
        ''' Holds any object; a boxed Boolean writes xsd:boolean. Nothing ensures that only one
        ''' milestone per contract carries a true value.
        ''' </summary>
        Private isInitialPaymentField As Object
        
        Private allocationCodeIDField As Object
        
        Private internalCurrencyAmountField As Object
        
        Private businessDivisionSubdivisionIDField As Object
        
        '''<remarks/>
        Public Property CreateDate() As Object
            Get
                Return Me.createDateField
            End Get
            Set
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
        Public Property Status() As Object
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DateDue() As Object
            Get
                ' Never compared with CreateDate, so a due date earlier than the creation date is
                ' returned as stored.
                Return Me.dateDueField
            End Get
            Set
                Me.dateDueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Amount() As Object
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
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
        Public Property Description() As Object
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContractID() As Object
            Get
                Return Me.contractIDField
            End Get
            Set
                Me.contractIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsInitialPayment() As Object
            Get
                Return Me.isInitialPaymentField
            End Get
            Set
                Me.isInitialPaymentField = value
            End Set
        End Property
        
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
        Public Property InternalCurrencyAmount() As Object
            Get
                Return Me.internalCurrencyAmountField
            End Get
            Set
                Me.internalCurrencyAmountField = value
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class ContractRoleCost
        Inherits Entity
        
        ''' <summary>
        ''' Ties a rate to a contract, a resource and a role by three ID values. Nothing here
        ''' enforces one rate per triple, so two instances with the same IDs and different rates are
        ''' both valid objects.
        ''' </summary>
        Private contractIDField As Object
        
        Private resourceIDField As Object
        
        Private roleIDField As Object
        
        Private rateField As Object
        
        '''<remarks/>
        Public Property ContractID() As Object
            Get
                Return Me.contractIDField
            End Get
            Set
                Me.contractIDField = value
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
        Public Property Rate() As Object
            Get
                Return Me.rateField
            End Get
            Set
                ' Stored without rounding or a range check, so a zero or negative rate is kept and
                ' serialized as given.
                Me.rateField = value
            End Set
        End Property
    End Class
    
End Namespace
