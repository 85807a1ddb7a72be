' Defines six data classes (expense reports, client portal users, billing items, staff resources,
' subscriptions and subscription periods) that XmlSerializer turns into and out of SOAP message
' bodies, in the namespace named on each class. Every property is a plain pass-through to a
' private Object field, so no member computes, checks or updates another. Whatever a caller or the
' deserializer stores is what is later read or written. Because the members are typed Object, the
' runtime type of each stored value decides the xsi:type written on the wire. Option Strict Off
' lets callers use late-bound arithmetic and comparisons on these values.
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
    Partial Public Class ExpenseReport
        Inherits Entity
        
        ''' <summary>
        ''' Every field starts as Nothing and stays so until set. XmlSerializer leaves a member
        ''' whose value is Nothing out of the message, so an ExpenseReport with only a few
        ''' properties set sends only those elements. The fields are private and reached only
        ''' through the matching property, so the property name, not the field name, becomes the XML
        ''' element name.
        ''' </summary>
        Private nameField As Object
        
        ''' <summary>
        ''' Status holds whatever value was assigned. With Option Strict Off, comparing an unset
        ''' Status with 0 by = treats Nothing as 0 and returns True. Test with IsNothing first when
        ''' an unset value must be told apart from zero.
        ''' </summary>
        Private statusField As Object
        
        ''' <summary>
        ''' Submit and SubmitDate are separate fields, and assigning one does not change the other,
        ''' so a caller that needs both in the message must set both.
        ''' </summary>
        Private submitField As Object
        
        ''' <summary>
        ''' A DateTime stored here is written as xsd:dateTime. XmlSerializer adds Z for a Utc value,
        ''' a local offset for a Local value and no zone for Unspecified, so the Kind of the
        ''' assigned value shapes what the service receives.
        ''' </summary>
        Private submitDateField As Object
        
        ''' <summary>
        ''' The wire type follows the runtime type. Assigning Integer 42 writes the element typed
        ''' xsd:int, while assigning the String "42" writes it typed xsd:string, so an ID taken from
        ''' text should be converted before it is stored when a number is meant.
        ''' </summary>
        Private submitterIDField As Object
        
        ''' <summary>
        ''' ApproverID is independent of SubmitterID, and nothing here requires the two to differ or
        ''' to be set together.
        ''' </summary>
        Private approverIDField As Object
        
        ''' <summary>
        ''' No rule ties WeekEnding to a particular weekday or even to a date type. Any value is
        ''' accepted and serialized as given.
        ''' </summary>
        Private weekEndingField As Object
        
        ''' <summary>
        ''' Amounts are best stored as Decimal. Under late binding, Double 0.1 plus Double 0.2 gives
        ''' 0.30000000000000004, while 0.1D plus 0.2D gives exactly 0.3. The runtime type chosen
        ''' here is also the type written on the wire.
        ''' </summary>
        Private expenseTotalField As Object
        
        ''' <summary>
        ''' Late-bound subtraction treats an unset operand as zero, so an ExpenseTotal of 250 minus
        ''' an unset CashAdvanceAmount returns 250 rather than raising an error. A missing value
        ''' therefore behaves like zero in calculations.
        ''' </summary>
        Private cashAdvanceAmountField As Object
        
        ''' <summary>
        ''' Nothing and an empty String differ on the wire. Nothing omits the element, while ""
        ''' writes an empty element typed xsd:string.
        ''' </summary>
        Private rejectionReasonField As Object
        
        ''' <summary>
        ''' AmountDue is not derived from ExpenseTotal or CashAdvanceAmount here. Whatever the
        ''' service returned or the caller assigned is kept as it is.
        ''' </summary>
        Private amountDueField As Object
        
        ''' <summary>
        ''' A value read back here may be a String or a number, depending on the xsi:type in the
        ''' response. Convert explicitly before comparing it with a typed value.
        ''' </summary>
        Private departmentNumberField As Object
        
        ''' <summary>
        ''' The reference value is kept exactly as given. A new assignment changes only this object
        ''' until it is serialized again.
        ''' </summary>
        Private quickBooksReferenceNumberField As Object
        
        ''' <summary>
        ''' No ordering between ApprovedDate and SubmitDate is checked, so an approval date earlier
        ''' than the submit date is stored without complaint.
        ''' </summary>
        Private approvedDateField As Object
        
        ''' <summary>
        ''' Setting the currency ID does not convert or recompute the two reimbursement-currency
        ''' amounts below. Each of the three fields is set and read on its own.
        ''' </summary>
        Private reimbursementCurrencyIDField As Object
        
        Private reimbursementCurrencyCashAdvanceAmountField As Object
        
        ''' <summary>
        ''' When a response element carries no xsi:type, XmlSerializer fills an Object member with
        ''' an array of XmlNode instead of a number. CDec on this property then fails at runtime, so
        ''' check the runtime type first.
        ''' </summary>
        Private reimbursementCurrencyAmountDueField As Object
        
        ''' <summary>
        ''' BillingItem and Subscription also have a property with this name, but each class keeps
        ''' its own field, so copying between them must be done explicitly.
        ''' </summary>
        Private businessDivisionSubdivisionIDField As Object
        
        '''<remarks/>
        Public Property Name() As Object
            Get
                ' Get returns exactly what the last Set stored, with no default put in its place,
                ' so reading an unset property yields Nothing.
                Return Me.nameField
            End Get
            Set
                ' Set accepts a value of any type with no check, because value is Object. A type
                ' XmlSerializer was not told about raises InvalidOperationException when the
                ' message is written, not at assignment.
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Status() As Object
            Get
                ' The class carries DebuggerStepThrough, so stepping into this getter in the
                ' debugger steps over its body.
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Submit() As Object
            Get
                ' Because the class is marked Serializable, binary serialization stores these
                ' private fields directly and bypasses the properties. Renaming a field changes
                ' that stored form, while renaming a property changes the XML element name.
                Return Me.submitField
            End Get
            Set
                Me.submitField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SubmitDate() As Object
            Get
                ' XmlSerializer writes public properties in declaration order, so moving a
                ' property block changes the order of elements in the outgoing message.
                Return Me.submitDateField
            End Get
            Set
                Me.submitDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SubmitterID() As Object
            Get
                ' DesignerCategory("code") makes Visual Studio open the class in the code editor
                ' rather than a component designer.
                Return Me.submitterIDField
            End Get
            Set
                Me.submitterIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ApproverID() As Object
            Get
                ' The XmlType namespace on the class qualifies its type name in the message.
                ' XmlSerializer matches incoming xsi:type names against it, so changing the
                ' namespace changes which elements map to this class.
                Return Me.approverIDField
            End Get
            Set
                Me.approverIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property WeekEnding() As Object
            Get
                Return Me.weekEndingField
            End Get
            Set
                Me.weekEndingField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExpenseTotal() As Object
            Get
                Return Me.expenseTotalField
            End Get
            Set
                Me.expenseTotalField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CashAdvanceAmount() As Object
            Get
                Return Me.cashAdvanceAmountField
            End Get
            Set
                Me.cashAdvanceAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RejectionReason() As Object
            Get
                Return Me.rejectionReasonField
            End Get
            Set
                Me.rejectionReasonField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AmountDue() As Object
            Get
                Return Me.amountDueField
            End Get
            Set
                Me.amountDueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DepartmentNumber() As Object
            Get
                Return Me.departmentNumberField
            End Get
            Set
                Me.departmentNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property QuickBooksReferenceNumber() As Object
            Get
                Return Me.quickBooksReferenceNumberField
            End Get
            Set
                Me.quickBooksReferenceNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ApprovedDate() As Object
            Get
                Return Me.approvedDateField
            End Get
            Set
                Me.approvedDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReimbursementCurrencyID() As Object
            Get
                Return Me.reimbursementCurrencyIDField
            End Get
            Set
                Me.reimbursementCurrencyIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReimbursementCurrencyCashAdvanceAmount() As Object
            Get
                Return Me.reimbursementCurrencyCashAdvanceAmountField
            End Get
            Set
                Me.reimbursementCurrencyCashAdvanceAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReimbursementCurrencyAmountDue() As Object
            Get
                Return Me.reimbursementCurrencyAmountDueField
            End Get
            Set
                Me.reimbursementCurrencyAmountDueField = value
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class ClientPortalUser
        Inherits Entity
        
        ''' <summary>
        ''' ClientPortalUser follows the same pattern: eight Object fields, each starting as
        ''' Nothing, with no member depending on another.
        ''' </summary>
        Private securityLevelField As Object
        
        ''' <summary>
        ''' ContactID holds only a value. Nothing here checks that it names an existing record or
        ''' links this object to any other instance.
        ''' </summary>
        Private contactIDField As Object
        
        ''' <summary>
        ''' DateFormat, TimeFormat and NumberFormat are stored, not applied: no code here formats
        ''' any value with them.
        ''' </summary>
        Private dateFormatField As Object
        
        Private timeFormatField As Object
        
        Private numberFormatField As Object
        
        Private userNameField As Object
        
        ''' <summary>
        ''' The password value is stored and serialized exactly as assigned. Nothing in this class
        ''' transforms it, and reading the property returns the same value.
        ''' </summary>
        Private passwordField As Object
        
        ''' <summary>
        ''' A Boolean True is written as "true" typed xsd:boolean, while an Integer 1 is written
        ''' typed xsd:int. The service receives different types for the two, so the runtime type
        ''' assigned here matters.
        ''' </summary>
        Private clientPortalActiveField As Object
        
        '''<remarks/>
        Public Property SecurityLevel() As Object
            Get
                Return Me.securityLevelField
            End Get
            Set
                Me.securityLevelField = value
            End Set
        End Property
        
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
        Public Property DateFormat() As Object
            Get
                Return Me.dateFormatField
            End Get
            Set
                Me.dateFormatField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TimeFormat() As Object
            Get
                Return Me.timeFormatField
            End Get
            Set
                Me.timeFormatField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NumberFormat() As Object
            Get
                Return Me.numberFormatField
            End Get
            Set
                Me.numberFormatField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserName() As Object
            Get
                Return Me.userNameField
            End Get
            Set
                ' This UserName and Resource.UserName are unrelated fields in different classes.
                ' Setting one does not set the other.
                Me.userNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Password() As Object
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ClientPortalActive() As Object
            Get
                Return Me.clientPortalActiveField
            End Get
            Set
                ' Late-bound Boolean conversion turns any non-zero number into True and 0 into
                ' False. The strings "True" and "False" convert, but any other string throws
                ' InvalidCastException where it is used.
                Me.clientPortalActiveField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class BillingItem
        Inherits Entity
        
        ''' <summary>
        ''' BillingItem has the widest set of fields here. Each one is an independent Object slot,
        ''' so totals, tax and internal-currency amounts are only as consistent as the values
        ''' assigned or received.
        ''' </summary>
        Private accountManagerWhenApprovedIDField As Object
        
        ''' <summary>
        ''' Type and SubType are separate fields, and no value of one restricts the other here.
        ''' </summary>
        Private typeField As Object
        
        Private subTypeField As Object
        
        Private itemNameField As Object
        
        Private descriptionField As Object
        
        ''' <summary>
        ''' If Quantity holds the String "3" and Rate the Integer 4, late-bound + yields the Double
        ''' 7 rather than "34", while &amp; yields "34". Late-bound * on Integer 2 and Decimal 150.5
        ''' yields Decimal 301.0. Convert values explicitly when the result type matters.
        ''' </summary>
        Private quantityField As Object
        
        Private rateField As Object
        
        ''' <summary>
        ''' TotalAmount is not computed from Quantity and Rate here. It carries whatever the service
        ''' sent or the caller set, so a local change to Quantity leaves it unchanged.
        ''' </summary>
        Private totalAmountField As Object
        
        Private ourCostField As Object
        
        ''' <summary>
        ''' ItemDate, WebServiceDate and PostedDate are distinct fields, and nothing copies one into
        ''' another.
        ''' </summary>
        Private itemDateField As Object
        
        ''' <summary>
        ''' IsNothing(InvoiceID) separates an item whose element was absent in the response from one
        ''' whose value was zero. To a late-bound numeric test, both look alike.
        ''' </summary>
        Private invoiceIDField As Object
        
        Private itemApproverIDField As Object
        
        Private accountIDField As Object
        
        Private ticketIDField As Object
        
        Private taskIDField As Object
        
        Private projectIDField As Object
        
        Private allocationCodeIDField As Object
        
        Private roleIDField As Object
        
        Private timeEntryIDField As Object
        
        Private contractIDField As Object
        
        Private webServiceDateField As Object
        
        Private nonBillableField As Object
        
        Private taxDollarsField As Object
        
        ''' <summary>
        ''' PurchaseOrderNumber also exists on Subscription and SubscriptionPeriod as separate
        ''' fields. A value set on one object is not carried to the others.
        ''' </summary>
        Private purchaseOrderNumberField As Object
        
        ''' <summary>
        ''' ExtendedPrice and TaxDollars are stored independently, and no sum of them is kept here.
        ''' </summary>
        Private extendedPriceField As Object
        
        ''' <summary>
        ''' These cost and item IDs may be set in any combination at once. The class does not check
        ''' that only one of them is filled.
        ''' </summary>
        Private expenseItemIDField As Object
        
        Private contractCostIDField As Object
        
        Private projectCostIDField As Object
        
        Private ticketCostIDField As Object
        
        Private lineItemIDField As Object
        
        Private milestoneIDField As Object
        
        Private serviceIDField As Object
        
        Private serviceBundleIDField As Object
        
        Private vendorIDField As Object
        
        ''' <summary>
        ''' Description text is serialized as given. XmlSerializer escapes characters that are
        ''' special in XML, such as &lt; and &amp;, but characters XML 1.0 does not allow, such as
        ''' most control characters, make the writer throw.
        ''' </summary>
        Private lineItemFullDescriptionField As Object
        
        Private lineItemGroupDescriptionField As Object
        
        Private installedProductIDField As Object
        
        ''' <summary>
        ''' The internal-currency amounts sit beside their counterparts and are not derived from
        ''' them. Setting Rate leaves InternalCurrencyRate as it was, and the reverse holds as well.
        ''' </summary>
        Private internalCurrencyExtendedPriceField As Object
        
        Private internalCurrencyRateField As Object
        
        Private internalCurrencyTaxDollarsField As Object
        
        Private internalCurrencyTotalAmountField As Object
        
        Private businessDivisionSubdivisionIDField As Object
        
        ''' <summary>
        ''' PostedOnTime and PostedDate are kept apart. Assigning one leaves the other untouched,
        ''' and either may be absent in a response.
        ''' </summary>
        Private postedOnTimeField As Object
        
        Private postedDateField As Object
        
        '''<remarks/>
        Public Property AccountManagerWhenApprovedID() As Object
            Get
                Return Me.accountManagerWhenApprovedIDField
            End Get
            Set
                Me.accountManagerWhenApprovedIDField = value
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
        Public Property SubType() As Object
            Get
                Return Me.subTypeField
            End Get
            Set
                Me.subTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ItemName() As Object
            Get
                Return Me.itemNameField
            End Get
            Set
                Me.itemNameField = value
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
        Public Property Quantity() As Object
            Get
                Return Me.quantityField
            End Get
            Set
                ' Replacing Quantity does not touch Rate, TotalAmount or ExtendedPrice, so a
                ' caller that changes one amount must set any dependent amounts itself.
                Me.quantityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Rate() As Object
            Get
                Return Me.rateField
            End Get
            Set
                Me.rateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TotalAmount() As Object
            Get
                Return Me.totalAmountField
            End Get
            Set
                Me.totalAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OurCost() As Object
            Get
                Return Me.ourCostField
            End Get
            Set
                Me.ourCostField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ItemDate() As Object
            Get
                Return Me.itemDateField
            End Get
            Set
                Me.itemDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InvoiceID() As Object
            Get
                Return Me.invoiceIDField
            End Get
            Set
                Me.invoiceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ItemApproverID() As Object
            Get
                Return Me.itemApproverIDField
            End Get
            Set
                Me.itemApproverIDField = value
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
        Public Property TicketID() As Object
            Get
                Return Me.ticketIDField
            End Get
            Set
                Me.ticketIDField = value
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
        Public Property ProjectID() As Object
            Get
                Return Me.projectIDField
            End Get
            Set
                Me.projectIDField = value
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
        Public Property RoleID() As Object
            Get
                Return Me.roleIDField
            End Get
            Set
                Me.roleIDField = value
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
        Public Property WebServiceDate() As Object
            Get
                Return Me.webServiceDateField
            End Get
            Set
                Me.webServiceDateField = value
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
        Public Property TaxDollars() As Object
            Get
                Return Me.taxDollarsField
            End Get
            Set
                Me.taxDollarsField = value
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
        Public Property ExtendedPrice() As Object
            Get
                Return Me.extendedPriceField
            End Get
            Set
                Me.extendedPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExpenseItemID() As Object
            Get
                Return Me.expenseItemIDField
            End Get
            Set
                Me.expenseItemIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContractCostID() As Object
            Get
                Return Me.contractCostIDField
            End Get
            Set
                Me.contractCostIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProjectCostID() As Object
            Get
                Return Me.projectCostIDField
            End Get
            Set
                Me.projectCostIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TicketCostID() As Object
            Get
                Return Me.ticketCostIDField
            End Get
            Set
                Me.ticketCostIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LineItemID() As Object
            Get
                Return Me.lineItemIDField
            End Get
            Set
                Me.lineItemIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MilestoneID() As Object
            Get
                Return Me.milestoneIDField
            End Get
            Set
                Me.milestoneIDField = value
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
        Public Property ServiceBundleID() As Object
            Get
                Return Me.serviceBundleIDField
            End Get
            Set
                Me.serviceBundleIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VendorID() As Object
            Get
                Return Me.vendorIDField
            End Get
            Set
                Me.vendorIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LineItemFullDescription() As Object
            Get
                Return Me.lineItemFullDescriptionField
            End Get
            Set
                Me.lineItemFullDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LineItemGroupDescription() As Object
            Get
                Return Me.lineItemGroupDescriptionField
            End Get
            Set
                Me.lineItemGroupDescriptionField = value
            End Set
        End Property
        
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
        Public Property InternalCurrencyExtendedPrice() As Object
            Get
                Return Me.internalCurrencyExtendedPriceField
            End Get
            Set
                Me.internalCurrencyExtendedPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalCurrencyRate() As Object
            Get
                Return Me.internalCurrencyRateField
            End Get
            Set
                Me.internalCurrencyRateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalCurrencyTaxDollars() As Object
            Get
                Return Me.internalCurrencyTaxDollarsField
            End Get
            Set
                Me.internalCurrencyTaxDollarsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalCurrencyTotalAmount() As Object
            Get
                Return Me.internalCurrencyTotalAmountField
            End Get
            Set
                Me.internalCurrencyTotalAmountField = value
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
        Public Property PostedOnTime() As Object
            Get
                Return Me.postedOnTimeField
            End Get
            Set
                Me.postedOnTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PostedDate() As Object
            Get
                Return Me.postedDateField
            End Get
            Set
                Me.postedDateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class Resource
        Inherits Entity
        
        ''' <summary>
        ''' Resource follows the same pass-through pattern for contact, login, locale and payroll
        ''' fields. As elsewhere, every field begins as Nothing and is left out of the message until
        ''' set.
        ''' </summary>
        Private activeField As Object
        
        Private emailField As Object
        
        Private email2Field As Object
        
        Private email3Field As Object
        
        ''' <summary>
        ''' Email, Email2 and Email3 each sit beside an EmailTypeCode field. Nothing keeps a type
        ''' code in step with its address, so clearing an address leaves its code in place.
        ''' </summary>
        Private emailTypeCodeField As Object
        
        Private emailTypeCode2Field As Object
        
        Private emailTypeCode3Field As Object
        
        ''' <summary>
        ''' Late-bound &amp; treats Nothing as an empty string, so FirstName &amp; " " &amp;
        ''' LastName with LastName unset gives the first name and a trailing space rather than an
        ''' error.
        ''' </summary>
        Private firstNameField As Object
        
        Private genderField As Object
        
        Private greetingField As Object
        
        Private homePhoneField As Object
        
        Private initialsField As Object
        
        Private lastNameField As Object
        
        Private locationIDField As Object
        
        Private middleNameField As Object
        
        Private mobilePhoneField As Object
        
        Private officeExtensionField As Object
        
        Private officePhoneField As Object
        
        Private resourceTypeField As Object
        
        Private suffixField As Object
        
        Private titleField As Object
        
        ''' <summary>
        ''' TravelAvailabilityPct has no range check: 150 or -5 is stored and sent as given, so any
        ''' limit must be enforced by the caller.
        ''' </summary>
        Private travelAvailabilityPctField As Object
        
        Private userNameField As Object
        
        Private userTypeField As Object
        
        Private defaultServiceDeskRoleIDField As Object
        
        Private dateFormatField As Object
        
        Private timeFormatField As Object
        
        ''' <summary>
        ''' Resource.Password and ClientPortalUser.Password are members of different classes.
        ''' Nothing here shares or compares them.
        ''' </summary>
        Private passwordField As Object
        
        Private payrollTypeField As Object
        
        Private numberFormatField As Object
        
        Private accountingReferenceIDField As Object
        
        ''' <summary>
        ''' Under late binding, multiplying a Decimal InternalCost by a Double gives a Double, which
        ''' brings back binary rounding. Keep both operands Decimal for money.
        ''' </summary>
        Private internalCostField As Object
        
        ''' <summary>
        ''' A HireDate read from a response becomes a DateTime only when its element carries an
        ''' xsd:dateTime type. Otherwise it comes back as XmlNode content.
        ''' </summary>
        Private hireDateField As Object
        
        ''' <summary>
        ''' No scale is enforced on SurveyResourceRating. A fractional value stays fractional as
        ''' Decimal or Double, but CInt rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4.
        ''' </summary>
        Private surveyResourceRatingField As Object
        
        Private licenseTypeField As Object
        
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
        Public Property Email() As Object
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Email2() As Object
            Get
                Return Me.email2Field
            End Get
            Set
                Me.email2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Email3() As Object
            Get
                Return Me.email3Field
            End Get
            Set
                Me.email3Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EmailTypeCode() As Object
            Get
                Return Me.emailTypeCodeField
            End Get
            Set
                Me.emailTypeCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EmailTypeCode2() As Object
            Get
                Return Me.emailTypeCode2Field
            End Get
            Set
                Me.emailTypeCode2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EmailTypeCode3() As Object
            Get
                Return Me.emailTypeCode3Field
            End Get
            Set
                Me.emailTypeCode3Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FirstName() As Object
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Gender() As Object
            Get
                Return Me.genderField
            End Get
            Set
                Me.genderField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Greeting() As Object
            Get
                Return Me.greetingField
            End Get
            Set
                Me.greetingField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HomePhone() As Object
            Get
                Return Me.homePhoneField
            End Get
            Set
                Me.homePhoneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Initials() As Object
            Get
                Return Me.initialsField
            End Get
            Set
                Me.initialsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastName() As Object
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LocationID() As Object
            Get
                Return Me.locationIDField
            End Get
            Set
                Me.locationIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MiddleName() As Object
            Get
                Return Me.middleNameField
            End Get
            Set
                Me.middleNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MobilePhone() As Object
            Get
                Return Me.mobilePhoneField
            End Get
            Set
                Me.mobilePhoneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OfficeExtension() As Object
            Get
                Return Me.officeExtensionField
            End Get
            Set
                Me.officeExtensionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OfficePhone() As Object
            Get
                Return Me.officePhoneField
            End Get
            Set
                Me.officePhoneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ResourceType() As Object
            Get
                Return Me.resourceTypeField
            End Get
            Set
                Me.resourceTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Suffix() As Object
            Get
                Return Me.suffixField
            End Get
            Set
                Me.suffixField = value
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
        Public Property TravelAvailabilityPct() As Object
            Get
                Return Me.travelAvailabilityPctField
            End Get
            Set
                Me.travelAvailabilityPctField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserName() As Object
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserType() As Object
            Get
                Return Me.userTypeField
            End Get
            Set
                Me.userTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DefaultServiceDeskRoleID() As Object
            Get
                Return Me.defaultServiceDeskRoleIDField
            End Get
            Set
                Me.defaultServiceDeskRoleIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DateFormat() As Object
            Get
                Return Me.dateFormatField
            End Get
            Set
                Me.dateFormatField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TimeFormat() As Object
            Get
                Return Me.timeFormatField
            End Get
            Set
                Me.timeFormatField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Password() As Object
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PayrollType() As Object
            Get
                Return Me.payrollTypeField
            End Get
            Set
                Me.payrollTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NumberFormat() As Object
            Get
                Return Me.numberFormatField
            End Get
            Set
                Me.numberFormatField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AccountingReferenceID() As Object
            Get
                Return Me.accountingReferenceIDField
            End Get
            Set
                Me.accountingReferenceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalCost() As Object
            Get
                Return Me.internalCostField
            End Get
            Set
                Me.internalCostField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HireDate() As Object
            Get
                Return Me.hireDateField
            End Get
            Set
                Me.hireDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SurveyResourceRating() As Object
            Get
                Return Me.surveyResourceRatingField
            End Get
            Set
                Me.surveyResourceRatingField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LicenseType() As Object
            Get
                ' LicenseType returns whatever type was stored. Late-bound = between the String
                ' "1" and the Integer 1 converts the string to a number and returns True, so a
                ' mixed-type comparison can match.
                Return Me.licenseTypeField
            End Get
            Set
                Me.licenseTypeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class SubscriptionPeriod
        Inherits Entity
        
        ''' <summary>
        ''' SubscriptionPeriod holds one period's date, price, cost and posting data. SubscriptionID
        ''' holds only a value, and no Subscription instance is followed or checked through it.
        ''' </summary>
        Private subscriptionIDField As Object
        
        Private periodDateField As Object
        
        ''' <summary>
        ''' This PeriodPrice and Subscription.PeriodPrice are separate fields. Changing a
        ''' subscription's price does not update period objects already loaded.
        ''' </summary>
        Private periodPriceField As Object
        
        Private periodCostField As Object
        
        ''' <summary>
        ''' An unset PostedDate is omitted when the period is serialized, which is not the same as
        ''' sending a date value.
        ''' </summary>
        Private postedDateField As Object
        
        Private purchaseOrderNumberField As Object
        
        '''<remarks/>
        Public Property SubscriptionID() As Object
            Get
                Return Me.subscriptionIDField
            End Get
            Set
                Me.subscriptionIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PeriodDate() As Object
            Get
                Return Me.periodDateField
            End Get
            Set
                ' PeriodDate accepts a String as readily as a DateTime. A String is sent typed
                ' xsd:string, so text entered as a date should be parsed to DateTime before it is
                ' stored.
                Me.periodDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PeriodPrice() As Object
            Get
                Return Me.periodPriceField
            End Get
            Set
                Me.periodPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PeriodCost() As Object
            Get
                Return Me.periodCostField
            End Get
            Set
                Me.periodCostField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PostedDate() As Object
            Get
                Return Me.postedDateField
            End Get
            Set
                ' Setting PostedDate back to Nothing after it held a value removes the element
                ' from the next serialized message.
                Me.postedDateField = value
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class Subscription
        Inherits Entity
        
        ''' <summary>
        ''' Subscription keeps price and cost at both period and total level, and none is calculated
        ''' from another. With PeriodPrice set to 100 and TotalPrice left unset, TotalPrice stays
        ''' Nothing and is not sent.
        ''' </summary>
        Private subscriptionNameField As Object
        
        Private descriptionField As Object
        
        Private periodTypeField As Object
        
        ''' <summary>
        ''' EffectiveDate and ExpirationDate are not checked against each other. An expiration
        ''' earlier than the effective date is stored and sent unchanged.
        ''' </summary>
        Private effectiveDateField As Object
        
        Private expirationDateField As Object
        
        Private periodPriceField As Object
        
        Private totalPriceField As Object
        
        Private materialCodeIDField As Object
        
        Private purchaseOrderNumberField As Object
        
        Private periodCostField As Object
        
        Private totalCostField As Object
        
        Private statusField As Object
        
        Private installedProductIDField As Object
        
        Private vendorIDField As Object
        
        Private businessDivisionSubdivisionIDField As Object
        
        ''' <summary>
        ''' ImpersonatorCreatorResourceID is stored like any other ID. Nothing here fills it in
        ''' automatically.
        ''' </summary>
        Private impersonatorCreatorResourceIDField As Object
        
        '''<remarks/>
        Public Property SubscriptionName() As Object
            Get
                Return Me.subscriptionNameField
            End Get
            Set
                Me.subscriptionNameField = value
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
        Public Property PeriodType() As Object
            Get
                ' PeriodType is kept as given. No period length is derived from it here, and no
                ' SubscriptionPeriod objects are created from it.
                Return Me.periodTypeField
            End Get
            Set
                Me.periodTypeField = value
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
                Return Me.expirationDateField
            End Get
            Set
                Me.expirationDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PeriodPrice() As Object
            Get
                Return Me.periodPriceField
            End Get
            Set
                Me.periodPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TotalPrice() As Object
            Get
                Return Me.totalPriceField
            End Get
            Set
                ' Assigning TotalPrice does not adjust PeriodPrice or the cost fields. Each
                ' assignment is stored by itself.
                Me.totalPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MaterialCodeID() As Object
            Get
                Return Me.materialCodeIDField
            End Get
            Set
                Me.materialCodeIDField = value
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
        Public Property PeriodCost() As Object
            Get
                Return Me.periodCostField
            End Get
            Set
                Me.periodCostField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TotalCost() As Object
            Get
                Return Me.totalCostField
            End Get
            Set
                Me.totalCostField = value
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
        Public Property InstalledProductID() As Object
            Get
                Return Me.installedProductIDField
            End Get
            Set
                Me.installedProductIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VendorID() As Object
            Get
                Return Me.vendorIDField
            End Get
            Set
                Me.vendorIDField = value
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
        Public Property ImpersonatorCreatorResourceID() As Object
            Get
                ' Reading before any assignment or deserialization returns Nothing.
                Return Me.impersonatorCreatorResourceIDField
            End Get
            Set
                ' As in every setter in this file, the assignment replaces the previous value
                ' outright and raises no change notification, so anything showing the old value
                ' must be refreshed by the caller.
                Me.impersonatorCreatorResourceIDField = value
            End Set
        End Property
    End Class
    
End Namespace
