' Record classes of the ATWS v1.6 web service that the proxy (ATWS.vb) and the data classes beside
' it use but no file here held: the Entity base of every record, with its id and user-defined
' fields, the query and update answer ATWSResponse with its errors, the field descriptions of
' GetFieldInfo and getUDFInfo, the integration header, and the zone and integration-code answers.
' They only carry values between XmlSerializer and the callers.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace atws16

    ''' <summary>
    ''' XmlSerializer can write or read a subclass where Entity is the declared type, as in
    ''' ATWSResponse.EntityResults, only if it knows that subclass. Each listed class is written
    ''' with an xsi:type attribute naming it, and on reading, that attribute picks the class to
    ''' create. A new entity class must be added here, or passed to the serializer as an extra type,
    ''' or serializing it throws InvalidOperationException. The order of the list does not matter.
    ''' Because Entity is MustInherit, an entity element read without xsi:type cannot be created,
    ''' and the read fails.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(Account)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AccountAlert)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AccountLocation)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AccountNote)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AccountPhysicalLocation)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AccountTeam)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AccountToDo)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AccountWebhook)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AccountWebhookExcludedResource)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AccountWebhookField)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AccountWebhookUdfField)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ActionType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AdditionalInvoiceFieldValue)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Appointment)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AttachmentInfo)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BillingItem)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessDivision)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessDivisionSubdivision)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessDivisionSubdivisionResource)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessLocation)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessSubdivision)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ChangeOrderCost)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ChangeRequestLink)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ChecklistLibrary)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ChecklistLibraryChecklistItem)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ClassificationIcon)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ClientPortalUser)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ComanagedAssociation)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Contact)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContactBillingProductAssociation)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContactGroup)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContactGroupContact)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContactWebhook)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContactWebhookExcludedResource)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContactWebhookField)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContactWebhookUdfField)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Contract)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractBillingRule)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractBlock)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractExclusionAllocationCode)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractExclusionRole)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractExclusionSet)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractExclusionSetExcludedRole)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractExclusionSetExcludedWorkType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractFactor)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractMilestone)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractNote)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractRate)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractRetainer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractRoleCost)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractService)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractServiceAdjustment)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractServiceBundle)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractServiceBundleAdjustment)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractServiceBundleUnit)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractServiceUnit)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractTicketPurchase)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Country)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Currency)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DeletedTaskActivityLog)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DeletedTicketActivityLog)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DeletedTicketLog)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Department)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ExpenseReport)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Holiday)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(HolidaySet)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(InstalledProduct)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(InstalledProductBillingProductAssociation)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(InstalledProductCategory)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(InstalledProductCategoryUdfAssociation)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(InstalledProductNote)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(InstalledProductType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(InstalledProductTypeUdfAssociation)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(InstalledProductWebhook)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(InstalledProductWebhookExcludedResource)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(InstalledProductWebhookField)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(InstalledProductWebhookUdfField)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(InternalLocation)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(InventoryItem)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(InventoryItemSerialNumber)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(InventoryLocation)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(InventoryTransfer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(InvoiceTemplate)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NotificationHistory)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Opportunity)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PaymentTerm)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Phase)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PriceListMaterialCode)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PriceListProduct)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PriceListProductTier)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PriceListRole)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PriceListService)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PriceListServiceBundle)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PriceListWorkTypeModifier)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Product)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductNote)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductTier)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductVendor)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Project)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PurchaseApproval)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PurchaseOrder)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PurchaseOrderItem)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PurchaseOrderReceive)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Quote)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(QuoteItem)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(QuoteLocation)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(QuoteTemplate)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Resource)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ResourceRole)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ResourceRoleDepartment)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ResourceRoleQueue)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ResourceServiceDeskRole)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ResourceSkill)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SalesOrder)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Service)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ServiceBundle)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ServiceBundleService)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ServiceCall)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ServiceCallTask)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ServiceCallTaskResource)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ServiceCallTicket)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ServiceCallTicketResource)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ServiceLevelAgreementResults)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ShippingType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Skill)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Subscription)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SubscriptionPeriod)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Survey)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SurveyResults)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Tag)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TagAlias)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TagGroup)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Task)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TaskPredecessor)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TaskSecondaryResource)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Tax)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TaxCategory)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TaxRegion)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TicketAdditionalContact)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TicketAdditionalInstalledProduct)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TicketCategory)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TicketCategoryFieldDefaults)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TicketChangeRequestApproval)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TicketChecklistItem)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TicketChecklistLibrary)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TicketCost)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Ticket)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AllocationCode)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Invoice)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Role)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TicketHistory)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TicketNote)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TicketRmaCredit)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TicketSecondaryResource)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TimeEntry)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UserDefinedFieldDefinition)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UserDefinedFieldListItem)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(WebhookEventErrorLog)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(WorkTypeModifier)),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public MustInherit Class Entity
        ''' <summary>
        ''' Mapped to an element named exactly id. XmlSerializer matches names case-sensitively and
        ''' skips unknown elements, so an element named Id would be ignored and leave 0.
        ''' </summary>
        Public Property id As Long
        ''' <summary>
        ''' Written as a UserDefinedFields element wrapping one UserDefinedField element per item.
        ''' When that element is absent on reading, the property stays Nothing, so check it before
        ''' looping.
        ''' </summary>
        Public Property UserDefinedFields As UserDefinedField()
    End Class

    ''' <summary>
    ''' A name and value pair, both held as text whatever the field's declared type, so converting
    ''' Value is left to the caller.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class UserDefinedField
        Public Property Name As String
        Public Property Value As String
    End Class

    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ATWSError
        ''' <summary>
        ''' Only Message is mapped, so any other child an error element carries is dropped when
        ''' read.
        ''' </summary>
        Public Property Message As String
    End Class

    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ATWSResponse
        ''' <summary>
        ''' Reads as 0 when the element is missing, so a missing code cannot be told from a sent 0.
        ''' </summary>
        Public Property ReturnCode As Integer
        ''' <summary>
        ''' Declared as Entity(), so each result element must carry xsi:type naming one of the
        ''' classes listed on Entity. The results come back typed as the base class and must be cast
        ''' to the entity class before their own properties can be reached.
        ''' </summary>
        Public Property EntityResults As Entity()
        ''' <summary>
        ''' Starts as an empty list, so code can add to it or loop over it without a Nothing check.
        ''' When an answer is read, XmlSerializer adds the error items it finds to this list.
        ''' </summary>
        Public Property Errors As New List(Of ATWSError)
    End Class

    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class PickListValue
        Public Property Value As String
        Public Property Label As String
        ''' <summary>
        ''' Both Booleans read as False when their elements are missing, so an absent IsActive reads
        ''' as inactive.
        ''' </summary>
        Public Property IsDefaultValue As Boolean
        Public Property IsActive As Boolean
    End Class

    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class Field
        Public Property Name As String
        Public Property Label As String
        ''' <summary>
        ''' The type name is kept as text, not an enum, so a type name this program does not know
        ''' still reads without error. Code that branches on it must compare the text itself.
        ''' </summary>
        Public Property Type As String
        Public Property Length As Integer
        Public Property Description As String
        Public Property IsRequired As Boolean
        Public Property IsReadOnly As Boolean
        Public Property IsQueryable As Boolean
        Public Property IsReference As Boolean
        Public Property ReferenceEntityType As String
        Public Property IsPickList As Boolean
        ''' <summary>
        ''' Stays Nothing when no values are sent, and it is read independently of the IsPickList
        ''' flag. So check it for Nothing even when IsPickList is True.
        ''' </summary>
        Public Property PicklistValues As PickListValue()
        Public Property DefaultValue As String
        Public Property PicklistParentValueField As String
    End Class

    ''' <summary>
    ''' Deriving from SoapHeader lets a web-service client proxy send an instance in the SOAP header
    ''' rather than the body. XmlRoot names that header element AutotaskIntegrations in the ATWS
    ''' namespace, and IsNullable False means no xsi:nil element is written for it.
    ''' </summary>
    <System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/", IsNullable:=False),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class AutotaskIntegrations
        Inherits System.Web.Services.Protocols.SoapHeader
        Public Property IntegrationCode As String
    End Class

    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ATWSZoneInfo
        ''' <summary>
        ''' Element names match property names with their case, so the element must be URL in
        ''' capitals and WebUrl in mixed case.
        ''' </summary>
        Public Property URL As String
        Public Property WebUrl As String
        ''' <summary>
        ''' Reads as 0 when absent, like CI below, so a missing code cannot be told from a sent 0.
        ''' </summary>
        Public Property ErrorCode As Integer
        Public Property CI As Integer
    End Class

    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ATWSIntegrationCodeCheckResponse
        Public Property ReturnCode As Integer
        ''' <summary>
        ''' This is an array, so unlike ATWSResponse.Errors it is Nothing, not empty, when the
        ''' answer lists no errors.
        ''' </summary>
        Public Property Errors As ATWSError()
    End Class

End Namespace
