' Holds the records that a ticketing and billing web service exchanges over XML as plain property
' bags, so that XmlSerializer can write each class as an element of the service's namespace and
' read it back. Every class derives from Entity and adds private Object fields. Each field is
' wrapped by a public property whose getter returns it and whose setter stores the incoming value
' as given. No member validates, converts or links values, so the classes share no state and need
' no call order: a caller fills only the properties it needs and reads values back after
' deserialization. Because Option Strict is off, callers can assign these Object properties
' straight to typed variables, and the conversion happens at run time.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace atws16
    
    ''' <summary>
    ''' SerializableAttribute lets the runtime's binary and SOAP formatters serialize instances, and
    ''' XmlSerializer does not depend on it. DebuggerStepThroughAttribute makes the debugger step
    ''' over these accessors. DesignerCategoryAttribute("code") keeps Visual Studio from opening the
    ''' class in a designer. XmlTypeAttribute places the type in the service's XML namespace, so
    ''' XmlSerializer writes and matches the type under that qualified name. Editing the namespace
    ''' string would stop the type matching the service's schema.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ContractBillingRule
        Inherits Entity
        
        ''' <summary>
        ''' Every backing field is typed Object so it can carry any runtime type. XmlSerializer then
        ''' writes an xsi:type attribute naming that type, so storing the Integer 42 produces an
        ''' element typed xsd:int, while storing the String "42" produces xsd:string.
        ''' </summary>
        Private invoiceDescriptionField As Object
        
        Private contractIDField As Object
        
        Private productIDField As Object
        
        Private activeField As Object
        
        ''' <summary>
        ''' StartDate and EndDate are not checked against each other, so a start later than the end
        ''' is stored as given. A DateTime value serializes as xsd:dateTime, but the same moment
        ''' assigned as text stays xsd:string.
        ''' </summary>
        Private startDateField As Object
        
        Private endDateField As Object
        
        Private determineUnitsField As Object
        
        ''' <summary>
        ''' MinimumUnits and MaximumUnits are independent fields. Assigning 10 and 5 stores both
        ''' unchanged, so any ordering between them is left to the caller or the service.
        ''' </summary>
        Private minimumUnitsField As Object
        
        Private maximumUnitsField As Object
        
        Private createChargesAsBillableField As Object
        
        Private includeItemsInChargeDescriptionField As Object
        
        ''' <summary>
        ''' EnableDailyProrating does not gate the two prorated fields that follow. Setting it to
        ''' False leaves DailyProratedCost and DailyProratedPrice as they were, and nothing in this
        ''' class computes either value.
        ''' </summary>
        Private enableDailyProratingField As Object
        
        Private dailyProratedCostField As Object
        
        Private dailyProratedPriceField As Object
        
        Private executionMethodField As Object
        
        ''' <summary>
        ''' Each property is a pass-through: Get returns whatever the field holds, and Set stores
        ''' the argument without conversion, so a property that was never set reads Nothing. Under
        ''' Option Strict Off, reading that Nothing into an Integer yields 0 and into a Boolean
        ''' yields False, which cannot be told apart from a real 0 or False.
        ''' </summary>
        Public Property InvoiceDescription() As Object
            Get
                Return Me.invoiceDescriptionField
            End Get
            Set
                Me.invoiceDescriptionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Links the rule to a contract only by holding its identifier. Nothing is looked up or
        ''' checked here, so the identifier of a contract that does not exist is accepted when set.
        ''' </summary>
        Public Property ContractID() As Object
            Get
                Return Me.contractIDField
            End Get
            Set
                Me.contractIDField = value
            End Set
        End Property
        
        Public Property ProductID() As Object
            Get
                Return Me.productIDField
            End Get
            Set
                Me.productIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With Option Strict Off, a test such as If rule.Active Then converts the held value at
        ''' run time. A Boolean True passes, the String "True" is parsed to True, and a value that
        ''' cannot convert, such as "yes", throws InvalidCastException at the test rather than when
        ''' the property is set.
        ''' </summary>
        Public Property Active() As Object
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
        
        Public Property StartDate() As Object
            Get
                Return Me.startDateField
            End Get
            Set
                Me.startDateField = value
            End Set
        End Property
        
        Public Property EndDate() As Object
            Get
                Return Me.endDateField
            End Get
            Set
                Me.endDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The value is not interpreted here. Whatever is assigned, number or text, is serialized
        ''' with its own runtime type, so the same logical setting can reach the service as xsd:int
        ''' or xsd:string depending on what the caller stored.
        ''' </summary>
        Public Property DetermineUnits() As Object
            Get
                Return Me.determineUnitsField
            End Get
            Set
                Me.determineUnitsField = value
            End Set
        End Property
        
        Public Property MinimumUnits() As Object
            Get
                Return Me.minimumUnitsField
            End Get
            Set
                Me.minimumUnitsField = value
            End Set
        End Property
        
        Public Property MaximumUnits() As Object
            Get
                Return Me.maximumUnitsField
            End Get
            Set
                Me.maximumUnitsField = value
            End Set
        End Property
        
        Public Property CreateChargesAsBillable() As Object
            Get
                Return Me.createChargesAsBillableField
            End Get
            Set
                Me.createChargesAsBillableField = value
            End Set
        End Property
        
        Public Property IncludeItemsInChargeDescription() As Object
            Get
                Return Me.includeItemsInChargeDescriptionField
            End Get
            Set
                Me.includeItemsInChargeDescriptionField = value
            End Set
        End Property
        
        Public Property EnableDailyProrating() As Object
            Get
                Return Me.enableDailyProratingField
            End Get
            Set
                Me.enableDailyProratingField = value
            End Set
        End Property
        
        Public Property DailyProratedCost() As Object
            Get
                Return Me.dailyProratedCostField
            End Get
            Set
                Me.dailyProratedCostField = value
            End Set
        End Property
        
        Public Property DailyProratedPrice() As Object
            Get
                Return Me.dailyProratedPriceField
            End Get
            Set
                Me.dailyProratedPriceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like DetermineUnits, this holds an uninterpreted value. Its XML element carries the
        ''' xsi:type of whatever runtime type was assigned, so callers should store the type the
        ''' service expects.
        ''' </summary>
        Public Property ExecutionMethod() As Object
            Get
                Return Me.executionMethodField
            End Get
            Set
                Me.executionMethodField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs one exclusion set identifier with one role identifier, so each instance is a single
    ''' link. A set that excludes three roles is three instances sharing the same
    ''' ContractExclusionSetID, and nothing here stops two instances from carrying the same pair.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ContractExclusionSetExcludedRole
        Inherits Entity
        
        Private contractExclusionSetIDField As Object
        
        Private excludedRoleIDField As Object
        
        Public Property ContractExclusionSetID() As Object
            Get
                Return Me.contractExclusionSetIDField
            End Get
            Set
                Me.contractExclusionSetIDField = value
            End Set
        End Property
        
        Public Property ExcludedRoleID() As Object
            Get
                Return Me.excludedRoleIDField
            End Get
            Set
                Me.excludedRoleIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Mirrors the role link above, with a work type in place of a role. The two classes share no
    ''' base beyond Entity, so code handling both must treat them separately or reach their
    ''' properties through late binding.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ContractExclusionSetExcludedWorkType
        Inherits Entity
        
        Private contractExclusionSetIDField As Object
        
        Private excludedWorkTypeIDField As Object
        
        Public Property ContractExclusionSetID() As Object
            Get
                Return Me.contractExclusionSetIDField
            End Get
            Set
                Me.contractExclusionSetIDField = value
            End Set
        End Property
        
        Public Property ExcludedWorkTypeID() As Object
            Get
                Return Me.excludedWorkTypeIDField
            End Get
            Set
                Me.excludedWorkTypeIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds no list of its excluded roles or work types. Those links exist only as separate link
    ''' objects carrying this set's identifier, so collecting a set's exclusions means gathering
    ''' those objects.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ContractExclusionSet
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
    ''' Attaches a checklist library to a ticket by holding the two identifiers. Attaching several
    ''' libraries to one ticket takes one instance per library, each with the same TicketID.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class TicketChecklistLibrary
        Inherits Entity
        
        Private ticketIDField As Object
        
        Private checklistLibraryIDField As Object
        
        Public Property TicketID() As Object
            Get
                Return Me.ticketIDField
            End Get
            Set
                Me.ticketIDField = value
            End Set
        End Property
        
        Public Property ChecklistLibraryID() As Object
            Get
                Return Me.checklistLibraryIDField
            End Get
            Set
                Me.checklistLibraryIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Each item points back to its library through ChecklistLibraryID, and ChecklistLibrary itself
    ''' has no item collection. Items for one library are therefore found by matching that
    ''' identifier.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ChecklistLibraryChecklistItem
        Inherits Entity
        
        Private itemNameField As Object
        
        Private importantField As Object
        
        Private knowledgebaseArticleIDField As Object
        
        ''' <summary>
        ''' Position is stored as given. Nothing orders the items or keeps positions unique, so two
        ''' items that both hold Position 1 keep it, and any sorting is done by whoever reads the
        ''' items.
        ''' </summary>
        Private positionField As Object
        
        Private checklistLibraryIDField As Object
        
        Public Property ItemName() As Object
            Get
                Return Me.itemNameField
            End Get
            Set
                Me.itemNameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Important is tested through late binding like any other flag. Left as Nothing, it
        ''' converts to False under Option Strict Off.
        ''' </summary>
        Public Property Important() As Object
            Get
                Return Me.importantField
            End Get
            Set
                Me.importantField = value
            End Set
        End Property
        
        ''' <summary>
        ''' May be left as Nothing when an item has no linked article. Nothing here checks that a
        ''' supplied identifier refers to an existing article.
        ''' </summary>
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
        
        Public Property ChecklistLibraryID() As Object
            Get
                Return Me.checklistLibraryIDField
            End Get
            Set
                Me.checklistLibraryIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Name, Description and EntityType are held without checks. Active is a separate field, so
    ''' marking a library inactive changes nothing on the items or ticket links that refer to it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ChecklistLibrary
        Inherits Entity
        
        Private nameField As Object
        
        Private descriptionField As Object
        
        Private entityTypeField As Object
        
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
        
        Public Property EntityType() As Object
            Get
                Return Me.entityTypeField
            End Get
            Set
                Me.entityTypeField = value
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
    ''' Links one extra installed product to a ticket. A ticket with several such products is
    ''' represented by several instances sharing TicketID, and duplicates are not detected here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class TicketAdditionalInstalledProduct
        Inherits Entity
        
        Private ticketIDField As Object
        
        Private installedProductIDField As Object
        
        Public Property TicketID() As Object
            Get
                Return Me.ticketIDField
            End Get
            Set
                Me.ticketIDField = value
            End Set
        End Property
        
        Public Property InstalledProductID() As Object
            Get
                Return Me.installedProductIDField
            End Get
            Set
                Me.installedProductIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One instance records one history entry for the ticket named by TicketID. The class stores
    ''' the action, detail, resource and date exactly as received and does not order entries, so any
    ''' chronological ordering comes from sorting on the Date property.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class TicketHistory
        Inherits Entity
        
        Private ticketIDField As Object
        
        Private actionField As Object
        
        Private detailField As Object
        
        Private resourceIDField As Object
        
        Private dateField As Object
        
        Public Property TicketID() As Object
            Get
                Return Me.ticketIDField
            End Get
            Set
                Me.ticketIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The brackets only escape the name. The property and its serialized element are both
        ''' called Action, and callers refer to it as history.Action.
        ''' </summary>
        Public Property [Action]() As Object
            Get
                Return Me.actionField
            End Get
            Set
                Me.actionField = value
            End Set
        End Property
        
        Public Property Detail() As Object
            Get
                Return Me.detailField
            End Get
            Set
                Me.detailField = value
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
        
        ''' <summary>
        ''' Date is a Visual Basic keyword, hence the brackets, but the element is still named Date.
        ''' Because the field is Object, assigning a Date value writes xsd:dateTime, while assigning
        ''' the same moment as text writes xsd:string and sorts as text.
        ''' </summary>
        Public Property [Date]() As Object
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Records one contact's membership in one group. A contact in two groups appears as two
    ''' instances with the same ContactID, and ContactGroup keeps no member list of its own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ContactGroupContact
        Inherits Entity
        
        Private contactGroupIDField As Object
        
        Private contactIDField As Object
        
        Public Property ContactGroupID() As Object
            Get
                Return Me.contactGroupIDField
            End Get
            Set
                Me.contactGroupIDField = value
            End Set
        End Property
        
        Public Property ContactID() As Object
            Get
                Return Me.contactIDField
            End Get
            Set
                Me.contactIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds only a name and an active flag. Members exist as separate ContactGroupContact
    ''' instances that reference this group's identifier.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ContactGroup
        Inherits Entity
        
        Private nameField As Object
        
        Private activeField As Object
        
        Public Property Name() As Object
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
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
    ''' Links one resource to one role, with independent Active and Default flags. Nothing ties
    ''' Default across instances, so several instances for the same ResourceID can each hold Default
    ''' True and all keep it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ResourceServiceDeskRole
        Inherits Entity
        
        Private resourceIDField As Object
        
        Private roleIDField As Object
        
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
        
        Public Property Active() As Object
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Default is a Visual Basic keyword, so the name is bracketed. The property and its XML
        ''' element remain Default, and the value converts at run time like the other flags.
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
    ''' Holds one survey response as separate identifiers, ratings and dates, with no link checked
    ''' between them. A result whose TicketID and AccountID disagree is stored unchanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class SurveyResults
        Inherits Entity
        
        Private accountIDField As Object
        
        ''' <summary>
        ''' Ratings are held as given. A rating set as the Double 4.5 serializes as xsd:double and
        ''' one set as the Integer 4 as xsd:int, and nothing here rounds, bounds or averages them.
        ''' </summary>
        Private companyRatingField As Object
        
        Private contactIDField As Object
        
        Private contactRatingField As Object
        
        ''' <summary>
        ''' CompleteDate and SendDate are independent, so a completion earlier than the send is
        ''' kept. A response that was never completed simply leaves CompleteDate as Nothing.
        ''' </summary>
        Private completeDateField As Object
        
        Private resourceRatingField As Object
        
        Private sendDateField As Object
        
        Private surveyIDField As Object
        
        Private surveyRatingField As Object
        
        Private ticketIDField As Object
        
        Public Property AccountID() As Object
            Get
                Return Me.accountIDField
            End Get
            Set
                Me.accountIDField = value
            End Set
        End Property
        
        Public Property CompanyRating() As Object
            Get
                Return Me.companyRatingField
            End Get
            Set
                Me.companyRatingField = value
            End Set
        End Property
        
        Public Property ContactID() As Object
            Get
                Return Me.contactIDField
            End Get
            Set
                Me.contactIDField = value
            End Set
        End Property
        
        Public Property ContactRating() As Object
            Get
                Return Me.contactRatingField
            End Get
            Set
                Me.contactRatingField = value
            End Set
        End Property
        
        Public Property CompleteDate() As Object
            Get
                Return Me.completeDateField
            End Get
            Set
                Me.completeDateField = value
            End Set
        End Property
        
        Public Property ResourceRating() As Object
            Get
                Return Me.resourceRatingField
            End Get
            Set
                Me.resourceRatingField = value
            End Set
        End Property
        
        Public Property SendDate() As Object
            Get
                Return Me.sendDateField
            End Get
            Set
                Me.sendDateField = value
            End Set
        End Property
        
        Public Property SurveyID() As Object
            Get
                Return Me.surveyIDField
            End Get
            Set
                Me.surveyIDField = value
            End Set
        End Property
        
        Public Property SurveyRating() As Object
            Get
                Return Me.surveyRatingField
            End Get
            Set
                Me.surveyRatingField = value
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
    ''' Describes a survey by name, display name and description only. Its results live in separate
    ''' SurveyResults instances that reference it through SurveyID.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class Survey
        Inherits Entity
        
        Private nameField As Object
        
        Private displayNameField As Object
        
        Private descriptionField As Object
        
        Public Property Name() As Object
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property DisplayName() As Object
            Get
                Return Me.displayNameField
            End Get
            Set
                Me.displayNameField = value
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
    End Class
    
    ''' <summary>
    ''' IsApproved and RejectNote are independent fields. A RejectNote can be set while IsApproved
    ''' holds True, and both are serialized as stored.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class PurchaseApproval
        Inherits Entity
        
        Private costTypeField As Object
        
        Private isApprovedField As Object
        
        Private rejectNoteField As Object
        
        Public Property CostType() As Object
            Get
                Return Me.costTypeField
            End Get
            Set
                Me.costTypeField = value
            End Set
        End Property
        
        Public Property IsApproved() As Object
            Get
                Return Me.isApprovedField
            End Get
            Set
                Me.isApprovedField = value
            End Set
        End Property
        
        Public Property RejectNote() As Object
            Get
                Return Me.rejectNoteField
            End Get
            Set
                Me.rejectNoteField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Groups three measurements (first response, resolution plan and resolution), each with
    ''' elapsed hours, resource identifiers and a met flag. The Met fields are stored, not derived
    ''' from the hours, so FirstResponseElapsedHours 5 with FirstResponseMet True stays exactly as
    ''' set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ServiceLevelAgreementResults
        Inherits Entity
        
        Private ticketIDField As Object
        
        ''' <summary>
        ''' Holds the agreement's name rather than an identifier, unlike
        ''' TicketCategoryFieldDefaults, which holds ServiceLevelAgreementID. Matching the two
        ''' therefore needs a lookup outside these classes.
        ''' </summary>
        Private serviceLevelAgreementNameField As Object
        
        Private firstResponseElapsedHoursField As Object
        
        ''' <summary>
        ''' The initiating resource and the responding resource are kept in separate fields, and
        ''' nothing requires them to differ or match.
        ''' </summary>
        Private firstResponseInitiatingResourceIDField As Object
        
        Private firstResponseResourceIDField As Object
        
        Private firstResponseMetField As Object
        
        Private resolutionPlanElapsedHoursField As Object
        
        Private resolutionPlanResourceIDField As Object
        
        Private resolutionPlanMetField As Object
        
        Private resolutionElapsedHoursField As Object
        
        Private resolutionResourceIDField As Object
        
        Private resolutionMetField As Object
        
        ''' <summary>
        ''' The creation and modification stamps are plain stored values. Changing any other
        ''' property does not update LastModifiedDateTime or LastModifiedByResourceID.
        ''' </summary>
        Private createDateTimeField As Object
        
        Private creatorResourceIDField As Object
        
        Private lastModifiedDateTimeField As Object
        
        Private lastModifiedByResourceIDField As Object
        
        Public Property TicketID() As Object
            Get
                Return Me.ticketIDField
            End Get
            Set
                Me.ticketIDField = value
            End Set
        End Property
        
        Public Property ServiceLevelAgreementName() As Object
            Get
                Return Me.serviceLevelAgreementNameField
            End Get
            Set
                Me.serviceLevelAgreementNameField = value
            End Set
        End Property
        
        Public Property FirstResponseElapsedHours() As Object
            Get
                Return Me.firstResponseElapsedHoursField
            End Get
            Set
                Me.firstResponseElapsedHoursField = value
            End Set
        End Property
        
        Public Property FirstResponseInitiatingResourceID() As Object
            Get
                Return Me.firstResponseInitiatingResourceIDField
            End Get
            Set
                Me.firstResponseInitiatingResourceIDField = value
            End Set
        End Property
        
        Public Property FirstResponseResourceID() As Object
            Get
                Return Me.firstResponseResourceIDField
            End Get
            Set
                Me.firstResponseResourceIDField = value
            End Set
        End Property
        
        Public Property FirstResponseMet() As Object
            Get
                Return Me.firstResponseMetField
            End Get
            Set
                Me.firstResponseMetField = value
            End Set
        End Property
        
        Public Property ResolutionPlanElapsedHours() As Object
            Get
                Return Me.resolutionPlanElapsedHoursField
            End Get
            Set
                Me.resolutionPlanElapsedHoursField = value
            End Set
        End Property
        
        Public Property ResolutionPlanResourceID() As Object
            Get
                Return Me.resolutionPlanResourceIDField
            End Get
            Set
                Me.resolutionPlanResourceIDField = value
            End Set
        End Property
        
        Public Property ResolutionPlanMet() As Object
            Get
                Return Me.resolutionPlanMetField
            End Get
            Set
                Me.resolutionPlanMetField = value
            End Set
        End Property
        
        Public Property ResolutionElapsedHours() As Object
            Get
                Return Me.resolutionElapsedHoursField
            End Get
            Set
                Me.resolutionElapsedHoursField = value
            End Set
        End Property
        
        Public Property ResolutionResourceID() As Object
            Get
                Return Me.resolutionResourceIDField
            End Get
            Set
                Me.resolutionResourceIDField = value
            End Set
        End Property
        
        Public Property ResolutionMet() As Object
            Get
                Return Me.resolutionMetField
            End Get
            Set
                Me.resolutionMetField = value
            End Set
        End Property
        
        Public Property CreateDateTime() As Object
            Get
                Return Me.createDateTimeField
            End Get
            Set
                Me.createDateTimeField = value
            End Set
        End Property
        
        Public Property CreatorResourceID() As Object
            Get
                Return Me.creatorResourceIDField
            End Get
            Set
                Me.creatorResourceIDField = value
            End Set
        End Property
        
        Public Property LastModifiedDateTime() As Object
            Get
                Return Me.lastModifiedDateTimeField
            End Get
            Set
                Me.lastModifiedDateTimeField = value
            End Set
        End Property
        
        Public Property LastModifiedByResourceID() As Object
            Get
                Return Me.lastModifiedByResourceIDField
            End Get
            Set
                Me.lastModifiedByResourceIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds one default value per ticket field for the category named by TicketCategoryID. Nothing
    ''' here applies these defaults to a ticket, and each identifier field holds an identifier
    ''' without checking it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class TicketCategoryFieldDefaults
        Inherits Entity
        
        Private businessDivisionSubdivisionIDField As Object
        
        Private descriptionField As Object
        
        ''' <summary>
        ''' Stored as whatever numeric type is assigned. Decimal 1.5 writes xsd:decimal, Double 1.5
        ''' writes xsd:double, and an unset value is read as 0 by late-bound numeric code.
        ''' </summary>
        Private estimatedHoursField As Object
        
        ''' <summary>
        ''' IssueTypeID and SubIssueTypeID are independent fields. A sub-issue type that does not
        ''' belong to the chosen issue type is accepted and stored unchanged.
        ''' </summary>
        Private issueTypeIDField As Object
        
        Private purchaseOrderNumberField As Object
        
        Private queueIDField As Object
        
        Private resolutionField As Object
        
        Private serviceLevelAgreementIDField As Object
        
        Private sourceIDField As Object
        
        Private subIssueTypeIDField As Object
        
        Private ticketCategoryIDField As Object
        
        Private ticketTypeIDField As Object
        
        Private titleField As Object
        
        Private workTypeIDField As Object
        
        ''' <summary>
        ''' Status and Priority hold whatever values are assigned, with no mapping to names. They
        ''' convert at run time only when a caller reads them into a typed variable.
        ''' </summary>
        Private statusField As Object
        
        Private priorityField As Object
        
        Public Property BusinessDivisionSubdivisionID() As Object
            Get
                Return Me.businessDivisionSubdivisionIDField
            End Get
            Set
                Me.businessDivisionSubdivisionIDField = value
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
        
        Public Property EstimatedHours() As Object
            Get
                Return Me.estimatedHoursField
            End Get
            Set
                Me.estimatedHoursField = value
            End Set
        End Property
        
        Public Property IssueTypeID() As Object
            Get
                Return Me.issueTypeIDField
            End Get
            Set
                Me.issueTypeIDField = value
            End Set
        End Property
        
        Public Property PurchaseOrderNumber() As Object
            Get
                Return Me.purchaseOrderNumberField
            End Get
            Set
                Me.purchaseOrderNumberField = value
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
        
        Public Property Resolution() As Object
            Get
                Return Me.resolutionField
            End Get
            Set
                Me.resolutionField = value
            End Set
        End Property
        
        Public Property ServiceLevelAgreementID() As Object
            Get
                Return Me.serviceLevelAgreementIDField
            End Get
            Set
                Me.serviceLevelAgreementIDField = value
            End Set
        End Property
        
        Public Property SourceID() As Object
            Get
                Return Me.sourceIDField
            End Get
            Set
                Me.sourceIDField = value
            End Set
        End Property
        
        Public Property SubIssueTypeID() As Object
            Get
                Return Me.subIssueTypeIDField
            End Get
            Set
                Me.subIssueTypeIDField = value
            End Set
        End Property
        
        Public Property TicketCategoryID() As Object
            Get
                Return Me.ticketCategoryIDField
            End Get
            Set
                Me.ticketCategoryIDField = value
            End Set
        End Property
        
        Public Property TicketTypeID() As Object
            Get
                Return Me.ticketTypeIDField
            End Get
            Set
                Me.ticketTypeIDField = value
            End Set
        End Property
        
        Public Property Title() As Object
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        Public Property WorkTypeID() As Object
            Get
                Return Me.workTypeIDField
            End Get
            Set
                Me.workTypeIDField = value
            End Set
        End Property
        
        Public Property Status() As Object
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        Public Property Priority() As Object
            Get
                Return Me.priorityField
            End Get
            Set
                Me.priorityField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Describes a category by name, nickname and flags. Its per-field defaults live in a separate
    ''' TicketCategoryFieldDefaults instance that references it through TicketCategoryID.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class TicketCategory
        Inherits Entity
        
        Private nameField As Object
        
        Private nicknameField As Object
        
        Private activeField As Object
        
        ''' <summary>
        ''' Held as given. Nothing here packs or splits colour channels, so an Integer is stored and
        ''' serialized as an Integer and a String as a String.
        ''' </summary>
        Private displayColorRGBField As Object
        
        ''' <summary>
        ''' GlobalDefault is not kept unique, so several TicketCategory instances can each hold
        ''' True, and choosing among them is left to the reader.
        ''' </summary>
        Private globalDefaultField As Object
        
        ''' <summary>
        ''' ApiOnly is a stored flag like Active. It restricts nothing in this class, and reads of
        ''' other properties work the same whatever it holds.
        ''' </summary>
        Private apiOnlyField As Object
        
        Public Property Name() As Object
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property Nickname() As Object
            Get
                Return Me.nicknameField
            End Get
            Set
                Me.nicknameField = value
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
        
        Public Property DisplayColorRGB() As Object
            Get
                Return Me.displayColorRGBField
            End Get
            Set
                Me.displayColorRGBField = value
            End Set
        End Property
        
        Public Property GlobalDefault() As Object
            Get
                Return Me.globalDefaultField
            End Get
            Set
                Me.globalDefaultField = value
            End Set
        End Property
        
        Public Property ApiOnly() As Object
            Get
                Return Me.apiOnlyField
            End Get
            Set
                Me.apiOnlyField = value
            End Set
        End Property
    End Class
    
End Namespace
