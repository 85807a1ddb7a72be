' Holds five record classes, Phase, Project, ProductVendor, Product and Task, that XmlSerializer
' fills from the web service's XML and writes back to it. Each class derives from Entity and
' places its elements in the XML namespace named by its XmlType attribute. Every record is a set
' of private Object fields, each exposed by a public property whose getter returns the field and
' whose setter stores the incoming value unchanged, so no conversion, range check or validation
' happens in these classes. Data enters when the serializer sets the properties from a response
' and leaves when calling code sets them and the serializer reads them back out. No member depends
' on another, so properties can be set and read in any order.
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
    Partial Public Class Phase
        Inherits Entity
        
        ''' <summary>
        ''' Every field in Phase is typed Object rather than as a date, number or string, so the
        ''' stored value keeps whatever runtime type the serializer or caller supplied. An element
        ''' that carries an xsi:type such as xsd:dateTime is read back as a boxed DateTime. An
        ''' element with no xsi:type is read by XmlSerializer as an array of XmlNode rather than as
        ''' a scalar, and callers must be ready for both shapes.
        ''' </summary>
        Private createDateField As Object
        
        ''' <summary>
        ''' Nothing here ties this value to any resource record; a caller that needs an integer must
        ''' convert it. For example, CInt on a boxed Int32 42 gives 42, while CInt on an XmlNode
        ''' array throws InvalidCastException.
        ''' </summary>
        Private creatorResourceIDField As Object
        
        ''' <summary>
        ''' A description is stored as given, including an empty string. An empty string is still
        ''' written as an empty element, whereas Nothing writes no element at all.
        ''' </summary>
        Private descriptionField As Object
        
        Private dueDateField As Object
        
        ''' <summary>
        ''' Fractional hours survive only if the stored object is itself fractional. A boxed Double
        ''' 1.5 is written with xsi:type double and read back as 1.5, while a boxed Integer 1
        ''' carries no fraction to begin with.
        ''' </summary>
        Private estimatedHoursField As Object
        
        ''' <summary>
        ''' ExternalID is kept apart from the record's own identity; this class never reads it,
        ''' compares it or fills it.
        ''' </summary>
        Private externalIDField As Object
        
        ''' <summary>
        ''' This value is stored only when something assigns it. Setting any other Phase property
        ''' leaves it unchanged, so it is not a record of local edits.
        ''' </summary>
        Private lastActivityDateTimeField As Object
        
        ''' <summary>
        ''' ParentPhaseID lets one Phase name another, but the link is only a stored value. Nothing
        ''' here resolves it, rejects a phase that names itself, or detects a cycle of parents.
        ''' </summary>
        Private parentPhaseIDField As Object
        
        ''' <summary>
        ''' PhaseNumber is not kept unique or sequential by this class; two Phase objects may hold
        ''' the same number.
        ''' </summary>
        Private phaseNumberField As Object
        
        ''' <summary>
        ''' ProjectID is not checked against any Project object, and changing it does not move the
        ''' phase's tasks, since Task keeps its own ProjectID and PhaseID fields.
        ''' </summary>
        Private projectIDField As Object
        
        ''' <summary>
        ''' Scheduled is typically filled with a boxed Boolean. CBool works on a Boolean or a
        ''' number, where any nonzero value gives True, but fails on an XmlNode array.
        ''' </summary>
        Private scheduledField As Object
        
        ''' <summary>
        ''' StartDate and DueDate are independent fields. A phase whose DueDate falls before its
        ''' StartDate is stored and written out exactly as given.
        ''' </summary>
        Private startDateField As Object
        
        Private titleField As Object
        
        '''<remarks/>
        Public Property CreateDate() As Object
            Get
                ' Returns the stored reference itself rather than a copy. A boxed value cannot be
                ' altered through it, but if the serializer stored an XmlNode array, changes made
                ' to that array's elements are seen by every later read.
                Return Me.createDateField
            End Get
            Set
                ' Stores the value with no check, so assigning Nothing clears the field.
                ' XmlSerializer then writes no CreateDate element at all, because an Object member
                ' without IsNullable is skipped when it is Nothing.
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
        Public Property DueDate() As Object
            Get
                ' No XmlElement attribute renames this property, so the element on the wire is
                ' named DueDate after it. Renaming the property changes the XML element name, and
                ' incoming data under the old name would no longer land here.
                Return Me.dueDateField
            End Get
            Set
                Me.dueDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EstimatedHours() As Object
            Get
                Return Me.estimatedHoursField
            End Get
            Set
                ' Accepts any type; storing a string such as "1.5" writes it with xsi:type string,
                ' not as a number.
                Me.estimatedHoursField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExternalID() As Object
            Get
                Return Me.externalIDField
            End Get
            Set
                Me.externalIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastActivityDateTime() As Object
            Get
                Return Me.lastActivityDateTimeField
            End Get
            Set
                Me.lastActivityDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ParentPhaseID() As Object
            Get
                Return Me.parentPhaseIDField
            End Get
            Set
                ' Assigning the phase's own Id-like value here is accepted without complaint; the
                ' setter compares nothing.
                Me.parentPhaseIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PhaseNumber() As Object
            Get
                Return Me.phaseNumberField
            End Get
            Set
                Me.phaseNumberField = value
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
        Public Property Scheduled() As Object
            Get
                Return Me.scheduledField
            End Get
            Set
                Me.scheduledField = value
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
        Public Property Title() As Object
            Get
                Return Me.titleField
            End Get
            Set
                ' Last Phase setter; like the others, the latest assignment replaces the previous
                ' value, and nothing records what was there before.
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
    Partial Public Class Project
        Inherits Entity
        
        ''' <summary>
        ''' Project's fields are all Object, like those of the other records. The private field
        ''' names matter to runtime serialization enabled by SerializableAttribute, which records
        ''' fields by name, while XmlSerializer reads and writes only the public properties.
        ''' </summary>
        Private projectNameField As Object
        
        ''' <summary>
        ''' AccountID is stored without any link to an account object; the class never dereferences
        ''' it.
        ''' </summary>
        Private accountIDField As Object
        
        Private typeField As Object
        
        Private extProjectTypeField As Object
        
        Private extPNumberField As Object
        
        ''' <summary>
        ''' ProjectNumber is held independently of ProjectName and of any identifier in the base
        ''' class. Nothing here keeps it unique.
        ''' </summary>
        Private projectNumberField As Object
        
        Private descriptionField As Object
        
        Private createDateTimeField As Object
        
        Private creatorResourceIDField As Object
        
        ''' <summary>
        ''' StartDateTime, EndDateTime and Duration are three separate fields. For example, a start
        ''' of day 1 and an end of day 11 leave Duration at whatever was last assigned, not 10.
        ''' </summary>
        Private startDateTimeField As Object
        
        Private endDateTimeField As Object
        
        Private durationField As Object
        
        ''' <summary>
        ''' ActualHours and ActualBilledHours are not compared. A billed figure larger than the
        ''' actual figure is stored as given.
        ''' </summary>
        Private actualHoursField As Object
        
        Private actualBilledHoursField As Object
        
        Private estimatedTimeField As Object
        
        ''' <summary>
        ''' Revenue, cost and margin values are never derived from each other here. Setting
        ''' LaborEstimatedRevenue to 1000 and LaborEstimatedCosts to 600 leaves
        ''' LaborEstimatedMarginPercentage unchanged rather than producing 40.
        ''' </summary>
        Private laborEstimatedRevenueField As Object
        
        Private laborEstimatedCostsField As Object
        
        Private laborEstimatedMarginPercentageField As Object
        
        ''' <summary>
        ''' ProjectCostsRevenue, ProjectCostsBudget and ProjectCostEstimatedMarginPercentage follow
        ''' the same rule: each holds only what was assigned to it.
        ''' </summary>
        Private projectCostsRevenueField As Object
        
        Private projectCostsBudgetField As Object
        
        Private projectCostEstimatedMarginPercentageField As Object
        
        ''' <summary>
        ''' Change-order figures are not added into the labor or project-cost totals by this class;
        ''' each total stays as it was set.
        ''' </summary>
        Private changeOrdersRevenueField As Object
        
        Private changeOrdersBudgetField As Object
        
        Private sGDAField As Object
        
        Private originalEstimatedRevenueField As Object
        
        Private estimatedSalesCostField As Object
        
        ''' <summary>
        ''' The class holds no list of allowed status values, so any object is accepted and written
        ''' back out with its own xsi:type.
        ''' </summary>
        Private statusField As Object
        
        Private contractIDField As Object
        
        Private projectLeadResourceIDField As Object
        
        Private companyOwnerResourceIDField As Object
        
        ''' <summary>
        ''' No range is enforced. A value such as 150 or -5 is stored and serialized as is, and
        ''' setting it to 100 does not fill CompletedDateTime.
        ''' </summary>
        Private completedPercentageField As Object
        
        Private completedDateTimeField As Object
        
        Private statusDetailField As Object
        
        ''' <summary>
        ''' Setting Status does not touch StatusDateTime, because the Status setter assigns only
        ''' statusField. The two can disagree unless the caller updates both.
        ''' </summary>
        Private statusDateTimeField As Object
        
        Private departmentField As Object
        
        Private lineOfBusinessField As Object
        
        Private purchaseOrderNumberField As Object
        
        Private businessDivisionSubdivisionIDField As Object
        
        ''' <summary>
        ''' LastActivityResourceID, LastActivityDateTime and LastActivityPersonType are three
        ''' unrelated fields as far as this code goes. Setting one never clears or refreshes the
        ''' others.
        ''' </summary>
        Private lastActivityResourceIDField As Object
        
        Private lastActivityDateTimeField As Object
        
        Private lastActivityPersonTypeField As Object
        
        Private impersonatorCreatorResourceIDField As Object
        
        Private opportunityIDField As Object
        
        '''<remarks/>
        Public Property ProjectName() As Object
            Get
                ' Among Project's own elements the serializer follows the members' declaration
                ' order, so moving properties can change the order in which elements appear in the
                ' written XML.
                Return Me.projectNameField
            End Get
            Set
                Me.projectNameField = value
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
        Public Property Type() As Object
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExtProjectType() As Object
            Get
                Return Me.extProjectTypeField
            End Get
            Set
                Me.extProjectTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExtPNumber() As Object
            Get
                Return Me.extPNumberField
            End Get
            Set
                Me.extPNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProjectNumber() As Object
            Get
                Return Me.projectNumberField
            End Get
            Set
                ' Stores the value as given; a number and a string of the same digits serialize
                ' with different xsi:type values.
                Me.projectNumberField = value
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
                Me.creatorResourceIDField = value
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
        Public Property Duration() As Object
            Get
                Return Me.durationField
            End Get
            Set
                Me.durationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ActualHours() As Object
            Get
                Return Me.actualHoursField
            End Get
            Set
                Me.actualHoursField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ActualBilledHours() As Object
            Get
                Return Me.actualBilledHoursField
            End Get
            Set
                Me.actualBilledHoursField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EstimatedTime() As Object
            Get
                Return Me.estimatedTimeField
            End Get
            Set
                Me.estimatedTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LaborEstimatedRevenue() As Object
            Get
                Return Me.laborEstimatedRevenueField
            End Get
            Set
                Me.laborEstimatedRevenueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LaborEstimatedCosts() As Object
            Get
                Return Me.laborEstimatedCostsField
            End Get
            Set
                Me.laborEstimatedCostsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LaborEstimatedMarginPercentage() As Object
            Get
                Return Me.laborEstimatedMarginPercentageField
            End Get
            Set
                Me.laborEstimatedMarginPercentageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProjectCostsRevenue() As Object
            Get
                Return Me.projectCostsRevenueField
            End Get
            Set
                Me.projectCostsRevenueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProjectCostsBudget() As Object
            Get
                Return Me.projectCostsBudgetField
            End Get
            Set
                Me.projectCostsBudgetField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProjectCostEstimatedMarginPercentage() As Object
            Get
                Return Me.projectCostEstimatedMarginPercentageField
            End Get
            Set
                Me.projectCostEstimatedMarginPercentageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ChangeOrdersRevenue() As Object
            Get
                Return Me.changeOrdersRevenueField
            End Get
            Set
                Me.changeOrdersRevenueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ChangeOrdersBudget() As Object
            Get
                Return Me.changeOrdersBudgetField
            End Get
            Set
                Me.changeOrdersBudgetField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SGDA() As Object
            Get
                Return Me.sGDAField
            End Get
            Set
                Me.sGDAField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OriginalEstimatedRevenue() As Object
            Get
                Return Me.originalEstimatedRevenueField
            End Get
            Set
                Me.originalEstimatedRevenueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EstimatedSalesCost() As Object
            Get
                Return Me.estimatedSalesCostField
            End Get
            Set
                Me.estimatedSalesCostField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Status() As Object
            Get
                Return Me.statusField
            End Get
            Set
                ' Only the status field changes here; dependent fields such as StatusDetail or
                ' StatusDateTime must be set separately if they are meant to match.
                Me.statusField = value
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
        Public Property ProjectLeadResourceID() As Object
            Get
                Return Me.projectLeadResourceIDField
            End Get
            Set
                Me.projectLeadResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CompanyOwnerResourceID() As Object
            Get
                Return Me.companyOwnerResourceIDField
            End Get
            Set
                Me.companyOwnerResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CompletedPercentage() As Object
            Get
                Return Me.completedPercentageField
            End Get
            Set
                ' Any object is accepted, including a string or a Boolean, since the property type
                ' is Object.
                Me.completedPercentageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CompletedDateTime() As Object
            Get
                Return Me.completedDateTimeField
            End Get
            Set
                Me.completedDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StatusDetail() As Object
            Get
                Return Me.statusDetailField
            End Get
            Set
                Me.statusDetailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StatusDateTime() As Object
            Get
                Return Me.statusDateTimeField
            End Get
            Set
                Me.statusDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Department() As Object
            Get
                Return Me.departmentField
            End Get
            Set
                Me.departmentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LineOfBusiness() As Object
            Get
                Return Me.lineOfBusinessField
            End Get
            Set
                Me.lineOfBusinessField = value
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
        Public Property BusinessDivisionSubdivisionID() As Object
            Get
                Return Me.businessDivisionSubdivisionIDField
            End Get
            Set
                Me.businessDivisionSubdivisionIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastActivityResourceID() As Object
            Get
                Return Me.lastActivityResourceIDField
            End Get
            Set
                Me.lastActivityResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastActivityDateTime() As Object
            Get
                Return Me.lastActivityDateTimeField
            End Get
            Set
                Me.lastActivityDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastActivityPersonType() As Object
            Get
                Return Me.lastActivityPersonTypeField
            End Get
            Set
                Me.lastActivityPersonTypeField = value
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
        Public Property OpportunityID() As Object
            Get
                Return Me.opportunityIDField
            End Get
            Set
                ' OpportunityID is the last Project property, so its element comes last among
                ' Project's own elements when written.
                Me.opportunityIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class ProductVendor
        Inherits Entity
        
        ''' <summary>
        ''' Each ProductVendor pairs one ProductID with one VendorID. Nothing here prevents two
        ''' records from carrying the same pair, or two records for one product from both holding a
        ''' true IsDefault.
        ''' </summary>
        Private productIDField As Object
        
        Private vendorIDField As Object
        
        ''' <summary>
        ''' VendorCost is not copied to or from Product.UnitCost; the two records hold their costs
        ''' separately.
        ''' </summary>
        Private vendorCostField As Object
        
        Private vendorPartNumberField As Object
        
        ''' <summary>
        ''' Active here is a field of the pairing and is independent of Product.Active. An inactive
        ''' product can still have a pairing whose Active value is true.
        ''' </summary>
        Private activeField As Object
        
        ''' <summary>
        ''' IsDefault is not compared with Product.DefaultVendorID, so the two may name different
        ''' vendors.
        ''' </summary>
        Private isDefaultField As Object
        
        '''<remarks/>
        Public Property ProductID() As Object
            Get
                Return Me.productIDField
            End Get
            Set
                ' Like every setter in these classes, this replaces the stored reference without
                ' inspecting it.
                Me.productIDField = value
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
        Public Property VendorCost() As Object
            Get
                Return Me.vendorCostField
            End Get
            Set
                Me.vendorCostField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VendorPartNumber() As Object
            Get
                Return Me.vendorPartNumberField
            End Get
            Set
                Me.vendorPartNumberField = value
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
                ' Last ProductVendor setter; assigning Nothing removes the IsDefault element from
                ' the next serialized output.
                Me.isDefaultField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class Product
        Inherits Entity
        
        ''' <summary>
        ''' Product's fields are all Object, as in the other records. The record keeps pricing,
        ''' vendor and category values side by side with no rule linking them.
        ''' </summary>
        Private nameField As Object
        
        Private descriptionField As Object
        
        ''' <summary>
        ''' SKU is not required to be unique or non-empty; the class stores any value, including
        ''' Nothing.
        ''' </summary>
        Private sKUField As Object
        
        Private linkField As Object
        
        Private productCategoryField As Object
        
        Private externalProductIDField As Object
        
        ''' <summary>
        ''' UnitCost, MarkupRate and UnitPrice are stored separately, and UnitPrice is not computed
        ''' from the other two. With UnitCost 80 and MarkupRate 25, UnitPrice stays whatever was set
        ''' rather than becoming 100.
        ''' </summary>
        Private unitCostField As Object
        
        Private markupRateField As Object
        
        Private unitPriceField As Object
        
        ''' <summary>
        ''' MSRP is not compared with UnitPrice, so a price above the listed MSRP is stored without
        ''' complaint.
        ''' </summary>
        Private mSRPField As Object
        
        ''' <summary>
        ''' DefaultVendorID and a ProductVendor's IsDefault value are separate stored values.
        ''' Setting one leaves the other as it was.
        ''' </summary>
        Private defaultVendorIDField As Object
        
        Private vendorProductNumberField As Object
        
        Private manufacturerNameField As Object
        
        Private manufacturerProductNameField As Object
        
        Private activeField As Object
        
        Private periodTypeField As Object
        
        Private productAllocationCodeIDField As Object
        
        ''' <summary>
        ''' This property's element is named Serialized and holds ordinary data; it has no effect on
        ''' how the class itself is serialized, which SerializableAttribute and XmlSerializer
        ''' control.
        ''' </summary>
        Private serializedField As Object
        
        Private costAllocationCodeIDField As Object
        
        Private doesNotRequireProcurementField As Object
        
        Private internalProductIDField As Object
        
        ''' <summary>
        ''' BillingType and PriceCostMethod are held as opaque values; the class neither interprets
        ''' nor restricts them.
        ''' </summary>
        Private billingTypeField As Object
        
        Private priceCostMethodField As Object
        
        Private eligibleForRmaField As Object
        
        Private impersonatorCreatorResourceIDField As Object
        
        Private defaultInstalledProductCategoryIDField As Object
        
        '''<remarks/>
        Public Property Name() As Object
            Get
                ' Returns exactly what was last stored. A product read from a response without an
                ' xsi:type on this element yields an XmlNode array, not a string.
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
        Public Property SKU() As Object
            Get
                Return Me.sKUField
            End Get
            Set
                Me.sKUField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Link() As Object
            Get
                Return Me.linkField
            End Get
            Set
                Me.linkField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductCategory() As Object
            Get
                Return Me.productCategoryField
            End Get
            Set
                Me.productCategoryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExternalProductID() As Object
            Get
                Return Me.externalProductIDField
            End Get
            Set
                Me.externalProductIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UnitCost() As Object
            Get
                Return Me.unitCostField
            End Get
            Set
                ' Storing a Decimal keeps exact cents, while storing a Double may not. For
                ' example, 0.1 as a Double is written with xsi:type double and carries binary
                ' rounding.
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
        Public Property UnitPrice() As Object
            Get
                Return Me.unitPriceField
            End Get
            Set
                Me.unitPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MSRP() As Object
            Get
                Return Me.mSRPField
            End Get
            Set
                Me.mSRPField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DefaultVendorID() As Object
            Get
                Return Me.defaultVendorIDField
            End Get
            Set
                Me.defaultVendorIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VendorProductNumber() As Object
            Get
                Return Me.vendorProductNumberField
            End Get
            Set
                Me.vendorProductNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ManufacturerName() As Object
            Get
                Return Me.manufacturerNameField
            End Get
            Set
                Me.manufacturerNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ManufacturerProductName() As Object
            Get
                Return Me.manufacturerProductNameField
            End Get
            Set
                Me.manufacturerProductNameField = value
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
        Public Property PeriodType() As Object
            Get
                Return Me.periodTypeField
            End Get
            Set
                Me.periodTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductAllocationCodeID() As Object
            Get
                Return Me.productAllocationCodeIDField
            End Get
            Set
                Me.productAllocationCodeIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Serialized() As Object
            Get
                Return Me.serializedField
            End Get
            Set
                Me.serializedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CostAllocationCodeID() As Object
            Get
                Return Me.costAllocationCodeIDField
            End Get
            Set
                Me.costAllocationCodeIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DoesNotRequireProcurement() As Object
            Get
                Return Me.doesNotRequireProcurementField
            End Get
            Set
                Me.doesNotRequireProcurementField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalProductID() As Object
            Get
                Return Me.internalProductIDField
            End Get
            Set
                Me.internalProductIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillingType() As Object
            Get
                Return Me.billingTypeField
            End Get
            Set
                Me.billingTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PriceCostMethod() As Object
            Get
                Return Me.priceCostMethodField
            End Get
            Set
                Me.priceCostMethodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EligibleForRma() As Object
            Get
                Return Me.eligibleForRmaField
            End Get
            Set
                Me.eligibleForRmaField = value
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
        Public Property DefaultInstalledProductCategoryID() As Object
            Get
                Return Me.defaultInstalledProductCategoryIDField
            End Get
            Set
                ' Last Product setter; any prior value, including one read from the service, is
                ' lost once this assigns.
                Me.defaultInstalledProductCategoryIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class Task
        Inherits Entity
        
        ''' <summary>
        ''' Task's fields are all Object, like those of the other records. None of its setters
        ''' checks a value against Project, Phase or any other record.
        ''' </summary>
        Private allocationCodeIDField As Object
        
        Private assignedResourceIDField As Object
        
        Private assignedResourceRoleIDField As Object
        
        ''' <summary>
        ''' This and IsVisibleInClientPortal are separate flags. A task can hold true here while
        ''' being marked not visible.
        ''' </summary>
        Private canClientPortalUserCompleteTaskField As Object
        
        ''' <summary>
        ''' CompletedDateTime, CompletedByResourceID and CompletedByType are set independently.
        ''' Clearing Status does not clear them.
        ''' </summary>
        Private completedDateTimeField As Object
        
        Private createDateTimeField As Object
        
        Private creatorResourceIDField As Object
        
        Private departmentIDField As Object
        
        Private descriptionField As Object
        
        Private endDateTimeField As Object
        
        ''' <summary>
        ''' EstimatedHours, HoursToBeScheduled and RemainingHours are not derived from each other.
        ''' With EstimatedHours 10 and RemainingHours 4, HoursToBeScheduled keeps its own stored
        ''' value rather than becoming 6.
        ''' </summary>
        Private estimatedHoursField As Object
        
        Private externalIDField As Object
        
        Private hoursToBeScheduledField As Object
        
        Private isVisibleInClientPortalField As Object
        
        Private lastActivityDateTimeField As Object
        
        ''' <summary>
        ''' Nothing checks that PhaseID names a Phase whose ProjectID equals this Task's ProjectID.
        ''' A task with ProjectID 7 and a PhaseID whose phase has ProjectID 9 is kept as given.
        ''' </summary>
        Private phaseIDField As Object
        
        ''' <summary>
        ''' Priority and PriorityLabel are separate fields; changing one does not update the other.
        ''' </summary>
        Private priorityField As Object
        
        Private projectIDField As Object
        
        Private purchaseOrderNumberField As Object
        
        Private remainingHoursField As Object
        
        Private startDateTimeField As Object
        
        Private statusField As Object
        
        ''' <summary>
        ''' TaskIsBillable is not consulted by any other member here. A non-billable task still
        ''' keeps its hours and purchase-order values.
        ''' </summary>
        Private taskIsBillableField As Object
        
        Private taskNumberField As Object
        
        Private taskTypeField As Object
        
        Private titleField As Object
        
        Private priorityLabelField As Object
        
        ''' <summary>
        ''' CreatorType sits beside CreatorResourceID, and CompletedByType sits beside
        ''' CompletedByResourceID; each pair is stored independently, with no check that they agree.
        ''' </summary>
        Private creatorTypeField As Object
        
        Private completedByResourceIDField As Object
        
        Private completedByTypeField As Object
        
        Private lastActivityResourceIDField As Object
        
        Private lastActivityPersonTypeField As Object
        
        Private accountPhysicalLocationIDField As Object
        
        ''' <summary>
        ''' TaskCategoryID is the last Task field; as with every field here, it is Nothing until
        ''' assigned.
        ''' </summary>
        Private taskCategoryIDField As Object
        
        '''<remarks/>
        Public Property AllocationCodeID() As Object
            Get
                ' Returns the stored object; callers converting it to a number must handle both
                ' boxed values and XmlNode arrays.
                Return Me.allocationCodeIDField
            End Get
            Set
                Me.allocationCodeIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AssignedResourceID() As Object
            Get
                Return Me.assignedResourceIDField
            End Get
            Set
                Me.assignedResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AssignedResourceRoleID() As Object
            Get
                Return Me.assignedResourceRoleIDField
            End Get
            Set
                Me.assignedResourceRoleIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CanClientPortalUserCompleteTask() As Object
            Get
                Return Me.canClientPortalUserCompleteTaskField
            End Get
            Set
                Me.canClientPortalUserCompleteTaskField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CompletedDateTime() As Object
            Get
                Return Me.completedDateTimeField
            End Get
            Set
                Me.completedDateTimeField = value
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
                Me.creatorResourceIDField = value
            End Set
        End Property
        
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
        Public Property Description() As Object
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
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
        Public Property EstimatedHours() As Object
            Get
                Return Me.estimatedHoursField
            End Get
            Set
                Me.estimatedHoursField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExternalID() As Object
            Get
                Return Me.externalIDField
            End Get
            Set
                Me.externalIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HoursToBeScheduled() As Object
            Get
                Return Me.hoursToBeScheduledField
            End Get
            Set
                Me.hoursToBeScheduledField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsVisibleInClientPortal() As Object
            Get
                Return Me.isVisibleInClientPortalField
            End Get
            Set
                Me.isVisibleInClientPortalField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastActivityDateTime() As Object
            Get
                Return Me.lastActivityDateTimeField
            End Get
            Set
                Me.lastActivityDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PhaseID() As Object
            Get
                Return Me.phaseIDField
            End Get
            Set
                ' Changing PhaseID leaves ProjectID untouched, so moving a task between projects
                ' means setting both.
                Me.phaseIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Priority() As Object
            Get
                Return Me.priorityField
            End Get
            Set
                Me.priorityField = value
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
        Public Property PurchaseOrderNumber() As Object
            Get
                Return Me.purchaseOrderNumberField
            End Get
            Set
                Me.purchaseOrderNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RemainingHours() As Object
            Get
                Return Me.remainingHoursField
            End Get
            Set
                Me.remainingHoursField = value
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
        Public Property Status() As Object
            Get
                Return Me.statusField
            End Get
            Set
                ' Stores any value; setting a completed-looking status does not fill
                ' CompletedDateTime or CompletedByResourceID.
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TaskIsBillable() As Object
            Get
                Return Me.taskIsBillableField
            End Get
            Set
                Me.taskIsBillableField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TaskNumber() As Object
            Get
                Return Me.taskNumberField
            End Get
            Set
                Me.taskNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TaskType() As Object
            Get
                Return Me.taskTypeField
            End Get
            Set
                Me.taskTypeField = value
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
        Public Property PriorityLabel() As Object
            Get
                Return Me.priorityLabelField
            End Get
            Set
                Me.priorityLabelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreatorType() As Object
            Get
                Return Me.creatorTypeField
            End Get
            Set
                Me.creatorTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CompletedByResourceID() As Object
            Get
                Return Me.completedByResourceIDField
            End Get
            Set
                Me.completedByResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CompletedByType() As Object
            Get
                Return Me.completedByTypeField
            End Get
            Set
                Me.completedByTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastActivityResourceID() As Object
            Get
                Return Me.lastActivityResourceIDField
            End Get
            Set
                Me.lastActivityResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastActivityPersonType() As Object
            Get
                Return Me.lastActivityPersonTypeField
            End Get
            Set
                Me.lastActivityPersonTypeField = value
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
        Public Property TaskCategoryID() As Object
            Get
                Return Me.taskCategoryIDField
            End Get
            Set
                ' Last setter in the file; like the rest, it stores the value unchanged, so a
                ' wrong type only surfaces when the serializer writes it or a caller converts it.
                Me.taskCategoryIDField = value
            End Set
        End Property
    End Class
    
End Namespace
