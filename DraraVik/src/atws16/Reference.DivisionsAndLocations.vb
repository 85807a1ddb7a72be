' Holds the data records that the SOAP client exchanges with the ticketing service. They cover
' checklist entries on tickets, account sites, divisions and subdivisions and their pairings,
' business locations with weekly and holiday hours, holidays and holiday sets, and resource role
' assignments to queues and departments. Each class inherits Entity and adds only private Object
' fields behind plain get/set properties. XmlSerializer can therefore turn an instance into XML
' and back with no logic running in between. No class here validates, converts or cross-checks its
' values, and ID members that point at other records are stored exactly as assigned.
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
    ''' These attributes are read by the serialization and tooling layers, not by the class itself.
    ''' XmlType puts the type in the service's XML namespace so element names match the service
    ''' schema. Serializable allows runtime serialization, DebuggerStepThrough makes the debugger
    ''' step over these trivial accessors, and DesignerCategory("code") keeps Visual Studio from
    ''' opening the file in a designer. The same five attributes sit on each class below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class TicketChecklistItem
        Inherits Entity
        
        ''' <summary>
        ''' Typed Object rather than Boolean, so it starts as Nothing. XmlSerializer leaves a null
        ''' member out of the XML, so a flag that was never set is not sent at all, rather than
        ''' being sent as false.
        ''' </summary>
        Private completedField As Object
        
        Private completedByResourceIDField As Object
        
        ''' <summary>
        ''' The runtime type of the assigned value decides the XML. A DateTime is written with an
        ''' xsi:type marking it as a date-time, and a string is written as plain text with a string
        ''' type. The caller's choice of type is therefore what the service receives.
        ''' </summary>
        Private completedDateTimeField As Object
        
        Private importantField As Object
        
        Private itemNameField As Object
        
        Private knowledgebaseArticleIDField As Object
        
        ''' <summary>
        ''' Stored as given. Nothing here keeps positions unique or contiguous among the checklist
        ''' items that share a TicketID, so any ordering rule belongs to the code that assigns them.
        ''' </summary>
        Private positionField As Object
        
        ''' <summary>
        ''' Links the item to its ticket by value only. The class never checks that the ID names an
        ''' existing ticket, and it keeps no back-reference from ticket to items.
        ''' </summary>
        Private ticketIDField As Object
        
        ''' <summary>
        ''' The accessor pair only passes the value through. Because no XmlElement attribute
        ''' overrides the name, the property name is the XML element name, and renaming it changes
        ''' what the service reads.
        ''' </summary>
        Public Property Completed() As Object
            Get
                ' When a response element carries no xsi:type, XmlSerializer fills an Object
                ' member with an array of XmlNode instead of a typed value. Readers should check
                ' the runtime type before converting what this getter returns.
                Return Me.completedField
            End Get
            Set
                ' Assigning Nothing clears the member, so it is left out of the next serialized
                ' request. Any other value replaces the previous one with no conversion.
                Me.completedField = value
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
        
        Public Property CompletedDateTime() As Object
            Get
                Return Me.completedDateTimeField
            End Get
            Set
                Me.completedDateTimeField = value
            End Set
        End Property
        
        Public Property Important() As Object
            Get
                Return Me.importantField
            End Get
            Set
                Me.importantField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any object is accepted here, including a number. It is serialized with the xsi:type of
        ''' whatever was assigned, so a name set from a numeric variable goes out as a number, not
        ''' text.
        ''' </summary>
        Public Property ItemName() As Object
            Get
                Return Me.itemNameField
            End Get
            Set
                Me.itemNameField = value
            End Set
        End Property
        
        Public Property KnowledgebaseArticleID() As Object
            Get
                Return Me.knowledgebaseArticleIDField
            End Get
            Set
                Me.knowledgebaseArticleIDField = value
            End Set
        End Property
        
        Public Property Position() As Object
            Get
                Return Me.positionField
            End Get
            Set
                Me.positionField = value
            End Set
        End Property
        
        Public Property TicketID() As Object
            Get
                Return Me.ticketIDField
            End Get
            Set
                Me.ticketIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Describes one site of an account: address, contact numbers, travel distance, activity and
    ''' primary flags, and tax overrides, tied to the account by AccountID. XmlSerializer writes the
    ''' inherited Entity members first and then these, following declaration order, so reordering
    ''' the fields changes the element order in the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class AccountPhysicalLocation
        Inherits Entity
        
        ''' <summary>
        ''' Link back to the owning account, stored as given. Nothing in this class confirms that it
        ''' names an existing account.
        ''' </summary>
        Private accountIDField As Object
        
        Private nameField As Object
        
        Private descriptionField As Object
        
        Private address1Field As Object
        
        Private address2Field As Object
        
        Private cityField As Object
        
        Private stateField As Object
        
        Private postalCodeField As Object
        
        ''' <summary>
        ''' Holds an ID, not a country name. Nothing here checks that the value matches the State or
        ''' PostalCode text above.
        ''' </summary>
        Private countryIDField As Object
        
        Private phoneField As Object
        
        Private alternatePhone1Field As Object
        
        Private alternatePhone2Field As Object
        
        Private faxField As Object
        
        ''' <summary>
        ''' No unit or numeric type is enforced. Assigning 12 sends an integer, while assigning "12"
        ''' sends a string, because the serializer follows the runtime type.
        ''' </summary>
        Private roundtripDistanceField As Object
        
        ''' <summary>
        ''' Active and Primary are independent flags. This class does not stop an inactive site from
        ''' being marked primary.
        ''' </summary>
        Private activeField As Object
        
        ''' <summary>
        ''' Nothing here keeps a single primary site per account. Two instances with the same
        ''' AccountID can both carry a true value.
        ''' </summary>
        Private primaryField As Object
        
        ''' <summary>
        ''' OverrideAccountTaxSettings, IsTaxExempt and TaxRegionID are stored independently. The
        ''' class does not clear or require the last two based on this flag, so each must be set
        ''' explicitly when it is needed.
        ''' </summary>
        Private overrideAccountTaxSettingsField As Object
        
        Private isTaxExemptField As Object
        
        Private taxRegionIDField As Object
        
        Public Property AccountID() As Object
            Get
                Return Me.accountIDField
            End Get
            Set
                Me.accountIDField = value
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
        
        Public Property Description() As Object
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property Address1() As Object
            Get
                Return Me.address1Field
            End Get
            Set
                Me.address1Field = value
            End Set
        End Property
        
        Public Property Address2() As Object
            Get
                Return Me.address2Field
            End Get
            Set
                Me.address2Field = value
            End Set
        End Property
        
        Public Property City() As Object
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        Public Property State() As Object
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
        
        Public Property PostalCode() As Object
            Get
                Return Me.postalCodeField
            End Get
            Set
                Me.postalCodeField = value
            End Set
        End Property
        
        Public Property CountryID() As Object
            Get
                Return Me.countryIDField
            End Get
            Set
                Me.countryIDField = value
            End Set
        End Property
        
        Public Property Phone() As Object
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
            End Set
        End Property
        
        Public Property AlternatePhone1() As Object
            Get
                Return Me.alternatePhone1Field
            End Get
            Set
                Me.alternatePhone1Field = value
            End Set
        End Property
        
        Public Property AlternatePhone2() As Object
            Get
                Return Me.alternatePhone2Field
            End Get
            Set
                Me.alternatePhone2Field = value
            End Set
        End Property
        
        Public Property Fax() As Object
            Get
                Return Me.faxField
            End Get
            Set
                Me.faxField = value
            End Set
        End Property
        
        Public Property RoundtripDistance() As Object
            Get
                Return Me.roundtripDistanceField
            End Get
            Set
                Me.roundtripDistanceField = value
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
        
        ''' <summary>
        ''' The brackets make Primary an escaped identifier. They do not become part of the name, so
        ''' the XML element is still named Primary.
        ''' </summary>
        Public Property [Primary]() As Object
            Get
                Return Me.primaryField
            End Get
            Set
                Me.primaryField = value
            End Set
        End Property
        
        Public Property OverrideAccountTaxSettings() As Object
            Get
                Return Me.overrideAccountTaxSettingsField
            End Get
            Set
                Me.overrideAccountTaxSettingsField = value
            End Set
        End Property
        
        Public Property IsTaxExempt() As Object
            Get
                Return Me.isTaxExemptField
            End Get
            Set
                Me.isTaxExemptField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last member of the class, so it is written after the other site members. A new member
        ''' added below it would be serialized after it.
        ''' </summary>
        Public Property TaxRegionID() As Object
            Get
                Return Me.taxRegionIDField
            End Get
            Set
                Me.taxRegionIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs one resource with one division and subdivision pairing. It carries just the two IDs
    ''' and holds no division, subdivision or resource data of its own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class BusinessDivisionSubdivisionResource
        Inherits Entity
        
        ''' <summary>
        ''' The link to BusinessDivisionSubdivision exists only by name and value. The type system
        ''' does not tie this Object to that class, so any value is accepted.
        ''' </summary>
        Private businessDivisionSubdivisionIDField As Object
        
        ''' <summary>
        ''' Resource ID, stored as given. Nothing here prevents the same resource from being paired
        ''' with the same pairing in two separate records.
        ''' </summary>
        Private resourceIDField As Object
        
        Public Property BusinessDivisionSubdivisionID() As Object
            Get
                Return Me.businessDivisionSubdivisionIDField
            End Get
            Set
                Me.businessDivisionSubdivisionIDField = value
            End Set
        End Property
        
        Public Property ResourceID() As Object
            Get
                Return Me.resourceIDField
            End Get
            Set
                Me.resourceIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Join record between a division and a subdivision, carrying one ID of each plus its own
    ''' Active flag. Nothing here stops the same subdivision ID from appearing in several records
    ''' with different division IDs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class BusinessDivisionSubdivision
        Inherits Entity
        
        Private businessDivisionIDField As Object
        
        Private businessSubdivisionIDField As Object
        
        ''' <summary>
        ''' This flag belongs to the pairing. It is separate from the Active members on
        ''' BusinessDivision and BusinessSubdivision, and this class neither reads nor updates
        ''' those.
        ''' </summary>
        Private activeField As Object
        
        Public Property BusinessDivisionID() As Object
            Get
                Return Me.businessDivisionIDField
            End Get
            Set
                Me.businessDivisionIDField = value
            End Set
        End Property
        
        Public Property BusinessSubdivisionID() As Object
            Get
                Return Me.businessSubdivisionIDField
            End Get
            Set
                Me.businessSubdivisionIDField = value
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
    End Class
    
    ''' <summary>
    ''' Has the same three members as BusinessDivision, but the two are unrelated types that
    ''' serialize under different XML type names. The service tells them apart by type, not by
    ''' content.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class BusinessSubdivision
        Inherits Entity
        
        Private nameField As Object
        
        Private descriptionField As Object
        
        ''' <summary>
        ''' Stored as given. This class does not deactivate the BusinessDivisionSubdivision records
        ''' that refer to this subdivision.
        ''' </summary>
        Private activeField As Object
        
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
        
        Public Property Active() As Object
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A name, a description and an Active flag, with no list of its subdivisions. Subdivisions are
    ''' linked to it only through BusinessDivisionSubdivision records that carry its ID.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class BusinessDivision
        Inherits Entity
        
        Private nameField As Object
        
        Private descriptionField As Object
        
        Private activeField As Object
        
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
        
        Public Property Active() As Object
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Describes one business location. It groups an address, regional format settings, a time
    ''' zone, a holiday set and a full weekly timetable. For each day from Sunday to Saturday, four
    ''' members hold business-hours start and end and extended-hours start and end. A holiday-hours
    ''' type and its own four times follow. All times are untyped Object values, so the class does
    ''' not check that a start precedes its end, or how extended hours relate to business hours.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class BusinessLocation
        Inherits Entity
        
        Private nameField As Object
        
        Private address1Field As Object
        
        Private address2Field As Object
        
        Private cityField As Object
        
        Private stateField As Object
        
        Private postalCodeField As Object
        
        ''' <summary>
        ''' Separate from Address1 and Address2 and serialized after PostalCode. No text is merged
        ''' between the address members.
        ''' </summary>
        Private additionalAddressInfoField As Object
        
        Private countryIDField As Object
        
        ''' <summary>
        ''' Carries the same kind of value as Holiday.HolidaySetID and HolidaySet's ID, but the link
        ''' is by value only. Nothing here loads or checks the set.
        ''' </summary>
        Private holidaySetIDField As Object
        
        ''' <summary>
        ''' Stored independently of HolidayHoursType and the holiday time members below. A caller
        ''' can send a no-hours flag together with holiday times, and this class will not reconcile
        ''' them.
        ''' </summary>
        Private noHoursOnHolidaysField As Object
        
        ''' <summary>
        ''' Nothing here keeps a single location marked as default. Two instances can both hold
        ''' true.
        ''' </summary>
        Private defaultField As Object
        
        ''' <summary>
        ''' Stored as given. It neither limits the value to seven days nor reorders the weekday
        ''' members, which stay Sunday-first in declaration order whatever it says.
        ''' </summary>
        Private firstDayOfWeekField As Object
        
        ''' <summary>
        ''' DateFormat, TimeFormat and NumberFormat are carried as opaque values. This class applies
        ''' none of them when the time members are serialized.
        ''' </summary>
        Private dateFormatField As Object
        
        Private timeFormatField As Object
        
        Private numberFormatField As Object
        
        ''' <summary>
        ''' The day and holiday times are stored without any zone conversion. This ID only travels
        ''' alongside them, so interpreting the times in a zone is up to the caller.
        ''' </summary>
        Private timeZoneIDField As Object
        
        ''' <summary>
        ''' First member of the Sunday block of four. The same start and end pattern for business
        ''' and then extended hours repeats for Monday through Saturday.
        ''' </summary>
        Private sundayBusinessHoursStartTimeField As Object
        
        Private sundayBusinessHoursEndTimeField As Object
        
        ''' <summary>
        ''' Extended hours are held apart from business hours. Leaving both extended members as
        ''' Nothing omits them from the XML, while the business hours are still sent.
        ''' </summary>
        Private sundayExtendedHoursStartTimeField As Object
        
        Private sundayExtendedHoursEndTimeField As Object
        
        Private mondayBusinessHoursStartTimeField As Object
        
        Private mondayBusinessHoursEndTimeField As Object
        
        Private mondayExtendedHoursStartTimeField As Object
        
        Private mondayExtendedHoursEndTimeField As Object
        
        Private tuesdayBusinessHoursStartTimeField As Object
        
        Private tuesdayBusinessHoursEndTimeField As Object
        
        Private tuesdayExtendedHoursStartTimeField As Object
        
        Private tuesdayExtendedHoursEndTimeField As Object
        
        Private wednesdayBusinessHoursStartTimeField As Object
        
        Private wednesdayBusinessHoursEndTimeField As Object
        
        Private wednesdayExtendedHoursStartTimeField As Object
        
        Private wednesdayExtendedHoursEndTimeField As Object
        
        Private thursdayBusinessHoursStartTimeField As Object
        
        Private thursdayBusinessHoursEndTimeField As Object
        
        Private thursdayExtendedHoursStartTimeField As Object
        
        Private thursdayExtendedHoursEndTimeField As Object
        
        Private fridayBusinessHoursStartTimeField As Object
        
        Private fridayBusinessHoursEndTimeField As Object
        
        Private fridayExtendedHoursStartTimeField As Object
        
        Private fridayExtendedHoursEndTimeField As Object
        
        Private saturdayBusinessHoursStartTimeField As Object
        
        Private saturdayBusinessHoursEndTimeField As Object
        
        Private saturdayExtendedHoursStartTimeField As Object
        
        Private saturdayExtendedHoursEndTimeField As Object
        
        ''' <summary>
        ''' Stored as given. The class does not switch between the holiday times and the weekday
        ''' times based on this value; it only carries it to the service.
        ''' </summary>
        Private holidayHoursTypeField As Object
        
        ''' <summary>
        ''' Holiday hours use the same start and end, business and extended pattern as a weekday,
        ''' but as one block shared by all holidays rather than one block per holiday.
        ''' </summary>
        Private holidayHoursStartTimeField As Object
        
        Private holidayHoursEndTimeField As Object
        
        Private holidayExtendedHoursStartTimeField As Object
        
        Private holidayExtendedHoursEndTimeField As Object
        
        Public Property Name() As Object
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property Address1() As Object
            Get
                Return Me.address1Field
            End Get
            Set
                Me.address1Field = value
            End Set
        End Property
        
        Public Property Address2() As Object
            Get
                Return Me.address2Field
            End Get
            Set
                Me.address2Field = value
            End Set
        End Property
        
        Public Property City() As Object
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        Public Property State() As Object
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
        
        Public Property PostalCode() As Object
            Get
                Return Me.postalCodeField
            End Get
            Set
                Me.postalCodeField = value
            End Set
        End Property
        
        Public Property AdditionalAddressInfo() As Object
            Get
                Return Me.additionalAddressInfoField
            End Get
            Set
                Me.additionalAddressInfoField = value
            End Set
        End Property
        
        Public Property CountryID() As Object
            Get
                Return Me.countryIDField
            End Get
            Set
                Me.countryIDField = value
            End Set
        End Property
        
        Public Property HolidaySetID() As Object
            Get
                Return Me.holidaySetIDField
            End Get
            Set
                Me.holidaySetIDField = value
            End Set
        End Property
        
        Public Property NoHoursOnHolidays() As Object
            Get
                Return Me.noHoursOnHolidaysField
            End Get
            Set
                Me.noHoursOnHolidaysField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Default is a reserved word in Visual Basic, so the property name needs brackets. The
        ''' serialized element is still named Default.
        ''' </summary>
        Public Property [Default]() As Object
            Get
                Return Me.defaultField
            End Get
            Set
                Me.defaultField = value
            End Set
        End Property
        
        Public Property FirstDayOfWeek() As Object
            Get
                Return Me.firstDayOfWeekField
            End Get
            Set
                Me.firstDayOfWeekField = value
            End Set
        End Property
        
        Public Property DateFormat() As Object
            Get
                Return Me.dateFormatField
            End Get
            Set
                Me.dateFormatField = value
            End Set
        End Property
        
        Public Property TimeFormat() As Object
            Get
                Return Me.timeFormatField
            End Get
            Set
                Me.timeFormatField = value
            End Set
        End Property
        
        Public Property NumberFormat() As Object
            Get
                Return Me.numberFormatField
            End Get
            Set
                Me.numberFormatField = value
            End Set
        End Property
        
        Public Property TimeZoneID() As Object
            Get
                Return Me.timeZoneIDField
            End Get
            Set
                Me.timeZoneIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like the other time members, this accessor stores what is passed. A DateTime is
        ''' serialized as a full date-time value that includes a date part, while a string is sent
        ''' unchanged, so the caller's type decides the wire format.
        ''' </summary>
        Public Property SundayBusinessHoursStartTime() As Object
            Get
                Return Me.sundayBusinessHoursStartTimeField
            End Get
            Set
                Me.sundayBusinessHoursStartTimeField = value
            End Set
        End Property
        
        Public Property SundayBusinessHoursEndTime() As Object
            Get
                Return Me.sundayBusinessHoursEndTimeField
            End Get
            Set
                Me.sundayBusinessHoursEndTimeField = value
            End Set
        End Property
        
        Public Property SundayExtendedHoursStartTime() As Object
            Get
                Return Me.sundayExtendedHoursStartTimeField
            End Get
            Set
                Me.sundayExtendedHoursStartTimeField = value
            End Set
        End Property
        
        Public Property SundayExtendedHoursEndTime() As Object
            Get
                Return Me.sundayExtendedHoursEndTimeField
            End Get
            Set
                Me.sundayExtendedHoursEndTimeField = value
            End Set
        End Property
        
        Public Property MondayBusinessHoursStartTime() As Object
            Get
                Return Me.mondayBusinessHoursStartTimeField
            End Get
            Set
                Me.mondayBusinessHoursStartTimeField = value
            End Set
        End Property
        
        Public Property MondayBusinessHoursEndTime() As Object
            Get
                Return Me.mondayBusinessHoursEndTimeField
            End Get
            Set
                Me.mondayBusinessHoursEndTimeField = value
            End Set
        End Property
        
        Public Property MondayExtendedHoursStartTime() As Object
            Get
                Return Me.mondayExtendedHoursStartTimeField
            End Get
            Set
                Me.mondayExtendedHoursStartTimeField = value
            End Set
        End Property
        
        Public Property MondayExtendedHoursEndTime() As Object
            Get
                Return Me.mondayExtendedHoursEndTimeField
            End Get
            Set
                Me.mondayExtendedHoursEndTimeField = value
            End Set
        End Property
        
        Public Property TuesdayBusinessHoursStartTime() As Object
            Get
                Return Me.tuesdayBusinessHoursStartTimeField
            End Get
            Set
                Me.tuesdayBusinessHoursStartTimeField = value
            End Set
        End Property
        
        Public Property TuesdayBusinessHoursEndTime() As Object
            Get
                Return Me.tuesdayBusinessHoursEndTimeField
            End Get
            Set
                Me.tuesdayBusinessHoursEndTimeField = value
            End Set
        End Property
        
        Public Property TuesdayExtendedHoursStartTime() As Object
            Get
                Return Me.tuesdayExtendedHoursStartTimeField
            End Get
            Set
                Me.tuesdayExtendedHoursStartTimeField = value
            End Set
        End Property
        
        Public Property TuesdayExtendedHoursEndTime() As Object
            Get
                Return Me.tuesdayExtendedHoursEndTimeField
            End Get
            Set
                Me.tuesdayExtendedHoursEndTimeField = value
            End Set
        End Property
        
        Public Property WednesdayBusinessHoursStartTime() As Object
            Get
                Return Me.wednesdayBusinessHoursStartTimeField
            End Get
            Set
                Me.wednesdayBusinessHoursStartTimeField = value
            End Set
        End Property
        
        Public Property WednesdayBusinessHoursEndTime() As Object
            Get
                Return Me.wednesdayBusinessHoursEndTimeField
            End Get
            Set
                Me.wednesdayBusinessHoursEndTimeField = value
            End Set
        End Property
        
        Public Property WednesdayExtendedHoursStartTime() As Object
            Get
                Return Me.wednesdayExtendedHoursStartTimeField
            End Get
            Set
                Me.wednesdayExtendedHoursStartTimeField = value
            End Set
        End Property
        
        Public Property WednesdayExtendedHoursEndTime() As Object
            Get
                Return Me.wednesdayExtendedHoursEndTimeField
            End Get
            Set
                Me.wednesdayExtendedHoursEndTimeField = value
            End Set
        End Property
        
        Public Property ThursdayBusinessHoursStartTime() As Object
            Get
                Return Me.thursdayBusinessHoursStartTimeField
            End Get
            Set
                Me.thursdayBusinessHoursStartTimeField = value
            End Set
        End Property
        
        Public Property ThursdayBusinessHoursEndTime() As Object
            Get
                Return Me.thursdayBusinessHoursEndTimeField
            End Get
            Set
                Me.thursdayBusinessHoursEndTimeField = value
            End Set
        End Property
        
        Public Property ThursdayExtendedHoursStartTime() As Object
            Get
                Return Me.thursdayExtendedHoursStartTimeField
            End Get
            Set
                Me.thursdayExtendedHoursStartTimeField = value
            End Set
        End Property
        
        Public Property ThursdayExtendedHoursEndTime() As Object
            Get
                Return Me.thursdayExtendedHoursEndTimeField
            End Get
            Set
                Me.thursdayExtendedHoursEndTimeField = value
            End Set
        End Property
        
        Public Property FridayBusinessHoursStartTime() As Object
            Get
                Return Me.fridayBusinessHoursStartTimeField
            End Get
            Set
                Me.fridayBusinessHoursStartTimeField = value
            End Set
        End Property
        
        Public Property FridayBusinessHoursEndTime() As Object
            Get
                Return Me.fridayBusinessHoursEndTimeField
            End Get
            Set
                Me.fridayBusinessHoursEndTimeField = value
            End Set
        End Property
        
        Public Property FridayExtendedHoursStartTime() As Object
            Get
                Return Me.fridayExtendedHoursStartTimeField
            End Get
            Set
                Me.fridayExtendedHoursStartTimeField = value
            End Set
        End Property
        
        Public Property FridayExtendedHoursEndTime() As Object
            Get
                Return Me.fridayExtendedHoursEndTimeField
            End Get
            Set
                Me.fridayExtendedHoursEndTimeField = value
            End Set
        End Property
        
        Public Property SaturdayBusinessHoursStartTime() As Object
            Get
                Return Me.saturdayBusinessHoursStartTimeField
            End Get
            Set
                Me.saturdayBusinessHoursStartTimeField = value
            End Set
        End Property
        
        Public Property SaturdayBusinessHoursEndTime() As Object
            Get
                Return Me.saturdayBusinessHoursEndTimeField
            End Get
            Set
                Me.saturdayBusinessHoursEndTimeField = value
            End Set
        End Property
        
        Public Property SaturdayExtendedHoursStartTime() As Object
            Get
                Return Me.saturdayExtendedHoursStartTimeField
            End Get
            Set
                Me.saturdayExtendedHoursStartTimeField = value
            End Set
        End Property
        
        Public Property SaturdayExtendedHoursEndTime() As Object
            Get
                Return Me.saturdayExtendedHoursEndTimeField
            End Get
            Set
                Me.saturdayExtendedHoursEndTimeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The getter returns whatever was last assigned or deserialized. No mapping from a numeric
        ''' code to a meaning is done here.
        ''' </summary>
        Public Property HolidayHoursType() As Object
            Get
                Return Me.holidayHoursTypeField
            End Get
            Set
                Me.holidayHoursTypeField = value
            End Set
        End Property
        
        Public Property HolidayHoursStartTime() As Object
            Get
                Return Me.holidayHoursStartTimeField
            End Get
            Set
                Me.holidayHoursStartTimeField = value
            End Set
        End Property
        
        Public Property HolidayHoursEndTime() As Object
            Get
                Return Me.holidayHoursEndTimeField
            End Get
            Set
                Me.holidayHoursEndTimeField = value
            End Set
        End Property
        
        Public Property HolidayExtendedHoursStartTime() As Object
            Get
                Return Me.holidayExtendedHoursStartTimeField
            End Get
            Set
                Me.holidayExtendedHoursStartTimeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last member of the class, closing the holiday block. Like every member above it, it is
        ''' left out of the XML while it holds Nothing.
        ''' </summary>
        Public Property HolidayExtendedHoursEndTime() As Object
            Get
                Return Me.holidayExtendedHoursEndTimeField
            End Get
            Set
                Me.holidayExtendedHoursEndTimeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One dated holiday that belongs to a set through HolidaySetID, the same kind of value a
    ''' BusinessLocation carries. No list is kept and no duplicates are checked, so two records with
    ''' the same date and set are both kept.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class Holiday
        Inherits Entity
        
        Private holidayNameField As Object
        
        ''' <summary>
        ''' Accepts a DateTime or any other object. With a DateTime, the time-of-day part is
        ''' serialized along with the date.
        ''' </summary>
        Private holidayDateField As Object
        
        Private holidaySetIDField As Object
        
        Public Property HolidayName() As Object
            Get
                Return Me.holidayNameField
            End Get
            Set
                Me.holidayNameField = value
            End Set
        End Property
        
        Public Property HolidayDate() As Object
            Get
                Return Me.holidayDateField
            End Get
            Set
                Me.holidayDateField = value
            End Set
        End Property
        
        Public Property HolidaySetID() As Object
            Get
                Return Me.holidaySetIDField
            End Get
            Set
                Me.holidaySetIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Names and describes a set but holds no reference to its holidays. Each Holiday points back
    ''' to the set through its own HolidaySetID.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class HolidaySet
        Inherits Entity
        
        Private holidaySetNameField As Object
        
        Private holidaySetDescriptionField As Object
        
        Public Property HolidaySetName() As Object
            Get
                Return Me.holidaySetNameField
            End Get
            Set
                Me.holidaySetNameField = value
            End Set
        End Property
        
        Public Property HolidaySetDescription() As Object
            Get
                Return Me.holidaySetDescriptionField
            End Get
            Set
                Me.holidaySetDescriptionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Assigns one resource, in one role, to one queue. Active and Default apply to that single
    ''' assignment, and nothing here limits a resource to one default queue.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ResourceRoleQueue
        Inherits Entity
        
        Private resourceIDField As Object
        
        ''' <summary>
        ''' RoleID qualifies the ResourceID and QueueID pairing. The same resource and queue can
        ''' appear in separate records with different role IDs, and this class does not merge them.
        ''' </summary>
        Private roleIDField As Object
        
        Private queueIDField As Object
        
        Private activeField As Object
        
        Private defaultField As Object
        
        Public Property ResourceID() As Object
            Get
                Return Me.resourceIDField
            End Get
            Set
                Me.resourceIDField = value
            End Set
        End Property
        
        Public Property RoleID() As Object
            Get
                Return Me.roleIDField
            End Get
            Set
                Me.roleIDField = value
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
        
        Public Property Active() As Object
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Escaped with brackets because Default is a Visual Basic keyword. The brackets do not
        ''' change the element name.
        ''' </summary>
        Public Property [Default]() As Object
            Get
                Return Me.defaultField
            End Get
            Set
                Me.defaultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Has the same assignment shape as ResourceRoleQueue, with DepartmentID in place of QueueID
    ''' and an extra DepartmentLead flag. The two classes share no type beyond Entity, so code that
    ''' handles both must address their members separately.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ResourceRoleDepartment
        Inherits Entity
        
        ''' <summary>
        ''' Declared first here, whereas ResourceRoleQueue declares ResourceID first. The element
        ''' order therefore differs between the two classes even for their shared members.
        ''' </summary>
        Private departmentIDField As Object
        
        Private resourceIDField As Object
        
        Private roleIDField As Object
        
        Private activeField As Object
        
        Private defaultField As Object
        
        ''' <summary>
        ''' Independent of Active and Default. The class does not require a lead to be active, and
        ''' it does not limit a department to one lead.
        ''' </summary>
        Private departmentLeadField As Object
        
        Public Property DepartmentID() As Object
            Get
                Return Me.departmentIDField
            End Get
            Set
                Me.departmentIDField = value
            End Set
        End Property
        
        Public Property ResourceID() As Object
            Get
                Return Me.resourceIDField
            End Get
            Set
                Me.resourceIDField = value
            End Set
        End Property
        
        Public Property RoleID() As Object
            Get
                Return Me.roleIDField
            End Get
            Set
                Me.roleIDField = value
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
        
        Public Property [Default]() As Object
            Get
                Return Me.defaultField
            End Get
            Set
                Me.defaultField = value
            End Set
        End Property
        
        Public Property DepartmentLead() As Object
            Get
                Return Me.departmentLeadField
            End Get
            Set
                ' Stores the value as assigned, like every setter in this file. Any rule linking
                ' lead, default and active status is left to the service.
                Me.departmentLeadField = value
            End Set
        End Property
    End Class
    
End Namespace
