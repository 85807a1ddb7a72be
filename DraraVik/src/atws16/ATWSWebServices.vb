' Defines five record classes that carry installed products, installed product types, links
' between a type and a user-defined field, and contract exclusions between the program and the web
' service as XML. Each class derives from Entity and only stores values: every property reads and
' writes its own private field with no checks, conversions or side effects. Every value is typed
' Object, so whatever the XML serializer builds on a read, or a caller assigns before a write, is
' kept as it is, and converting it is left to the code that uses it. No member depends on another,
' so properties can be set or read in any order. Option Strict Off here covers only this file;
' callers in other files convert these values under their own settings.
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
    ''' The same attribute set is repeated on every class below. Serializable lets binary formatters
    ''' copy these objects through their private fields, so renaming a field breaks previously
    ''' stored binary data, while renaming a public property changes the XML element name the
    ''' serializer reads and writes. XmlType puts the type name in the service's XML namespace;
    ''' changing it stops records from matching the service's types. DesignerCategory("code") makes
    ''' the IDE open the file in code view, and DebuggerStepThrough makes the debugger step over
    ''' these accessors instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class InstalledProductTypeUdfAssociation
        Inherits Entity

        ''' <summary>
        ''' Links one installed product type to one user-defined field definition, with a required
        ''' flag and a position. By its name this field holds the key of an InstalledProductType
        ''' record, but the class neither resolves nor checks that key, so a wrong or missing id
        ''' only shows where the service or a caller uses it.
        ''' </summary>
        Private installedProductTypeIdField As Object

        ''' <summary>
        ''' Key of a field definition that has no class in this file. It stays whatever object was
        ''' assigned or deserialized, for example an Integer 42 or the String "42"; the two compare
        ''' equal with = under Option Strict Off but are different objects to Is.
        ''' </summary>
        Private userDefinedFieldDefinitionIdField As Object

        ''' <summary>
        ''' Convert this before testing it as a flag. With Option Strict Off, CBool accepts a
        ''' Boolean True or the String "True", and a Nothing value converts to False, so a record
        ''' with no value reads as not required.
        ''' </summary>
        Private requiredField As Object

        ''' <summary>
        ''' Sort position stored as given. If the values arrive as strings, ordering them as text
        ''' puts "10" before "9"; convert each with CInt first so 9 sorts before 10. CInt turns
        ''' Nothing into 0, which places records without a position first.
        ''' </summary>
        Private sortOrderField As Object

        '''<remarks/>
        Public Property InstalledProductTypeId() As Object
            Get
                ' Returns the stored reference without copying it, so a caller that changes a
                ' mutable object it gets back also changes this record.
                Return Me.installedProductTypeIdField
            End Get
            Set(ByVal value As Object)
                ' Any value is accepted here, including Nothing. A value of a type the XML
                ' serializer does not know, such as one of the program's own classes, is stored
                ' without complaint and only fails later, when the record is serialized.
                Me.installedProductTypeIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property UserDefinedFieldDefinitionId() As Object
            Get
                ' After deserialization this holds what the serializer built from the element.
                ' That is a typed value when the element names an XML Schema type the serializer
                ' knows; otherwise it is an array of XmlNode. Check the runtime type before
                ' converting.
                Return Me.userDefinedFieldDefinitionIdField
            End Get
            Set(ByVal value As Object)
                ' Assigning Nothing makes the serializer leave this element out of the XML instead
                ' of writing an empty one.
                Me.userDefinedFieldDefinitionIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Required() As Object
            Get
                ' Reads back exactly what was stored, so a value written as the String "false"
                ' stays a String until a caller converts it.
                Return Me.requiredField
            End Get
            Set(ByVal value As Object)
                Me.requiredField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SortOrder() As Object
            Get
                ' Two associations for the same type can carry the same position, because no sort
                ' is kept here. Ties come out in whatever order the caller's sort leaves them.
                Return Me.sortOrderField
            End Get
            Set(ByVal value As Object)
                ' Accepts negative and non-numeric values alike, because ordering is left to the
                ' caller.
                Me.sortOrderField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class InstalledProductType
        Inherits Entity

        ''' <summary>
        ''' Holds a product type's name and active flag. The InstalledProductTypeId values of
        ''' InstalledProductTypeUdfAssociation records refer to records of this class, but the two
        ''' classes hold no references to each other.
        ''' </summary>
        Private nameField As Object

        ''' <summary>
        ''' The active flag is stored as Object. Test it with CBool, which treats Nothing as False,
        ''' so a record whose flag never arrived reads as inactive.
        ''' </summary>
        Private activeField As Object

        '''<remarks/>
        Public Property Name() As Object
            Get
                ' The name comes back untrimmed and uncased, exactly as stored. Compare names with
                ' an explicit StringComparison if case must not matter.
                Return Me.nameField
            End Get
            Set(ByVal value As Object)
                ' Setting Nothing leaves the name element out of the XML on the next write, rather
                ' than sending an empty name.
                Me.nameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Active() As Object
            Get
                Return Me.activeField
            End Get
            Set(ByVal value As Object)
                Me.activeField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class InstalledProduct
        Inherits Entity

        ''' <summary>
        ''' The widest record in the file: ownership and contract keys, cost figures, dates, and two
        ''' blocks of device-audit values. Each of them is an independent Object field. The class
        ''' never derives one field from another, so related fields, such as the cost figures or the
        ''' used, available and percentage storage values, can disagree and must be checked by
        ''' whoever relies on them.
        ''' </summary>
        Private createDateField As Object

        Private accountIDField As Object

        Private activeField As Object

        ''' <summary>
        ''' Cost fields hold whatever numeric object arrived. With Option Strict Off, adding two of
        ''' them works late-bound: a Nothing operand counts as zero, the String "12.5" plus the
        ''' Double 1 gives 13.5, and a non-numeric string throws InvalidCastException.
        ''' </summary>
        Private dailyCostField As Object

        Private hourlyCostField As Object

        ''' <summary>
        ''' Dates arrive as DateTime when the element names a date type, but a caller may also
        ''' assign a string. CDate parses strings with the current culture, so "03/04/2024" can mean
        ''' March or April depending on the machine.
        ''' </summary>
        Private installDateField As Object

        Private monthlyCostField As Object

        Private notesField As Object

        ''' <summary>
        ''' Convert with CInt before counting. A fractional Double 2.5 rounds to 2 under banker's
        ''' rounding, and Nothing becomes 0.
        ''' </summary>
        Private numberOfUsersField As Object

        Private perUseCostField As Object

        ''' <summary>
        ''' By its name this is the key of a product record; the class does not load or check that
        ''' record.
        ''' </summary>
        Private productIDField As Object

        Private referenceNumberField As Object

        Private referenceTitleField As Object

        Private serialNumberField As Object

        Private setupFeeField As Object

        ''' <summary>
        ''' Comparing this with Date.Today needs both sides as Date. Comparing a stored String with
        ''' a Date under late binding converts the String first and throws if it is not a valid
        ''' date.
        ''' </summary>
        Private warrantyExpirationDateField As Object

        ''' <summary>
        ''' The contract, service and bundle keys here, and the contract service keys further down,
        ''' are separate fields. Setting one does not clear or update the others.
        ''' </summary>
        Private contractIDField As Object

        Private serviceIDField As Object

        Private serviceBundleIDField As Object

        ''' <summary>
        ''' Holds a value with no declared type, so code that branches on it must convert it first;
        ''' the class does not restrict it to any set of values.
        ''' </summary>
        Private typeField As Object

        Private locationField As Object

        Private contactIDField As Object

        Private vendorIDField As Object

        Private installedByIDField As Object

        Private installedByContactIDField As Object

        ''' <summary>
        ''' By its name this holds the key of another installed product. Resolving it into a record
        ''' is left to the caller, since this class only stores the value.
        ''' </summary>
        Private parentInstalledProductIDField As Object

        ''' <summary>
        ''' Keep this as the service sent it when it is used to find changed records. Converting it
        ''' to local time and back can shift it by the machine's UTC offset.
        ''' </summary>
        Private lastModifiedTimeField As Object

        Private contractServiceIDField As Object

        Private contractServiceBundleIDField As Object

        Private serviceLevelAgreementIDField As Object

        Private accountPhysicalLocationIDField As Object

        ''' <summary>
        ''' The device ID and UID are two separate fields; neither is computed from the other, and
        ''' either can be Nothing while the other is set.
        ''' </summary>
        Private rMMDeviceIDField As Object

        Private rMMDeviceUIDField As Object

        ''' <summary>
        ''' The audit fields from here on hold key values and counts as sent. Fields named with ID
        ''' store keys, not display text, so showing them to a user needs a lookup elsewhere.
        ''' </summary>
        Private rMMDeviceAuditArchitectureIDField As Object

        Private rMMDeviceAuditDescriptionField As Object

        Private rMMDeviceAuditDisplayAdaptorIDField As Object

        Private rMMDeviceAuditDomainIDField As Object

        ''' <summary>
        ''' Address fields are stored as plain objects. IPAddress.Parse throws FormatException on
        ''' text that is not an address, so use IPAddress.TryParse when a value may be empty or
        ''' malformed.
        ''' </summary>
        Private rMMDeviceAuditExternalIPAddressField As Object

        Private rMMDeviceAuditHostnameField As Object

        Private rMMDeviceAuditIPAddressField As Object

        Private rMMDeviceAuditMacAddressField As Object

        Private rMMDeviceAuditManufacturerIDField As Object

        ''' <summary>
        ''' By its name this is a byte count, and byte counts can exceed Integer. For example,
        ''' 8,589,934,592 is larger than Integer.MaxValue, 2,147,483,647, so CInt throws
        ''' OverflowException; convert with CLng instead.
        ''' </summary>
        Private rMMDeviceAuditMemoryBytesField As Object

        Private rMMDeviceAuditModelIDField As Object

        Private rMMDeviceAuditMotherboardIDField As Object

        Private rMMDeviceAuditOperatingSystemField As Object

        Private rMMDeviceAuditProcessorIDField As Object

        Private rMMDeviceAuditServicePackIDField As Object

        ''' <summary>
        ''' Needs Long too: a value of 1,000,000,000,000 overflows Integer but fits Long, whose
        ''' maximum is about 9.2 × 10^18.
        ''' </summary>
        Private rMMDeviceAuditStorageBytesField As Object

        Private rMMDeviceAuditDeviceTypeIDField As Object

        Private rMMDeviceAuditSNMPLocationField As Object

        Private rMMDeviceAuditSNMPNameField As Object

        Private rMMDeviceAuditSNMPContactField As Object

        Private rMMDeviceAuditMobileNetworkOperatorIDField As Object

        Private rMMDeviceAuditMobileNumberField As Object

        ''' <summary>
        ''' The count fields below hold whatever number was sent. A Nothing count converts to 0, so
        ''' an absent count and a count of zero look the same after CInt.
        ''' </summary>
        Private rMMDeviceAuditMissingPatchCountField As Object

        Private rMMOpenAlertCountField As Object

        Private rMMDeviceAuditLastUserField As Object

        ''' <summary>
        ''' The appliance fields from here through the last check-in time are separate from the
        ''' audit fields above. A device can carry values in both groups, and the class does not
        ''' reconcile them.
        ''' </summary>
        Private dattoSerialNumberField As Object

        Private dattoInternalIPField As Object

        Private dattoRemoteIPField As Object

        Private dattoHostnameField As Object

        ''' <summary>
        ''' Convert kilobyte fields to bytes in Long arithmetic: 5,000,000 × 1024 = 5,120,000,000,
        ''' which overflows if done in Integer.
        ''' </summary>
        Private dattoProtectedKilobytesField As Object

        Private dattoUsedKilobytesField As Object

        Private dattoAvailableKilobytesField As Object

        ''' <summary>
        ''' Stored as given. Nothing here computes it from the used or available fields or keeps it
        ''' between 0 and 100.
        ''' </summary>
        Private dattoPercentageUsedField As Object

        ''' <summary>
        ''' Unlike the kilobyte fields beside it, this is in bytes by its name, so convert before
        ''' comparing: 2,048 kilobytes is 2,097,152 bytes.
        ''' </summary>
        Private dattoOffsiteUsedBytesField As Object

        Private dattoOSVersionIDField As Object

        Private dattoZFSVersionIDField As Object

        Private dattoKernelVersionIDField As Object

        ''' <summary>
        ''' Dividing kilobits by 8 gives kilobytes per second, so 1,000,000 becomes 125,000.
        ''' </summary>
        Private dattoNICSpeedKilobitsPerSecondField As Object

        ''' <summary>
        ''' This is in megabytes while the audit memory field is in bytes. 16,384 MB × 1,048,576
        ''' bytes per MB gives 17,179,869,184 bytes, which needs Long.
        ''' </summary>
        Private dattoDeviceMemoryMegabytesField As Object

        ''' <summary>
        ''' TimeSpan.FromSeconds turns this into days and hours. For example, 90,061 seconds is
        ''' 86,400 + 3,600 + 60 + 1, which is one day, one hour, one minute and one second.
        ''' </summary>
        Private dattoUptimeSecondsField As Object

        Private dattoNumberOfAgentsField As Object

        Private dattoNumberOfDrivesField As Object

        ''' <summary>
        ''' Holds the value as sent; its meaning and range are not defined by this class.
        ''' </summary>
        Private dattoDrivesErrorsField As Object

        Private dattoNumberOfVolumesField As Object

        ''' <summary>
        ''' A date like the ones above; check for Nothing before converting, because CDate of
        ''' Nothing gives the minimum Date value rather than an error.
        ''' </summary>
        Private dattoLastCheckInDateTimeField As Object

        ''' <summary>
        ''' The four status fields hold keys, not text. Comparing one with a literal needs the same
        ''' type on both sides, so convert before using Select Case.
        ''' </summary>
        Private rMMDeviceAuditAntivirusStatusIDField As Object

        Private rMMDeviceAuditBackupStatusIDField As Object

        Private rMMDeviceAuditPatchStatusIDField As Object

        Private rMMDeviceAuditSoftwareStatusIDField As Object

        ''' <summary>
        ''' Read this together with the person type below. The class keeps no link between them, so
        ''' setting one leaves the other unchanged.
        ''' </summary>
        Private lastActivityPersonIDField As Object

        Private lastActivityPersonTypeField As Object

        ''' <summary>
        ''' Like the other person keys in this class, this stays unresolved; loading the person is
        ''' up to the caller.
        ''' </summary>
        Private createdByPersonIDField As Object

        Private apiVendorIDField As Object

        Private deviceNetworkingIDField As Object

        Private installedProductCategoryIDField As Object

        ''' <summary>
        ''' This pairs with the source cost type below in the same way, and neither field checks the
        ''' other.
        ''' </summary>
        Private sourceCostIDField As Object

        Private sourceCostTypeField As Object

        ''' <summary>
        ''' The last field in this class; like every other field here it defaults to Nothing until
        ''' set or deserialized.
        ''' </summary>
        Private impersonatorCreatorResourceIDField As Object

        '''<remarks/>
        Public Property CreateDate() As Object
            Get
                ' The same pattern is used by every accessor in this class: the getter returns the
                ' field's reference and the setter replaces it. There is no change tracking, so
                ' nothing records which properties a caller actually set.
                Return Me.createDateField
            End Get
            Set(ByVal value As Object)
                ' Setting Nothing here and in the other setters makes the serializer leave the
                ' element out of the XML on the next write.
                Me.createDateField = value
            End Set
        End Property

        '''<remarks/>
        Public Property AccountID() As Object
            Get
                Return Me.accountIDField
            End Get
            Set(ByVal value As Object)
                Me.accountIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Active() As Object
            Get
                Return Me.activeField
            End Get
            Set(ByVal value As Object)
                Me.activeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DailyCost() As Object
            Get
                Return Me.dailyCostField
            End Get
            Set(ByVal value As Object)
                Me.dailyCostField = value
            End Set
        End Property

        '''<remarks/>
        Public Property HourlyCost() As Object
            Get
                Return Me.hourlyCostField
            End Get
            Set(ByVal value As Object)
                Me.hourlyCostField = value
            End Set
        End Property

        '''<remarks/>
        Public Property InstallDate() As Object
            Get
                Return Me.installDateField
            End Get
            Set(ByVal value As Object)
                Me.installDateField = value
            End Set
        End Property

        '''<remarks/>
        Public Property MonthlyCost() As Object
            Get
                Return Me.monthlyCostField
            End Get
            Set(ByVal value As Object)
                Me.monthlyCostField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Notes() As Object
            Get
                Return Me.notesField
            End Get
            Set(ByVal value As Object)
                Me.notesField = value
            End Set
        End Property

        '''<remarks/>
        Public Property NumberOfUsers() As Object
            Get
                Return Me.numberOfUsersField
            End Get
            Set(ByVal value As Object)
                Me.numberOfUsersField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PerUseCost() As Object
            Get
                Return Me.perUseCostField
            End Get
            Set(ByVal value As Object)
                Me.perUseCostField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ProductID() As Object
            Get
                Return Me.productIDField
            End Get
            Set(ByVal value As Object)
                Me.productIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ReferenceNumber() As Object
            Get
                Return Me.referenceNumberField
            End Get
            Set(ByVal value As Object)
                Me.referenceNumberField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ReferenceTitle() As Object
            Get
                Return Me.referenceTitleField
            End Get
            Set(ByVal value As Object)
                Me.referenceTitleField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SerialNumber() As Object
            Get
                Return Me.serialNumberField
            End Get
            Set(ByVal value As Object)
                Me.serialNumberField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SetupFee() As Object
            Get
                Return Me.setupFeeField
            End Get
            Set(ByVal value As Object)
                Me.setupFeeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property WarrantyExpirationDate() As Object
            Get
                Return Me.warrantyExpirationDateField
            End Get
            Set(ByVal value As Object)
                Me.warrantyExpirationDateField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ContractID() As Object
            Get
                Return Me.contractIDField
            End Get
            Set(ByVal value As Object)
                Me.contractIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ServiceID() As Object
            Get
                Return Me.serviceIDField
            End Get
            Set(ByVal value As Object)
                Me.serviceIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ServiceBundleID() As Object
            Get
                Return Me.serviceBundleIDField
            End Get
            Set(ByVal value As Object)
                Me.serviceBundleIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Type() As Object
            Get
                Return Me.typeField
            End Get
            Set(ByVal value As Object)
                Me.typeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Location() As Object
            Get
                Return Me.locationField
            End Get
            Set(ByVal value As Object)
                Me.locationField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ContactID() As Object
            Get
                Return Me.contactIDField
            End Get
            Set(ByVal value As Object)
                Me.contactIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property VendorID() As Object
            Get
                Return Me.vendorIDField
            End Get
            Set(ByVal value As Object)
                Me.vendorIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property InstalledByID() As Object
            Get
                Return Me.installedByIDField
            End Get
            Set(ByVal value As Object)
                Me.installedByIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property InstalledByContactID() As Object
            Get
                Return Me.installedByContactIDField
            End Get
            Set(ByVal value As Object)
                Me.installedByContactIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ParentInstalledProductID() As Object
            Get
                Return Me.parentInstalledProductIDField
            End Get
            Set(ByVal value As Object)
                Me.parentInstalledProductIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property LastModifiedTime() As Object
            Get
                Return Me.lastModifiedTimeField
            End Get
            Set(ByVal value As Object)
                Me.lastModifiedTimeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ContractServiceID() As Object
            Get
                Return Me.contractServiceIDField
            End Get
            Set(ByVal value As Object)
                Me.contractServiceIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ContractServiceBundleID() As Object
            Get
                Return Me.contractServiceBundleIDField
            End Get
            Set(ByVal value As Object)
                Me.contractServiceBundleIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ServiceLevelAgreementID() As Object
            Get
                Return Me.serviceLevelAgreementIDField
            End Get
            Set(ByVal value As Object)
                Me.serviceLevelAgreementIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property AccountPhysicalLocationID() As Object
            Get
                Return Me.accountPhysicalLocationIDField
            End Get
            Set(ByVal value As Object)
                Me.accountPhysicalLocationIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceID() As Object
            Get
                ' Returns whatever type arrived, so code that uses this as a dictionary key should
                ' convert it first. The Integer 7 and the String "7" are different keys.
                Return Me.rMMDeviceIDField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceUID() As Object
            Get
                Return Me.rMMDeviceUIDField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceUIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditArchitectureID() As Object
            Get
                Return Me.rMMDeviceAuditArchitectureIDField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditArchitectureIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditDescription() As Object
            Get
                Return Me.rMMDeviceAuditDescriptionField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditDescriptionField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditDisplayAdaptorID() As Object
            Get
                Return Me.rMMDeviceAuditDisplayAdaptorIDField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditDisplayAdaptorIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditDomainID() As Object
            Get
                Return Me.rMMDeviceAuditDomainIDField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditDomainIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditExternalIPAddress() As Object
            Get
                Return Me.rMMDeviceAuditExternalIPAddressField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditExternalIPAddressField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditHostname() As Object
            Get
                Return Me.rMMDeviceAuditHostnameField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditHostnameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditIPAddress() As Object
            Get
                Return Me.rMMDeviceAuditIPAddressField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditIPAddressField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditMacAddress() As Object
            Get
                Return Me.rMMDeviceAuditMacAddressField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditMacAddressField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditManufacturerID() As Object
            Get
                Return Me.rMMDeviceAuditManufacturerIDField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditManufacturerIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditMemoryBytes() As Object
            Get
                ' Widen to Long before any arithmetic; multiplying two values converted with CInt
                ' can overflow even when each value fits.
                Return Me.rMMDeviceAuditMemoryBytesField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditMemoryBytesField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditModelID() As Object
            Get
                Return Me.rMMDeviceAuditModelIDField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditModelIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditMotherboardID() As Object
            Get
                Return Me.rMMDeviceAuditMotherboardIDField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditMotherboardIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditOperatingSystem() As Object
            Get
                Return Me.rMMDeviceAuditOperatingSystemField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditOperatingSystemField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditProcessorID() As Object
            Get
                Return Me.rMMDeviceAuditProcessorIDField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditProcessorIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditServicePackID() As Object
            Get
                Return Me.rMMDeviceAuditServicePackIDField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditServicePackIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditStorageBytes() As Object
            Get
                Return Me.rMMDeviceAuditStorageBytesField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditStorageBytesField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditDeviceTypeID() As Object
            Get
                Return Me.rMMDeviceAuditDeviceTypeIDField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditDeviceTypeIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditSNMPLocation() As Object
            Get
                Return Me.rMMDeviceAuditSNMPLocationField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditSNMPLocationField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditSNMPName() As Object
            Get
                Return Me.rMMDeviceAuditSNMPNameField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditSNMPNameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditSNMPContact() As Object
            Get
                Return Me.rMMDeviceAuditSNMPContactField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditSNMPContactField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditMobileNetworkOperatorID() As Object
            Get
                Return Me.rMMDeviceAuditMobileNetworkOperatorIDField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditMobileNetworkOperatorIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditMobileNumber() As Object
            Get
                Return Me.rMMDeviceAuditMobileNumberField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditMobileNumberField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditMissingPatchCount() As Object
            Get
                Return Me.rMMDeviceAuditMissingPatchCountField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditMissingPatchCountField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMOpenAlertCount() As Object
            Get
                Return Me.rMMOpenAlertCountField
            End Get
            Set(ByVal value As Object)
                Me.rMMOpenAlertCountField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditLastUser() As Object
            Get
                Return Me.rMMDeviceAuditLastUserField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditLastUserField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DattoSerialNumber() As Object
            Get
                Return Me.dattoSerialNumberField
            End Get
            Set(ByVal value As Object)
                Me.dattoSerialNumberField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DattoInternalIP() As Object
            Get
                Return Me.dattoInternalIPField
            End Get
            Set(ByVal value As Object)
                Me.dattoInternalIPField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DattoRemoteIP() As Object
            Get
                Return Me.dattoRemoteIPField
            End Get
            Set(ByVal value As Object)
                Me.dattoRemoteIPField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DattoHostname() As Object
            Get
                Return Me.dattoHostnameField
            End Get
            Set(ByVal value As Object)
                Me.dattoHostnameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DattoProtectedKilobytes() As Object
            Get
                Return Me.dattoProtectedKilobytesField
            End Get
            Set(ByVal value As Object)
                Me.dattoProtectedKilobytesField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DattoUsedKilobytes() As Object
            Get
                Return Me.dattoUsedKilobytesField
            End Get
            Set(ByVal value As Object)
                Me.dattoUsedKilobytesField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DattoAvailableKilobytes() As Object
            Get
                Return Me.dattoAvailableKilobytesField
            End Get
            Set(ByVal value As Object)
                Me.dattoAvailableKilobytesField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DattoPercentageUsed() As Object
            Get
                Return Me.dattoPercentageUsedField
            End Get
            Set(ByVal value As Object)
                Me.dattoPercentageUsedField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DattoOffsiteUsedBytes() As Object
            Get
                Return Me.dattoOffsiteUsedBytesField
            End Get
            Set(ByVal value As Object)
                Me.dattoOffsiteUsedBytesField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DattoOSVersionID() As Object
            Get
                Return Me.dattoOSVersionIDField
            End Get
            Set(ByVal value As Object)
                Me.dattoOSVersionIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DattoZFSVersionID() As Object
            Get
                Return Me.dattoZFSVersionIDField
            End Get
            Set(ByVal value As Object)
                Me.dattoZFSVersionIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DattoKernelVersionID() As Object
            Get
                Return Me.dattoKernelVersionIDField
            End Get
            Set(ByVal value As Object)
                Me.dattoKernelVersionIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DattoNICSpeedKilobitsPerSecond() As Object
            Get
                Return Me.dattoNICSpeedKilobitsPerSecondField
            End Get
            Set(ByVal value As Object)
                Me.dattoNICSpeedKilobitsPerSecondField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DattoDeviceMemoryMegabytes() As Object
            Get
                Return Me.dattoDeviceMemoryMegabytesField
            End Get
            Set(ByVal value As Object)
                Me.dattoDeviceMemoryMegabytesField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DattoUptimeSeconds() As Object
            Get
                ' A value deserialized without a type arrives as an XmlNode array, and CLng throws
                ' on it, so check the type first.
                Return Me.dattoUptimeSecondsField
            End Get
            Set(ByVal value As Object)
                Me.dattoUptimeSecondsField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DattoNumberOfAgents() As Object
            Get
                Return Me.dattoNumberOfAgentsField
            End Get
            Set(ByVal value As Object)
                Me.dattoNumberOfAgentsField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DattoNumberOfDrives() As Object
            Get
                Return Me.dattoNumberOfDrivesField
            End Get
            Set(ByVal value As Object)
                Me.dattoNumberOfDrivesField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DattoDrivesErrors() As Object
            Get
                Return Me.dattoDrivesErrorsField
            End Get
            Set(ByVal value As Object)
                Me.dattoDrivesErrorsField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DattoNumberOfVolumes() As Object
            Get
                Return Me.dattoNumberOfVolumesField
            End Get
            Set(ByVal value As Object)
                Me.dattoNumberOfVolumesField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DattoLastCheckInDateTime() As Object
            Get
                Return Me.dattoLastCheckInDateTimeField
            End Get
            Set(ByVal value As Object)
                Me.dattoLastCheckInDateTimeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditAntivirusStatusID() As Object
            Get
                Return Me.rMMDeviceAuditAntivirusStatusIDField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditAntivirusStatusIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditBackupStatusID() As Object
            Get
                Return Me.rMMDeviceAuditBackupStatusIDField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditBackupStatusIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditPatchStatusID() As Object
            Get
                Return Me.rMMDeviceAuditPatchStatusIDField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditPatchStatusIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RMMDeviceAuditSoftwareStatusID() As Object
            Get
                Return Me.rMMDeviceAuditSoftwareStatusIDField
            End Get
            Set(ByVal value As Object)
                Me.rMMDeviceAuditSoftwareStatusIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property LastActivityPersonID() As Object
            Get
                Return Me.lastActivityPersonIDField
            End Get
            Set(ByVal value As Object)
                Me.lastActivityPersonIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property LastActivityPersonType() As Object
            Get
                Return Me.lastActivityPersonTypeField
            End Get
            Set(ByVal value As Object)
                Me.lastActivityPersonTypeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property CreatedByPersonID() As Object
            Get
                Return Me.createdByPersonIDField
            End Get
            Set(ByVal value As Object)
                Me.createdByPersonIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ApiVendorID() As Object
            Get
                Return Me.apiVendorIDField
            End Get
            Set(ByVal value As Object)
                Me.apiVendorIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DeviceNetworkingID() As Object
            Get
                Return Me.deviceNetworkingIDField
            End Get
            Set(ByVal value As Object)
                Me.deviceNetworkingIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property InstalledProductCategoryID() As Object
            Get
                Return Me.installedProductCategoryIDField
            End Get
            Set(ByVal value As Object)
                Me.installedProductCategoryIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SourceCostID() As Object
            Get
                Return Me.sourceCostIDField
            End Get
            Set(ByVal value As Object)
                Me.sourceCostIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SourceCostType() As Object
            Get
                Return Me.sourceCostTypeField
            End Get
            Set(ByVal value As Object)
                Me.sourceCostTypeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ImpersonatorCreatorResourceID() As Object
            Get
                Return Me.impersonatorCreatorResourceIDField
            End Get
            Set(ByVal value As Object)
                ' Like the setters above, this performs no validation; range and type checks
                ' belong to the code that builds or reads the record.
                Me.impersonatorCreatorResourceIDField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ContractExclusionRole
        Inherits Entity

        ''' <summary>
        ''' Pairs one contract key with one role key. A record holds exactly one pair, so excluding
        ''' three roles takes three records, and nothing here stops two records from holding the
        ''' same pair.
        ''' </summary>
        Private contractIDField As Object

        ''' <summary>
        ''' The role key is stored as given. Matching it against another record's key needs both
        ''' converted to the same type, because the Integer 5 and the Long 5 are not equal with
        ''' Equals.
        ''' </summary>
        Private roleIDField As Object

        '''<remarks/>
        Public Property ContractID() As Object
            Get
                ' Returns the stored reference unchanged, so grouping exclusions by contract needs
                ' a converted key, as with the other classes.
                Return Me.contractIDField
            End Get
            Set(ByVal value As Object)
                Me.contractIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RoleID() As Object
            Get
                ' Reads back the role key exactly as stored, including Nothing for a record whose
                ' role element was absent.
                Return Me.roleIDField
            End Get
            Set(ByVal value As Object)
                Me.roleIDField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ContractExclusionAllocationCode
        Inherits Entity

        ''' <summary>
        ''' Has the same shape as ContractExclusionRole, but the second key is an allocation code.
        ''' The two classes share nothing beyond Entity, so code handling both must treat them
        ''' separately or go through Entity.
        ''' </summary>
        Private contractIDField As Object

        ''' <summary>
        ''' As with the role key, a missing element leaves this as Nothing, and CInt then gives 0.
        ''' </summary>
        Private allocationCodeIDField As Object

        '''<remarks/>
        Public Property ContractID() As Object
            Get
                Return Me.contractIDField
            End Get
            Set(ByVal value As Object)
                Me.contractIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property AllocationCodeID() As Object
            Get
                ' The value is whatever the serializer built or a caller assigned, so convert it
                ' before comparing it with an allocation code key from elsewhere.
                Return Me.allocationCodeIDField
            End Get
            Set(ByVal value As Object)
                ' Accepts any object. Replacing the key does not change ContractID, so moving an
                ' exclusion to another contract needs both properties set.
                Me.allocationCodeIDField = value
            End Set
        End Property
    End Class

End Namespace
