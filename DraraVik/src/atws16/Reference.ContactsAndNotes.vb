' Defines three record classes for account notes, ticket notes and contacts, each made only of
' Object-typed properties over private backing fields with no logic beyond storing and returning
' values. XmlSerializer fills these objects from XML and writes them back out, qualifying each
' type with the namespace given in its XmlTypeAttribute, so that namespace must match the
' service's schema for mapping to succeed. Because every member is Object, each value is written
' with an xsi:type naming its runtime type, and is read back either as that boxed CLR type or,
' without type information, as an XmlNode array. Instances share no state and need no particular
' call order. Option Strict Off lets callers assign these Object properties to typed variables
' without casts, so conversion failures surface only at run time.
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
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class AccountNote
        Inherits Entity
        
        ''' <summary>
        ''' Every backing field is typed Object, so it can hold any boxed value or Nothing. Because
        ''' no XmlElement attribute sets IsNullable, a field left as Nothing is omitted from the
        ''' serialized XML rather than sent as an empty or nil element.
        ''' </summary>
        Private accountIDField As Object
        
        ''' <summary>
        ''' ContactID and AccountID are held independently; nothing in this class checks that the
        ''' contact belongs to that account.
        ''' </summary>
        Private contactIDField As Object
        
        Private opportunityIDField As Object
        
        Private assignedResourceIDField As Object
        
        Private actionTypeField As Object
        
        Private startDateTimeField As Object
        
        Private endDateTimeField As Object
        
        Private completedDateTimeField As Object
        
        Private nameField As Object
        
        Private noteField As Object
        
        Private lastModifiedDateField As Object
        
        Private impersonatorCreatorResourceIDField As Object
        
        Private impersonatorUpdaterResourceIDField As Object
        
        Private createDateTimeField As Object
        
        '''<remarks/>
        Public Property AccountID() As Object
            Get
                ' Getters return the stored reference unchanged. After deserialization with
                ' xsi:type="xsd:int", a value such as 29683450 comes back as a boxed Integer.
                ' Without an xsi:type, XmlSerializer yields an XmlNode array instead, so callers
                ' should test the runtime type before converting.
                Return Me.accountIDField
            End Get
            Set
                ' The setter stores whatever it is given, with no conversion or validation.
                ' Assigning an Integer boxes it, and serialization later writes it with a matching
                ' xsi:type such as xsd:int.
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
        Public Property AssignedResourceID() As Object
            Get
                Return Me.assignedResourceIDField
            End Get
            Set
                Me.assignedResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ActionType() As Object
            Get
                Return Me.actionTypeField
            End Get
            Set
                Me.actionTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StartDateTime() As Object
            Get
                ' StartDateTime and EndDateTime are independent values; nothing here rejects an
                ' end earlier than the start, so any ordering rule has to be kept by callers.
                Return Me.startDateTimeField
            End Get
            Set
                ' Assigning a DateTime boxes it and it is written as xsd:dateTime. Assigning a
                ' string instead would be written as xsd:string, so the wire type follows the
                ' stored CLR type, not the property's name.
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
        Public Property CompletedDateTime() As Object
            Get
                ' CompletedDateTime can stay Nothing, and then its element is left out of the XML
                ' entirely.
                Return Me.completedDateTimeField
            End Get
            Set
                Me.completedDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Name() As Object
            Get
                Return Me.nameField
            End Get
            Set
                ' Name is stored exactly as given: no trimming, length limit or character check
                ' happens here, so any such limits have to be applied by the caller.
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Note() As Object
            Get
                Return Me.noteField
            End Get
            Set
                ' Note text is kept verbatim, including line breaks; XmlSerializer escapes markup
                ' characters when writing, so no manual escaping is needed before assigning.
                Me.noteField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastModifiedDate() As Object
            Get
                ' LastModifiedDate is never updated by this class when other setters run; it
                ' changes only when assigned or deserialized.
                Return Me.lastModifiedDateField
            End Get
            Set
                Me.lastModifiedDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ImpersonatorCreatorResourceID() As Object
            Get
                Return Me.impersonatorCreatorResourceIDField
            End Get
            Set
                ' The impersonator creator and updater IDs are plain stored values with no link to
                ' AssignedResourceID or to each other.
                Me.impersonatorCreatorResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ImpersonatorUpdaterResourceID() As Object
            Get
                Return Me.impersonatorUpdaterResourceIDField
            End Get
            Set
                Me.impersonatorUpdaterResourceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreateDateTime() As Object
            Get
                Return Me.createDateTimeField
            End Get
            Set
                ' AccountNote names its creation timestamp CreateDateTime, as TicketNote does,
                ' whereas Contact uses CreateDate; code reading creation times across these types
                ' must pick the right property for each.
                Me.createDateTimeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class TicketNote
        Inherits Entity
        
        ''' <summary>
        ''' These fields are private to TicketNote. The identically named impersonator and creation
        ''' fields in AccountNote are separate storage, so setting a value on one object never
        ''' affects another.
        ''' </summary>
        Private creatorResourceIDField As Object
        
        Private descriptionField As Object
        
        Private lastActivityDateField As Object
        
        Private noteTypeField As Object
        
        Private publishField As Object
        
        Private ticketIDField As Object
        
        Private titleField As Object
        
        Private impersonatorCreatorResourceIDField As Object
        
        Private impersonatorUpdaterResourceIDField As Object
        
        Private createDateTimeField As Object
        
        Private createdByContactIDField As Object
        
        '''<remarks/>
        Public Property CreatorResourceID() As Object
            Get
                Return Me.creatorResourceIDField
            End Get
            Set
                ' CreatorResourceID and CreatedByContactID are stored separately; the class
                ' neither requires one of them nor prevents both from being set.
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
        Public Property LastActivityDate() As Object
            Get
                Return Me.lastActivityDateField
            End Get
            Set
                Me.lastActivityDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NoteType() As Object
            Get
                ' NoteType is kept exactly as received, either boxed or as an XmlNode array;
                ' nothing here maps the value to a name.
                Return Me.noteTypeField
            End Get
            Set
                Me.noteTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Publish() As Object
            Get
                Return Me.publishField
            End Get
            Set
                ' A value read from Publish is converted only when it is assigned to a typed
                ' variable, so an incompatible stored value fails with InvalidCastException at run
                ' time rather than at compile time.
                Me.publishField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TicketID() As Object
            Get
                Return Me.ticketIDField
            End Get
            Set
                ' TicketID is not checked against any ticket. A note can be built with any
                ' identifier, or with Nothing, in which case the element is omitted.
                Me.ticketIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Title() As Object
            Get
                Return Me.titleField
            End Get
            Set
                ' Title and Description are separate text members, and neither is derived from the
                ' other.
                Me.titleField = value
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
        Public Property ImpersonatorUpdaterResourceID() As Object
            Get
                Return Me.impersonatorUpdaterResourceIDField
            End Get
            Set
                Me.impersonatorUpdaterResourceIDField = value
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
        Public Property CreatedByContactID() As Object
            Get
                Return Me.createdByContactIDField
            End Get
            Set
                ' CreatedByContactID can coexist with CreatorResourceID; which one is populated is
                ' decided entirely by whoever sets or sends the record.
                Me.createdByContactIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Partial Public Class Contact
        Inherits Entity
        
        ''' <summary>
        ''' Contact declares 43 Object fields. Each property reads and writes only its own field, so
        ''' the class keeps no cross-field rules, and setting one member leaves every other member
        ''' untouched.
        ''' </summary>
        Private activeField As Object
        
        Private addressLineField As Object
        
        Private addressLine1Field As Object
        
        Private alternatePhoneField As Object
        
        Private cityField As Object
        
        Private countryField As Object
        
        Private createDateField As Object
        
        Private eMailAddressField As Object
        
        Private eMailAddress2Field As Object
        
        Private eMailAddress3Field As Object
        
        Private extensionField As Object
        
        Private faxNumberField As Object
        
        Private firstNameField As Object
        
        Private accountIDField As Object
        
        Private lastNameField As Object
        
        Private lastActivityDateField As Object
        
        Private lastModifiedDateField As Object
        
        Private middleInitialField As Object
        
        Private mobilePhoneField As Object
        
        Private noteField As Object
        
        Private notificationField As Object
        
        Private phoneField As Object
        
        Private roomNumberField As Object
        
        Private stateField As Object
        
        Private titleField As Object
        
        Private zipCodeField As Object
        
        Private additionalAddressInformationField As Object
        
        Private externalIDField As Object
        
        Private countryIDField As Object
        
        Private bulkEmailOptOutField As Object
        
        Private bulkEmailOptOutTimeField As Object
        
        Private surveyOptOutField As Object
        
        Private namePrefixField As Object
        
        Private nameSuffixField As Object
        
        Private facebookUrlField As Object
        
        Private twitterUrlField As Object
        
        Private linkedInUrlField As Object
        
        Private primaryContactField As Object
        
        Private accountPhysicalLocationIDField As Object
        
        Private solicitationOptOutField As Object
        
        Private solicitationOptOutTimeField As Object
        
        Private apiVendorIDField As Object
        
        Private impersonatorCreatorResourceIDField As Object
        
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
        Public Property AddressLine() As Object
            Get
                Return Me.addressLineField
            End Get
            Set
                Me.addressLineField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AddressLine1() As Object
            Get
                Return Me.addressLine1Field
            End Get
            Set
                ' AddressLine and AddressLine1 are two distinct fields. Setting one does not copy
                ' into or clear the other, so callers decide which one the XML will carry.
                Me.addressLine1Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AlternatePhone() As Object
            Get
                Return Me.alternatePhoneField
            End Get
            Set
                Me.alternatePhoneField = value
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
        Public Property EMailAddress() As Object
            Get
                Return Me.eMailAddressField
            End Get
            Set
                Me.eMailAddressField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EMailAddress2() As Object
            Get
                Return Me.eMailAddress2Field
            End Get
            Set
                ' The three e-mail slots are independent, with no ordering or uniqueness check, so
                ' the same address can be stored in all three.
                Me.eMailAddress2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EMailAddress3() As Object
            Get
                Return Me.eMailAddress3Field
            End Get
            Set
                Me.eMailAddress3Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Extension() As Object
            Get
                Return Me.extensionField
            End Get
            Set
                Me.extensionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FaxNumber() As Object
            Get
                Return Me.faxNumberField
            End Get
            Set
                Me.faxNumberField = value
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
        Public Property AccountID() As Object
            Get
                Return Me.accountIDField
            End Get
            Set
                ' As in AccountNote, AccountID is only stored here; no check ties the contact to
                ' an existing account.
                Me.accountIDField = value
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
        Public Property LastActivityDate() As Object
            Get
                Return Me.lastActivityDateField
            End Get
            Set
                Me.lastActivityDateField = value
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
        Public Property MiddleInitial() As Object
            Get
                Return Me.middleInitialField
            End Get
            Set
                ' MiddleInitial is not limited to one character here; any string or value assigned
                ' is kept.
                Me.middleInitialField = value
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
        Public Property Note() As Object
            Get
                Return Me.noteField
            End Get
            Set
                Me.noteField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Notification() As Object
            Get
                Return Me.notificationField
            End Get
            Set
                Me.notificationField = value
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
        Public Property RoomNumber() As Object
            Get
                Return Me.roomNumberField
            End Get
            Set
                Me.roomNumberField = value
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
        Public Property Title() As Object
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZipCode() As Object
            Get
                Return Me.zipCodeField
            End Get
            Set
                ' Because the member is Object, a postal code assigned as the string "02134" keeps
                ' its leading zero, while assigning the Integer 2134 would write 2134 with the
                ' zero already lost.
                Me.zipCodeField = value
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
        Public Property ExternalID() As Object
            Get
                Return Me.externalIDField
            End Get
            Set
                ' ExternalID is stored as given; nothing here enforces uniqueness across contacts.
                Me.externalIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CountryID() As Object
            Get
                Return Me.countryIDField
            End Get
            Set
                ' CountryID and Country are not synchronized; setting one leaves the other as it
                ' was, so the two can disagree.
                Me.countryIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BulkEmailOptOut() As Object
            Get
                Return Me.bulkEmailOptOutField
            End Get
            Set
                ' Setting BulkEmailOptOut does not stamp BulkEmailOptOutTime; callers that want
                ' both values sent must set each one.
                Me.bulkEmailOptOutField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BulkEmailOptOutTime() As Object
            Get
                Return Me.bulkEmailOptOutTimeField
            End Get
            Set
                Me.bulkEmailOptOutTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SurveyOptOut() As Object
            Get
                Return Me.surveyOptOutField
            End Get
            Set
                ' SurveyOptOut is independent of the bulk e-mail and solicitation opt-out members,
                ' and none of them implies another.
                Me.surveyOptOutField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NamePrefix() As Object
            Get
                Return Me.namePrefixField
            End Get
            Set
                Me.namePrefixField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NameSuffix() As Object
            Get
                Return Me.nameSuffixField
            End Get
            Set
                Me.nameSuffixField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FacebookUrl() As Object
            Get
                Return Me.facebookUrlField
            End Get
            Set
                ' The three social profile URL properties accept any value, with no URL format
                ' check.
                Me.facebookUrlField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TwitterUrl() As Object
            Get
                Return Me.twitterUrlField
            End Get
            Set
                Me.twitterUrlField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LinkedInUrl() As Object
            Get
                Return Me.linkedInUrlField
            End Get
            Set
                Me.linkedInUrlField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PrimaryContact() As Object
            Get
                Return Me.primaryContactField
            End Get
            Set
                ' Nothing here ensures that only one contact per account is marked primary; that
                ' rule, if any, is outside this class.
                Me.primaryContactField = value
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
        Public Property SolicitationOptOut() As Object
            Get
                Return Me.solicitationOptOutField
            End Get
            Set
                Me.solicitationOptOutField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SolicitationOptOutTime() As Object
            Get
                Return Me.solicitationOptOutTimeField
            End Get
            Set
                ' As with the bulk e-mail pair, SolicitationOptOut and SolicitationOptOutTime are
                ' set independently, and neither fills in the other.
                Me.solicitationOptOutTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ApiVendorID() As Object
            Get
                Return Me.apiVendorIDField
            End Get
            Set
                ' ApiVendorID is only stored and returned, and its value is not interpreted here.
                Me.apiVendorIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ImpersonatorCreatorResourceID() As Object
            Get
                Return Me.impersonatorCreatorResourceIDField
            End Get
            Set
                ' Contact declares ImpersonatorCreatorResourceID but no updater counterpart,
                ' unlike the two note classes, so code copying impersonator fields between notes
                ' and contacts must allow for that difference.
                Me.impersonatorCreatorResourceIDField = value
            End Set
        End Property
    End Class
End Namespace
