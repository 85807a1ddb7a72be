' Holds tickets, allocation codes, invoices and roles as plain records that travel to and from the
' service-desk web service through XmlSerializer. Each class derives from Entity and keeps every
' value in a private Object field behind a public read-write property, with no checks and no links
' between properties. Because each member is typed Object, the serializer tags every outgoing
' value with an xsi:type taken from its runtime type, and rebuilds each incoming value from the
' xsi:type the reply carries. No state is shared between objects and no call order is required, so
' callers must convert values themselves. Option Strict Off applies only to this file, where
' nothing converts values anyway.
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
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class Ticket
        Inherits DraraVik.atws16.Entity
        
        ''' <summary>
        ''' Each field starts as Nothing and changes only through its property or through
        ''' deserialization. XmlSerializer reads and writes the public properties, not these private
        ''' fields, and skips any Object property still Nothing, so a fresh Ticket sends only what a
        ''' caller set. The Serializable mark works differently: runtime binary serialization copies
        ''' these private fields directly. DebuggerStepThrough makes the debugger step over the
        ''' property bodies below.
        ''' </summary>
        Private accountIDField As Object
        
        Private allocationCodeIDField As Object
        
        Private completedDateField As Object
        
        Private contactIDField As Object
        
        Private contractIDField As Object
        
        Private createDateField As Object
        
        Private creatorResourceIDField As Object
        
        Private descriptionField As Object
        
        Private dueDateTimeField As Object
        
        Private estimatedHoursField As Object
        
        Private installedProductIDField As Object
        
        Private issueTypeField As Object
        
        Private lastActivityDateField As Object
        
        Private priorityField As Object
        
        Private queueIDField As Object
        
        Private assignedResourceIDField As Object
        
        Private assignedResourceRoleIDField As Object
        
        Private sourceField As Object
        
        Private statusField As Object
        
        Private subIssueTypeField As Object
        
        Private ticketNumberField As Object
        
        Private titleField As Object
        
        Private firstResponseDateTimeField As Object
        
        Private resolutionPlanDateTimeField As Object
        
        Private resolvedDateTimeField As Object
        
        Private firstResponseDueDateTimeField As Object
        
        Private resolutionPlanDueDateTimeField As Object
        
        Private resolvedDueDateTimeField As Object
        
        Private serviceLevelAgreementIDField As Object
        
        Private serviceLevelAgreementHasBeenMetField As Object
        
        Private resolutionField As Object
        
        Private purchaseOrderNumberField As Object
        
        Private ticketTypeField As Object
        
        Private problemTicketIdField As Object
        
        Private opportunityIdField As Object
        
        Private changeApprovalBoardField As Object
        
        Private changeApprovalTypeField As Object
        
        Private changeApprovalStatusField As Object
        
        Private changeInfoField1Field As Object
        
        Private changeInfoField2Field As Object
        
        Private changeInfoField3Field As Object
        
        Private changeInfoField4Field As Object
        
        Private changeInfoField5Field As Object
        
        Private lastCustomerNotificationDateTimeField As Object
        
        Private lastCustomerVisibleActivityDateTimeField As Object
        
        Private contractServiceIDField As Object
        
        Private contractServiceBundleIDField As Object
        
        Private hoursToBeScheduledField As Object
        
        Private monitorTypeIDField As Object
        
        Private monitorIDField As Object
        
        Private aEMAlertIDField As Object
        
        Private ticketCategoryField As Object
        
        Private externalIDField As Object
        
        Private firstResponseInitiatingResourceIDField As Object
        
        Private firstResponseAssignedResourceIDField As Object
        
        Private projectIDField As Object
        
        Private businessDivisionSubdivisionIDField As Object
        
        Private creatorTypeField As Object
        
        Private completedByResourceIDField As Object
        
        Private accountPhysicalLocationIDField As Object
        
        Private lastActivityPersonTypeField As Object
        
        Private lastActivityResourceIDField As Object
        
        Private serviceLevelAgreementPausedNextEventHoursField As Object
        
        Private currentServiceThermometerRatingField As Object
        
        Private previousServiceThermometerRatingField As Object
        
        Private serviceThermometerTemperatureField As Object
        
        Private apiVendorIDField As Object
        
        Private lastTrackedModificationDateTimeField As Object
        
        Private rmaStatusField As Object
        
        Private rmaTypeField As Object
        
        Private impersonatorCreatorResourceIDField As Object
        
        Private createdByContactIDField As Object
        
        ''' <summary>
        ''' No XmlElement attribute is present, so the element name is the property name. Setting
        ''' AccountID to the Integer 42 makes the serializer write the element with
        ''' xsi:type="xsd:int" and text 42. Setting the Long 42 writes xsd:long instead, so the
        ''' service receives the runtime type the caller chose.
        ''' </summary>
        Public Property AccountID() As Object
            Get
                ' Returns whatever was stored or deserialized. A reply element typed xsd:int comes
                ' back as a boxed Integer, while an element with no xsi:type at all comes back as
                ' an array of XmlNode rather than a number.
                Return Me.accountIDField
            End Get
            Set
                ' The value is not checked here. A type the serializer cannot map, such as a class
                ' it was never told about, is accepted now and fails only when the request is
                ' serialized, with an InvalidOperationException.
                Me.accountIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Renaming this property renames its XML element, because the property name is the element
        ''' name. The serializer also writes elements in the order the properties are declared,
        ''' after the inherited Entity members, so moving a property moves its element in the
        ''' request.
        ''' </summary>
        Public Property AllocationCodeID() As Object
            Get
                Return Me.allocationCodeIDField
            End Get
            Set
                Me.allocationCodeIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A DateTime assigned here goes out as xsd:dateTime. When reading it back, CDate on
        ''' Nothing gives DateTime.MinValue instead of raising an error, so test Is Nothing first to
        ''' tell an unset date from a real one.
        ''' </summary>
        Public Property CompletedDate() As Object
            Get
                Return Me.completedDateField
            End Get
            Set
                ' The DateTime is stored with its Kind, and the serializer writes a Utc value with
                ' a trailing Z, a Local value with its offset, and an Unspecified value with
                ' neither.
                Me.completedDateField = value
            End Set
        End Property
        
        Public Property ContactID() As Object
            Get
                Return Me.contactIDField
            End Get
            Set
                Me.contactIDField = value
            End Set
        End Property
        
        Public Property ContractID() As Object
            Get
                Return Me.contractIDField
            End Get
            Set
                Me.contractIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' If the reply marks this xsd:dateTime, it arrives as a boxed DateTime. Text ending in Z
        ''' yields Kind Utc, text with an offset is converted to local time, and text with neither
        ''' yields Unspecified.
        ''' </summary>
        Public Property CreateDate() As Object
            Get
                Return Me.createDateField
            End Get
            Set
                Me.createDateField = value
            End Set
        End Property
        
        Public Property CreatorResourceID() As Object
            Get
                Return Me.creatorResourceIDField
            End Get
            Set
                Me.creatorResourceIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A String assigned here is written as xsd:string. The serializer escapes characters such
        ''' as &lt; and &amp; itself, so callers pass raw text and must not escape it first.
        ''' </summary>
        Public Property Description() As Object
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property DueDateTime() As Object
            Get
                Return Me.dueDateTimeField
            End Get
            Set
                Me.dueDateTimeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' If the reply types this as xsd:double, 1.5 arrives as a boxed Double. CDec turns it into
        ''' 1.5D, while CInt rounds halves to even, so CInt(1.5) is 2 and CInt(2.5) is also 2.
        ''' </summary>
        Public Property EstimatedHours() As Object
            Get
                Return Me.estimatedHoursField
            End Get
            Set
                Me.estimatedHoursField = value
            End Set
        End Property
        
        Public Property InstalledProductID() As Object
            Get
                Return Me.installedProductIDField
            End Get
            Set
                Me.installedProductIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' IssueType and SubIssueType are separate slots. Nothing here checks that a sub-type
        ''' belongs to its issue type, so a mismatched pair is stored and sent exactly as given.
        ''' </summary>
        Public Property IssueType() As Object
            Get
                Return Me.issueTypeField
            End Get
            Set
                Me.issueTypeField = value
            End Set
        End Property
        
        Public Property LastActivityDate() As Object
            Get
                Return Me.lastActivityDateField
            End Get
            Set
                Me.lastActivityDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' CInt on an unset Priority yields 0 instead of failing. That result looks like a real
        ''' value, so an Is Nothing test has to come before any conversion.
        ''' </summary>
        Public Property Priority() As Object
            Get
                Return Me.priorityField
            End Get
            Set
                Me.priorityField = value
            End Set
        End Property
        
        Public Property QueueID() As Object
            Get
                Return Me.queueIDField
            End Get
            Set
                Me.queueIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The assigned resource and its role are stored independently. Changing one leaves the
        ''' other untouched, so a caller updating the assignment must set both.
        ''' </summary>
        Public Property AssignedResourceID() As Object
            Get
                Return Me.assignedResourceIDField
            End Get
            Set
                Me.assignedResourceIDField = value
            End Set
        End Property
        
        Public Property AssignedResourceRoleID() As Object
            Get
                Return Me.assignedResourceRoleIDField
            End Get
            Set
                Me.assignedResourceRoleIDField = value
            End Set
        End Property
        
        Public Property Source() As Object
            Get
                Return Me.sourceField
            End Get
            Set
                Me.sourceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Status holds whatever the service returned, boxed as the type its xsi:type named.
        ''' Comparing it with an Integer in a file with Option Strict On needs an explicit CInt
        ''' first.
        ''' </summary>
        Public Property Status() As Object
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        Public Property SubIssueType() As Object
            Get
                Return Me.subIssueTypeField
            End Get
            Set
                Me.subIssueTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' If the reply sends this as xsd:string, it comes back as a String. CStr on an unset value
        ''' returns Nothing, so calling a string method directly on the result throws
        ''' NullReferenceException.
        ''' </summary>
        Public Property TicketNumber() As Object
            Get
                Return Me.ticketNumberField
            End Get
            Set
                Me.ticketNumberField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Title is sent as given. No length or content limit is enforced on this side.
        ''' </summary>
        Public Property Title() As Object
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The actual response time and the due time are separate fields and nothing compares them.
        ''' For example, with a due time of 10:00 and an actual time of 10:30, the caller has to
        ''' subtract the two DateTimes to find the 30 minutes over.
        ''' </summary>
        Public Property FirstResponseDateTime() As Object
            Get
                Return Me.firstResponseDateTimeField
            End Get
            Set
                Me.firstResponseDateTimeField = value
            End Set
        End Property
        
        Public Property ResolutionPlanDateTime() As Object
            Get
                Return Me.resolutionPlanDateTimeField
            End Get
            Set
                Me.resolutionPlanDateTimeField = value
            End Set
        End Property
        
        Public Property ResolvedDateTime() As Object
            Get
                Return Me.resolvedDateTimeField
            End Get
            Set
                Me.resolvedDateTimeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This due time changes only when a caller or the deserializer sets it. It is never
        ''' recalculated from the service level agreement or from any other property.
        ''' </summary>
        Public Property FirstResponseDueDateTime() As Object
            Get
                Return Me.firstResponseDueDateTimeField
            End Get
            Set
                Me.firstResponseDueDateTimeField = value
            End Set
        End Property
        
        Public Property ResolutionPlanDueDateTime() As Object
            Get
                Return Me.resolutionPlanDueDateTimeField
            End Get
            Set
                Me.resolutionPlanDueDateTimeField = value
            End Set
        End Property
        
        Public Property ResolvedDueDateTime() As Object
            Get
                Return Me.resolvedDueDateTimeField
            End Get
            Set
                Me.resolvedDueDateTimeField = value
            End Set
        End Property
        
        Public Property ServiceLevelAgreementID() As Object
            Get
                Return Me.serviceLevelAgreementIDField
            End Get
            Set
                Me.serviceLevelAgreementIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' CBool on the String "true" gives True, and on Nothing gives False. An unset flag
        ''' therefore reads as not met unless it is tested for Nothing first.
        ''' </summary>
        Public Property ServiceLevelAgreementHasBeenMet() As Object
            Get
                Return Me.serviceLevelAgreementHasBeenMetField
            End Get
            Set
                Me.serviceLevelAgreementHasBeenMetField = value
            End Set
        End Property
        
        Public Property Resolution() As Object
            Get
                Return Me.resolutionField
            End Get
            Set
                Me.resolutionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A leading zero survives only if the value is stored and sent as a String. Assigning the
        ''' Integer 42 in place of "0042" sends 42.
        ''' </summary>
        Public Property PurchaseOrderNumber() As Object
            Get
                Return Me.purchaseOrderNumberField
            End Get
            Set
                Me.purchaseOrderNumberField = value
            End Set
        End Property
        
        Public Property TicketType() As Object
            Get
                Return Me.ticketTypeField
            End Get
            Set
                Me.ticketTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This is a bare value. Nothing here loads the referenced ticket or checks that it exists.
        ''' </summary>
        Public Property ProblemTicketId() As Object
            Get
                Return Me.problemTicketIdField
            End Get
            Set
                Me.problemTicketIdField = value
            End Set
        End Property
        
        Public Property OpportunityId() As Object
            Get
                Return Me.opportunityIdField
            End Get
            Set
                Me.opportunityIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The board, type and status of a change approval are three unrelated slots here. Setting
        ''' the status does not require or update the other two.
        ''' </summary>
        Public Property ChangeApprovalBoard() As Object
            Get
                Return Me.changeApprovalBoardField
            End Get
            Set
                Me.changeApprovalBoardField = value
            End Set
        End Property
        
        Public Property ChangeApprovalType() As Object
            Get
                Return Me.changeApprovalTypeField
            End Get
            Set
                Me.changeApprovalTypeField = value
            End Set
        End Property
        
        Public Property ChangeApprovalStatus() As Object
            Get
                Return Me.changeApprovalStatusField
            End Get
            Set
                Me.changeApprovalStatusField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This and the next four ChangeInfoField properties share the same shape. Nothing ties
        ''' them together or moves text between them.
        ''' </summary>
        Public Property ChangeInfoField1() As Object
            Get
                Return Me.changeInfoField1Field
            End Get
            Set
                Me.changeInfoField1Field = value
            End Set
        End Property
        
        Public Property ChangeInfoField2() As Object
            Get
                Return Me.changeInfoField2Field
            End Get
            Set
                Me.changeInfoField2Field = value
            End Set
        End Property
        
        Public Property ChangeInfoField3() As Object
            Get
                Return Me.changeInfoField3Field
            End Get
            Set
                Me.changeInfoField3Field = value
            End Set
        End Property
        
        Public Property ChangeInfoField4() As Object
            Get
                Return Me.changeInfoField4Field
            End Get
            Set
                Me.changeInfoField4Field = value
            End Set
        End Property
        
        Public Property ChangeInfoField5() As Object
            Get
                Return Me.changeInfoField5Field
            End Get
            Set
                Me.changeInfoField5Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like the other DateTime slots, an unset value is Nothing rather than a default date. It
        ''' is simply left out of the request when serialized.
        ''' </summary>
        Public Property LastCustomerNotificationDateTime() As Object
            Get
                Return Me.lastCustomerNotificationDateTimeField
            End Get
            Set
                Me.lastCustomerNotificationDateTimeField = value
            End Set
        End Property
        
        Public Property LastCustomerVisibleActivityDateTime() As Object
            Get
                Return Me.lastCustomerVisibleActivityDateTimeField
            End Get
            Set
                Me.lastCustomerVisibleActivityDateTimeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The contract service and its bundle are held apart. Setting one does not clear the
        ''' other, so both can be sent together.
        ''' </summary>
        Public Property ContractServiceID() As Object
            Get
                Return Me.contractServiceIDField
            End Get
            Set
                Me.contractServiceIDField = value
            End Set
        End Property
        
        Public Property ContractServiceBundleID() As Object
            Get
                Return Me.contractServiceBundleIDField
            End Get
            Set
                Me.contractServiceBundleIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' If this is assigned as a Double, 2.5 goes out as xsd:double. If assigned as a Decimal,
        ''' 2.5D goes out as xsd:decimal, because the element's type follows the boxed value.
        ''' </summary>
        Public Property HoursToBeScheduled() As Object
            Get
                Return Me.hoursToBeScheduledField
            End Get
            Set
                Me.hoursToBeScheduledField = value
            End Set
        End Property
        
        Public Property MonitorTypeID() As Object
            Get
                Return Me.monitorTypeIDField
            End Get
            Set
                Me.monitorTypeIDField = value
            End Set
        End Property
        
        Public Property MonitorID() As Object
            Get
                Return Me.monitorIDField
            End Get
            Set
                Me.monitorIDField = value
            End Set
        End Property
        
        Public Property AEMAlertID() As Object
            Get
                Return Me.aEMAlertIDField
            End Get
            Set
                Me.aEMAlertIDField = value
            End Set
        End Property
        
        Public Property TicketCategory() As Object
            Get
                Return Me.ticketCategoryField
            End Get
            Set
                Me.ticketCategoryField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Holds an identifier supplied from outside and stored unchanged. No uniqueness is checked
        ''' here.
        ''' </summary>
        Public Property ExternalID() As Object
            Get
                Return Me.externalIDField
            End Get
            Set
                Me.externalIDField = value
            End Set
        End Property
        
        Public Property FirstResponseInitiatingResourceID() As Object
            Get
                Return Me.firstResponseInitiatingResourceIDField
            End Get
            Set
                Me.firstResponseInitiatingResourceIDField = value
            End Set
        End Property
        
        Public Property FirstResponseAssignedResourceID() As Object
            Get
                Return Me.firstResponseAssignedResourceIDField
            End Get
            Set
                Me.firstResponseAssignedResourceIDField = value
            End Set
        End Property
        
        Public Property ProjectID() As Object
            Get
                Return Me.projectIDField
            End Get
            Set
                Me.projectIDField = value
            End Set
        End Property
        
        Public Property BusinessDivisionSubdivisionID() As Object
            Get
                Return Me.businessDivisionSubdivisionIDField
            End Get
            Set
                Me.businessDivisionSubdivisionIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A coded value kept as an untyped object. Its meaning rests with the service, not with
        ''' this class.
        ''' </summary>
        Public Property CreatorType() As Object
            Get
                Return Me.creatorTypeField
            End Get
            Set
                Me.creatorTypeField = value
            End Set
        End Property
        
        Public Property CompletedByResourceID() As Object
            Get
                Return Me.completedByResourceIDField
            End Get
            Set
                Me.completedByResourceIDField = value
            End Set
        End Property
        
        Public Property AccountPhysicalLocationID() As Object
            Get
                Return Me.accountPhysicalLocationIDField
            End Get
            Set
                Me.accountPhysicalLocationIDField = value
            End Set
        End Property
        
        Public Property LastActivityPersonType() As Object
            Get
                Return Me.lastActivityPersonTypeField
            End Get
            Set
                Me.lastActivityPersonTypeField = value
            End Set
        End Property
        
        Public Property LastActivityResourceID() As Object
            Get
                Return Me.lastActivityResourceIDField
            End Get
            Set
                Me.lastActivityResourceIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A numeric slot that is never derived from the pause state or the due times. It changes
        ''' only when set.
        ''' </summary>
        Public Property ServiceLevelAgreementPausedNextEventHours() As Object
            Get
                Return Me.serviceLevelAgreementPausedNextEventHoursField
            End Get
            Set
                Me.serviceLevelAgreementPausedNextEventHoursField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The current and previous ratings are separate fields. Setting the current one never
        ''' copies its old value into the previous one, so a caller tracking history must set both.
        ''' </summary>
        Public Property CurrentServiceThermometerRating() As Object
            Get
                Return Me.currentServiceThermometerRatingField
            End Get
            Set
                Me.currentServiceThermometerRatingField = value
            End Set
        End Property
        
        Public Property PreviousServiceThermometerRating() As Object
            Get
                Return Me.previousServiceThermometerRatingField
            End Get
            Set
                Me.previousServiceThermometerRatingField = value
            End Set
        End Property
        
        Public Property ServiceThermometerTemperature() As Object
            Get
                Return Me.serviceThermometerTemperatureField
            End Get
            Set
                Me.serviceThermometerTemperatureField = value
            End Set
        End Property
        
        Public Property ApiVendorID() As Object
            Get
                Return Me.apiVendorIDField
            End Get
            Set
                Me.apiVendorIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' As with CompletedDate, a missing value reads as DateTime.MinValue through CDate, so
        ''' check for Nothing first.
        ''' </summary>
        Public Property LastTrackedModificationDateTime() As Object
            Get
                Return Me.lastTrackedModificationDateTimeField
            End Get
            Set
                Me.lastTrackedModificationDateTimeField = value
            End Set
        End Property
        
        Public Property RmaStatus() As Object
            Get
                Return Me.rmaStatusField
            End Get
            Set
                Me.rmaStatusField = value
            End Set
        End Property
        
        Public Property RmaType() As Object
            Get
                Return Me.rmaTypeField
            End Get
            Set
                Me.rmaTypeField = value
            End Set
        End Property
        
        Public Property ImpersonatorCreatorResourceID() As Object
            Get
                Return Me.impersonatorCreatorResourceIDField
            End Get
            Set
                Me.impersonatorCreatorResourceIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This is the last Ticket property, so its element is written last, after the inherited
        ''' Entity members and every property above.
        ''' </summary>
        Public Property CreatedByContactID() As Object
            Get
                Return Me.createdByContactIDField
            End Get
            Set
                Me.createdByContactIDField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class AllocationCode
        Inherits DraraVik.atws16.Entity
        
        ''' <summary>
        ''' AllocationCode follows the Ticket layout: private Object fields, pass-through
        ''' properties, and no checks. Being Partial, the class can gain members from another part
        ''' declared in the same namespace.
        ''' </summary>
        Private generalLedgerCodeField As Object
        
        Private departmentField As Object
        
        Private nameField As Object
        
        Private typeField As Object
        
        Private useTypeField As Object
        
        Private descriptionField As Object
        
        Private activeField As Object
        
        Private unitCostField As Object
        
        Private unitPriceField As Object
        
        Private allocationCodeTypeField As Object
        
        Private taxableField As Object
        
        Private externalNumberField As Object
        
        Private taxCategoryIDField As Object
        
        Private markupRateField As Object
        
        Private isExcludedFromNewContractsField As Object
        
        Private afterHoursWorkTypeField As Object
        
        ''' <summary>
        ''' For export to accounting, a ledger code keeps its exact text, including leading zeros,
        ''' only if it is held as a String. A numeric box would drop them.
        ''' </summary>
        Public Property GeneralLedgerCode() As Object
            Get
                Return Me.generalLedgerCodeField
            End Get
            Set
                Me.generalLedgerCodeField = value
            End Set
        End Property
        
        Public Property Department() As Object
            Get
                Return Me.departmentField
            End Get
            Set
                Me.departmentField = value
            End Set
        End Property
        
        Public Property Name() As Object
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Type, UseType and AllocationCodeType are three independent slots. None is checked
        ''' against another, so any combination is stored and sent.
        ''' </summary>
        Public Property Type() As Object
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        Public Property UseType() As Object
            Get
                Return Me.useTypeField
            End Get
            Set
                Me.useTypeField = value
            End Set
        End Property
        
        Public Property Description() As Object
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' In a file with Option Strict Off, If code.Active Then converts the boxed value
        ''' late-bound. A Boolean True passes, the String "false" converts to False, and Nothing
        ''' also counts as False.
        ''' </summary>
        Public Property Active() As Object
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Decimal assigned here goes out as xsd:decimal and keeps 19.99 exact. A Double 19.99
        ''' goes out as xsd:double and holds only the nearest binary value, which shows up once many
        ''' such amounts are summed.
        ''' </summary>
        Public Property UnitCost() As Object
            Get
                Return Me.unitCostField
            End Get
            Set
                Me.unitCostField = value
            End Set
        End Property
        
        ''' <summary>
        ''' UnitPrice is stored on its own. Changing UnitCost or MarkupRate never updates it, and no
        ''' setter here reads another property.
        ''' </summary>
        Public Property UnitPrice() As Object
            Get
                Return Me.unitPriceField
            End Get
            Set
                Me.unitPriceField = value
            End Set
        End Property
        
        Public Property AllocationCodeType() As Object
            Get
                Return Me.allocationCodeTypeField
            End Get
            Set
                Me.allocationCodeTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as given, whether Boolean, String or anything else. Conversion with CBool happens
        ''' only where a caller does it.
        ''' </summary>
        Public Property Taxable() As Object
            Get
                Return Me.taxableField
            End Get
            Set
                Me.taxableField = value
            End Set
        End Property
        
        Public Property ExternalNumber() As Object
            Get
                Return Me.externalNumberField
            End Get
            Set
                Me.externalNumberField = value
            End Set
        End Property
        
        Public Property TaxCategoryID() As Object
            Get
                Return Me.taxCategoryIDField
            End Get
            Set
                Me.taxCategoryIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' MarkupRate is not applied to anything in this class. Any price a caller works out from
        ''' cost and rate is the caller's own calculation.
        ''' </summary>
        Public Property MarkupRate() As Object
            Get
                Return Me.markupRateField
            End Get
            Set
                Me.markupRateField = value
            End Set
        End Property
        
        Public Property IsExcludedFromNewContracts() As Object
            Get
                Return Me.isExcludedFromNewContractsField
            End Get
            Set
                Me.isExcludedFromNewContractsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This is the last AllocationCode property and is serialized last.
        ''' </summary>
        Public Property AfterHoursWorkType() As Object
            Get
                Return Me.afterHoursWorkTypeField
            End Get
            Set
                Me.afterHoursWorkTypeField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class Invoice
        Inherits DraraVik.atws16.Entity
        
        ''' <summary>
        ''' Invoice holds one invoice for reading from the service and handing to accounting. It
        ''' shares the pattern above, and an AccountID here is a separate field from
        ''' Ticket.AccountID, with nothing linking the two.
        ''' </summary>
        Private accountIDField As Object
        
        Private creatorResourceIDField As Object
        
        Private invoiceDateTimeField As Object
        
        Private createDateTimeField As Object
        
        Private invoiceNumberField As Object
        
        Private commentsField As Object
        
        Private invoiceTotalField As Object
        
        Private totalTaxValueField As Object
        
        Private fromDateField As Object
        
        Private toDateField As Object
        
        Private orderNumberField As Object
        
        Private paymentTermField As Object
        
        Private webServiceDateField As Object
        
        Private isVoidedField As Object
        
        Private voidedDateField As Object
        
        Private voidedByResourceIDField As Object
        
        Private paidDateField As Object
        
        Private taxGroupField As Object
        
        Private taxRegionNameField As Object
        
        Private dueDateField As Object
        
        Private batchIDField As Object
        
        Private invoiceEditorTemplateIDField As Object
        
        Public Property AccountID() As Object
            Get
                Return Me.accountIDField
            End Get
            Set
                Me.accountIDField = value
            End Set
        End Property
        
        Public Property CreatorResourceID() As Object
            Get
                Return Me.creatorResourceIDField
            End Get
            Set
                Me.creatorResourceIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The invoice date and the creation date are separate DateTime slots, and neither is
        ''' filled in from the other.
        ''' </summary>
        Public Property InvoiceDateTime() As Object
            Get
                Return Me.invoiceDateTimeField
            End Get
            Set
                Me.invoiceDateTimeField = value
            End Set
        End Property
        
        Public Property CreateDateTime() As Object
            Get
                Return Me.createDateTimeField
            End Get
            Set
                Me.createDateTimeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The invoice number is kept exactly as received. To match it against records elsewhere,
        ''' convert both sides the same way, because a String "1001" and an Integer 1001 are
        ''' different boxed types.
        ''' </summary>
        Public Property InvoiceNumber() As Object
            Get
                Return Me.invoiceNumberField
            End Get
            Set
                Me.invoiceNumberField = value
            End Set
        End Property
        
        Public Property Comments() As Object
            Get
                Return Me.commentsField
            End Get
            Set
                Me.commentsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The total and the tax are held separately, and nothing checks that one is consistent
        ''' with the other. With a total of 120 and tax of 20, any net figure of 100 has to be
        ''' computed by the caller.
        ''' </summary>
        Public Property InvoiceTotal() As Object
            Get
                Return Me.invoiceTotalField
            End Get
            Set
                Me.invoiceTotalField = value
            End Set
        End Property
        
        ''' <summary>
        ''' If the reply types this as xsd:decimal, it arrives as a boxed Decimal. CDbl would then
        ''' lose exactness, so CDec keeps it unchanged.
        ''' </summary>
        Public Property TotalTaxValue() As Object
            Get
                Return Me.totalTaxValueField
            End Get
            Set
                Me.totalTaxValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' FromDate and ToDate are not checked against each other. A FromDate later than ToDate is
        ''' stored and sent as given.
        ''' </summary>
        Public Property FromDate() As Object
            Get
                Return Me.fromDateField
            End Get
            Set
                Me.fromDateField = value
            End Set
        End Property
        
        Public Property ToDate() As Object
            Get
                Return Me.toDateField
            End Get
            Set
                Me.toDateField = value
            End Set
        End Property
        
        Public Property OrderNumber() As Object
            Get
                Return Me.orderNumberField
            End Get
            Set
                Me.orderNumberField = value
            End Set
        End Property
        
        ''' <summary>
        ''' PaymentTerm is an untyped value, so callers must convert it themselves. An unset one is
        ''' Nothing and is left out of any request.
        ''' </summary>
        Public Property PaymentTerm() As Object
            Get
                Return Me.paymentTermField
            End Get
            Set
                Me.paymentTermField = value
            End Set
        End Property
        
        Public Property WebServiceDate() As Object
            Get
                Return Me.webServiceDateField
            End Get
            Set
                Me.webServiceDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' IsVoided reads as False through CBool when unset, the same as a genuine False. Test for
        ''' Nothing if the difference matters.
        ''' </summary>
        Public Property IsVoided() As Object
            Get
                Return Me.isVoidedField
            End Get
            Set
                Me.isVoidedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' VoidedDate is not tied to IsVoided. Setting one leaves the other untouched, so a voided
        ''' flag without a date, or a date without the flag, is stored as given.
        ''' </summary>
        Public Property VoidedDate() As Object
            Get
                Return Me.voidedDateField
            End Get
            Set
                Me.voidedDateField = value
            End Set
        End Property
        
        Public Property VoidedByResourceID() As Object
            Get
                Return Me.voidedByResourceIDField
            End Get
            Set
                Me.voidedByResourceIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' PaidDate stays Nothing until it is set or returned by the service. CDate on it would
        ''' then give DateTime.MinValue, so check for Nothing first.
        ''' </summary>
        Public Property PaidDate() As Object
            Get
                Return Me.paidDateField
            End Get
            Set
                Me.paidDateField = value
            End Set
        End Property
        
        Public Property TaxGroup() As Object
            Get
                Return Me.taxGroupField
            End Get
            Set
                Me.taxGroupField = value
            End Set
        End Property
        
        Public Property TaxRegionName() As Object
            Get
                Return Me.taxRegionNameField
            End Get
            Set
                Me.taxRegionNameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DueDate is never worked out from InvoiceDateTime or PaymentTerm here. It holds only what
        ''' was set or received.
        ''' </summary>
        Public Property DueDate() As Object
            Get
                Return Me.dueDateField
            End Get
            Set
                Me.dueDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Invoices that share a BatchID are not grouped by this class. Any grouping is done by
        ''' code that reads the property.
        ''' </summary>
        Public Property BatchID() As Object
            Get
                Return Me.batchIDField
            End Get
            Set
                Me.batchIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This is the last Invoice property, and its element follows all the others when
        ''' serialized.
        ''' </summary>
        Public Property InvoiceEditorTemplateID() As Object
            Get
                Return Me.invoiceEditorTemplateIDField
            End Get
            Set
                Me.invoiceEditorTemplateIDField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class Role
        Inherits DraraVik.atws16.Entity
        
        ''' <summary>
        ''' Role is the fourth record type and uses the same pattern: every member is an Object
        ''' slot, nothing is validated, and anything left as Nothing is omitted from requests.
        ''' </summary>
        Private nameField As Object
        
        Private descriptionField As Object
        
        Private systemRoleField As Object
        
        Private hourlyFactorField As Object
        
        Private hourlyRateField As Object
        
        Private quoteItemDefaultTaxCategoryIdField As Object
        
        Private activeField As Object
        
        Private isExcludedFromNewContractsField As Object
        
        Private roleTypeField As Object
        
        ''' <summary>
        ''' Role and AllocationCode both have a Name property, but they belong to different classes
        ''' with their own fields, so setting one never affects the other.
        ''' </summary>
        Public Property Name() As Object
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property Description() As Object
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A flag stored as received. Treat it like Active: convert with CBool, and check for
        ''' Nothing when unset must differ from False.
        ''' </summary>
        Public Property SystemRole() As Object
            Get
                Return Me.systemRoleField
            End Get
            Set
                Me.systemRoleField = value
            End Set
        End Property
        
        ''' <summary>
        ''' HourlyFactor and HourlyRate are held separately, and neither setter reads the other. Any
        ''' figure combining the two is the caller's to compute.
        ''' </summary>
        Public Property HourlyFactor() As Object
            Get
                Return Me.hourlyFactorField
            End Get
            Set
                Me.hourlyFactorField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Decimal assigned here is sent as xsd:decimal and a Double as xsd:double, so choose the
        ''' type according to the exactness the amount needs.
        ''' </summary>
        Public Property HourlyRate() As Object
            Get
                Return Me.hourlyRateField
            End Get
            Set
                Me.hourlyRateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This is a bare reference value. Nothing here checks it against any tax category data.
        ''' </summary>
        Public Property QuoteItemDefaultTaxCategoryId() As Object
            Get
                Return Me.quoteItemDefaultTaxCategoryIdField
            End Get
            Set
                Me.quoteItemDefaultTaxCategoryIdField = value
            End Set
        End Property
        
        Public Property Active() As Object
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
        
        Public Property IsExcludedFromNewContracts() As Object
            Get
                Return Me.isExcludedFromNewContractsField
            End Get
            Set
                Me.isExcludedFromNewContractsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This is the last Role property and is written after every other Role element.
        ''' </summary>
        Public Property RoleType() As Object
            Get
                Return Me.roleTypeField
            End Get
            Set
                Me.roleTypeField = value
            End Set
        End Property
    End Class
    
End Namespace
