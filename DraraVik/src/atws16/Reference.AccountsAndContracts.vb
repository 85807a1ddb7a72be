' Defines five SOAP data records that derive from Entity: Contract, AccountTeam, Account,
' ActionType and AccountToDo. The XmlSerializer-based web service client fills them from responses
' and reads them when it builds requests. Each record is a set of private Object fields, and each
' field has a public read-write property whose getter returns the stored reference and whose
' setter stores the value unchanged, with no validation, conversion or defaulting. Because every
' member is typed Object, the serializer writes an xsi:type next to each non-null value and, on
' the way in, uses the xsi:type it reads to pick the boxed CLR type. The records share no state
' and need no call order: build an instance, set or read its properties in any sequence, and let
' the serializer walk the public properties.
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
    Public Class Contract
        Inherits Entity
        
        ''' <summary>
        ''' Like every field in these records, this holds Nothing until a caller or the deserializer
        ''' assigns it. When the XmlSerializer writes the record, a property whose field is Nothing
        ''' produces no element at all, so an unset field means the request carries no value rather
        ''' than an empty one.
        ''' </summary>
        Private accountIDField As Object
        
        ''' <summary>
        ''' Value types assigned here are boxed. Setting the property to the Integer 5 stores a
        ''' boxed copy, so later changes to the caller's variable never reach this field. Reading it
        ''' back returns an Object that must be converted, for example
        ''' CInt(contract.BillingPreference) giving 5.
        ''' </summary>
        Private billingPreferenceField As Object
        
        ''' <summary>
        ''' The serializer maps the public properties, not these private fields, and there are no
        ''' Order attributes. Element order comes from reflection over the properties, which
        ''' normally follows declaration order, so moving a property can change the order of
        ''' elements sent.
        ''' </summary>
        Private complianceField As Object
        
        ''' <summary>
        ''' The Serializable attribute makes runtime formatters write these private fields by name.
        ''' Renaming a field changes that serialized form even though the XmlSerializer only sees
        ''' the public properties.
        ''' </summary>
        Private contactIDField As Object
        
        Private contactNameField As Object
        
        Private contractCategoryField As Object
        
        ''' <summary>
        ''' A String stored here goes out typed xsd:string. An empty String is not Nothing, so it is
        ''' written as an empty element, whereas an unset field is left out entirely.
        ''' </summary>
        Private contractNameField As Object
        
        ''' <summary>
        ''' The XmlType attribute puts this record's type in the ATWS v1_6 namespace, and the
        ''' serializer qualifies each property's element with it. Changing that namespace changes
        ''' every element name the service matches against.
        ''' </summary>
        Private contractNumberField As Object
        
        Private contractPeriodTypeField As Object
        
        Private contractTypeField As Object
        
        Private isDefaultContractField As Object
        
        Private descriptionField As Object
        
        ''' <summary>
        ''' If a response tags this element as xsd:dateTime, the deserializer stores a boxed
        ''' DateTime here. CDate(Nothing) yields DateTime.MinValue rather than an error, so callers
        ''' that must tell a missing date from a real one should test for Nothing before converting.
        ''' </summary>
        Private endDateField As Object
        
        ''' <summary>
        ''' A numeric value keeps whatever boxed type the caller stored. A Decimal 1.5 is written as
        ''' xsd:decimal and a Double 1.5 as xsd:double, so the type chosen, not only the number,
        ''' decides what the service receives.
        ''' </summary>
        Private estimatedCostField As Object
        
        ''' <summary>
        ''' CDec(Nothing) gives 0, so once converted, an absent estimate and an estimate of zero
        ''' look the same. Compare the property with Nothing first where that difference matters.
        ''' </summary>
        Private estimatedHoursField As Object
        
        Private estimatedRevenueField As Object
        
        Private overageBillingRateField As Object
        
        Private setupFeeField As Object
        
        Private startDateField As Object
        
        Private statusField As Object
        
        ''' <summary>
        ''' A Boolean stored here is written as xsd:boolean with the text true or false. A String
        ''' "true" would instead go out typed xsd:string, because the setter never converts.
        ''' </summary>
        Private timeReportingRequiresStartAndStopTimesField As Object
        
        Private serviceLevelAgreementIDField As Object
        
        Private purchaseOrderNumberField As Object
        
        Private opportunityIDField As Object
        
        Private renewedContractIDField As Object
        
        ''' <summary>
        ''' Every ID field in this record is an independent Object. Setting one does not load, look
        ''' up or check any other record, and nothing keeps related IDs such as AccountID and
        ''' BillToAccountID consistent with each other.
        ''' </summary>
        Private setupFeeAllocationCodeIDField As Object
        
        Private exclusionContractIDField As Object
        
        Private internalCurrencyOverageBillingRateField As Object
        
        Private internalCurrencySetupFeeField As Object
        
        Private businessDivisionSubdivisionIDField As Object
        
        Private billToAccountIDField As Object
        
        Private billToAccountContactIDField As Object
        
        Private contractExclusionSetIDField As Object
        
        '''<remarks/>
        Public Property AccountID() As Object
            Get
                ' Returns the stored reference as is, or Nothing if no value has been set. A boxed
                ' value type comes back as the same box, so callers can change the field only
                ' through the setter.
                Return Me.accountIDField
            End Get
            Set
                ' Stores the value exactly as given, including Nothing, which clears the field so
                ' the element is dropped from the next serialized request. The deserializer also
                ' assigns through this setter when it reads a response.
                Me.accountIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillingPreference() As Object
            Get
                Return Me.billingPreferenceField
            End Get
            Set
                Me.billingPreferenceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Compliance() As Object
            Get
                Return Me.complianceField
            End Get
            Set
                Me.complianceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContactID() As Object
            Get
                ' Because the class carries DebuggerStepThrough, the debugger steps over this
                ' getter instead of entering it.
                Return Me.contactIDField
            End Get
            Set
                Me.contactIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContactName() As Object
            Get
                Return Me.contactNameField
            End Get
            Set
                Me.contactNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContractCategory() As Object
            Get
                Return Me.contractCategoryField
            End Get
            Set
                Me.contractCategoryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContractName() As Object
            Get
                ' If a response declares this element as xsd:string, the getter returns a String.
                ' Calling members on it without first checking for Nothing throws
                ' NullReferenceException when the element was absent.
                Return Me.contractNameField
            End Get
            Set
                Me.contractNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContractNumber() As Object
            Get
                Return Me.contractNumberField
            End Get
            Set
                Me.contractNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContractPeriodType() As Object
            Get
                Return Me.contractPeriodTypeField
            End Get
            Set
                Me.contractPeriodTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContractType() As Object
            Get
                Return Me.contractTypeField
            End Get
            Set
                Me.contractTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsDefaultContract() As Object
            Get
                Return Me.isDefaultContractField
            End Get
            Set
                Me.isDefaultContractField = value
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
        Public Property EndDate() As Object
            Get
                Return Me.endDateField
            End Get
            Set
                ' No check relates this value to StartDate. An end before the start, or a value of
                ' a non-date type, is stored and sent exactly as given.
                Me.endDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EstimatedCost() As Object
            Get
                Return Me.estimatedCostField
            End Get
            Set
                Me.estimatedCostField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EstimatedHours() As Object
            Get
                Return Me.estimatedHoursField
            End Get
            Set
                Me.estimatedHoursField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EstimatedRevenue() As Object
            Get
                Return Me.estimatedRevenueField
            End Get
            Set
                ' Converting to a number is the caller's job. CDec(contract.EstimatedRevenue)
                ' works on a boxed Decimal or a numeric String, but it throws InvalidCastException
                ' if the stored box holds a type with no numeric conversion.
                Me.estimatedRevenueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OverageBillingRate() As Object
            Get
                Return Me.overageBillingRateField
            End Get
            Set
                Me.overageBillingRateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SetupFee() As Object
            Get
                Return Me.setupFeeField
            End Get
            Set
                Me.setupFeeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StartDate() As Object
            Get
                Return Me.startDateField
            End Get
            Set
                Me.startDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Status() As Object
            Get
                Return Me.statusField
            End Get
            Set
                ' Whatever type the setter receives fixes the xsi:type written for this element.
                ' An Integer 1 and a String "1" produce different request content even though they
                ' print the same.
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TimeReportingRequiresStartAndStopTimes() As Object
            Get
                Return Me.timeReportingRequiresStartAndStopTimesField
            End Get
            Set
                Me.timeReportingRequiresStartAndStopTimesField = value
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
        Public Property PurchaseOrderNumber() As Object
            Get
                Return Me.purchaseOrderNumberField
            End Get
            Set
                Me.purchaseOrderNumberField = value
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
        Public Property RenewedContractID() As Object
            Get
                Return Me.renewedContractIDField
            End Get
            Set
                ' Each Contract instance owns its own fields. Setting this ID on one instance does
                ' not change any other Contract, even one that represents the renewed contract.
                Me.renewedContractIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SetupFeeAllocationCodeID() As Object
            Get
                Return Me.setupFeeAllocationCodeIDField
            End Get
            Set
                Me.setupFeeAllocationCodeIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExclusionContractID() As Object
            Get
                Return Me.exclusionContractIDField
            End Get
            Set
                Me.exclusionContractIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalCurrencyOverageBillingRate() As Object
            Get
                Return Me.internalCurrencyOverageBillingRateField
            End Get
            Set
                ' The value is kept separately from OverageBillingRate. Neither setter updates the
                ' other, so a caller that changes one must set the other itself if both are to
                ' match.
                Me.internalCurrencyOverageBillingRateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalCurrencySetupFee() As Object
            Get
                Return Me.internalCurrencySetupFeeField
            End Get
            Set
                Me.internalCurrencySetupFeeField = value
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
        Public Property BillToAccountID() As Object
            Get
                Return Me.billToAccountIDField
            End Get
            Set
                Me.billToAccountIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillToAccountContactID() As Object
            Get
                Return Me.billToAccountContactIDField
            End Get
            Set
                Me.billToAccountContactIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContractExclusionSetID() As Object
            Get
                Return Me.contractExclusionSetIDField
            End Get
            Set
                ' This is the last property of Contract. A property added after it would be
                ' written after ContractExclusionSetID in reflection order, unless an explicit
                ' element order is given.
                Me.contractExclusionSetIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class AccountTeam
        Inherits Entity
        
        ''' <summary>
        ''' AccountTeam declares only these three fields; any other serialized members come from
        ''' Entity. Its AccountID is a separate field from the AccountID fields in Contract and
        ''' AccountToDo, so the records share no value.
        ''' </summary>
        Private accountIDField As Object
        
        Private resourceIDField As Object
        
        ''' <summary>
        ''' Holds whatever the caller or deserializer stores. A boxed Boolean is written as
        ''' xsd:boolean, and Nothing leaves the element out of the request.
        ''' </summary>
        Private associatedAsComanagedField As Object
        
        '''<remarks/>
        Public Property AccountID() As Object
            Get
                Return Me.accountIDField
            End Get
            Set
                ' Stores the value as given. The setter does not check that the value refers to an
                ' existing Account or matches any Account instance in memory.
                Me.accountIDField = value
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
        Public Property AssociatedAsComanaged() As Object
            Get
                Return Me.associatedAsComanagedField
            End Get
            Set
                ' Setting this to False and setting it to Nothing differ on the wire: False sends
                ' an element with the text false, while Nothing sends no element.
                Me.associatedAsComanagedField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class Account
        Inherits Entity
        
        ''' <summary>
        ''' Account has the largest set of fields in this document. Each behaves the same way:
        ''' Nothing until assigned, omitted from requests while Nothing, and stored without
        ''' conversion.
        ''' </summary>
        Private address1Field As Object
        
        Private address2Field As Object
        
        Private alternatePhone1Field As Object
        
        Private alternatePhone2Field As Object
        
        ''' <summary>
        ''' A numeric box assigned here is serialized with the xsi:type of its own CLR type. Reading
        ''' it back needs a conversion such as CDec, and CDec(Nothing) gives 0 when the element was
        ''' absent.
        ''' </summary>
        Private assetValueField As Object
        
        Private cityField As Object
        
        Private competitorIDField As Object
        
        Private countryField As Object
        
        ''' <summary>
        ''' If a response tags this element as xsd:dateTime, a boxed DateTime is stored. The
        ''' property still returns Object, so callers must use CDate or DirectCast(…, Date), and
        ''' DirectCast throws InvalidCastException if the box holds any other type.
        ''' </summary>
        Private createDateField As Object
        
        Private faxField As Object
        
        Private keyAccountIconField As Object
        
        Private lastActivityDateField As Object
        
        Private marketSegmentIDField As Object
        
        Private accountNameField As Object
        
        Private accountNumberField As Object
        
        Private ownerResourceIDField As Object
        
        Private parentAccountIDField As Object
        
        Private phoneField As Object
        
        Private postalCodeField As Object
        
        ''' <summary>
        ''' The property over this field is named SICCode, and the serializer uses that property
        ''' name as the element name. Renaming the property changes the XML element the service is
        ''' sent and expected to return.
        ''' </summary>
        Private sICCodeField As Object
        
        Private stateField As Object
        
        Private stockMarketField As Object
        
        Private stockSymbolField As Object
        
        Private territoryIDField As Object
        
        Private accountTypeField As Object
        
        Private webAddressField As Object
        
        ''' <summary>
        ''' Account.Active and ActionType.Active are separate fields in separate classes. Setting
        ''' one has no effect on the other.
        ''' </summary>
        Private activeField As Object
        
        Private clientPortalActiveField As Object
        
        Private taskFireActiveField As Object
        
        Private taxExemptField As Object
        
        Private taxRegionIDField As Object
        
        Private taxIDField As Object
        
        Private additionalAddressInformationField As Object
        
        Private countryIDField As Object
        
        ''' <summary>
        ''' Stored independently of the BillTo address fields that follow. No code here chooses or
        ''' fills those fields based on this value.
        ''' </summary>
        Private billToAddressToUseField As Object
        
        Private billToAttentionField As Object
        
        Private billToAddress1Field As Object
        
        Private billToAddress2Field As Object
        
        Private billToCityField As Object
        
        Private billToStateField As Object
        
        Private billToZipCodeField As Object
        
        Private billToCountryIDField As Object
        
        Private billToAdditionalAddressInformationField As Object
        
        Private invoiceMethodField As Object
        
        ''' <summary>
        ''' A Boolean stored here goes out as xsd:boolean. A numeric 1 would be written as xsd:int
        ''' instead, since the setter keeps the type it receives.
        ''' </summary>
        Private invoiceNonContractItemsToParentAccountField As Object
        
        Private quoteTemplateIDField As Object
        
        Private quoteEmailMessageIDField As Object
        
        Private invoiceTemplateIDField As Object
        
        Private invoiceEmailMessageIDField As Object
        
        Private currencyIDField As Object
        
        Private billToAccountPhysicalLocationIDField As Object
        
        Private surveyAccountRatingField As Object
        
        Private createdByResourceIDField As Object
        
        Private apiVendorIDField As Object
        
        Private enabledForComanagedField As Object
        
        Private impersonatorCreatorResourceIDField As Object
        
        ''' <summary>
        ''' Nothing in this class updates this value when other properties change. It changes only
        ''' when a caller or the deserializer assigns it.
        ''' </summary>
        Private lastTrackedModifiedDateTimeField As Object
        
        Private purchaseOrderTemplateIDField As Object
        
        '''<remarks/>
        Public Property Address1() As Object
            Get
                ' Returns the stored reference. When the response had no element for this member,
                ' the deserializer never calls the setter, so the getter returns Nothing.
                Return Me.address1Field
            End Get
            Set
                ' Accepts any object. Assigning a type the serializer was not told about, such as
                ' an instance of a class outside this reference, makes serialization fail at run
                ' time rather than at this assignment.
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
        Public Property AlternatePhone1() As Object
            Get
                Return Me.alternatePhone1Field
            End Get
            Set
                Me.alternatePhone1Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AlternatePhone2() As Object
            Get
                Return Me.alternatePhone2Field
            End Get
            Set
                Me.alternatePhone2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AssetValue() As Object
            Get
                Return Me.assetValueField
            End Get
            Set
                Me.assetValueField = value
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
        Public Property CompetitorID() As Object
            Get
                Return Me.competitorIDField
            End Get
            Set
                Me.competitorIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Country() As Object
            Get
                Return Me.countryField
            End Get
            Set
                Me.countryField = value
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
        Public Property Fax() As Object
            Get
                Return Me.faxField
            End Get
            Set
                Me.faxField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KeyAccountIcon() As Object
            Get
                Return Me.keyAccountIconField
            End Get
            Set
                Me.keyAccountIconField = value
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
        Public Property MarketSegmentID() As Object
            Get
                Return Me.marketSegmentIDField
            End Get
            Set
                Me.marketSegmentIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AccountName() As Object
            Get
                Return Me.accountNameField
            End Get
            Set
                Me.accountNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AccountNumber() As Object
            Get
                Return Me.accountNumberField
            End Get
            Set
                Me.accountNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OwnerResourceID() As Object
            Get
                Return Me.ownerResourceIDField
            End Get
            Set
                Me.ownerResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ParentAccountID() As Object
            Get
                Return Me.parentAccountIDField
            End Get
            Set
                Me.parentAccountIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Phone() As Object
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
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
        
        '''<remarks/>
        Public Property SICCode() As Object
            Get
                ' Returns whatever the deserializer or a caller stored under the SICCode element,
                ' with no trimming or formatting.
                Return Me.sICCodeField
            End Get
            Set
                Me.sICCodeField = value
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
        Public Property StockMarket() As Object
            Get
                Return Me.stockMarketField
            End Get
            Set
                Me.stockMarketField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StockSymbol() As Object
            Get
                Return Me.stockSymbolField
            End Get
            Set
                Me.stockSymbolField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TerritoryID() As Object
            Get
                Return Me.territoryIDField
            End Get
            Set
                Me.territoryIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AccountType() As Object
            Get
                Return Me.accountTypeField
            End Get
            Set
                Me.accountTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property WebAddress() As Object
            Get
                Return Me.webAddressField
            End Get
            Set
                Me.webAddressField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Active() As Object
            Get
                ' CBool(Nothing) evaluates to False, so once converted, an account whose Active
                ' element was absent reads the same as one marked inactive. Test for Nothing first
                ' where the two must be told apart.
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ClientPortalActive() As Object
            Get
                Return Me.clientPortalActiveField
            End Get
            Set
                Me.clientPortalActiveField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TaskFireActive() As Object
            Get
                Return Me.taskFireActiveField
            End Get
            Set
                Me.taskFireActiveField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TaxExempt() As Object
            Get
                Return Me.taxExemptField
            End Get
            Set
                Me.taxExemptField = value
            End Set
        End Property
        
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
        Public Property TaxID() As Object
            Get
                Return Me.taxIDField
            End Get
            Set
                Me.taxIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AdditionalAddressInformation() As Object
            Get
                Return Me.additionalAddressInformationField
            End Get
            Set
                Me.additionalAddressInformationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CountryID() As Object
            Get
                Return Me.countryIDField
            End Get
            Set
                Me.countryIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillToAddressToUse() As Object
            Get
                Return Me.billToAddressToUseField
            End Get
            Set
                Me.billToAddressToUseField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillToAttention() As Object
            Get
                Return Me.billToAttentionField
            End Get
            Set
                Me.billToAttentionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillToAddress1() As Object
            Get
                Return Me.billToAddress1Field
            End Get
            Set
                Me.billToAddress1Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillToAddress2() As Object
            Get
                Return Me.billToAddress2Field
            End Get
            Set
                Me.billToAddress2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillToCity() As Object
            Get
                Return Me.billToCityField
            End Get
            Set
                Me.billToCityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillToState() As Object
            Get
                Return Me.billToStateField
            End Get
            Set
                Me.billToStateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillToZipCode() As Object
            Get
                Return Me.billToZipCodeField
            End Get
            Set
                Me.billToZipCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillToCountryID() As Object
            Get
                Return Me.billToCountryIDField
            End Get
            Set
                Me.billToCountryIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillToAdditionalAddressInformation() As Object
            Get
                Return Me.billToAdditionalAddressInformationField
            End Get
            Set
                Me.billToAdditionalAddressInformationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InvoiceMethod() As Object
            Get
                Return Me.invoiceMethodField
            End Get
            Set
                Me.invoiceMethodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InvoiceNonContractItemsToParentAccount() As Object
            Get
                Return Me.invoiceNonContractItemsToParentAccountField
            End Get
            Set
                Me.invoiceNonContractItemsToParentAccountField = value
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
        Public Property QuoteEmailMessageID() As Object
            Get
                Return Me.quoteEmailMessageIDField
            End Get
            Set
                Me.quoteEmailMessageIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InvoiceTemplateID() As Object
            Get
                Return Me.invoiceTemplateIDField
            End Get
            Set
                Me.invoiceTemplateIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InvoiceEmailMessageID() As Object
            Get
                Return Me.invoiceEmailMessageIDField
            End Get
            Set
                Me.invoiceEmailMessageIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CurrencyID() As Object
            Get
                ' The value is not tied to any of the monetary fields in this class. Changing it
                ' converts nothing already stored.
                Return Me.currencyIDField
            End Get
            Set
                Me.currencyIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillToAccountPhysicalLocationID() As Object
            Get
                Return Me.billToAccountPhysicalLocationIDField
            End Get
            Set
                Me.billToAccountPhysicalLocationIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SurveyAccountRating() As Object
            Get
                Return Me.surveyAccountRatingField
            End Get
            Set
                Me.surveyAccountRatingField = value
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
        Public Property ApiVendorID() As Object
            Get
                Return Me.apiVendorIDField
            End Get
            Set
                Me.apiVendorIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EnabledForComanaged() As Object
            Get
                Return Me.enabledForComanagedField
            End Get
            Set
                Me.enabledForComanagedField = value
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
        Public Property LastTrackedModifiedDateTime() As Object
            Get
                ' Returns the stored DateTime box unchanged if one was deserialized. Any Kind or
                ' offset handling comes from the deserializer, not from this getter.
                Return Me.lastTrackedModifiedDateTimeField
            End Get
            Set
                Me.lastTrackedModifiedDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PurchaseOrderTemplateID() As Object
            Get
                Return Me.purchaseOrderTemplateIDField
            End Get
            Set
                ' This is the last property of Account. As with Contract, a new property appended
                ' after it would be written after PurchaseOrderTemplateID in reflection order.
                Me.purchaseOrderTemplateIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ActionType
        Inherits Entity
        
        ''' <summary>
        ''' ActionType declares four fields of its own. Like the other records, it may be sent with
        ''' only some of them set, because each Nothing field is simply omitted.
        ''' </summary>
        Private nameField As Object
        
        Private viewField As Object
        
        Private activeField As Object
        
        ''' <summary>
        ''' Holds whatever value was stored or deserialized. No code in ActionType reads this or any
        ''' other of its fields to change behaviour.
        ''' </summary>
        Private systemActionTypeField As Object
        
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
        Public Property View() As Object
            Get
                Return Me.viewField
            End Get
            Set
                Me.viewField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Active() As Object
            Get
                Return Me.activeField
            End Get
            Set
                ' Stored with no conversion. A Boolean True and an Integer 1 would go out with
                ' different xsi:type values.
                Me.activeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SystemActionType() As Object
            Get
                Return Me.systemActionTypeField
            End Get
            Set
                ' This is the last property of ActionType. The class holds nothing beyond these
                ' four fields and whatever Entity supplies.
                Me.systemActionTypeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class AccountToDo
        Inherits Entity
        
        ''' <summary>
        ''' AccountToDo holds several ID fields that each stand alone. Setting one neither clears
        ''' nor checks the others, so any combination, including all of them Nothing, is stored and
        ''' sent as given.
        ''' </summary>
        Private accountIDField As Object
        
        Private contactIDField As Object
        
        Private opportunityIDField As Object
        
        Private ticketIDField As Object
        
        Private contractIDField As Object
        
        Private assignedToResourceIDField As Object
        
        ''' <summary>
        ''' No check ties this value to EndDateTime. A start later than the end, or a non-date
        ''' value, is kept and sent exactly as assigned.
        ''' </summary>
        Private startDateTimeField As Object
        
        Private endDateTimeField As Object
        
        ''' <summary>
        ''' The type of this Object field is unrelated to the ActionType class above. Inside
        ''' AccountToDo, the bare name ActionType resolves to the property, so code in this class
        ''' that needs the class must write atws16.ActionType.
        ''' </summary>
        Private actionTypeField As Object
        
        Private activityDescriptionField As Object
        
        ''' <summary>
        ''' CDate(Nothing) gives DateTime.MinValue, so a to-do with no CompletedDate element
        ''' converts to that value instead of failing. Check for Nothing before treating the result
        ''' as a completion time.
        ''' </summary>
        Private completedDateField As Object
        
        Private createDateTimeField As Object
        
        Private creatorResourceIDField As Object
        
        Private lastModifiedDateField As Object
        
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
        Public Property ContactID() As Object
            Get
                Return Me.contactIDField
            End Get
            Set
                Me.contactIDField = value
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
        Public Property TicketID() As Object
            Get
                Return Me.ticketIDField
            End Get
            Set
                Me.ticketIDField = value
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
        Public Property AssignedToResourceID() As Object
            Get
                Return Me.assignedToResourceIDField
            End Get
            Set
                Me.assignedToResourceIDField = value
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
        Public Property ActionType() As Object
            Get
                ' Returns whatever was stored, which need not be an ActionType instance. A value
                ' deserialized as xsd:int, for example, comes back as a boxed Integer.
                Return Me.actionTypeField
            End Get
            Set
                ' Assigning an ActionType object here would make the serializer need that type's
                ' mapping for an Object member. Assigning a number sends a plain numeric element,
                ' so the choice of value type determines the request's shape.
                Me.actionTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ActivityDescription() As Object
            Get
                Return Me.activityDescriptionField
            End Get
            Set
                Me.activityDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CompletedDate() As Object
            Get
                Return Me.completedDateField
            End Get
            Set
                Me.completedDateField = value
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
        Public Property CreatorResourceID() As Object
            Get
                Return Me.creatorResourceIDField
            End Get
            Set
                ' Stores the value as given. No code here fills it from the current user or from
                ' ImpersonatorCreatorResourceID.
                Me.creatorResourceIDField = value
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
        Public Property ImpersonatorCreatorResourceID() As Object
            Get
                ' Returns the stored reference, or Nothing when the element was absent from the
                ' response.
                Return Me.impersonatorCreatorResourceIDField
            End Get
            Set
                ' This is the last setter in the document. Like every setter above, it stores the
                ' value unchanged and leaves all other fields of the instance untouched.
                Me.impersonatorCreatorResourceIDField = value
            End Set
        End Property
    End Class
    
End Namespace
