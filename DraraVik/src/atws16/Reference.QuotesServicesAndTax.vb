' Declares eleven data classes, each inheriting Entity, that carry quote, quote template, service,
' service bundle, skill, resource skill, account location, shipping type, tax region, tax category
' and tax records for SOAP calls. Every class keeps one private Object field per property: the
' getter returns that field and the setter stores the incoming value unchanged, with no
' validation, conversion, events or state shared between instances. XmlSerializer turns the public
' properties into XML elements in the namespace named by each XmlType attribute. Because every
' property is typed Object, the runtime type a caller stores decides the xsi:type written on the
' wire. No call order is required: properties can be set or read in any order, any property never
' set stays Nothing, and Option Strict Off and Option Explicit On apply only to this file, not to
' the code that reads these values.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace atws16
    
    ''' <summary>
    ''' The attributes decide how the class is handled: Serializable lets formatter-based
    ''' serialization copy its private fields, DebuggerStepThrough makes the debugger step over its
    ''' accessors, DesignerCategory("code") makes Visual Studio open the file as code rather than in
    ''' a designer, and XmlType places the type in the service's XML namespace. If that namespace
    ''' changed, XmlSerializer would write and expect elements in a different namespace, and the
    ''' service's messages would no longer match this type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class QuoteTemplate
        Inherits Entity
        
        ''' <summary>
        ''' Like every field in this file, it starts as Nothing and keeps that value until the
        ''' setter or the deserializer fills it. A late-bound CBool(Nothing) yields False, so an
        ''' unset Active and one set to False read the same; test IsNothing first if the difference
        ''' matters.
        ''' </summary>
        Private activeField As Object
        
        Private calculateTaxSeparatelyField As Object
        
        Private createdByField As Object
        
        Private createDateField As Object
        
        ''' <summary>
        ''' When XmlSerializer reads an Object member whose element carries no xsi:type, it stores
        ''' an array of XmlNode rather than a string or number. This field can therefore hold
        ''' XmlNode() as well as the usual primitive types, and conversion code must allow for that.
        ''' </summary>
        Private dateFormatField As Object
        
        Private descriptionField As Object
        
        ''' <summary>
        ''' Display flags such as this one only hold values. Nothing in the class reads them or
        ''' formats anything, so their effect depends entirely on whoever consumes the record.
        ''' </summary>
        Private displayCurrencySymbolField As Object
        
        Private displayTaxCategorySuperscriptsField As Object
        
        ''' <summary>
        ''' No rule links this date to createDateField. The class accepts a last-activity date
        ''' earlier than the create date and stores and sends both exactly as set.
        ''' </summary>
        Private lastActivityDateField As Object
        
        Private lastActivityByField As Object
        
        Private nameField As Object
        
        Private numberFormatField As Object
        
        Private pageLayoutField As Object
        
        Private pageNumberFormatField As Object
        
        ''' <summary>
        ''' Quote declares a member with this same name, but the two classes own separate fields.
        ''' Changing a template's value never changes any quote's value, and the reverse holds too.
        ''' </summary>
        Private showEachTaxInGroupField As Object
        
        Private showGridHeaderField As Object
        
        Private showTaxCategoryField As Object
        
        Private showVerticalGridLinesField As Object
        
        ''' <summary>
        ''' The class keeps no list of allowed format values, so any object stored here reaches the
        ''' serializer unchanged, including values the service would reject. Any checking has to
        ''' happen before the setter is called.
        ''' </summary>
        Private currencyPositiveFormatField As Object
        
        Private currencyNegativeFormatField As Object
        
        '''<remarks/>
        Public Property Active() As Object
            Get
                ' Returns the stored object itself, with no copy or conversion. A boxed number,
                ' Boolean or DateTime cannot be changed in place through this reference, so
                ' changing the value means calling the setter again.
                Return Me.activeField
            End Get
            Set
                ' Accepts any value, including Nothing, without checks. The property declares no
                ' nullable element, so storing Nothing makes XmlSerializer leave the element out
                ' of the XML it writes; clearing a value this way sends no element at all rather
                ' than an empty one.
                Me.activeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CalculateTaxSeparately() As Object
            Get
                Return Me.calculateTaxSeparatelyField
            End Get
            Set
                Me.calculateTaxSeparatelyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreatedBy() As Object
            Get
                Return Me.createdByField
            End Get
            Set
                Me.createdByField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreateDate() As Object
            Get
                ' A DateTime stored here is written with xsi:type xsd:dateTime. The same date held
                ' as a String is written with xsi:type xsd:string, so the service receives text
                ' and a different declared type.
                Return Me.createDateField
            End Get
            Set
                Me.createDateField = value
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
        Public Property Description() As Object
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DisplayCurrencySymbol() As Object
            Get
                Return Me.displayCurrencySymbolField
            End Get
            Set
                Me.displayCurrencySymbolField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DisplayTaxCategorySuperscripts() As Object
            Get
                Return Me.displayTaxCategorySuperscriptsField
            End Get
            Set
                Me.displayTaxCategorySuperscriptsField = value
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
        Public Property LastActivityBy() As Object
            Get
                Return Me.lastActivityByField
            End Get
            Set
                Me.lastActivityByField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Name() As Object
            Get
                ' No XmlElement attribute renames this property, so the element name is taken from
                ' the property name exactly. Renaming the property changes the element it
                ' serializes to and deserializes from.
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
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
        Public Property PageLayout() As Object
            Get
                Return Me.pageLayoutField
            End Get
            Set
                Me.pageLayoutField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PageNumberFormat() As Object
            Get
                Return Me.pageNumberFormatField
            End Get
            Set
                Me.pageNumberFormatField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShowEachTaxInGroup() As Object
            Get
                Return Me.showEachTaxInGroupField
            End Get
            Set
                Me.showEachTaxInGroupField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShowGridHeader() As Object
            Get
                Return Me.showGridHeaderField
            End Get
            Set
                Me.showGridHeaderField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShowTaxCategory() As Object
            Get
                Return Me.showTaxCategoryField
            End Get
            Set
                Me.showTaxCategoryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShowVerticalGridLines() As Object
            Get
                Return Me.showVerticalGridLinesField
            End Get
            Set
                Me.showVerticalGridLinesField = value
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
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class Quote
        Inherits Entity
        
        ''' <summary>
        ''' Each Quote instance owns its own fields, and no member is derived from any other, so
        ''' setting one value never changes another. For example, AccountID = 29683645 stored as an
        ''' Integer is written with xsi:type xsd:int, while the String "29683645" is written with
        ''' xsi:type xsd:string: the digits match but the declared type differs.
        ''' </summary>
        Private accountIDField As Object
        
        ''' <summary>
        ''' Location IDs are stored as plain values. The class does not look them up or check them
        ''' against any AccountLocation instance, so an ID for a location that does not exist is
        ''' kept and sent as given.
        ''' </summary>
        Private billToLocationIDField As Object
        
        Private commentField As Object
        
        ''' <summary>
        ''' Contact and account IDs are independent fields, and the class does not check that the
        ''' contact belongs to the account.
        ''' </summary>
        Private contactIDField As Object
        
        Private createDateField As Object
        
        Private creatorResourceIDField As Object
        
        Private descriptionField As Object
        
        ''' <summary>
        ''' Effective and expiration dates are independent fields. The class accepts an expiration
        ''' date earlier than the effective date and compares nothing between them.
        ''' </summary>
        Private effectiveDateField As Object
        
        Private eQuoteActiveField As Object
        
        Private expirationDateField As Object
        
        Private externalQuoteNumberField As Object
        
        ''' <summary>
        ''' Stored as given. No grouping logic lives here, and groupByProductCategoryField is a
        ''' separate member that is not kept in step with this one.
        ''' </summary>
        Private groupByIDField As Object
        
        Private lastActivityDateField As Object
        
        Private lastModifiedByField As Object
        
        Private nameField As Object
        
        Private opportunityIDField As Object
        
        ''' <summary>
        ''' Payment term and payment type are two unrelated fields. Setting one leaves the other
        ''' untouched, and neither has an allowed-value check.
        ''' </summary>
        Private paymentTermField As Object
        
        Private paymentTypeField As Object
        
        ''' <summary>
        ''' This flag is held per instance and nothing here compares quotes, so marking one instance
        ''' primary changes no other instance's value. Read late-bound, Nothing converts to False,
        ''' just as with the QuoteTemplate flags.
        ''' </summary>
        Private primaryQuoteField As Object
        
        Private proposalProjectIDField As Object
        
        Private purchaseOrderNumberField As Object
        
        ''' <summary>
        ''' Holds only an ID. Setting it does not copy any tax or display settings from a
        ''' QuoteTemplate into this quote; members such as ShowTaxCategory must be set on the quote
        ''' separately.
        ''' </summary>
        Private quoteTemplateIDField As Object
        
        ''' <summary>
        ''' Despite the matching name, this holds a plain value, and nothing in the class relates it
        ''' to the ShippingType class declared below.
        ''' </summary>
        Private shippingTypeField As Object
        
        Private shipToLocationIDField As Object
        
        Private soldToLocationIDField As Object
        
        Private taxGroupField As Object
        
        ''' <summary>
        ''' Kept separate from externalQuoteNumberField. The class neither generates nor copies
        ''' either number, so both stay Nothing unless a caller or the deserializer fills them.
        ''' </summary>
        Private quoteNumberField As Object
        
        Private showEachTaxInGroupField As Object
        
        Private showTaxCategoryField As Object
        
        ''' <summary>
        ''' Quote and QuoteTemplate both carry this member under the same name, each with its own
        ''' storage. The quote's value is whatever was set or received for the quote, not the
        ''' template's value.
        ''' </summary>
        Private calculateTaxSeparatelyField As Object
        
        Private groupByProductCategoryField As Object
        
        Private extApprovalContactResponseField As Object
        
        ''' <summary>
        ''' Stored as whatever object is given, with no length limit or format check in this class.
        ''' A long string is kept and serialized in full.
        ''' </summary>
        Private extApprovalResponseSignatureField As Object
        
        Private extApprovalResponseDateField As Object
        
        ''' <summary>
        ''' Approval status, its changed date and its changed-by resource ID are three separate
        ''' fields. Setting ApprovalStatus does not stamp the other two, so a caller that changes
        ''' the status must set them itself if they should agree.
        ''' </summary>
        Private approvalStatusField As Object
        
        Private approvalStatusChangedDateField As Object
        
        Private approvalStatusChangedByResourceIDField As Object
        
        Private impersonatorCreatorResourceIDField As Object
        
        '''<remarks/>
        Public Property AccountID() As Object
            Get
                ' A late-bound CInt on this result gives 0 when the field is Nothing and throws
                ' InvalidCastException when it holds an XmlNode array. Callers that need to tell
                ' these cases apart should check the runtime type first.
                Return Me.accountIDField
            End Get
            Set
                Me.accountIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillToLocationID() As Object
            Get
                Return Me.billToLocationIDField
            End Get
            Set
                Me.billToLocationIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Comment() As Object
            Get
                Return Me.commentField
            End Get
            Set
                Me.commentField = value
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
        Public Property Description() As Object
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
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
        Public Property eQuoteActive() As Object
            Get
                ' The property name starts with a lower-case letter, and the element name is taken
                ' from it as written, so the XML element is eQuoteActive. XML matching is
                ' case-sensitive, so code reading the XML directly must use the same casing.
                Return Me.eQuoteActiveField
            End Get
            Set
                Me.eQuoteActiveField = value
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
        Public Property ExternalQuoteNumber() As Object
            Get
                Return Me.externalQuoteNumberField
            End Get
            Set
                Me.externalQuoteNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property GroupByID() As Object
            Get
                Return Me.groupByIDField
            End Get
            Set
                Me.groupByIDField = value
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
        Public Property LastModifiedBy() As Object
            Get
                Return Me.lastModifiedByField
            End Get
            Set
                Me.lastModifiedByField = value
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
        Public Property OpportunityID() As Object
            Get
                Return Me.opportunityIDField
            End Get
            Set
                Me.opportunityIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PaymentTerm() As Object
            Get
                Return Me.paymentTermField
            End Get
            Set
                Me.paymentTermField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PaymentType() As Object
            Get
                Return Me.paymentTypeField
            End Get
            Set
                Me.paymentTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PrimaryQuote() As Object
            Get
                Return Me.primaryQuoteField
            End Get
            Set
                Me.primaryQuoteField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProposalProjectID() As Object
            Get
                Return Me.proposalProjectIDField
            End Get
            Set
                Me.proposalProjectIDField = value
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
        Public Property QuoteTemplateID() As Object
            Get
                Return Me.quoteTemplateIDField
            End Get
            Set
                Me.quoteTemplateIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShippingType() As Object
            Get
                Return Me.shippingTypeField
            End Get
            Set
                Me.shippingTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShipToLocationID() As Object
            Get
                Return Me.shipToLocationIDField
            End Get
            Set
                Me.shipToLocationIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SoldToLocationID() As Object
            Get
                Return Me.soldToLocationIDField
            End Get
            Set
                Me.soldToLocationIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TaxGroup() As Object
            Get
                Return Me.taxGroupField
            End Get
            Set
                Me.taxGroupField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property QuoteNumber() As Object
            Get
                Return Me.quoteNumberField
            End Get
            Set
                Me.quoteNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShowEachTaxInGroup() As Object
            Get
                Return Me.showEachTaxInGroupField
            End Get
            Set
                Me.showEachTaxInGroupField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShowTaxCategory() As Object
            Get
                Return Me.showTaxCategoryField
            End Get
            Set
                Me.showTaxCategoryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CalculateTaxSeparately() As Object
            Get
                Return Me.calculateTaxSeparatelyField
            End Get
            Set
                Me.calculateTaxSeparatelyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property GroupByProductCategory() As Object
            Get
                Return Me.groupByProductCategoryField
            End Get
            Set
                Me.groupByProductCategoryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExtApprovalContactResponse() As Object
            Get
                Return Me.extApprovalContactResponseField
            End Get
            Set
                Me.extApprovalContactResponseField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExtApprovalResponseSignature() As Object
            Get
                Return Me.extApprovalResponseSignatureField
            End Get
            Set
                Me.extApprovalResponseSignatureField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExtApprovalResponseDate() As Object
            Get
                Return Me.extApprovalResponseDateField
            End Get
            Set
                Me.extApprovalResponseDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ApprovalStatus() As Object
            Get
                Return Me.approvalStatusField
            End Get
            Set
                Me.approvalStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ApprovalStatusChangedDate() As Object
            Get
                Return Me.approvalStatusChangedDateField
            End Get
            Set
                Me.approvalStatusChangedDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ApprovalStatusChangedByResourceID() As Object
            Get
                Return Me.approvalStatusChangedByResourceIDField
            End Get
            Set
                Me.approvalStatusChangedByResourceIDField = value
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class Skill
        Inherits Entity
        
        ''' <summary>
        ''' Skill declares no constructor of its own, and its fields are private to it. A new Skill
        ''' therefore starts with all four values Nothing until they are set.
        ''' </summary>
        Private activeField As Object
        
        ''' <summary>
        ''' Stored as given. The class holds no category list and does not check the value.
        ''' </summary>
        Private categoryIDField As Object
        
        Private descriptionField As Object
        
        Private nameField As Object
        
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
        Public Property CategoryID() As Object
            Get
                Return Me.categoryIDField
            End Get
            Set
                Me.categoryIDField = value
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ShippingType
        Inherits Entity
        
        ''' <summary>
        ''' The activity flag here is named IsActive, while QuoteTemplate, Skill, TaxRegion and
        ''' TaxCategory use Active. Element names follow property names, so code that maps between
        ''' these types must use each type's own name.
        ''' </summary>
        Private nameField As Object
        
        Private isActiveField As Object
        
        Private descriptionField As Object
        
        ''' <summary>
        ''' ServiceBundle and Service declare a member with the same name, but each class owns its
        ''' field, so the values on different instances are unrelated.
        ''' </summary>
        Private allocationCodeIDField As Object
        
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
        Public Property IsActive() As Object
            Get
                Return Me.isActiveField
            End Get
            Set
                Me.isActiveField = value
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
        Public Property AllocationCodeID() As Object
            Get
                Return Me.allocationCodeIDField
            End Get
            Set
                Me.allocationCodeIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ServiceBundle
        Inherits Entity
        
        ''' <summary>
        ''' ServiceBundle carries pricing values next to descriptive ones, yet no member here
        ''' computes anything. Prices, costs and discounts are only stored and returned.
        ''' </summary>
        Private allocationCodeIDField As Object
        
        Private createDateField As Object
        
        Private creatorResourceIDField As Object
        
        Private descriptionField As Object
        
        Private invoiceDescriptionField As Object
        
        Private isActiveField As Object
        
        Private lastModifiedDateField As Object
        
        Private nameField As Object
        
        ''' <summary>
        ''' Kept independent of unitDiscountField and unitPriceField: setting a percentage does not
        ''' alter the unit discount or the price. The class applies no bounds either, so 150 or -5
        ''' is stored and sent as given.
        ''' </summary>
        Private percentageDiscountField As Object
        
        Private periodTypeField As Object
        
        Private serviceLevelAgreementIDField As Object
        
        Private unitCostField As Object
        
        Private unitDiscountField As Object
        
        ''' <summary>
        ''' The numeric type decides the wire type. UnitPrice = 150D (Decimal) is written with
        ''' xsi:type xsd:decimal, while 150.0 as a Double is written as xsd:double; a Double can
        ''' carry binary rounding for amounts such as 0.1, while a Decimal cannot.
        ''' </summary>
        Private unitPriceField As Object
        
        Private updateResourceIDField As Object
        
        ''' <summary>
        ''' Handled like every other member: stored and returned unchanged, and serialized under its
        ''' own name as written, underscores included.
        ''' </summary>
        Private old_selected_service_sumField As Object
        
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
        Public Property Description() As Object
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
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
        Public Property IsActive() As Object
            Get
                Return Me.isActiveField
            End Get
            Set
                Me.isActiveField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastModifiedDate() As Object
            Get
                Return Me.lastModifiedDateField
            End Get
            Set
                Me.lastModifiedDateField = value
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
        Public Property PercentageDiscount() As Object
            Get
                Return Me.percentageDiscountField
            End Get
            Set
                Me.percentageDiscountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PeriodType() As Object
            Get
                Return Me.periodTypeField
            End Get
            Set
                Me.periodTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ServiceLevelAgreementID() As Object
            Get
                Return Me.serviceLevelAgreementIDField
            End Get
            Set
                Me.serviceLevelAgreementIDField = value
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
        Public Property UnitDiscount() As Object
            Get
                Return Me.unitDiscountField
            End Get
            Set
                Me.unitDiscountField = value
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
        
        '''<remarks/>
        Public Property UpdateResourceID() As Object
            Get
                Return Me.updateResourceIDField
            End Get
            Set
                Me.updateResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property old_selected_service_sum() As Object
            Get
                ' Returns Nothing unless a caller or the deserializer has set the field; a
                ' late-bound CDec on that result gives 0.
                Return Me.old_selected_service_sumField
            End Get
            Set
                Me.old_selected_service_sumField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class Service
        Inherits Entity
        
        ''' <summary>
        ''' Service shares many member names with ServiceBundle but does not inherit from it. Both
        ''' derive directly from Entity, so code handling both must treat them as separate types or
        ''' work through Entity.
        ''' </summary>
        Private nameField As Object
        
        Private descriptionField As Object
        
        Private unitPriceField As Object
        
        Private periodTypeField As Object
        
        Private allocationCodeIDField As Object
        
        Private isActiveField As Object
        
        Private creatorResourceIDField As Object
        
        Private updateResourceIDField As Object
        
        Private createDateField As Object
        
        Private lastModifiedDateField As Object
        
        ''' <summary>
        ''' Stored as given and not checked against any account.
        ''' </summary>
        Private vendorAccountIDField As Object
        
        Private unitCostField As Object
        
        ''' <summary>
        ''' No relationship is computed between unitCostField, markupRateField and unitPriceField.
        ''' For example, setting UnitCost to 100 and MarkupRate to 20 leaves UnitPrice at whatever
        ''' was stored before, which is Nothing on a new instance.
        ''' </summary>
        Private markupRateField As Object
        
        ''' <summary>
        ''' Separate from descriptionField, and setting one does not copy into the other, so a
        ''' caller that wants both filled must set both.
        ''' </summary>
        Private invoiceDescriptionField As Object
        
        Private serviceLevelAgreementIDField As Object
        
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
        Public Property UnitPrice() As Object
            Get
                Return Me.unitPriceField
            End Get
            Set
                Me.unitPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PeriodType() As Object
            Get
                Return Me.periodTypeField
            End Get
            Set
                Me.periodTypeField = value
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
        Public Property IsActive() As Object
            Get
                Return Me.isActiveField
            End Get
            Set
                Me.isActiveField = value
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
        Public Property UpdateResourceID() As Object
            Get
                Return Me.updateResourceIDField
            End Get
            Set
                Me.updateResourceIDField = value
            End Set
        End Property
        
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
        Public Property LastModifiedDate() As Object
            Get
                Return Me.lastModifiedDateField
            End Get
            Set
                Me.lastModifiedDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VendorAccountID() As Object
            Get
                Return Me.vendorAccountIDField
            End Get
            Set
                Me.vendorAccountIDField = value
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
        Public Property MarkupRate() As Object
            Get
                Return Me.markupRateField
            End Get
            Set
                Me.markupRateField = value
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
        Public Property ServiceLevelAgreementID() As Object
            Get
                Return Me.serviceLevelAgreementIDField
            End Get
            Set
                Me.serviceLevelAgreementIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ResourceSkill
        Inherits Entity
        
        ''' <summary>
        ''' Pairs a resource ID with a skill ID and a level, held as plain values rather than
        ''' references. No Skill object is reachable from a ResourceSkill.
        ''' </summary>
        Private resourceIDField As Object
        
        ''' <summary>
        ''' Held apart from Skill's own Description, and no code here keeps the two in step, so they
        ''' may differ.
        ''' </summary>
        Private skillDescriptionField As Object
        
        Private skillIDField As Object
        
        ''' <summary>
        ''' No range is enforced, so any numeric or other object is stored. Read back late-bound
        ''' with CInt, a level of Nothing becomes 0.
        ''' </summary>
        Private skillLevelField As Object
        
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
        Public Property SkillDescription() As Object
            Get
                Return Me.skillDescriptionField
            End Get
            Set
                Me.skillDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SkillID() As Object
            Get
                Return Me.skillIDField
            End Get
            Set
                Me.skillIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SkillLevel() As Object
            Get
                Return Me.skillLevelField
            End Get
            Set
                Me.skillLevelField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class AccountLocation
        Inherits Entity
        
        ''' <summary>
        ''' Only a location name and an account ID are declared here, and neither is checked or
        ''' derived from anything else.
        ''' </summary>
        Private locationNameField As Object
        
        Private accountIDField As Object
        
        '''<remarks/>
        Public Property LocationName() As Object
            Get
                Return Me.locationNameField
            End Get
            Set
                ' Setting an empty string keeps the element in the XML with empty content, whereas
                ' Nothing leaves it out, so the two choices send different messages.
                Me.locationNameField = value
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class TaxRegion
        Inherits Entity
        
        ''' <summary>
        ''' TaxRegion declares just a name and an activity flag, each stored and returned unchanged.
        ''' </summary>
        Private nameField As Object
        
        Private activeField As Object
        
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
        Public Property Active() As Object
            Get
                Return Me.activeField
            End Get
            Set
                ' Boolean True is written as true with xsi:type xsd:boolean; the String "True"
                ' would instead be sent as xsd:string.
                Me.activeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class TaxCategory
        Inherits Entity
        
        ''' <summary>
        ''' TaxCategory adds a description to the same name-and-flag pair that TaxRegion holds, with
        ''' separate storage for each.
        ''' </summary>
        Private nameField As Object
        
        Private descriptionField As Object
        
        Private activeField As Object
        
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class Tax
        Inherits Entity
        
        ''' <summary>
        ''' Links a region and a category only by ID values. Nothing here checks that a TaxRegion or
        ''' TaxCategory with those IDs exists or is active.
        ''' </summary>
        Private taxRegionIDField As Object
        
        Private taxCategoryIDField As Object
        
        Private taxNameField As Object
        
        ''' <summary>
        ''' The class keeps whatever scale it is given: 8.25 and 0.0825 are both accepted, stored
        ''' and sent unchanged. The caller must settle which scale the service expects before
        ''' setting the value.
        ''' </summary>
        Private taxRateField As Object
        
        ''' <summary>
        ''' No tax arithmetic happens in this class, so this flag matters only to code that reads
        ''' it. When unset, it converts late-bound to False.
        ''' </summary>
        Private isCompoundedField As Object
        
        '''<remarks/>
        Public Property TaxRegionID() As Object
            Get
                Return Me.taxRegionIDField
            End Get
            Set
                Me.taxRegionIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TaxCategoryID() As Object
            Get
                Return Me.taxCategoryIDField
            End Get
            Set
                Me.taxCategoryIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TaxName() As Object
            Get
                Return Me.taxNameField
            End Get
            Set
                Me.taxNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TaxRate() As Object
            Get
                ' Returns the rate in whatever numeric type it was stored or deserialized as. A
                ' Double 8.25 and a Decimal 8.25D read back as different types, so sums or
                ' comparisons with Decimal amounts may need an explicit CDec.
                Return Me.taxRateField
            End Get
            Set
                Me.taxRateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsCompounded() As Object
            Get
                ' Returns Nothing on a new instance or when the element was absent from the
                ' received XML, which reads as False once converted.
                Return Me.isCompoundedField
            End Get
            Set
                Me.isCompoundedField = value
            End Set
        End Property
    End Class
    
End Namespace
