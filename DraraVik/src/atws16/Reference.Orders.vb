' Holds the purchase-order, purchase-order-item, quote-item, country and sales-order records that
' travel to and from the web service as XML; each class extends Entity and adds its own fields.
' Every field is typed Object and is reached through a property whose getter returns it and whose
' setter stores the assigned value unchanged, so this code does no conversion, range check or
' defaulting. XmlSerializer maps each public property to an element in the namespace given by
' XmlTypeAttribute, and adds an xsi:type attribute recording the runtime type of the value held.
' Instances can be filled by callers and serialized, or created by the serializer from XML, and no
' state is shared between instances. Option Strict Off applies only to this file and permits late
' binding and implicit narrowing, while Option Explicit On still requires every variable to be
' declared.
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
    Partial Public Class PurchaseOrder
        Inherits Entity
        
        ''' <summary>
        ''' Like every field in this class, this is typed Object, so it can hold a boxed Integer, a
        ''' String, a DateTime or Nothing. The compiler therefore cannot check which one a caller
        ''' stores, and the XML carries whichever runtime type is present.
        ''' </summary>
        Private vendorIDField As Object
        
        ''' <summary>
        ''' This is separate from the Status field that SalesOrder declares. The two classes share
        ''' only the members inherited from Entity, so same-named fields in different classes never
        ''' affect each other.
        ''' </summary>
        Private statusField As Object
        
        Private creatorResourceIDField As Object
        
        ''' <summary>
        ''' A DateTime stored here serializes with a dateTime xsi:type. The same date stored as a
        ''' String goes out with a string xsi:type instead, so whether a caller passes a DateTime or
        ''' a String changes the XML that is produced.
        ''' </summary>
        Private createDateTimeField As Object
        
        Private submitDateTimeField As Object
        
        Private cancelDateTimeField As Object
        
        ''' <summary>
        ''' The ship-to fields from here through the postal code are independent Object slots.
        ''' Nothing in this class fills one from another or requires them to be set together, and
        ''' any of them may be left as Nothing.
        ''' </summary>
        Private shipToNameField As Object
        
        Private shipToAddress1Field As Object
        
        Private shipToAddress2Field As Object
        
        Private shipToCityField As Object
        
        Private shipToStateField As Object
        
        Private shipToPostalCodeField As Object
        
        Private generalMemoField As Object
        
        Private phoneField As Object
        
        Private faxField As Object
        
        Private vendorInvoiceNumberField As Object
        
        Private externalPONumberField As Object
        
        Private purchaseForAccountIDField As Object
        
        Private shippingTypeField As Object
        
        Private shippingDateField As Object
        
        ''' <summary>
        ''' Example: assigning 12.5D boxes a Decimal and serializes it with a decimal xsi:type.
        ''' Assigning "12.5" stores a String and serializes it with a string xsi:type, even though
        ''' both carry the same amount.
        ''' </summary>
        Private freightField As Object
        
        Private taxGroupField As Object
        
        Private paymentTermField As Object
        
        Private showTaxCategoryField As Object
        
        Private showEachTaxInGroupField As Object
        
        Private latestEstimatedArrivalDateField As Object
        
        Private useItemDescriptionsFromField As Object
        
        ''' <summary>
        ''' Nothing in this class relates this field to Freight. Setting one leaves the other
        ''' exactly as it was, and no conversion between the two amounts happens here.
        ''' </summary>
        Private internalCurrencyFreightField As Object
        
        Private impersonatorCreatorResourceIDField As Object
        
        Private purchaseOrderTemplateIDField As Object
        
        ''' <summary>
        ''' This is the last field declared. XmlSerializer writes the members inherited from Entity
        ''' first and then these properties in declaration order, so reordering the properties
        ''' changes the element order in the XML.
        ''' </summary>
        Private purchaseOrderNumberField As Object
        
        '''<remarks/>
        Public Property VendorID() As Object
            Get
                ' Returns the stored reference as it is. Because Option Strict is Off, a caller
                ' can write Dim id As Integer = po.VendorID and the conversion runs at run time,
                ' throwing InvalidCastException when the held value cannot be converted.
                Return Me.vendorIDField
            End Get
            Set
                ' No validation is done before storing. Assigning a value type such as an Integer
                ' boxes it into the Object field, and assigning Nothing clears the field, after
                ' which the serializer leaves the element out.
                Me.vendorIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Status() As Object
            Get
                ' Returns the raw Object. The caller decides how to interpret it, because no
                ' enumeration or numeric type is imposed here.
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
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
        Public Property SubmitDateTime() As Object
            Get
                Return Me.submitDateTimeField
            End Get
            Set
                Me.submitDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CancelDateTime() As Object
            Get
                Return Me.cancelDateTimeField
            End Get
            Set
                ' Stores the value unchanged. This class has no rule tying the cancel, submit and
                ' create dates to one another or to Status.
                Me.cancelDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShipToName() As Object
            Get
                Return Me.shipToNameField
            End Get
            Set
                Me.shipToNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShipToAddress1() As Object
            Get
                Return Me.shipToAddress1Field
            End Get
            Set
                Me.shipToAddress1Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShipToAddress2() As Object
            Get
                Return Me.shipToAddress2Field
            End Get
            Set
                Me.shipToAddress2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShipToCity() As Object
            Get
                Return Me.shipToCityField
            End Get
            Set
                Me.shipToCityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShipToState() As Object
            Get
                Return Me.shipToStateField
            End Get
            Set
                Me.shipToStateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShipToPostalCode() As Object
            Get
                Return Me.shipToPostalCodeField
            End Get
            Set
                Me.shipToPostalCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property GeneralMemo() As Object
            Get
                Return Me.generalMemoField
            End Get
            Set
                Me.generalMemoField = value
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
        Public Property Fax() As Object
            Get
                Return Me.faxField
            End Get
            Set
                Me.faxField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VendorInvoiceNumber() As Object
            Get
                Return Me.vendorInvoiceNumberField
            End Get
            Set
                Me.vendorInvoiceNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExternalPONumber() As Object
            Get
                Return Me.externalPONumberField
            End Get
            Set
                Me.externalPONumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PurchaseForAccountID() As Object
            Get
                Return Me.purchaseForAccountIDField
            End Get
            Set
                ' Whatever value is held is written as an element with its own xsi:type. This
                ' class does not check it against any account record.
                Me.purchaseForAccountIDField = value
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
        Public Property ShippingDate() As Object
            Get
                Return Me.shippingDateField
            End Get
            Set
                Me.shippingDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Freight() As Object
            Get
                Return Me.freightField
            End Get
            Set
                Me.freightField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TaxGroup() As Object
            Get
                Return Me.taxGroupField
            End Get
            Set
                ' The tax group and the two show-tax flags are stored independently of one
                ' another. Setting one never changes the others.
                Me.taxGroupField = value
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
        Public Property ShowTaxCategory() As Object
            Get
                ' This holds whatever the caller assigned. A True stored here serializes with a
                ' boolean xsi:type, while the String "True" would go out with a string xsi:type.
                Return Me.showTaxCategoryField
            End Get
            Set
                Me.showTaxCategoryField = value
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
        Public Property LatestEstimatedArrivalDate() As Object
            Get
                Return Me.latestEstimatedArrivalDateField
            End Get
            Set
                Me.latestEstimatedArrivalDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UseItemDescriptionsFrom() As Object
            Get
                Return Me.useItemDescriptionsFromField
            End Get
            Set
                Me.useItemDescriptionsFromField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalCurrencyFreight() As Object
            Get
                Return Me.internalCurrencyFreightField
            End Get
            Set
                Me.internalCurrencyFreightField = value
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
        Public Property PurchaseOrderTemplateID() As Object
            Get
                Return Me.purchaseOrderTemplateIDField
            End Get
            Set
                Me.purchaseOrderTemplateIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PurchaseOrderNumber() As Object
            Get
                Return Me.purchaseOrderNumberField
            End Get
            Set
                ' This is the final accessor of PurchaseOrder. Like the others it only assigns the
                ' field, so an instance may hold any mix of set and unset properties when it is
                ' serialized.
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
    Partial Public Class PurchaseOrderItem
        Inherits Entity
        
        ''' <summary>
        ''' PurchaseOrderItem follows the same pattern as PurchaseOrder, with Object fields behind
        ''' pass-through properties. Names such as ProductID, Quantity and UnitCost that reappear in
        ''' QuoteItem are separate fields with no shared storage.
        ''' </summary>
        Private orderIDField As Object
        
        Private productIDField As Object
        
        Private inventoryLocationIDField As Object
        
        ''' <summary>
        ''' Example: Quantity = 3 stores a boxed Integer that serializes with an int xsi:type, while
        ''' Quantity = "3" stores a String that serializes with a string xsi:type. The two instances
        ''' hold the same number but produce different XML.
        ''' </summary>
        Private quantityField As Object
        
        Private memoField As Object
        
        ''' <summary>
        ''' Nothing in this class combines the unit cost with Quantity. No line total is computed or
        ''' stored here.
        ''' </summary>
        Private unitCostField As Object
        
        Private salesOrderIDField As Object
        
        Private estimatedArrivalDateField As Object
        
        ''' <summary>
        ''' The cost, contract, project and ticket IDs are all optional as far as this class goes.
        ''' Any combination of them may be set or left as Nothing.
        ''' </summary>
        Private costIDField As Object
        
        Private contractIDField As Object
        
        Private projectIDField As Object
        
        Private ticketIDField As Object
        
        ''' <summary>
        ''' This field is independent of UnitCost. Setting one leaves the other unchanged, and this
        ''' class performs no currency conversion between them.
        ''' </summary>
        Private internalCurrencyUnitCostField As Object
        
        '''<remarks/>
        Public Property OrderID() As Object
            Get
                ' When XmlSerializer fills an Object member from an element that has no xsi:type,
                ' the member receives an XmlNode array instead of a number. Code reading this
                ' property must handle that case before converting the value.
                Return Me.orderIDField
            End Get
            Set
                Me.orderIDField = value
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
        Public Property InventoryLocationID() As Object
            Get
                Return Me.inventoryLocationIDField
            End Get
            Set
                Me.inventoryLocationIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Quantity() As Object
            Get
                Return Me.quantityField
            End Get
            Set
                ' Stores the value as given. Zero, negative and fractional values are all accepted
                ' here because no range check exists.
                Me.quantityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Memo() As Object
            Get
                Return Me.memoField
            End Get
            Set
                Me.memoField = value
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
        Public Property SalesOrderID() As Object
            Get
                Return Me.salesOrderIDField
            End Get
            Set
                Me.salesOrderIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EstimatedArrivalDate() As Object
            Get
                Return Me.estimatedArrivalDateField
            End Get
            Set
                Me.estimatedArrivalDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CostID() As Object
            Get
                Return Me.costIDField
            End Get
            Set
                Me.costIDField = value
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
        Public Property ProjectID() As Object
            Get
                Return Me.projectIDField
            End Get
            Set
                Me.projectIDField = value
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
        Public Property InternalCurrencyUnitCost() As Object
            Get
                Return Me.internalCurrencyUnitCostField
            End Get
            Set
                ' This is the last member of PurchaseOrderItem. Its value is written after all the
                ' other properties of the item.
                Me.internalCurrencyUnitCostField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class QuoteItem
        Inherits Entity
        
        ''' <summary>
        ''' QuoteItem has the largest set of fields among these classes and applies the same rule
        ''' throughout: each field holds one Object value and this class derives nothing from the
        ''' others.
        ''' </summary>
        Private averageCostField As Object
        
        Private costIDField As Object
        
        Private descriptionField As Object
        
        Private expenseIDField As Object
        
        Private highestCostField As Object
        
        ''' <summary>
        ''' The taxable and optional flags are stored as Object, not Boolean. An unset flag is
        ''' Nothing rather than False, so readers must treat Nothing as a separate case.
        ''' </summary>
        Private isTaxableField As Object
        
        Private isOptionalField As Object
        
        Private laborIDField As Object
        
        ''' <summary>
        ''' The line, percentage and unit discounts are three separate slots. This class never
        ''' computes one from another or applies any of them to UnitPrice, so setting several can
        ''' leave values that disagree.
        ''' </summary>
        Private lineDiscountField As Object
        
        Private markupRateField As Object
        
        Private nameField As Object
        
        Private percentageDiscountField As Object
        
        Private periodTypeField As Object
        
        Private productIDField As Object
        
        ''' <summary>
        ''' Holds any Object value. For example, after Quantity = 2 and UnitPrice = 10D this class
        ''' stores both values but computes no total of 20 anywhere.
        ''' </summary>
        Private quantityField As Object
        
        Private quoteIDField As Object
        
        Private serviceIDField As Object
        
        Private serviceBundleIDField As Object
        
        Private shippingIDField As Object
        
        Private taxCategoryIDField As Object
        
        ''' <summary>
        ''' This value is only stored. It is not recalculated from UnitPrice, Quantity or
        ''' TaxCategoryID when those properties change.
        ''' </summary>
        Private totalEffectiveTaxField As Object
        
        ''' <summary>
        ''' This backs a property named Type. It holds whatever value the caller assigns, with no
        ''' list of allowed values enforced here.
        ''' </summary>
        Private typeField As Object
        
        Private unitCostField As Object
        
        Private unitDiscountField As Object
        
        Private unitPriceField As Object
        
        ''' <summary>
        ''' The three internal-currency fields from here on mirror UnitPrice, UnitDiscount and
        ''' LineDiscount in name only. They are stored separately, and no conversion keeps them in
        ''' step.
        ''' </summary>
        Private internalCurrencyUnitPriceField As Object
        
        Private internalCurrencyUnitDiscountField As Object
        
        Private internalCurrencyLineDiscountField As Object
        
        ''' <summary>
        ''' This holds the sort position as an Object. This class does not use it to order items,
        ''' and duplicate values across items are not detected.
        ''' </summary>
        Private sortOrderIDField As Object
        
        '''<remarks/>
        Public Property AverageCost() As Object
            Get
                Return Me.averageCostField
            End Get
            Set
                Me.averageCostField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CostID() As Object
            Get
                ' Returns the held value without conversion. With Option Strict Off, comparisons
                ' such as item.CostID = 5 are resolved through late binding at run time.
                Return Me.costIDField
            End Get
            Set
                Me.costIDField = value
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
        Public Property ExpenseID() As Object
            Get
                Return Me.expenseIDField
            End Get
            Set
                Me.expenseIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HighestCost() As Object
            Get
                Return Me.highestCostField
            End Get
            Set
                Me.highestCostField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsTaxable() As Object
            Get
                Return Me.isTaxableField
            End Get
            Set
                Me.isTaxableField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsOptional() As Object
            Get
                Return Me.isOptionalField
            End Get
            Set
                Me.isOptionalField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LaborID() As Object
            Get
                Return Me.laborIDField
            End Get
            Set
                Me.laborIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LineDiscount() As Object
            Get
                Return Me.lineDiscountField
            End Get
            Set
                Me.lineDiscountField = value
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
                ' Stores the value as given. Nothing checks that a percentage lies between 0 and
                ' 100, so 150 or -5 are accepted unchanged.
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
        Public Property ProductID() As Object
            Get
                Return Me.productIDField
            End Get
            Set
                Me.productIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Quantity() As Object
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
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
        Public Property ShippingID() As Object
            Get
                Return Me.shippingIDField
            End Get
            Set
                Me.shippingIDField = value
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
        Public Property TotalEffectiveTax() As Object
            Get
                Return Me.totalEffectiveTaxField
            End Get
            Set
                Me.totalEffectiveTaxField = value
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
        Public Property InternalCurrencyUnitPrice() As Object
            Get
                Return Me.internalCurrencyUnitPriceField
            End Get
            Set
                Me.internalCurrencyUnitPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalCurrencyUnitDiscount() As Object
            Get
                Return Me.internalCurrencyUnitDiscountField
            End Get
            Set
                Me.internalCurrencyUnitDiscountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalCurrencyLineDiscount() As Object
            Get
                Return Me.internalCurrencyLineDiscountField
            End Get
            Set
                Me.internalCurrencyLineDiscountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SortOrderID() As Object
            Get
                Return Me.sortOrderIDField
            End Get
            Set
                ' This is the last accessor of QuoteItem. Assigning Nothing here leaves
                ' SortOrderID out of the serialized item.
                Me.sortOrderIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class Country
        Inherits Entity
        
        ''' <summary>
        ''' Country uses the same pass-through pattern. Its template IDs are separate fields from
        ''' the similarly named members of PurchaseOrder.
        ''' </summary>
        Private addressFormatIDField As Object
        
        ''' <summary>
        ''' Holds any Object value. Nothing, False and the String "False" are three distinct states
        ''' as far as this class and its serialized XML are concerned.
        ''' </summary>
        Private activeField As Object
        
        Private countryCodeField As Object
        
        Private displayNameField As Object
        
        Private invoiceTemplateIDField As Object
        
        ''' <summary>
        ''' Each instance keeps its own flag. Nothing here stops several Country objects from all
        ''' holding True at the same time.
        ''' </summary>
        Private isDefaultCountryField As Object
        
        Private nameField As Object
        
        Private quoteTemplateIDField As Object
        
        ''' <summary>
        ''' This shares its name with PurchaseOrder's field of the same name, but the two are
        ''' unrelated storage. Setting one does not set the other.
        ''' </summary>
        Private purchaseOrderTemplateIDField As Object
        
        '''<remarks/>
        Public Property AddressFormatID() As Object
            Get
                Return Me.addressFormatIDField
            End Get
            Set
                Me.addressFormatIDField = value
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
        Public Property CountryCode() As Object
            Get
                ' Returns the code exactly as stored. No casing, length or format is applied when
                ' it is read.
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DisplayName() As Object
            Get
                Return Me.displayNameField
            End Get
            Set
                Me.displayNameField = value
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
        Public Property IsDefaultCountry() As Object
            Get
                Return Me.isDefaultCountryField
            End Get
            Set
                Me.isDefaultCountryField = value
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
        Public Property QuoteTemplateID() As Object
            Get
                Return Me.quoteTemplateIDField
            End Get
            Set
                Me.quoteTemplateIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PurchaseOrderTemplateID() As Object
            Get
                Return Me.purchaseOrderTemplateIDField
            End Get
            Set
                ' This is the last accessor of Country. It only stores the value, and the value
                ' reaches XML only when the object is serialized.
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
    Partial Public Class SalesOrder
        Inherits Entity
        
        ''' <summary>
        ''' SalesOrder again keeps one Object field per property. Its address fields are separate
        ''' from the ship-to fields of PurchaseOrder even where the names match.
        ''' </summary>
        Private accountIDField As Object
        
        Private titleField As Object
        
        Private statusField As Object
        
        ''' <summary>
        ''' The field is named as a contact but holds any Object value. This class does not restrict
        ''' it to an ID, a name or any other form.
        ''' </summary>
        Private contactField As Object
        
        Private ownerResourceIDField As Object
        
        Private salesOrderDateField As Object
        
        ''' <summary>
        ''' The sales-order date and promised due date are stored independently. Nothing checks that
        ''' the due date falls on or after the order date.
        ''' </summary>
        Private promisedDueDateField As Object
        
        Private billToAddress1Field As Object
        
        Private billToAddress2Field As Object
        
        Private billToCityField As Object
        
        Private billToStateField As Object
        
        Private billToPostalCodeField As Object
        
        ''' <summary>
        ''' Both BillToCountry and BillToCountryID are stored. Nothing keeps them consistent, so one
        ''' can be set while the other is Nothing, or the two can disagree.
        ''' </summary>
        Private billToCountryField As Object
        
        Private shipToAddress1Field As Object
        
        Private shipToAddress2Field As Object
        
        Private shipToCityField As Object
        
        Private shipToStateField As Object
        
        Private shipToPostalCodeField As Object
        
        ''' <summary>
        ''' ShipToCountry mirrors the pairing of BillToCountry with its ID field. It is independent
        ''' of ShipToCountryID declared below and of every bill-to field.
        ''' </summary>
        Private shipToCountryField As Object
        
        Private opportunityIDField As Object
        
        ''' <summary>
        ''' The additional bill-to and ship-to information fields add to the address lines above but
        ''' are not merged with them here. Each is serialized as its own element.
        ''' </summary>
        Private additionalBillToAddressInformationField As Object
        
        Private additionalShipToAddressInformationField As Object
        
        ''' <summary>
        ''' This is stored separately from the text field ShipToCountry. Changing either leaves the
        ''' other untouched.
        ''' </summary>
        Private shipToCountryIDField As Object
        
        Private billToCountryIDField As Object
        
        Private businessDivisionSubdivisionIDField As Object
        
        ''' <summary>
        ''' This is the last field of SalesOrder. Its element follows every other SalesOrder element
        ''' in the serialized order.
        ''' </summary>
        Private impersonatorCreatorResourceIDField As Object
        
        '''<remarks/>
        Public Property AccountID() As Object
            Get
                ' Returns the held Object. A value that came from XML without an xsi:type arrives
                ' as an XmlNode array and fails a direct numeric conversion.
                Return Me.accountIDField
            End Get
            Set
                Me.accountIDField = value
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
        Public Property Status() As Object
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Contact() As Object
            Get
                Return Me.contactField
            End Get
            Set
                Me.contactField = value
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
        Public Property SalesOrderDate() As Object
            Get
                Return Me.salesOrderDateField
            End Get
            Set
                ' Stores the value unchanged. A String date and a DateTime produce different
                ' xsi:type values when serialized.
                Me.salesOrderDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PromisedDueDate() As Object
            Get
                Return Me.promisedDueDateField
            End Get
            Set
                Me.promisedDueDateField = value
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
        Public Property BillToPostalCode() As Object
            Get
                Return Me.billToPostalCodeField
            End Get
            Set
                Me.billToPostalCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillToCountry() As Object
            Get
                Return Me.billToCountryField
            End Get
            Set
                Me.billToCountryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShipToAddress1() As Object
            Get
                Return Me.shipToAddress1Field
            End Get
            Set
                Me.shipToAddress1Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShipToAddress2() As Object
            Get
                Return Me.shipToAddress2Field
            End Get
            Set
                Me.shipToAddress2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShipToCity() As Object
            Get
                Return Me.shipToCityField
            End Get
            Set
                Me.shipToCityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShipToState() As Object
            Get
                Return Me.shipToStateField
            End Get
            Set
                Me.shipToStateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShipToPostalCode() As Object
            Get
                Return Me.shipToPostalCodeField
            End Get
            Set
                Me.shipToPostalCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShipToCountry() As Object
            Get
                Return Me.shipToCountryField
            End Get
            Set
                Me.shipToCountryField = value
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
        Public Property AdditionalBillToAddressInformation() As Object
            Get
                Return Me.additionalBillToAddressInformationField
            End Get
            Set
                Me.additionalBillToAddressInformationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AdditionalShipToAddressInformation() As Object
            Get
                Return Me.additionalShipToAddressInformationField
            End Get
            Set
                Me.additionalShipToAddressInformationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShipToCountryID() As Object
            Get
                Return Me.shipToCountryIDField
            End Get
            Set
                Me.shipToCountryIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillToCountryID() As Object
            Get
                Return Me.billToCountryIDField
            End Get
            Set
                ' Only this field changes here. BillToCountry is not updated to match.
                Me.billToCountryIDField = value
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
                Return Me.impersonatorCreatorResourceIDField
            End Get
            Set
                ' This is the final setter in these classes and, like the rest, only assigns the
                ' field. Any checking, defaulting or conversion has to happen in the code that
                ' fills or reads these objects.
                Me.impersonatorCreatorResourceIDField = value
            End Set
        End Property
    End Class
    
End Namespace
