' Defines six data classes: a sales opportunity, an inventory location, a stock item, a stock
' item's serial number, a stock transfer, and a purchase-order receipt. Each class inherits from
' Entity and exposes every value as an Object-typed read/write property backed by a private field.
' XmlSerializer reads and writes these public properties. It names each XML element after its
' property and qualifies it with the namespace in the class's XmlType attribute. Because every
' member is Object, the runtime type of the assigned value decides the xsi:type written, and
' members left as Nothing are left out of the element. No property checks, converts or links
' values, so callers fill an instance before sending it and inspect values after a response is
' read back.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace atws16
    
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class Opportunity
        Inherits Entity
        
        ''' <summary>
        ''' Opportunity carries one sales opportunity. XmlSerializer writes the Entity members first
        ''' and then these properties in declaration order, so moving a property changes the element
        ''' sequence the receiving schema sees. The private fields are storage only. XmlSerializer
        ''' ignores private members and reaches each one through its public property, so renaming a
        ''' field is harmless, but renaming a property renames the XML element. Serializable lets
        ''' binary formatters copy these private fields directly. Partial lets other declarations of
        ''' the class add members, and any public ones would be serialized too.
        ''' </summary>
        Private accountIDField As Object
        
        ''' <summary>
        ''' AdvancedField1 through AdvancedField5 have no shared logic. Each is stored and sent on
        ''' its own, so filling AdvancedField3 while leaving 1 and 2 as Nothing sends only the
        ''' AdvancedField3 element.
        ''' </summary>
        Private advancedField1Field As Object
        
        Private advancedField2Field As Object
        
        Private advancedField3Field As Object
        
        Private advancedField4Field As Object
        
        Private advancedField5Field As Object
        
        ''' <summary>
        ''' Money values are Object rather than Decimal, so the wire type follows what the caller
        ''' assigns. Assigning 1250.5D writes xsi:type xsd:decimal with text 1250.5. Assigning the
        ''' String "1250.5" writes xsd:string with the same text, which a schema expecting a number
        ''' may treat differently.
        ''' </summary>
        Private amountField As Object
        
        Private assessmentScoreField As Object
        
        Private barriersField As Object
        
        ''' <summary>
        ''' Date members accept any object. A DateTime is written as xsd:dateTime, while a String
        ''' that merely looks like a date goes out as xsd:string, so assign real DateTime values
        ''' when the service expects dates.
        ''' </summary>
        Private closedDateField As Object
        
        Private contactIDField As Object
        
        Private costField As Object
        
        Private createDateField As Object
        
        Private dateStampField As Object
        
        ''' <summary>
        ''' HelpNeeded and other yes/no members are Object too. Assigning True writes xsd:boolean
        ''' with text true, while assigning 1 writes xsd:int with text 1, and the two are not
        ''' interchangeable on the wire.
        ''' </summary>
        Private helpNeededField As Object
        
        Private lastActivityField As Object
        
        Private leadReferralField As Object
        
        Private lossReasonField As Object
        
        Private lossReasonDetailField As Object
        
        Private marketField As Object
        
        Private nextStepField As Object
        
        Private ownerResourceIDField As Object
        
        Private primaryCompetitorField As Object
        
        ''' <summary>
        ''' The setter for Probability stores whatever it receives. A percentage of 150 or -5 is
        ''' kept and serialized unchanged, so any range rule has to be applied by the caller before
        ''' assignment.
        ''' </summary>
        Private probabilityField As Object
        
        Private productIDField As Object
        
        Private projectedCloseDateField As Object
        
        Private projectedLiveDateField As Object
        
        Private promotionNameField As Object
        
        Private ratingField As Object
        
        Private relationshipAssessmentScoreField As Object
        
        ''' <summary>
        ''' RevenueSpread and RevenueSpreadUnit are not tied together in this class. Setting one and
        ''' leaving the other as Nothing sends only the one that holds a value.
        ''' </summary>
        Private revenueSpreadField As Object
        
        Private revenueSpreadUnitField As Object
        
        Private salesOrderIDField As Object
        
        Private salesProcessPercentCompleteField As Object
        
        Private stageField As Object
        
        Private statusField As Object
        
        Private technicalAssessmentScoreField As Object
        
        Private throughDateField As Object
        
        Private titleField As Object
        
        Private totalAmountMonthsField As Object
        
        Private useQuoteTotalsField As Object
        
        Private winReasonField As Object
        
        Private winReasonDetailField As Object
        
        ''' <summary>
        ''' The cost and revenue pairs for one-time, monthly, quarterly, yearly and semiannual
        ''' periods are independent values. This class derives none from another: a MonthlyRevenue
        ''' of 100 does not fill YearlyRevenue with 1200 unless the caller assigns it.
        ''' </summary>
        Private onetimeCostField As Object
        
        Private onetimeRevenueField As Object
        
        Private monthlyCostField As Object
        
        Private monthlyRevenueField As Object
        
        Private quarterlyCostField As Object
        
        Private quarterlyRevenueField As Object
        
        Private yearlyCostField As Object
        
        Private yearlyRevenueField As Object
        
        Private semiannualCostField As Object
        
        Private semiannualRevenueField As Object
        
        Private businessDivisionSubdivisionIDField As Object
        
        Private opportunityCategoryIDField As Object
        
        Private lostDateField As Object
        
        Private promisedFulfillmentDateField As Object
        
        Private descriptionField As Object
        
        ''' <summary>
        ''' ImpersonatorCreatorResourceID and CreatorResourceID, like every other member here, are
        ''' omitted from the serialized element while they hold Nothing, because no XmlElement
        ''' attribute marks them nullable.
        ''' </summary>
        Private impersonatorCreatorResourceIDField As Object
        
        Private creatorResourceIDField As Object
        
        '''<remarks/>
        Public Property AccountID() As Object
            Get
                ' The getter returns exactly the object last stored, either by a setter or by
                ' deserialization. After a response is read, a value that arrived with an xsi:type
                ' such as xsd:int is a boxed Integer. A value with no xsi:type comes back as an
                ' XmlNode array, so test the runtime type before converting.
                Return Me.accountIDField
            End Get
            Set
                ' The setter accepts any object without conversion. Option Strict Off lets callers
                ' write CInt(opp.AccountID) or rely on implicit conversion, which compiles but
                ' throws InvalidCastException at run time if the stored value is an XmlNode array
                ' or an unconvertible string. Assigning an instance of a custom class the
                ' serializer does not know makes serialization throw InvalidOperationException.
                Me.accountIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AdvancedField1() As Object
            Get
                Return Me.advancedField1Field
            End Get
            Set
                ' Every accessor pair in this class follows the same store-and-return pattern.
                ' DebuggerStepThrough makes the debugger step over them, so a breakpoint inside an
                ' accessor is the way to watch a particular value being set.
                Me.advancedField1Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AdvancedField2() As Object
            Get
                Return Me.advancedField2Field
            End Get
            Set
                Me.advancedField2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AdvancedField3() As Object
            Get
                Return Me.advancedField3Field
            End Get
            Set
                Me.advancedField3Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AdvancedField4() As Object
            Get
                Return Me.advancedField4Field
            End Get
            Set
                Me.advancedField4Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AdvancedField5() As Object
            Get
                Return Me.advancedField5Field
            End Get
            Set
                Me.advancedField5Field = value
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
        Public Property AssessmentScore() As Object
            Get
                Return Me.assessmentScoreField
            End Get
            Set
                Me.assessmentScoreField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Barriers() As Object
            Get
                Return Me.barriersField
            End Get
            Set
                Me.barriersField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ClosedDate() As Object
            Get
                Return Me.closedDateField
            End Get
            Set
                Me.closedDateField = value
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
        Public Property Cost() As Object
            Get
                Return Me.costField
            End Get
            Set
                Me.costField = value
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
        Public Property DateStamp() As Object
            Get
                Return Me.dateStampField
            End Get
            Set
                Me.dateStampField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HelpNeeded() As Object
            Get
                ' Reading HelpNeeded after a response can yield a Boolean, a String or an XmlNode
                ' array, depending on the xsi:type that came back. Comparing it directly with True
                ' under Option Strict Off converts at run time and can throw.
                Return Me.helpNeededField
            End Get
            Set
                Me.helpNeededField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastActivity() As Object
            Get
                Return Me.lastActivityField
            End Get
            Set
                Me.lastActivityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LeadReferral() As Object
            Get
                Return Me.leadReferralField
            End Get
            Set
                Me.leadReferralField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LossReason() As Object
            Get
                Return Me.lossReasonField
            End Get
            Set
                Me.lossReasonField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LossReasonDetail() As Object
            Get
                Return Me.lossReasonDetailField
            End Get
            Set
                Me.lossReasonDetailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Market() As Object
            Get
                Return Me.marketField
            End Get
            Set
                Me.marketField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NextStep() As Object
            Get
                Return Me.nextStepField
            End Get
            Set
                Me.nextStepField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OwnerResourceID() As Object
            Get
                ' OwnerResourceID holds only an identifier value, not an object reference.
                ' Changing it here sends the new number and does not check that the identifier
                ' exists anywhere.
                Return Me.ownerResourceIDField
            End Get
            Set
                Me.ownerResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PrimaryCompetitor() As Object
            Get
                Return Me.primaryCompetitorField
            End Get
            Set
                Me.primaryCompetitorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Probability() As Object
            Get
                Return Me.probabilityField
            End Get
            Set
                Me.probabilityField = value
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
        Public Property ProjectedCloseDate() As Object
            Get
                Return Me.projectedCloseDateField
            End Get
            Set
                Me.projectedCloseDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProjectedLiveDate() As Object
            Get
                Return Me.projectedLiveDateField
            End Get
            Set
                Me.projectedLiveDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PromotionName() As Object
            Get
                Return Me.promotionNameField
            End Get
            Set
                Me.promotionNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Rating() As Object
            Get
                Return Me.ratingField
            End Get
            Set
                Me.ratingField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RelationshipAssessmentScore() As Object
            Get
                Return Me.relationshipAssessmentScoreField
            End Get
            Set
                Me.relationshipAssessmentScoreField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RevenueSpread() As Object
            Get
                Return Me.revenueSpreadField
            End Get
            Set
                Me.revenueSpreadField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RevenueSpreadUnit() As Object
            Get
                Return Me.revenueSpreadUnitField
            End Get
            Set
                Me.revenueSpreadUnitField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SalesOrderID() As Object
            Get
                Return Me.salesOrderIDField
            End Get
            Set
                Me.salesOrderIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SalesProcessPercentComplete() As Object
            Get
                ' SalesProcessPercentComplete is stored as given, with no link to Probability or
                ' Stage. Setting it to 80 leaves the other two unchanged.
                Return Me.salesProcessPercentCompleteField
            End Get
            Set
                Me.salesProcessPercentCompleteField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Stage() As Object
            Get
                Return Me.stageField
            End Get
            Set
                Me.stageField = value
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
        Public Property TechnicalAssessmentScore() As Object
            Get
                Return Me.technicalAssessmentScoreField
            End Get
            Set
                Me.technicalAssessmentScoreField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ThroughDate() As Object
            Get
                Return Me.throughDateField
            End Get
            Set
                Me.throughDateField = value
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
        Public Property TotalAmountMonths() As Object
            Get
                Return Me.totalAmountMonthsField
            End Get
            Set
                Me.totalAmountMonthsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UseQuoteTotals() As Object
            Get
                ' UseQuoteTotals is read back as whatever object is stored. A Boolean assigned
                ' locally stays a Boolean, but a value received without an xsi:type is an XmlNode
                ' array rather than True or False.
                Return Me.useQuoteTotalsField
            End Get
            Set
                Me.useQuoteTotalsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property WinReason() As Object
            Get
                Return Me.winReasonField
            End Get
            Set
                Me.winReasonField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property WinReasonDetail() As Object
            Get
                Return Me.winReasonDetailField
            End Get
            Set
                Me.winReasonDetailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OnetimeCost() As Object
            Get
                Return Me.onetimeCostField
            End Get
            Set
                Me.onetimeCostField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OnetimeRevenue() As Object
            Get
                Return Me.onetimeRevenueField
            End Get
            Set
                Me.onetimeRevenueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MonthlyCost() As Object
            Get
                Return Me.monthlyCostField
            End Get
            Set
                Me.monthlyCostField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MonthlyRevenue() As Object
            Get
                Return Me.monthlyRevenueField
            End Get
            Set
                Me.monthlyRevenueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property QuarterlyCost() As Object
            Get
                Return Me.quarterlyCostField
            End Get
            Set
                Me.quarterlyCostField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property QuarterlyRevenue() As Object
            Get
                Return Me.quarterlyRevenueField
            End Get
            Set
                Me.quarterlyRevenueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property YearlyCost() As Object
            Get
                Return Me.yearlyCostField
            End Get
            Set
                Me.yearlyCostField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property YearlyRevenue() As Object
            Get
                Return Me.yearlyRevenueField
            End Get
            Set
                Me.yearlyRevenueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SemiannualCost() As Object
            Get
                Return Me.semiannualCostField
            End Get
            Set
                Me.semiannualCostField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SemiannualRevenue() As Object
            Get
                Return Me.semiannualRevenueField
            End Get
            Set
                Me.semiannualRevenueField = value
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
        Public Property OpportunityCategoryID() As Object
            Get
                Return Me.opportunityCategoryIDField
            End Get
            Set
                Me.opportunityCategoryIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LostDate() As Object
            Get
                ' LostDate and ClosedDate are separate members. Setting one does not clear or copy
                ' the other, so both can be sent in the same element if the caller fills both.
                Return Me.lostDateField
            End Get
            Set
                Me.lostDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PromisedFulfillmentDate() As Object
            Get
                Return Me.promisedFulfillmentDateField
            End Get
            Set
                Me.promisedFulfillmentDateField = value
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
        Public Property CreatorResourceID() As Object
            Get
                ' CreatorResourceID ends the Opportunity sequence. Appending a new property after
                ' it keeps the existing element order unchanged and adds the new element at the
                ' end.
                Return Me.creatorResourceIDField
            End Get
            Set
                Me.creatorResourceIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class InventoryLocation
        Inherits Entity
        
        ''' <summary>
        ''' InventoryLocation carries one stock location. Its five properties follow the Entity
        ''' members in the order declared here, and each private field is reachable only through its
        ''' matching property.
        ''' </summary>
        Private locationNameField As Object
        
        ''' <summary>
        ''' Active accepts any object. Assigning the String "false" sends xsd:string rather than
        ''' xsd:boolean, so assign False to get a boolean on the wire.
        ''' </summary>
        Private activeField As Object
        
        ''' <summary>
        ''' The setter does not compare this instance with any other, so several locations can each
        ''' hold IsDefault True. Any rule allowing only one default has to be kept by the caller.
        ''' </summary>
        Private isDefaultField As Object
        
        Private resourceIDField As Object
        
        Private impersonatorCreatorResourceIDField As Object
        
        '''<remarks/>
        Public Property LocationName() As Object
            Get
                Return Me.locationNameField
            End Get
            Set
                ' LocationName is stored without trimming or length checks. An empty String is
                ' still a value and is sent as an empty element, unlike Nothing, which leaves the
                ' element out.
                Me.locationNameField = value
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
        Public Property IsDefault() As Object
            Get
                Return Me.isDefaultField
            End Get
            Set
                Me.isDefaultField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ResourceID() As Object
            Get
                Return Me.resourceIDField
            End Get
            Set
                ' ResourceID is an identifier stored as given. Nothing here resolves it or checks
                ' it against other instances.
                Me.resourceIDField = value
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
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class InventoryItem
        Inherits Entity
        
        ''' <summary>
        ''' InventoryItem ties a product to a location together with its stock counts. ProductID and
        ''' InventoryLocationID are plain values rather than references to other objects here, so
        ''' the caller copies an identifier such as an InventoryLocation's Entity identity into
        ''' InventoryLocationID.
        ''' </summary>
        Private productIDField As Object
        
        Private inventoryLocationIDField As Object
        
        ''' <summary>
        ''' The quantity members are independent. Setting QuantityOnHand to 10 and Reserved to 3
        ''' changes nothing else, and no available count of 7 is computed anywhere in this class.
        ''' </summary>
        Private quantityOnHandField As Object
        
        ''' <summary>
        ''' QuantityMinimum and QuantityMaximum are not compared here. A minimum of 20 with a
        ''' maximum of 5 is stored and serialized exactly as assigned.
        ''' </summary>
        Private quantityMinimumField As Object
        
        Private quantityMaximumField As Object
        
        Private referenceNumberField As Object
        
        ''' <summary>
        ''' Bin and ReferenceNumber are free values. A numeric value assigned to either goes out as
        ''' a number type, not as text, because the runtime type decides the xsi:type.
        ''' </summary>
        Private binField As Object
        
        ''' <summary>
        ''' OnOrder, BackOrder, Reserved and Picked are each stored separately. Updating Picked does
        ''' not move any amount out of Reserved or QuantityOnHand.
        ''' </summary>
        Private onOrderField As Object
        
        Private backOrderField As Object
        
        Private reservedField As Object
        
        Private pickedField As Object
        
        Private impersonatorCreatorResourceIDField As Object
        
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
        Public Property InventoryLocationID() As Object
            Get
                Return Me.inventoryLocationIDField
            End Get
            Set
                Me.inventoryLocationIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property QuantityOnHand() As Object
            Get
                ' QuantityOnHand is returned as stored. After a response it may be an Integer,
                ' another numeric type or an XmlNode array, so convert it after checking its type
                ' rather than assuming Integer.
                Return Me.quantityOnHandField
            End Get
            Set
                Me.quantityOnHandField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property QuantityMinimum() As Object
            Get
                Return Me.quantityMinimumField
            End Get
            Set
                Me.quantityMinimumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property QuantityMaximum() As Object
            Get
                Return Me.quantityMaximumField
            End Get
            Set
                Me.quantityMaximumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReferenceNumber() As Object
            Get
                Return Me.referenceNumberField
            End Get
            Set
                Me.referenceNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Bin() As Object
            Get
                Return Me.binField
            End Get
            Set
                Me.binField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OnOrder() As Object
            Get
                Return Me.onOrderField
            End Get
            Set
                Me.onOrderField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BackOrder() As Object
            Get
                Return Me.backOrderField
            End Get
            Set
                Me.backOrderField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Reserved() As Object
            Get
                Return Me.reservedField
            End Get
            Set
                Me.reservedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Picked() As Object
            Get
                Return Me.pickedField
            End Get
            Set
                Me.pickedField = value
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
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class InventoryItemSerialNumber
        Inherits Entity
        
        ''' <summary>
        ''' InventoryItemSerialNumber links one serial number to a stock item through
        ''' InventoryItemID. The class does not detect duplicates, so two instances holding the same
        ''' pair serialize identically.
        ''' </summary>
        Private inventoryItemIDField As Object
        
        Private serialNumberField As Object
        
        '''<remarks/>
        Public Property InventoryItemID() As Object
            Get
                Return Me.inventoryItemIDField
            End Get
            Set
                Me.inventoryItemIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SerialNumber() As Object
            Get
                Return Me.serialNumberField
            End Get
            Set
                ' SerialNumber accepts any object. A numeric-looking serial assigned as a Long is
                ' sent as a number and loses leading zeros, such as 00123 becoming 123, so assign
                ' it as a String to keep its exact text.
                Me.serialNumberField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class InventoryTransfer
        Inherits Entity
        
        ''' <summary>
        ''' InventoryTransfer carries the movement of one product between two locations. Every
        ''' member is set independently, and the class neither adjusts stock counts nor touches any
        ''' InventoryItem instance.
        ''' </summary>
        Private productIDField As Object
        
        ''' <summary>
        ''' FromLocationID and ToLocationID are not compared. Equal values are stored and sent, so
        ''' checking that the two locations differ is left to the caller.
        ''' </summary>
        Private fromLocationIDField As Object
        
        Private toLocationIDField As Object
        
        ''' <summary>
        ''' QuantityTransferred has no sign or range check. A value of -4 or 0 is stored and
        ''' serialized unchanged.
        ''' </summary>
        Private quantityTransferredField As Object
        
        Private transferByResourceIDField As Object
        
        ''' <summary>
        ''' TransferDate is written as xsd:dateTime only when a DateTime is assigned. Any other
        ''' runtime type is sent under its own type.
        ''' </summary>
        Private transferDateField As Object
        
        Private notesField As Object
        
        ''' <summary>
        ''' SerialNumber here holds a single object. A value of a type the serializer does not know
        ''' cannot be written and makes serialization throw InvalidOperationException.
        ''' </summary>
        Private serialNumberField As Object
        
        ''' <summary>
        ''' UpdateNote is separate from Notes. Setting one leaves the other unchanged, and each is
        ''' sent only when it holds a value.
        ''' </summary>
        Private updateNoteField As Object
        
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
        Public Property FromLocationID() As Object
            Get
                Return Me.fromLocationIDField
            End Get
            Set
                Me.fromLocationIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ToLocationID() As Object
            Get
                Return Me.toLocationIDField
            End Get
            Set
                Me.toLocationIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property QuantityTransferred() As Object
            Get
                Return Me.quantityTransferredField
            End Get
            Set
                Me.quantityTransferredField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TransferByResourceID() As Object
            Get
                Return Me.transferByResourceIDField
            End Get
            Set
                Me.transferByResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TransferDate() As Object
            Get
                Return Me.transferDateField
            End Get
            Set
                Me.transferDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Notes() As Object
            Get
                Return Me.notesField
            End Get
            Set
                Me.notesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SerialNumber() As Object
            Get
                Return Me.serialNumberField
            End Get
            Set
                Me.serialNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UpdateNote() As Object
            Get
                Return Me.updateNoteField
            End Get
            Set
                ' This setter ends the InventoryTransfer sequence. Any property added below it is
                ' serialized after UpdateNote.
                Me.updateNoteField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class PurchaseOrderReceive
        Inherits Entity
        
        ''' <summary>
        ''' PurchaseOrderReceive carries one receipt against a purchase-order item, identified by
        ''' PurchaseOrderItemID. Like the other classes, it holds values without computing or
        ''' checking them.
        ''' </summary>
        Private purchaseOrderItemIDField As Object
        
        ''' <summary>
        ''' The three quantity members are stored separately. With 4 previously received and 6 now
        ''' receiving on an ordered quantity of 12, the class does not compute a back order of 2, so
        ''' the caller sets QuantityBackOrdered if it is to be sent.
        ''' </summary>
        Private quantityPreviouslyReceivedField As Object
        
        Private quantityNowReceivingField As Object
        
        ''' <summary>
        ''' ReceiveDate is sent as xsd:dateTime when a DateTime is assigned. When left as Nothing,
        ''' no ReceiveDate element is written.
        ''' </summary>
        Private receiveDateField As Object
        
        Private quantityBackOrderedField As Object
        
        ''' <summary>
        ''' ReceivedByResourceID is an identifier stored unchanged. Nothing here ties it to
        ''' TransferByResourceID or to any other class's resource identifier.
        ''' </summary>
        Private receivedByResourceIDField As Object
        
        ''' <summary>
        ''' SerialNumber follows the same rule as elsewhere in this file. Assign text to keep
        ''' leading zeros, because a numeric runtime type is sent as a number.
        ''' </summary>
        Private serialNumberField As Object
        
        '''<remarks/>
        Public Property PurchaseOrderItemID() As Object
            Get
                Return Me.purchaseOrderItemIDField
            End Get
            Set
                Me.purchaseOrderItemIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property QuantityPreviouslyReceived() As Object
            Get
                Return Me.quantityPreviouslyReceivedField
            End Get
            Set
                Me.quantityPreviouslyReceivedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property QuantityNowReceiving() As Object
            Get
                ' QuantityNowReceiving is returned exactly as stored. Callers that add it to
                ' QuantityPreviouslyReceived must first convert both from Object, or a run-time
                ' conversion error can occur.
                Return Me.quantityNowReceivingField
            End Get
            Set
                Me.quantityNowReceivingField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReceiveDate() As Object
            Get
                Return Me.receiveDateField
            End Get
            Set
                Me.receiveDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property QuantityBackOrdered() As Object
            Get
                Return Me.quantityBackOrderedField
            End Get
            Set
                Me.quantityBackOrderedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReceivedByResourceID() As Object
            Get
                Return Me.receivedByResourceIDField
            End Get
            Set
                Me.receivedByResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SerialNumber() As Object
            Get
                Return Me.serialNumberField
            End Get
            Set
                ' The last setter in this file stores the value without validation, matching every
                ' other accessor here.
                Me.serialNumberField = value
            End Set
        End Property
    End Class
    
End Namespace
