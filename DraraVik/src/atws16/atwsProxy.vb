' Plain data classes for invoice templates, custom-field definitions and their list items,
' internal locations, ticket costs, change-request approvals and change-request links. Each class
' derives from Entity and keeps one private backing field for each public property. XmlSerializer
' reads and writes only the public read/write properties, so each property name becomes an element
' name in the namespace set by the type's XmlType attribute. The private fields matter only to the
' runtime serialization that the Serializable attribute turns on. Every property is typed Object
' and no member validates, converts or computes anything, so values pass through unchanged in both
' directions and the runtime type of a stored value decides how it goes on the wire.
Imports System.Xml.Serialization

Namespace atws16
    ''' <summary>
    ''' Twenty-five Object properties, each a direct get/set over its own field. XmlType sets no
    ''' TypeName, so the class name becomes the XML type name, and renaming the class changes what
    ''' appears on the wire. The namespace string is part of the same contract: changing it makes
    ''' the serializer write, and expect to read, elements in a different namespace.
    ''' DebuggerStepThrough makes Step Into pass over these accessors. DesignerCategory("code")
    ''' makes Visual Studio open the file in code view rather than a component designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"), _
    System.SerializableAttribute(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")> _
    Public Class InvoiceTemplate
        Inherits Entity

        ''' <summary>
        ''' The backing fields are private, so XmlSerializer never touches them; only the matching
        ''' public properties are written or read. Under runtime serialization enabled by
        ''' Serializable, the field names themselves are recorded. Renaming a field therefore breaks
        ''' that form even though the XML stays the same.
        ''' </summary>
        Private displayTaxCategoryField As Object

        Private displayTaxCategorySuperscriptsField As Object

        Private displaySeparateLineItemForEachTaxField As Object

        Private groupByField As Object

        Private itemizeItemsInEachGroupField As Object

        Private sortByField As Object

        Private itemizeServicesAndBundlesField As Object

        Private displayZeroAmountRecurringServicesAndBundlesField As Object

        Private displayRecurringServiceContractLaborField As Object

        Private displayFixedPriceContractLaborField As Object

        Private rateCostExpressionField As Object

        Private coveredByRecurringServiceFixedPricePerTicketContractLabelField As Object

        Private coveredByBlockRetainerContractLabelField As Object

        Private nonBillableLaborLabelField As Object

        Private pageLayoutField As Object

        Private paymentTermsField As Object

        Private pageNumberFormatField As Object

        Private dateFormatField As Object

        Private numberFormatField As Object

        Private timeFormatField As Object

        Private nameField As Object

        Private showGridHeaderField As Object

        Private showVerticalGridLinesField As Object

        Private currencyPositiveFormatField As Object

        Private currencyNegativeFormatField As Object

        ''' <summary>
        ''' The stored type drives the output. Assigning Boolean True writes this element with an
        ''' xsi:type naming the XML Schema boolean type and the text true. Assigning the String
        ''' "true" writes an xsi:type naming the schema string type instead, so the receiver sees a
        ''' different type for what looks like the same value.
        ''' </summary>
        Public Property DisplayTaxCategory() As Object
            Get
                ' On read, an element that carries a known xsi:type comes back as that .NET type,
                ' such as Boolean. An element without xsi:type comes back as an array of XmlNode.
                ' Test the runtime type before casting the returned object.
                Return Me.displayTaxCategoryField
            End Get
            Set(ByVal value As Object)
                ' Assigning Nothing clears the field. XmlSerializer then leaves the element out
                ' entirely rather than writing an empty one, so the receiver gets no value at all,
                ' not a blank.
                Me.displayTaxCategoryField = value
            End Set
        End Property

        Public Property DisplayTaxCategorySuperscripts() As Object
            Get
                Return Me.displayTaxCategorySuperscriptsField
            End Get
            Set(ByVal value As Object)
                Me.displayTaxCategorySuperscriptsField = value
            End Set
        End Property

        Public Property DisplaySeparateLineItemForEachTax() As Object
            Get
                Return Me.displaySeparateLineItemForEachTaxField
            End Get
            Set(ByVal value As Object)
                Me.displaySeparateLineItemForEachTaxField = value
            End Set
        End Property

        ''' <summary>
        ''' No range or set of allowed values is enforced here. Any object is accepted, including
        ''' one of a type the serializer cannot map; that only fails, with an
        ''' InvalidOperationException, when serialization runs.
        ''' </summary>
        Public Property GroupBy() As Object
            Get
                Return Me.groupByField
            End Get
            Set(ByVal value As Object)
                Me.groupByField = value
            End Set
        End Property

        Public Property ItemizeItemsInEachGroup() As Object
            Get
                Return Me.itemizeItemsInEachGroupField
            End Get
            Set(ByVal value As Object)
                Me.itemizeItemsInEachGroupField = value
            End Set
        End Property

        ''' <summary>
        ''' Like GroupBy, SortBy is stored as given. Neither property reorders or groups anything
        ''' inside this class.
        ''' </summary>
        Public Property SortBy() As Object
            Get
                Return Me.sortByField
            End Get
            Set(ByVal value As Object)
                Me.sortByField = value
            End Set
        End Property

        Public Property ItemizeServicesAndBundles() As Object
            Get
                Return Me.itemizeServicesAndBundlesField
            End Get
            Set(ByVal value As Object)
                Me.itemizeServicesAndBundlesField = value
            End Set
        End Property

        Public Property DisplayZeroAmountRecurringServicesAndBundles() As Object
            Get
                Return Me.displayZeroAmountRecurringServicesAndBundlesField
            End Get
            Set(ByVal value As Object)
                Me.displayZeroAmountRecurringServicesAndBundlesField = value
            End Set
        End Property

        Public Property DisplayRecurringServiceContractLabor() As Object
            Get
                Return Me.displayRecurringServiceContractLaborField
            End Get
            Set(ByVal value As Object)
                Me.displayRecurringServiceContractLaborField = value
            End Set
        End Property

        Public Property DisplayFixedPriceContractLabor() As Object
            Get
                Return Me.displayFixedPriceContractLaborField
            End Get
            Set(ByVal value As Object)
                Me.displayFixedPriceContractLaborField = value
            End Set
        End Property

        ''' <summary>
        ''' The expression is held as an opaque object. Nothing in this class parses or evaluates
        ''' it.
        ''' </summary>
        Public Property RateCostExpression() As Object
            Get
                Return Me.rateCostExpressionField
            End Get
            Set(ByVal value As Object)
                Me.rateCostExpressionField = value
            End Set
        End Property

        Public Property CoveredByRecurringServiceFixedPricePerTicketContractLabel() As Object
            Get
                Return Me.coveredByRecurringServiceFixedPricePerTicketContractLabelField
            End Get
            Set(ByVal value As Object)
                Me.coveredByRecurringServiceFixedPricePerTicketContractLabelField = value
            End Set
        End Property

        Public Property CoveredByBlockRetainerContractLabel() As Object
            Get
                Return Me.coveredByBlockRetainerContractLabelField
            End Get
            Set(ByVal value As Object)
                Me.coveredByBlockRetainerContractLabelField = value
            End Set
        End Property

        Public Property NonBillableLaborLabel() As Object
            Get
                Return Me.nonBillableLaborLabelField
            End Get
            Set(ByVal value As Object)
                Me.nonBillableLaborLabelField = value
            End Set
        End Property

        ''' <summary>
        ''' Layout and the formatting properties that follow are independent. Changing PageLayout
        ''' does not reset DateFormat, NumberFormat or any other setting.
        ''' </summary>
        Public Property PageLayout() As Object
            Get
                Return Me.pageLayoutField
            End Get
            Set(ByVal value As Object)
                Me.pageLayoutField = value
            End Set
        End Property

        Public Property PaymentTerms() As Object
            Get
                Return Me.paymentTermsField
            End Get
            Set(ByVal value As Object)
                Me.paymentTermsField = value
            End Set
        End Property

        Public Property PageNumberFormat() As Object
            Get
                Return Me.pageNumberFormatField
            End Get
            Set(ByVal value As Object)
                Me.pageNumberFormatField = value
            End Set
        End Property

        Public Property DateFormat() As Object
            Get
                Return Me.dateFormatField
            End Get
            Set(ByVal value As Object)
                Me.dateFormatField = value
            End Set
        End Property

        Public Property NumberFormat() As Object
            Get
                Return Me.numberFormatField
            End Get
            Set(ByVal value As Object)
                Me.numberFormatField = value
            End Set
        End Property

        Public Property TimeFormat() As Object
            Get
                Return Me.timeFormatField
            End Get
            Set(ByVal value As Object)
                Me.timeFormatField = value
            End Set
        End Property

        ''' <summary>
        ''' No XmlElement attribute pins the element name, so renaming this property renames the XML
        ''' element and breaks the exchange with the service.
        ''' </summary>
        Public Property Name() As Object
            Get
                Return Me.nameField
            End Get
            Set(ByVal value As Object)
                Me.nameField = value
            End Set
        End Property

        Public Property ShowGridHeader() As Object
            Get
                Return Me.showGridHeaderField
            End Get
            Set(ByVal value As Object)
                Me.showGridHeaderField = value
            End Set
        End Property

        Public Property ShowVerticalGridLines() As Object
            Get
                Return Me.showVerticalGridLinesField
            End Get
            Set(ByVal value As Object)
                Me.showVerticalGridLinesField = value
            End Set
        End Property

        ''' <summary>
        ''' The positive and negative currency formats are kept separately. Setting one leaves the
        ''' other as it was, including Nothing, which drops that element from the output.
        ''' </summary>
        Public Property CurrencyPositiveFormat() As Object
            Get
                Return Me.currencyPositiveFormatField
            End Get
            Set(ByVal value As Object)
                Me.currencyPositiveFormatField = value
            End Set
        End Property

        Public Property CurrencyNegativeFormat() As Object
            Get
                Return Me.currencyNegativeFormatField
            End Get
            Set(ByVal value As Object)
                Me.currencyNegativeFormatField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Ties a value to two identifiers, AdditionalInvoiceFieldID and InvoiceBatchID. Both are held
    ''' as plain objects, and no lookup or consistency check links them to other records here. The
    ''' same XmlType namespace as the other classes in this file places its elements beside theirs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"), _
    System.SerializableAttribute(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")> _
    Public Class AdditionalInvoiceFieldValue
        Inherits Entity

        Private additionalInvoiceFieldIDField As Object

        Private invoiceBatchIDField As Object

        Private fieldValueField As Object

        ''' <summary>
        ''' An id can be any object; an Integer and a Long holding the same number serialize with
        ''' different xsi:type values.
        ''' </summary>
        Public Property AdditionalInvoiceFieldID() As Object
            Get
                Return Me.additionalInvoiceFieldIDField
            End Get
            Set(ByVal value As Object)
                Me.additionalInvoiceFieldIDField = value
            End Set
        End Property

        Public Property InvoiceBatchID() As Object
            Get
                Return Me.invoiceBatchIDField
            End Get
            Set(ByVal value As Object)
                Me.invoiceBatchIDField = value
            End Set
        End Property

        ''' <summary>
        ''' FieldValue accepts any type. Integer 5 serializes with the schema int type, while the
        ''' String "5" serializes with the schema string type. A receiver that compares types may
        ''' treat the two differently.
        ''' </summary>
        Public Property FieldValue() As Object
            Get
                Return Me.fieldValueField
            End Get
            Set(ByVal value As Object)
                Me.fieldValueField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One selectable entry for a custom field, tied to its definition only through UdfFieldId. The
    ''' export text and the display text sit in separate properties, so changing one never changes
    ''' the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"), _
    System.SerializableAttribute(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")> _
    Public Class UserDefinedFieldListItem
        Inherits Entity

        ''' <summary>
        ''' This id is not checked against any UserDefinedFieldDefinition. A stale or missing id
        ''' passes through unchanged.
        ''' </summary>
        Private udfFieldIdField As Object

        Private valueForExportField As Object

        Private valueForDisplayField As Object

        Private createDateField As Object

        Private isActiveField As Object

        Public Property UdfFieldId() As Object
            Get
                Return Me.udfFieldIdField
            End Get
            Set(ByVal value As Object)
                Me.udfFieldIdField = value
            End Set
        End Property

        ''' <summary>
        ''' Setting ValueForExport leaves ValueForDisplay as it was; keeping the two in step is up
        ''' to the caller.
        ''' </summary>
        Public Property ValueForExport() As Object
            Get
                Return Me.valueForExportField
            End Get
            Set(ByVal value As Object)
                Me.valueForExportField = value
            End Set
        End Property

        Public Property ValueForDisplay() As Object
            Get
                Return Me.valueForDisplayField
            End Get
            Set(ByVal value As Object)
                Me.valueForDisplayField = value
            End Set
        End Property

        ''' <summary>
        ''' A DateTime stored here serializes with the schema dateTime type. A string stays a
        ''' string, and nothing parses it into a date.
        ''' </summary>
        Public Property CreateDate() As Object
            Get
                Return Me.createDateField
            End Get
            Set(ByVal value As Object)
                Me.createDateField = value
            End Set
        End Property

        ''' <summary>
        ''' Storing False keeps the entry in the object; nothing filters inactive items out in this
        ''' class.
        ''' </summary>
        Public Property IsActive() As Object
            Get
                Return Me.isActiveField
            End Get
            Set(ByVal value As Object)
                Me.isActiveField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Eighteen Object properties describing one custom field, each a plain accessor over its
    ''' field. The flags, the default value and the formatting settings are not checked against one
    ''' another or against DataType here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"), _
    System.SerializableAttribute(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")> _
    Public Class UserDefinedFieldDefinition
        Inherits Entity

        Private nameField As Object

        Private descriptionField As Object

        Private udfTypeField As Object

        Private dataTypeField As Object

        ''' <summary>
        ''' DefaultValue is not converted to match DataType. A string default stored on a numeric
        ''' definition is sent as a string.
        ''' </summary>
        Private defaultValueField As Object

        Private isFieldMappingField As Object

        Private isProtectedField As Object

        ''' <summary>
        ''' A flag value only. This class applies no encryption or protection based on IsEncrypted
        ''' or IsProtected.
        ''' </summary>
        Private isEncryptedField As Object

        ''' <summary>
        ''' IsRequired is not enforced by anything here. A list item or value for this field can
        ''' still be built with no value.
        ''' </summary>
        Private isRequiredField As Object

        Private isActiveField As Object

        Private createDateField As Object

        Private mergeVariableNameField As Object

        ''' <summary>
        ''' Holds an id for another definition as a plain object. Nothing checks that it exists, or
        ''' that it differs from this definition's own id.
        ''' </summary>
        Private crmToProjectUdfIdField As Object

        Private displayFormatField As Object

        Private sortOrderField As Object

        ''' <summary>
        ''' Nothing here rounds DefaultValue or any other value to this count. Storing 2 here and
        ''' 1.234 as the default keeps 1.234 exactly as it was.
        ''' </summary>
        Private numberOfDecimalPlacesField As Object

        Private isVisibleToClientPortalField As Object

        Private isPrivateField As Object

        Public Property Name() As Object
            Get
                Return Me.nameField
            End Get
            Set(ByVal value As Object)
                Me.nameField = value
            End Set
        End Property

        Public Property Description() As Object
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As Object)
                Me.descriptionField = value
            End Set
        End Property

        Public Property UdfType() As Object
            Get
                Return Me.udfTypeField
            End Get
            Set(ByVal value As Object)
                Me.udfTypeField = value
            End Set
        End Property

        Public Property DataType() As Object
            Get
                Return Me.dataTypeField
            End Get
            Set(ByVal value As Object)
                Me.dataTypeField = value
            End Set
        End Property

        Public Property DefaultValue() As Object
            Get
                Return Me.defaultValueField
            End Get
            Set(ByVal value As Object)
                Me.defaultValueField = value
            End Set
        End Property

        Public Property IsFieldMapping() As Object
            Get
                Return Me.isFieldMappingField
            End Get
            Set(ByVal value As Object)
                Me.isFieldMappingField = value
            End Set
        End Property

        Public Property IsProtected() As Object
            Get
                Return Me.isProtectedField
            End Get
            Set(ByVal value As Object)
                Me.isProtectedField = value
            End Set
        End Property

        Public Property IsEncrypted() As Object
            Get
                Return Me.isEncryptedField
            End Get
            Set(ByVal value As Object)
                Me.isEncryptedField = value
            End Set
        End Property

        Public Property IsRequired() As Object
            Get
                Return Me.isRequiredField
            End Get
            Set(ByVal value As Object)
                Me.isRequiredField = value
            End Set
        End Property

        Public Property IsActive() As Object
            Get
                Return Me.isActiveField
            End Get
            Set(ByVal value As Object)
                Me.isActiveField = value
            End Set
        End Property

        Public Property CreateDate() As Object
            Get
                Return Me.createDateField
            End Get
            Set(ByVal value As Object)
                Me.createDateField = value
            End Set
        End Property

        Public Property MergeVariableName() As Object
            Get
                Return Me.mergeVariableNameField
            End Get
            Set(ByVal value As Object)
                Me.mergeVariableNameField = value
            End Set
        End Property

        Public Property CrmToProjectUdfId() As Object
            Get
                Return Me.crmToProjectUdfIdField
            End Get
            Set(ByVal value As Object)
                Me.crmToProjectUdfIdField = value
            End Set
        End Property

        Public Property DisplayFormat() As Object
            Get
                Return Me.displayFormatField
            End Get
            Set(ByVal value As Object)
                Me.displayFormatField = value
            End Set
        End Property

        ''' <summary>
        ''' SortOrder is stored only. Nothing in this class sorts by it, and two definitions with
        ''' the same sort order are not rejected.
        ''' </summary>
        Public Property SortOrder() As Object
            Get
                Return Me.sortOrderField
            End Get
            Set(ByVal value As Object)
                Me.sortOrderField = value
            End Set
        End Property

        Public Property NumberOfDecimalPlaces() As Object
            Get
                Return Me.numberOfDecimalPlacesField
            End Get
            Set(ByVal value As Object)
                Me.numberOfDecimalPlacesField = value
            End Set
        End Property

        ''' <summary>
        ''' This flag and IsPrivate are independent. Setting both True is not prevented here.
        ''' </summary>
        Public Property IsVisibleToClientPortal() As Object
            Get
                Return Me.isVisibleToClientPortalField
            End Get
            Set(ByVal value As Object)
                Me.isVisibleToClientPortalField = value
            End Set
        End Property

        Public Property IsPrivate() As Object
            Get
                Return Me.isPrivateField
            End Get
            Set(ByVal value As Object)
                Me.isPrivateField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Eleven Object properties for one office location. The address parts stay in separate
    ''' properties and are never combined into a single address line, so each one is sent as its own
    ''' element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"), _
    System.SerializableAttribute(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")> _
    Public Class InternalLocation
        Inherits Entity

        Private nameField As Object

        Private address1Field As Object

        Private address2Field As Object

        Private cityField As Object

        Private stateField As Object

        Private postalCodeField As Object

        Private countryField As Object

        Private additionalAddressInfoField As Object

        Private timeZoneField As Object

        Private holidaySetIdField As Object

        ''' <summary>
        ''' Nothing keeps only one location marked as default. Two instances can both hold True, and
        ''' each serializes that way.
        ''' </summary>
        Private isDefaultField As Object

        Public Property Name() As Object
            Get
                Return Me.nameField
            End Get
            Set(ByVal value As Object)
                Me.nameField = value
            End Set
        End Property

        Public Property Address1() As Object
            Get
                Return Me.address1Field
            End Get
            Set(ByVal value As Object)
                Me.address1Field = value
            End Set
        End Property

        Public Property Address2() As Object
            Get
                Return Me.address2Field
            End Get
            Set(ByVal value As Object)
                Me.address2Field = value
            End Set
        End Property

        Public Property City() As Object
            Get
                Return Me.cityField
            End Get
            Set(ByVal value As Object)
                Me.cityField = value
            End Set
        End Property

        Public Property State() As Object
            Get
                Return Me.stateField
            End Get
            Set(ByVal value As Object)
                Me.stateField = value
            End Set
        End Property

        Public Property PostalCode() As Object
            Get
                Return Me.postalCodeField
            End Get
            Set(ByVal value As Object)
                Me.postalCodeField = value
            End Set
        End Property

        Public Property Country() As Object
            Get
                Return Me.countryField
            End Get
            Set(ByVal value As Object)
                Me.countryField = value
            End Set
        End Property

        Public Property AdditionalAddressInfo() As Object
            Get
                Return Me.additionalAddressInfoField
            End Get
            Set(ByVal value As Object)
                Me.additionalAddressInfoField = value
            End Set
        End Property

        ''' <summary>
        ''' The zone is stored as an opaque value. No times in this or any other class here are
        ''' converted by it.
        ''' </summary>
        Public Property TimeZone() As Object
            Get
                Return Me.timeZoneField
            End Get
            Set(ByVal value As Object)
                Me.timeZoneField = value
            End Set
        End Property

        ''' <summary>
        ''' The holiday set is referenced only by this id, with no lookup or existence check.
        ''' </summary>
        Public Property HolidaySetId() As Object
            Get
                Return Me.holidaySetIdField
            End Get
            Set(ByVal value As Object)
                Me.holidaySetIdField = value
            End Set
        End Property

        Public Property IsDefault() As Object
            Get
                Return Me.isDefaultField
            End Get
            Set(ByVal value As Object)
                Me.isDefaultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Twenty-seven Object properties for one cost line on a ticket. Amounts, quantities and the
    ''' status fields are each set on their own, and nothing here derives one from another.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"), _
    System.SerializableAttribute(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")> _
    Public Class TicketCost
        Inherits Entity

        Private allocationCodeIDField As Object

        ''' <summary>
        ''' BillableAmount is not recomputed from UnitPrice and UnitQuantity. With UnitPrice 20 and
        ''' UnitQuantity 3 it keeps whatever was assigned, which need not be 60.
        ''' </summary>
        Private billableAmountField As Object

        Private billableToAccountField As Object

        ''' <summary>
        ''' Billed and BillableToAccount are independent flags. Marking a cost as billed here
        ''' changes nothing else on the object.
        ''' </summary>
        Private billedField As Object

        Private costTypeField As Object

        Private createDateField As Object

        Private creatorResourceIDField As Object

        Private datePurchasedField As Object

        Private descriptionField As Object

        ''' <summary>
        ''' ExtendedCost is never derived either. With UnitCost 10 and UnitQuantity 3, ExtendedCost
        ''' stays at its assigned value, or Nothing, rather than 30.
        ''' </summary>
        Private extendedCostField As Object

        Private internalPurchaseOrderNumberField As Object

        Private productIDField As Object

        Private purchaseOrderNumberField As Object

        Private nameField As Object

        Private contractServiceIDField As Object

        Private contractServiceBundleIDField As Object

        ''' <summary>
        ''' Setting Status does not touch StatusLastModifiedBy or StatusLastModifiedDate. Those keep
        ''' their old values unless they are set separately.
        ''' </summary>
        Private statusField As Object

        Private statusLastModifiedByField As Object

        Private statusLastModifiedDateField As Object

        Private unitCostField As Object

        Private unitPriceField As Object

        Private unitQuantityField As Object

        ''' <summary>
        ''' Both internal-currency amounts are stored alongside BillableAmount and UnitPrice with no
        ''' conversion between them. A change to one pair leaves the other pair as it was.
        ''' </summary>
        Private internalCurrencyBillableAmountField As Object

        Private internalCurrencyUnitPriceField As Object

        Private businessDivisionSubdivisionIDField As Object

        ''' <summary>
        ''' The link to the ticket is a plain id that is not validated. A cost with TicketID Nothing
        ''' serializes with no TicketID element at all.
        ''' </summary>
        Private ticketIDField As Object

        Private notesField As Object

        Public Property AllocationCodeID() As Object
            Get
                Return Me.allocationCodeIDField
            End Get
            Set(ByVal value As Object)
                Me.allocationCodeIDField = value
            End Set
        End Property

        ''' <summary>
        ''' An amount stored as Decimal serializes with the schema decimal type and one stored as
        ''' Double with the schema double type, so pick one type and use it consistently.
        ''' </summary>
        Public Property BillableAmount() As Object
            Get
                Return Me.billableAmountField
            End Get
            Set(ByVal value As Object)
                Me.billableAmountField = value
            End Set
        End Property

        Public Property BillableToAccount() As Object
            Get
                Return Me.billableToAccountField
            End Get
            Set(ByVal value As Object)
                Me.billableToAccountField = value
            End Set
        End Property

        Public Property Billed() As Object
            Get
                Return Me.billedField
            End Get
            Set(ByVal value As Object)
                Me.billedField = value
            End Set
        End Property

        Public Property CostType() As Object
            Get
                Return Me.costTypeField
            End Get
            Set(ByVal value As Object)
                Me.costTypeField = value
            End Set
        End Property

        Public Property CreateDate() As Object
            Get
                Return Me.createDateField
            End Get
            Set(ByVal value As Object)
                Me.createDateField = value
            End Set
        End Property

        Public Property CreatorResourceID() As Object
            Get
                Return Me.creatorResourceIDField
            End Get
            Set(ByVal value As Object)
                Me.creatorResourceIDField = value
            End Set
        End Property

        Public Property DatePurchased() As Object
            Get
                Return Me.datePurchasedField
            End Get
            Set(ByVal value As Object)
                Me.datePurchasedField = value
            End Set
        End Property

        Public Property Description() As Object
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As Object)
                Me.descriptionField = value
            End Set
        End Property

        Public Property ExtendedCost() As Object
            Get
                Return Me.extendedCostField
            End Get
            Set(ByVal value As Object)
                Me.extendedCostField = value
            End Set
        End Property

        Public Property InternalPurchaseOrderNumber() As Object
            Get
                Return Me.internalPurchaseOrderNumberField
            End Get
            Set(ByVal value As Object)
                Me.internalPurchaseOrderNumberField = value
            End Set
        End Property

        Public Property ProductID() As Object
            Get
                Return Me.productIDField
            End Get
            Set(ByVal value As Object)
                Me.productIDField = value
            End Set
        End Property

        Public Property PurchaseOrderNumber() As Object
            Get
                Return Me.purchaseOrderNumberField
            End Get
            Set(ByVal value As Object)
                Me.purchaseOrderNumberField = value
            End Set
        End Property

        Public Property Name() As Object
            Get
                Return Me.nameField
            End Get
            Set(ByVal value As Object)
                Me.nameField = value
            End Set
        End Property

        Public Property ContractServiceID() As Object
            Get
                Return Me.contractServiceIDField
            End Get
            Set(ByVal value As Object)
                Me.contractServiceIDField = value
            End Set
        End Property

        Public Property ContractServiceBundleID() As Object
            Get
                Return Me.contractServiceBundleIDField
            End Get
            Set(ByVal value As Object)
                Me.contractServiceBundleIDField = value
            End Set
        End Property

        Public Property Status() As Object
            Get
                Return Me.statusField
            End Get
            Set(ByVal value As Object)
                Me.statusField = value
            End Set
        End Property

        Public Property StatusLastModifiedBy() As Object
            Get
                Return Me.statusLastModifiedByField
            End Get
            Set(ByVal value As Object)
                Me.statusLastModifiedByField = value
            End Set
        End Property

        Public Property StatusLastModifiedDate() As Object
            Get
                Return Me.statusLastModifiedDateField
            End Get
            Set(ByVal value As Object)
                Me.statusLastModifiedDateField = value
            End Set
        End Property

        Public Property UnitCost() As Object
            Get
                Return Me.unitCostField
            End Get
            Set(ByVal value As Object)
                Me.unitCostField = value
            End Set
        End Property

        Public Property UnitPrice() As Object
            Get
                Return Me.unitPriceField
            End Get
            Set(ByVal value As Object)
                Me.unitPriceField = value
            End Set
        End Property

        ''' <summary>
        ''' No check stops a zero or negative quantity. Such values pass through unchanged, just
        ''' like the unit cost and price.
        ''' </summary>
        Public Property UnitQuantity() As Object
            Get
                Return Me.unitQuantityField
            End Get
            Set(ByVal value As Object)
                Me.unitQuantityField = value
            End Set
        End Property

        Public Property InternalCurrencyBillableAmount() As Object
            Get
                Return Me.internalCurrencyBillableAmountField
            End Get
            Set(ByVal value As Object)
                Me.internalCurrencyBillableAmountField = value
            End Set
        End Property

        Public Property InternalCurrencyUnitPrice() As Object
            Get
                Return Me.internalCurrencyUnitPriceField
            End Get
            Set(ByVal value As Object)
                Me.internalCurrencyUnitPriceField = value
            End Set
        End Property

        Public Property BusinessDivisionSubdivisionID() As Object
            Get
                Return Me.businessDivisionSubdivisionIDField
            End Get
            Set(ByVal value As Object)
                Me.businessDivisionSubdivisionIDField = value
            End Set
        End Property

        Public Property TicketID() As Object
            Get
                Return Me.ticketIDField
            End Get
            Set(ByVal value As Object)
                Me.ticketIDField = value
            End Set
        End Property

        Public Property Notes() As Object
            Get
                Return Me.notesField
            End Get
            Set(ByVal value As Object)
                Me.notesField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Six Object properties recording one decision on a change-request ticket. Both ResourceID and
    ''' ContactID are present, and nothing here requires exactly one of them to be set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"), _
    System.SerializableAttribute(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")> _
    Public Class TicketChangeRequestApproval
        Inherits Entity

        Private ticketIDField As Object

        Private resourceIDField As Object

        Private contactIDField As Object

        Private approveRejectDateTimeField As Object

        Private approveRejectNoteField As Object

        ''' <summary>
        ''' Changing IsApproved does not stamp ApproveRejectDateTime. The time stays as it was, or
        ''' Nothing, unless it is assigned too.
        ''' </summary>
        Private isApprovedField As Object

        Public Property TicketID() As Object
            Get
                Return Me.ticketIDField
            End Get
            Set(ByVal value As Object)
                Me.ticketIDField = value
            End Set
        End Property

        Public Property ResourceID() As Object
            Get
                Return Me.resourceIDField
            End Get
            Set(ByVal value As Object)
                Me.resourceIDField = value
            End Set
        End Property

        Public Property ContactID() As Object
            Get
                Return Me.contactIDField
            End Get
            Set(ByVal value As Object)
                Me.contactIDField = value
            End Set
        End Property

        ''' <summary>
        ''' A DateTime value keeps its Kind when stored. No conversion to UTC or local time happens
        ''' in this class.
        ''' </summary>
        Public Property ApproveRejectDateTime() As Object
            Get
                Return Me.approveRejectDateTimeField
            End Get
            Set(ByVal value As Object)
                Me.approveRejectDateTimeField = value
            End Set
        End Property

        ''' <summary>
        ''' The note is independent of the decision. An approval with no note omits that element
        ''' when serialized.
        ''' </summary>
        Public Property ApproveRejectNote() As Object
            Get
                Return Me.approveRejectNoteField
            End Get
            Set(ByVal value As Object)
                Me.approveRejectNoteField = value
            End Set
        End Property

        Public Property IsApproved() As Object
            Get
                Return Me.isApprovedField
            End Get
            Set(ByVal value As Object)
                Me.isApprovedField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Pairs a change-request ticket with a problem or incident ticket by their two ids. Nothing
    ''' prevents the two ids from being equal, or the same pair from appearing in more than one
    ''' instance, since no member compares them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"), _
    System.SerializableAttribute(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")> _
    Public Class ChangeRequestLink
        Inherits Entity

        Private changeRequestTicketIDField As Object

        Private problemOrIncidentTicketIDField As Object

        ''' <summary>
        ''' Swapping the two ids still produces a valid object but reverses the link's direction.
        ''' Neither property checks which kind of ticket its id refers to.
        ''' </summary>
        Public Property ChangeRequestTicketID() As Object
            Get
                Return Me.changeRequestTicketIDField
            End Get
            Set(ByVal value As Object)
                Me.changeRequestTicketIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the stored object as is. A missing element on read leaves this as Nothing, not
        ''' zero.
        ''' </summary>
        Public Property ProblemOrIncidentTicketID() As Object
            Get
                Return Me.problemOrIncidentTicketIDField
            End Get
            Set(ByVal value As Object)
                Me.problemOrIncidentTicketIDField = value
            End Set
        End Property
    End Class

End Namespace
