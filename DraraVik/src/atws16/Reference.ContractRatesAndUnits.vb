' Defines the contract billing records that the SOAP client reads and writes with XmlSerializer
' under the ATWS v1_6 namespace: rates, block-hour factors, ticket purchases, hour blocks,
' retainers, service and bundle adjustments, and service and bundle unit lines. Each class extends
' Entity and keeps every value in a private Object field behind a pass-through property, with no
' validation, conversion or rule linking one field to another. Because every member is typed
' Object, the runtime type of an assigned value decides the xsi:type written to the wire. On
' reading, the xsi:type in the response decides which .NET type comes back. Instances share no
' state, and their properties can be set and read in any order.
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
    Public Class ContractRate
        Inherits Entity
        
        ''' <summary>
        ''' Private fields are invisible to XmlSerializer. The XML element takes its name, RoleID,
        ''' from the public property, so renaming the property, not the field, changes the wire
        ''' format.
        ''' </summary>
        Private roleIDField As Object
        
        Private contractIDField As Object
        
        ''' <summary>
        ''' Like every field here this is held as Object. A Decimal such as 150.5D is written with
        ''' xsi:type xsd:decimal. Leaving it Nothing makes XmlSerializer omit the element entirely
        ''' rather than send an empty one.
        ''' </summary>
        Private contractHourlyRateField As Object
        
        ''' <summary>
        ''' Stored independently of ContractHourlyRate, and nothing in this class derives one value
        ''' from the other, so each must be assigned explicitly.
        ''' </summary>
        Private internalCurrencyContractHourlyRateField As Object
        
        '''<remarks/>
        Public Property RoleID() As Object
            Get
                ' Returns the stored object unchanged. After a response is deserialized it holds
                ' whatever type the element's xsi:type named, for example a boxed Integer for
                ' xsd:int, so callers convert explicitly before arithmetic or comparison.
                Return Me.roleIDField
            End Get
            Set
                ' Accepts any object without a check. The runtime type decides the XML: assigning
                ' 42 writes xsi:type xsd:int, while assigning 42D writes xsd:decimal.
                Me.roleIDField = value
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
        Public Property ContractHourlyRate() As Object
            Get
                ' The getter and setter must both stay public. XmlSerializer skips read-only
                ' properties, so removing the setter would silently drop this element from both
                ' requests and responses.
                Return Me.contractHourlyRateField
            End Get
            Set
                Me.contractHourlyRateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalCurrencyContractHourlyRate() As Object
            Get
                Return Me.internalCurrencyContractHourlyRateField
            End Get
            Set
                Me.internalCurrencyContractHourlyRateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ContractFactor
        Inherits Entity
        
        ''' <summary>
        ''' Names match those in ContractRate, but the two classes are unrelated types. Each
        ''' serializes under its own XML type name in the same namespace.
        ''' </summary>
        Private roleIDField As Object
        
        Private contractIDField As Object
        
        ''' <summary>
        ''' Held untyped, so code that multiplies by it converts first. For example,
        ''' CDec(factor.BlockHourFactor) * 10 gives 15 when the factor came back as Decimal 1.5.
        ''' </summary>
        Private blockHourFactorField As Object
        
        '''<remarks/>
        Public Property RoleID() As Object
            Get
                Return Me.roleIDField
            End Get
            Set
                Me.roleIDField = value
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
        Public Property BlockHourFactor() As Object
            Get
                ' When the response element carries no xsi:type, XmlSerializer returns an array of
                ' XmlNode for an Object member instead of a number. Converting that array with
                ' CDec throws InvalidCastException.
                Return Me.blockHourFactorField
            End Get
            Set
                ' A value whose type XmlSerializer does not know is accepted here. It only fails
                ' later, with an InvalidOperationException, when the record is serialized for a
                ' request.
                Me.blockHourFactorField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ContractTicketPurchase
        Inherits Entity
        
        ''' <summary>
        ''' ContractID recurs in every class in this file as its own independent field. Members
        ''' inherited from Entity are written before it in the XML, because XmlSerializer emits
        ''' base-type members first.
        ''' </summary>
        Private contractIDField As Object
        
        ''' <summary>
        ''' Assigning a DateTime writes xsd:dateTime. Assigning the same date as a String writes
        ''' xsd:string, so the .NET type chosen here is visible to the service.
        ''' </summary>
        Private datePurchasedField As Object
        
        Private endDateField As Object
        
        Private invoiceNumberField As Object
        
        ''' <summary>
        ''' A Boolean True is written as xsd:boolean with the text true. On reading, the value comes
        ''' back as a boxed Boolean only if the response element declares that type.
        ''' </summary>
        Private isPaidField As Object
        
        Private paymentNumberField As Object
        
        Private startDateField As Object
        
        ''' <summary>
        ''' Whatever value the service sends is passed through unchanged. The class neither checks
        ''' it nor maps it to named values.
        ''' </summary>
        Private statusField As Object
        
        Private paymentTypeField As Object
        
        ''' <summary>
        ''' A rate and a count are kept separately. The total is computed by the caller, for example
        ''' CDec(PerTicketRate) * CInt(TicketsPurchased) gives 25 × 20 = 500.
        ''' </summary>
        Private perTicketRateField As Object
        
        ''' <summary>
        ''' Kept independent of TicketsUsed, and the class enforces no relation between the two. A
        ''' caller computing the remaining count, for example 20 − 7 = 13, converts both values
        ''' first.
        ''' </summary>
        Private ticketsPurchasedField As Object
        
        Private ticketsUsedField As Object
        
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
        Public Property DatePurchased() As Object
            Get
                ' Returns the boxed DateTime produced by deserialization. Its Kind follows the
                ' offset or suffix in the XML text, so comparing it with local dates may need a
                ' ToLocalTime or ToUniversalTime conversion first.
                Return Me.datePurchasedField
            End Get
            Set
                Me.datePurchasedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EndDate() As Object
            Get
                Return Me.endDateField
            End Get
            Set
                Me.endDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InvoiceNumber() As Object
            Get
                Return Me.invoiceNumberField
            End Get
            Set
                Me.invoiceNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsPaid() As Object
            Get
                Return Me.isPaidField
            End Get
            Set
                Me.isPaidField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PaymentNumber() As Object
            Get
                Return Me.paymentNumberField
            End Get
            Set
                Me.paymentNumberField = value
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
                ' Reading a value that was never set returns Nothing. Under Option Strict Off, a
                ' comparison such as Status = 1 treats Nothing as zero, so an unset status
                ' compares equal to 0.
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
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
        Public Property PerTicketRate() As Object
            Get
                Return Me.perTicketRateField
            End Get
            Set
                Me.perTicketRateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TicketsPurchased() As Object
            Get
                Return Me.ticketsPurchasedField
            End Get
            Set
                Me.ticketsPurchasedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TicketsUsed() As Object
            Get
                ' An element without xsi:type arrives as an array of XmlNode, and CInt on that
                ' array throws InvalidCastException. A TypeOf check distinguishes that case from a
                ' number before converting.
                Return Me.ticketsUsedField
            End Get
            Set
                Me.ticketsUsedField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ContractBlock
        Inherits Entity
        
        ''' <summary>
        ''' ContractBlock mirrors ContractTicketPurchase in its shared fields but declares them in a
        ''' different order. The order of elements in its XML follows the order of its own members.
        ''' </summary>
        Private contractIDField As Object
        
        Private statusField As Object
        
        Private isPaidField As Object
        
        Private datePurchasedField As Object
        
        Private startDateField As Object
        
        Private endDateField As Object
        
        ''' <summary>
        ''' Hours and HourlyRate are stored apart. A block's total is derived by the caller, for
        ''' example 10 hours × 125 = 1250, after converting each value from Object.
        ''' </summary>
        Private hoursField As Object
        
        ''' <summary>
        ''' Assigning an Integer such as 125 writes xsd:int, while 125D writes xsd:decimal. Values
        ''' read back keep whichever type the response declared.
        ''' </summary>
        Private hourlyRateField As Object
        
        Private invoiceNumberField As Object
        
        Private paymentNumberField As Object
        
        Private paymentTypeField As Object
        
        ''' <summary>
        ''' Kept separately from Hours, and the class does not limit one by the other. Whether any
        ''' hours remain is the caller's comparison after conversion.
        ''' </summary>
        Private hoursApprovedField As Object
        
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
        Public Property Status() As Object
            Get
                Return Me.statusField
            End Get
            Set
                ' Stores the exact object given, with no defensive copy. Boxed value types are
                ' immutable, so later changes to the caller's variable do not reach this field.
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsPaid() As Object
            Get
                Return Me.isPaidField
            End Get
            Set
                Me.isPaidField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DatePurchased() As Object
            Get
                Return Me.datePurchasedField
            End Get
            Set
                Me.datePurchasedField = value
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
        Public Property EndDate() As Object
            Get
                Return Me.endDateField
            End Get
            Set
                Me.endDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Hours() As Object
            Get
                Return Me.hoursField
            End Get
            Set
                Me.hoursField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HourlyRate() As Object
            Get
                Return Me.hourlyRateField
            End Get
            Set
                Me.hourlyRateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InvoiceNumber() As Object
            Get
                Return Me.invoiceNumberField
            End Get
            Set
                Me.invoiceNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PaymentNumber() As Object
            Get
                Return Me.paymentNumberField
            End Get
            Set
                Me.paymentNumberField = value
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
        Public Property HoursApproved() As Object
            Get
                Return Me.hoursApprovedField
            End Get
            Set
                Me.hoursApprovedField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ContractRetainer
        Inherits Entity
        
        ''' <summary>
        ''' ContractRetainer holds money amounts rather than hours. Its Amount and its approved and
        ''' internal-currency figures are four independent fields with no arithmetic between them.
        ''' </summary>
        Private contractIDField As Object
        
        Private statusField As Object
        
        Private isPaidField As Object
        
        Private datePurchasedField As Object
        
        Private startDateField As Object
        
        Private endDateField As Object
        
        ''' <summary>
        ''' A Decimal such as 5000D keeps its exact value through xsd:decimal. A Double would be
        ''' written as xsd:double and may lose cents in binary form.
        ''' </summary>
        Private amountField As Object
        
        Private invoiceNumberField As Object
        
        Private paymentNumberField As Object
        
        ''' <summary>
        ''' The element name comes straight from the property name, so this one is written and
        ''' matched as lowercase paymentID. Renaming the property to PaymentID would change the name
        ''' the serializer expects on the wire.
        ''' </summary>
        Private paymentIDField As Object
        
        ''' <summary>
        ''' Left Nothing, the element is omitted from the request entirely. That is different from
        ''' sending a zero rate, which writes an element with the value 0.
        ''' </summary>
        Private overrideHourlyRateField As Object
        
        ''' <summary>
        ''' Independent of Amount. A remaining balance such as 5000 − 1200 = 3800 is the caller's
        ''' own subtraction after converting both values.
        ''' </summary>
        Private amountApprovedField As Object
        
        Private internalCurrencyAmountField As Object
        
        ''' <summary>
        ''' Paired only by name with InternalCurrencyAmount. Each one is set, serialized and omitted
        ''' on its own.
        ''' </summary>
        Private internalCurrencyAmountApprovedField As Object
        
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
        Public Property Status() As Object
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsPaid() As Object
            Get
                Return Me.isPaidField
            End Get
            Set
                Me.isPaidField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DatePurchased() As Object
            Get
                Return Me.datePurchasedField
            End Get
            Set
                Me.datePurchasedField = value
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
        Public Property EndDate() As Object
            Get
                Return Me.endDateField
            End Get
            Set
                Me.endDateField = value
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
        Public Property InvoiceNumber() As Object
            Get
                Return Me.invoiceNumberField
            End Get
            Set
                Me.invoiceNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PaymentNumber() As Object
            Get
                Return Me.paymentNumberField
            End Get
            Set
                Me.paymentNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property paymentID() As Object
            Get
                ' The getter returns the raw deserialized object. For an xsd:long element this is
                ' a boxed Long, which CInt narrows and which overflows above Integer.MaxValue.
                Return Me.paymentIDField
            End Get
            Set
                Me.paymentIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OverrideHourlyRate() As Object
            Get
                Return Me.overrideHourlyRateField
            End Get
            Set
                Me.overrideHourlyRateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AmountApproved() As Object
            Get
                Return Me.amountApprovedField
            End Get
            Set
                Me.amountApprovedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalCurrencyAmount() As Object
            Get
                Return Me.internalCurrencyAmountField
            End Get
            Set
                Me.internalCurrencyAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalCurrencyAmountApproved() As Object
            Get
                Return Me.internalCurrencyAmountApprovedField
            End Get
            Set
                Me.internalCurrencyAmountApprovedField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ContractServiceBundleAdjustment
        Inherits Entity
        
        ''' <summary>
        ''' Bundle adjustments reference a bundle through ServiceBundleID and
        ''' ContractServiceBundleID, two separate fields that the class never reconciles.
        ''' </summary>
        Private contractIDField As Object
        
        Private serviceBundleIDField As Object
        
        Private effectiveDateField As Object
        
        ''' <summary>
        ''' Stored as given, sign included, and nothing here clamps or rejects a zero or negative
        ''' change. For example, −2 is written as xsd:int with the text -2.
        ''' </summary>
        Private unitChangeField As Object
        
        ''' <summary>
        ''' Kept apart from UnitChange. A caller deriving a cost effect multiplies them after
        ''' conversion, for example 3 × 40 = 120.
        ''' </summary>
        Private adjustedUnitPriceField As Object
        
        Private quoteItemIDField As Object
        
        Private contractServiceBundleIDField As Object
        
        ''' <summary>
        ''' A Boolean is written as xsd:boolean. An Integer 1 assigned here would instead go out as
        ''' xsd:int, since no conversion happens in the setter.
        ''' </summary>
        Private allowRepeatServiceBundleField As Object
        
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
        Public Property ServiceBundleID() As Object
            Get
                Return Me.serviceBundleIDField
            End Get
            Set
                Me.serviceBundleIDField = value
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
        Public Property UnitChange() As Object
            Get
                Return Me.unitChangeField
            End Get
            Set
                Me.unitChangeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AdjustedUnitPrice() As Object
            Get
                Return Me.adjustedUnitPriceField
            End Get
            Set
                Me.adjustedUnitPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property QuoteItemID() As Object
            Get
                Return Me.quoteItemIDField
            End Get
            Set
                Me.quoteItemIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContractServiceBundleID() As Object
            Get
                Return Me.contractServiceBundleIDField
            End Get
            Set
                Me.contractServiceBundleIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AllowRepeatServiceBundle() As Object
            Get
                ' Reads back as Nothing when the response omitted the element. Under Option Strict
                ' Off, If adj.AllowRepeatServiceBundle Then treats Nothing as False.
                Return Me.allowRepeatServiceBundleField
            End Get
            Set
                Me.allowRepeatServiceBundleField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ContractServiceAdjustment
        Inherits Entity
        
        ''' <summary>
        ''' ContractServiceAdjustment parallels the bundle adjustment but targets a single service.
        ''' It adds AdjustedUnitCost alongside AdjustedUnitPrice.
        ''' </summary>
        Private contractIDField As Object
        
        Private serviceIDField As Object
        
        Private effectiveDateField As Object
        
        Private unitChangeField As Object
        
        Private adjustedUnitPriceField As Object
        
        ''' <summary>
        ''' Price and cost are separate inputs. A margin such as 40 − 28 = 12 per unit is derived by
        ''' the caller, not by this class.
        ''' </summary>
        Private adjustedUnitCostField As Object
        
        Private quoteItemIDField As Object
        
        Private contractServiceIDField As Object
        
        ''' <summary>
        ''' Serialized under the element name AllowRepeatService. This differs from the bundle
        ''' class's AllowRepeatServiceBundle because each name comes from its own property.
        ''' </summary>
        Private allowRepeatServiceField As Object
        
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
        Public Property ServiceID() As Object
            Get
                Return Me.serviceIDField
            End Get
            Set
                Me.serviceIDField = value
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
        Public Property UnitChange() As Object
            Get
                Return Me.unitChangeField
            End Get
            Set
                Me.unitChangeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AdjustedUnitPrice() As Object
            Get
                Return Me.adjustedUnitPriceField
            End Get
            Set
                Me.adjustedUnitPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AdjustedUnitCost() As Object
            Get
                Return Me.adjustedUnitCostField
            End Get
            Set
                Me.adjustedUnitCostField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property QuoteItemID() As Object
            Get
                Return Me.quoteItemIDField
            End Get
            Set
                Me.quoteItemIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContractServiceID() As Object
            Get
                Return Me.contractServiceIDField
            End Get
            Set
                Me.contractServiceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AllowRepeatService() As Object
            Get
                Return Me.allowRepeatServiceField
            End Get
            Set
                Me.allowRepeatServiceField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ContractServiceUnit
        Inherits Entity
        
        ''' <summary>
        ''' ContractServiceUnit carries one period's units with price and cost for a service. It is
        ''' the only unit record here with VendorAccountID.
        ''' </summary>
        Private contractIDField As Object
        
        Private serviceIDField As Object
        
        Private startDateField As Object
        
        ''' <summary>
        ''' StartDate and EndDate are stored without any ordering check. A period length such as
        ''' CDate(EndDate) − CDate(StartDate) is left to callers.
        ''' </summary>
        Private endDateField As Object
        
        ''' <summary>
        ''' A line total is the caller's product, for example 4 units × 75 = 300, after converting
        ''' both from Object.
        ''' </summary>
        Private unitsField As Object
        
        Private priceField As Object
        
        Private costField As Object
        
        Private vendorAccountIDField As Object
        
        ''' <summary>
        ''' An unset value is omitted from the XML, so a Nothing here and an element absent in the
        ''' response both read back as Nothing.
        ''' </summary>
        Private approveAndPostDateField As Object
        
        Private contractServiceIDField As Object
        
        Private internalCurrencyPriceField As Object
        
        ''' <summary>
        ''' Returned as deserialized. If the service sent it as xsd:int it arrives as a boxed
        ''' Integer, which compares by value with a plain Integer only after unboxing or under late
        ''' binding.
        ''' </summary>
        Private businessDivisionSubdivisionIDField As Object
        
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
        Public Property ServiceID() As Object
            Get
                Return Me.serviceIDField
            End Get
            Set
                Me.serviceIDField = value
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
        Public Property EndDate() As Object
            Get
                Return Me.endDateField
            End Get
            Set
                Me.endDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Units() As Object
            Get
                Return Me.unitsField
            End Get
            Set
                Me.unitsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Price() As Object
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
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
        Public Property VendorAccountID() As Object
            Get
                Return Me.vendorAccountIDField
            End Get
            Set
                Me.vendorAccountIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ApproveAndPostDate() As Object
            Get
                Return Me.approveAndPostDateField
            End Get
            Set
                Me.approveAndPostDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContractServiceID() As Object
            Get
                Return Me.contractServiceIDField
            End Get
            Set
                Me.contractServiceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalCurrencyPrice() As Object
            Get
                Return Me.internalCurrencyPriceField
            End Get
            Set
                Me.internalCurrencyPriceField = value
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://autotask.net/ATWS/v1_6/")>  _
    Public Class ContractServiceBundleUnit
        Inherits Entity
        
        ''' <summary>
        ''' ContractServiceBundleUnit matches ContractServiceUnit field for field, except that it
        ''' has no VendorAccountID and identifies a bundle instead of a service.
        ''' </summary>
        Private contractIDField As Object
        
        Private serviceBundleIDField As Object
        
        Private startDateField As Object
        
        Private endDateField As Object
        
        ''' <summary>
        ''' Units, Price and Cost are independent objects. A total such as 2 × 300 = 600 is computed
        ''' by the caller after conversion.
        ''' </summary>
        Private unitsField As Object
        
        Private priceField As Object
        
        Private costField As Object
        
        Private approveAndPostDateField As Object
        
        ''' <summary>
        ''' Separate from ServiceBundleID, and nothing links the two. Both must be set by the caller
        ''' when both are to be sent.
        ''' </summary>
        Private contractServiceBundleIDField As Object
        
        Private internalCurrencyPriceField As Object
        
        Private businessDivisionSubdivisionIDField As Object
        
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
        Public Property ServiceBundleID() As Object
            Get
                Return Me.serviceBundleIDField
            End Get
            Set
                Me.serviceBundleIDField = value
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
        Public Property EndDate() As Object
            Get
                Return Me.endDateField
            End Get
            Set
                Me.endDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Units() As Object
            Get
                Return Me.unitsField
            End Get
            Set
                Me.unitsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Price() As Object
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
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
        Public Property ApproveAndPostDate() As Object
            Get
                Return Me.approveAndPostDateField
            End Get
            Set
                Me.approveAndPostDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContractServiceBundleID() As Object
            Get
                Return Me.contractServiceBundleIDField
            End Get
            Set
                Me.contractServiceBundleIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternalCurrencyPrice() As Object
            Get
                Return Me.internalCurrencyPriceField
            End Get
            Set
                Me.internalCurrencyPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BusinessDivisionSubdivisionID() As Object
            Get
                ' The getter is the only path to the deserialized value. Because the member is
                ' Object, a missing xsi:type on the response element yields an XmlNode array here,
                ' as with every other property in this file.
                Return Me.businessDivisionSubdivisionIDField
            End Get
            Set
                Me.businessDivisionSubdivisionIDField = value
            End Set
        End Property
    End Class
    
End Namespace
