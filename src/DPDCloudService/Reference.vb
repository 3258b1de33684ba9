Option Strict On
Option Explicit On


Namespace DPDCloudService
    
    ''' <summary>
    ''' Thin proxy over the service contract. Every method forwards unchanged to the channel that
    ''' ClientBase builds from the chosen endpoint, so this class holds no logic of its own.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class DPDCloudService_v1SoapClient
        Inherits System.ServiceModel.ClientBase(Of WelbeNo.DPDCloudService.DPDCloudService_v1Soap)
        Implements WelbeNo.DPDCloudService.DPDCloudService_v1Soap
        
        ''' <summary>
        ''' Reads the one endpoint configured for this contract from the application config. WCF
        ''' throws if the config has no such endpoint or more than one.
        ''' </summary>
        Public Sub New()
            ' Whichever constructor is used, the instance owns its channel. Close it when done. If
            ' a call has left it Faulted, Close throws CommunicationObjectFaultedException, so
            ' call Abort instead and build a new client for any further calls.
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects a named endpoint element. Use this when the config holds several endpoints for
        ''' this contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            ' The name is matched against the name attribute of endpoint elements whose contract
            ' equals the interface's ConfigurationName. If none matches, the constructor throws
            ' InvalidOperationException before any call is made.
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Binding and behaviours still come from the named config endpoint. Only the address is
        ''' replaced by remoteAddress.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            ' The string is turned into an EndpointAddress at construction, so a malformed URI
            ' throws UriFormatException here rather than on the first call.
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Works like the string overload. An EndpointAddress can also carry an identity and
        ''' address headers along with the URI, so this overload is the one to use when those are
        ''' needed.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Uses no configuration at all. The caller must supply a binding that matches the service,
        ''' for example HTTPS transport when the address is https.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' No config is read, so later edits to the application config have no effect on
            ' instances built this way. Timeouts, message size limits and security all come from
            ' the binding object passed in.
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Each operation comes as a blocking method and a Task-returning method. Both send the
        ''' same SOAP action, so either can be used.
        ''' </summary>
        Public Function getZipCodeRules(ByVal getZipCodeRulesRequest As WelbeNo.DPDCloudService.getZipCodeRulesRequestType) As WelbeNo.DPDCloudService.getZipCodeRulesResponseType Implements WelbeNo.DPDCloudService.DPDCloudService_v1Soap.getZipCodeRules
            ' The channel is opened on first use if it is not open yet. The call blocks until the
            ' reply arrives or the binding's send timeout runs out, which raises TimeoutException.
            ' A SOAP fault from the service arrives as FaultException, and transport errors arrive
            ' as CommunicationException.
            Return MyBase.Channel.getZipCodeRules(getZipCodeRulesRequest)
        End Function
        
        Public Function getZipCodeRulesAsync(ByVal getZipCodeRulesRequest As WelbeNo.DPDCloudService.getZipCodeRulesRequestType) As System.Threading.Tasks.Task(Of WelbeNo.DPDCloudService.getZipCodeRulesResponseType) Implements WelbeNo.DPDCloudService.DPDCloudService_v1Soap.getZipCodeRulesAsync
            ' Returns a Task at once. Errors in the exchange are not thrown on this line; they are
            ' stored in the Task and rethrown when it is awaited or its Result is read.
            Return MyBase.Channel.getZipCodeRulesAsync(getZipCodeRulesRequest)
        End Function
        
        Public Function setOrder(ByVal setOrderRequest As WelbeNo.DPDCloudService.setOrderRequestType) As WelbeNo.DPDCloudService.setOrderResponseType Implements WelbeNo.DPDCloudService.DPDCloudService_v1Soap.setOrder
            ' The request is serialized during this call, so changes made to the object afterwards
            ' do not alter what was sent. Unassigned value-type properties go out with their
            ' defaults, as noted on the message members below.
            Return MyBase.Channel.setOrder(setOrderRequest)
        End Function
        
        Public Function setOrderAsync(ByVal setOrderRequest As WelbeNo.DPDCloudService.setOrderRequestType) As System.Threading.Tasks.Task(Of WelbeNo.DPDCloudService.setOrderResponseType) Implements WelbeNo.DPDCloudService.DPDCloudService_v1Soap.setOrderAsync
            ' Same exchange as setOrder, but the TimeoutException, FaultException or
            ' CommunicationException only appears when the returned Task is awaited.
            Return MyBase.Channel.setOrderAsync(setOrderRequest)
        End Function
        
        Public Function getParcelShopFinder(ByVal getParcelShopFinderRequest As WelbeNo.DPDCloudService.getParcelShopFinderRequestType) As WelbeNo.DPDCloudService.getParcelShopFinderResponseType Implements WelbeNo.DPDCloudService.DPDCloudService_v1Soap.getParcelShopFinder
            ' getParcelShopFinderRequestType declares no properties, so the body sent is an empty
            ' request element. Search criteria can only travel once matching properties are added
            ' to that class.
            Return MyBase.Channel.getParcelShopFinder(getParcelShopFinderRequest)
        End Function
        
        Public Function getParcelShopFinderAsync(ByVal getParcelShopFinderRequest As WelbeNo.DPDCloudService.getParcelShopFinderRequestType) As System.Threading.Tasks.Task(Of WelbeNo.DPDCloudService.getParcelShopFinderResponseType) Implements WelbeNo.DPDCloudService.DPDCloudService_v1Soap.getParcelShopFinderAsync
            ' Awaiting this Task inside a UI or ASP.NET context resumes on that context unless
            ' ConfigureAwait(False) is applied.
            Return MyBase.Channel.getParcelShopFinderAsync(getParcelShopFinderRequest)
        End Function
        
        Public Function getParcelLifeCycle(ByVal getParcelLifeCycleRequest As WelbeNo.DPDCloudService.getParcelLifeCycleRequestType) As WelbeNo.DPDCloudService.getParcelLifeCycleResponseType Implements WelbeNo.DPDCloudService.DPDCloudService_v1Soap.getParcelLifeCycle
            ' XmlSerializer skips reply elements that getParcelLifeCycleResponseType has no
            ' property for. The object returned therefore exposes nothing to read until members
            ' are added, even when the service sent data.
            Return MyBase.Channel.getParcelLifeCycle(getParcelLifeCycleRequest)
        End Function
        
        Public Function getParcelLifeCycleAsync(ByVal getParcelLifeCycleRequest As WelbeNo.DPDCloudService.getParcelLifeCycleRequestType) As System.Threading.Tasks.Task(Of WelbeNo.DPDCloudService.getParcelLifeCycleResponseType) Implements WelbeNo.DPDCloudService.DPDCloudService_v1Soap.getParcelLifeCycleAsync
            ' Shares the Action of getParcelLifeCycle, so both methods produce the same request on
            ' the wire.
            Return MyBase.Channel.getParcelLifeCycleAsync(getParcelLifeCycleRequest)
        End Function
        
        Public Function getOrderStatus(ByVal getOrderStatusRequest As WelbeNo.DPDCloudService.getOrderStatusRequestType) As WelbeNo.DPDCloudService.getOrderStatusResponseType Implements WelbeNo.DPDCloudService.DPDCloudService_v1Soap.getOrderStatus
            ' Like the other operations with empty message classes, this sends an empty request
            ' element and returns an object without readable content.
            Return MyBase.Channel.getOrderStatus(getOrderStatusRequest)
        End Function
        
        Public Function getOrderStatusAsync(ByVal getOrderStatusRequest As WelbeNo.DPDCloudService.getOrderStatusRequestType) As System.Threading.Tasks.Task(Of WelbeNo.DPDCloudService.getOrderStatusResponseType) Implements WelbeNo.DPDCloudService.DPDCloudService_v1Soap.getOrderStatusAsync
            ' Forwards to the channel exactly like its blocking twin; only the way the result is
            ' delivered differs.
            Return MyBase.Channel.getOrderStatusAsync(getOrderStatusRequest)
        End Function
    End Class
End Namespace

Namespace DPDCloudService
    
    ''' <summary>
    ''' ConfigurationName must match the contract attribute of the endpoint in the config file. The
    ''' Namespace is the XML namespace of every message, so changing it would break the exchange
    ''' with the service.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="https://cloud.dpd.com/", ConfigurationName:="DPDCloudService.DPDCloudService_v1Soap")>  _
    Public Interface DPDCloudService_v1Soap
        
        ''' <summary>
        ''' XmlSerializerFormat makes WCF use XmlSerializer rather than DataContractSerializer for
        ''' this operation. SupportFaults lets declared SOAP faults be read as typed faults.
        ''' ReplyAction "*" accepts a reply with any action header.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://cloud.dpd.com/getZipCodeRules", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getZipCodeRules(ByVal getZipCodeRulesRequest As WelbeNo.DPDCloudService.getZipCodeRulesRequestType) As WelbeNo.DPDCloudService.getZipCodeRulesResponseType
        
        ''' <summary>
        ''' WCF pairs this method with getZipCodeRules through the shared Action. The two Action
        ''' strings must stay identical.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://cloud.dpd.com/getZipCodeRules", ReplyAction:="*")>  _
        Function getZipCodeRulesAsync(ByVal getZipCodeRulesRequest As WelbeNo.DPDCloudService.getZipCodeRulesRequestType) As System.Threading.Tasks.Task(Of WelbeNo.DPDCloudService.getZipCodeRulesResponseType)
        
        ''' <summary>
        ''' Program calls only this operation. The request carries credentials, settings and the
        ''' parcel list, and the response carries the label.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://cloud.dpd.com/setOrder", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function setOrder(ByVal setOrderRequest As WelbeNo.DPDCloudService.setOrderRequestType) As WelbeNo.DPDCloudService.setOrderResponseType
        
        ''' <summary>
        ''' WCF matches this method to setOrder by operation name once the Async suffix is stripped.
        ''' If only one of the two Action values is changed, WCF throws InvalidOperationException
        ''' when it builds the contract description, before any message is sent.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://cloud.dpd.com/setOrder", ReplyAction:="*")>  _
        Function setOrderAsync(ByVal setOrderRequest As WelbeNo.DPDCloudService.setOrderRequestType) As System.Threading.Tasks.Task(Of WelbeNo.DPDCloudService.setOrderResponseType)
        
        ''' <summary>
        ''' The Action is sent as the SOAP action of the request. Here it is the contract namespace
        ''' followed by the operation name, and the service matches incoming messages by this value.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://cloud.dpd.com/getParcelShopFinder", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getParcelShopFinder(ByVal getParcelShopFinderRequest As WelbeNo.DPDCloudService.getParcelShopFinderRequestType) As WelbeNo.DPDCloudService.getParcelShopFinderResponseType
        
        ''' <summary>
        ''' Carries no XmlSerializerFormat attribute of its own; it is paired with
        ''' getParcelShopFinder through the shared Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://cloud.dpd.com/getParcelShopFinder", ReplyAction:="*")>  _
        Function getParcelShopFinderAsync(ByVal getParcelShopFinderRequest As WelbeNo.DPDCloudService.getParcelShopFinderRequestType) As System.Threading.Tasks.Task(Of WelbeNo.DPDCloudService.getParcelShopFinderResponseType)
        
        ''' <summary>
        ''' Action and reply handling follow the same pattern as the other blocking operations: a
        ''' fixed request action and "*" for the reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://cloud.dpd.com/getParcelLifeCycle", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getParcelLifeCycle(ByVal getParcelLifeCycleRequest As WelbeNo.DPDCloudService.getParcelLifeCycleRequestType) As WelbeNo.DPDCloudService.getParcelLifeCycleResponseType
        
        <System.ServiceModel.OperationContractAttribute(Action:="https://cloud.dpd.com/getParcelLifeCycle", ReplyAction:="*")>  _
        Function getParcelLifeCycleAsync(ByVal getParcelLifeCycleRequest As WelbeNo.DPDCloudService.getParcelLifeCycleRequestType) As System.Threading.Tasks.Task(Of WelbeNo.DPDCloudService.getParcelLifeCycleResponseType)
        
        ''' <summary>
        ''' SupportFaults on this operation lets FaultException(Of T) carry typed fault detail for
        ''' faults the contract declares, instead of only a plain FaultException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://cloud.dpd.com/getOrderStatus", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getOrderStatus(ByVal getOrderStatusRequest As WelbeNo.DPDCloudService.getOrderStatusRequestType) As WelbeNo.DPDCloudService.getOrderStatusResponseType
        
        ''' <summary>
        ''' This is the last Task-based member. Its Action has to stay equal to getOrderStatus's for
        ''' the same reason as the other pairs.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://cloud.dpd.com/getOrderStatus", ReplyAction:="*")>  _
        Function getOrderStatusAsync(ByVal getOrderStatusRequest As WelbeNo.DPDCloudService.getOrderStatusRequestType) As System.Threading.Tasks.Task(Of WelbeNo.DPDCloudService.getOrderStatusResponseType)
    End Interface
End Namespace

Namespace DPDCloudService
    
    ''' <summary>
    ''' XmlSerializer writes enum members by name, not by number. Renaming a member therefore
    ''' changes the text sent on the wire, while reordering members changes nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Public Enum SearchModeType
        
        ''' <summary>
        ''' As the first member it has the value 0, so a property of this type that is never
        ''' assigned goes out as SearchByAddress.
        ''' </summary>
        SearchByAddress
        
        ''' <summary>
        ''' When serialized, the text sent is exactly SearchByGeoData, matched case-sensitively when
        ''' read back.
        ''' </summary>
        SearchByGeoData
    End Enum
    
    ''' <summary>
    ''' A property of this type that is left unassigned holds 0, which is PDF_A4. The label size
    ''' therefore falls back to A4 unless it is set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Public Enum LabelSizeType
        
        ''' <summary>
        ''' Program always requests PDF_A6. The label comes back as Base64 text that is decoded into
        ''' the PDF file.
        ''' </summary>
        PDF_A4
        
        PDF_A6
        
        ''' <summary>
        ''' Underscores in member names appear unchanged in the XML, for example ZPL_A6.
        ''' </summary>
        ZPL_A6
    End Enum
    
    ''' <summary>
    ''' The default value 0 is UpperLeft, so an unassigned start position and an explicit UpperLeft
    ''' send the same text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Public Enum LabelStartPositionType
        
        ''' <summary>
        ''' Program always sends UpperLeft.
        ''' </summary>
        UpperLeft
        
        UpperRight
        
        LowerLeft
        
        ''' <summary>
        ''' The four members hold the values 0 to 3 in order. Only the names travel, so the numbers
        ''' matter solely for defaults and conversions within this code.
        ''' </summary>
        LowerRight
    End Enum
    
    ''' <summary>
    ''' An unassigned OrderAction holds 0 and goes out as startOrder. A request meant only to check
    ''' data must therefore set checkOrderData explicitly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Public Enum OrderActionType
        
        startOrder
        
        checkOrderData
    End Enum
    
    ''' <summary>
    ''' The default is Cash, so a field of this type left unset is sent as Cash rather than being
    ''' omitted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Public Enum PaymentType
        
        Cash
        
        Cheque
    End Enum
    
    ''' <summary>
    ''' An unassigned ShipService holds 0 and is sent as Classic.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Public Enum ShipServiceType
        
        ''' <summary>
        ''' Program maps only Express_830, Express_10, Express_12 and Express_18 from the input
        ''' file. Every other member here can only be reached by changing that mapping.
        ''' </summary>
        Classic
        
        Classic_Predict
        
        Classic_COD
        
        Classic_COD_Predict
        
        Shop_Delivery
        
        Shop_Return
        
        Classic_Return
        
        ''' <summary>
        ''' The digits are part of the member name and are sent verbatim: Express_830 becomes the
        ''' text Express_830. No number is derived from them.
        ''' </summary>
        Express_830
        
        Express_830_COD
        
        Express_10
        
        Express_10_COD
        
        Express_12
        
        Express_12_COD
        
        Express_18
        
        Express_18_COD
        
        Express_12_Saturday
        
        Express_12_COD_Saturday
        
        ''' <summary>
        ''' As the last member it has the value 17; the numeric order carries no meaning on the
        ''' wire.
        ''' </summary>
        Express_International
    End Enum
    
    ''' <summary>
    ''' The default value 0 is SearchAll.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Public Enum ShopServiceType
        
        SearchAll
        
        PickupByConsignee
        
        ReturnService
        
        ExpressService
        
        PrepaidService
        
        CashOnDelivery_Cash
        
        CashOnDelivery_Cheque
        
        CashOnDelivery_CreditCard
        
        PayInShopService
        
        ShopIdentService
        
        VoucherService
        
        ''' <summary>
        ''' Paketstation and the two names after it are sent exactly as spelled here. A reply using
        ''' different spelling or casing cannot be read into this enum.
        ''' </summary>
        Paketstation
        
        Paketstation_PickupService
        
        Paketstation_ParcelLockService
    End Enum
    
    ''' <summary>
    ''' Unlike the other types, this one lives in the ParcelLifeCycleService namespace and is
    ''' anonymous, meaning it is defined inline in the schema. Moving it to the cloud namespace
    ''' would stop status values from being read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dpd.com/common/service/types/ParcelLifeCycleService/2.0", AnonymousType:=true)>  _
    Public Enum StatusInfoStatus
        
        ''' <summary>
        ''' When a reply is read, status text that matches none of these six names makes
        ''' deserialization throw InvalidOperationException. A single unknown status would therefore
        ''' fail the whole reply.
        ''' </summary>
        SHIPMENT
        
        ACCEPTED
        
        AT_SENDING_DEPOT
        
        ON_THE_ROAD
        
        AT_DELIVERY_DEPOT
        
        ''' <summary>
        ''' Matching is exact and case-sensitive, so the text Delivered would not be read as
        ''' DELIVERED.
        ''' </summary>
        DELIVERED
    End Enum
    
    ''' <summary>
    ''' ReturnService, ExpressService and PrepaidService share names and numbers with
    ''' ShopServiceType, but the two enums differ elsewhere. A numeric CType from
    ''' ShopServiceType.CashOnDelivery_Cash (5) gives CashOnDeliveryService (5).
    ''' CashOnDelivery_Cheque (6) gives an undefined value 6, which XmlSerializer refuses to write
    ''' with InvalidOperationException.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Public Enum dpdServiceType
        
        StandardService
        
        ConsigneePickup
        
        ReturnService
        
        ExpressService
        
        PrepaidService
        
        CashOnDeliveryService
    End Enum
    
    ''' <summary>
    ''' Message classes of the contract, with only the members that Program sets or reads.
    ''' XmlSerializer writes each public property as an element, in the order declared here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Partial Public Class setOrderRequestType
        
        ''' <summary>
        ''' Value-type properties here have no Specified companion, so they are always written. An
        ''' unassigned Version goes out as 0.
        ''' </summary>
        Public Property Version As Integer
        ''' <summary>
        ''' A string left as Nothing is omitted from the XML entirely. An empty string produces an
        ''' empty element; the two look different on the wire.
        ''' </summary>
        Public Property Language As String
        ''' <summary>
        ''' If Nothing, the whole credentials element is left out rather than being sent empty.
        ''' </summary>
        Public Property PartnerCredentials As PartnerCredentialType
        Public Property UserCredentials As UserCredentialType
        Public Property OrderAction As OrderActionType
        Public Property OrderSettings As OrderSettingsType
        ''' <summary>
        ''' With no XmlArray attributes, XmlSerializer writes a wrapper element named OrderDataList
        ''' with one child per item, each named after the item type. Nothing omits the wrapper; an
        ''' empty array writes it with no children.
        ''' </summary>
        Public Property OrderDataList As OrderDataType()
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Partial Public Class PartnerCredentialType
        
        Public Property Name As String
        ''' <summary>
        ''' The token travels inside the message body, so how it is protected in transit depends on
        ''' the transport security of the binding, such as HTTPS.
        ''' </summary>
        Public Property Token As String
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Partial Public Class UserCredentialType
        
        ''' <summary>
        ''' An Integer, so an unassigned value is sent as 0 rather than being omitted.
        ''' </summary>
        Public Property cloudUserID As Integer
        Public Property Token As String
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Partial Public Class OrderSettingsType
        
        Public Property LabelSize As LabelSizeType
        Public Property LabelStartPosition As LabelStartPositionType
        ''' <summary>
        ''' Written as xs:dateTime including a time part. A Local value carries the machine's UTC
        ''' offset, and an Unspecified one carries none. An unassigned value sends Date.MinValue.
        ''' </summary>
        Public Property ShipDate As Date
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Partial Public Class OrderDataType
        
        ''' <summary>
        ''' Each order pairs one address with one parcel. Several parcels need several OrderDataType
        ''' items in OrderDataList.
        ''' </summary>
        Public Property ShipAddress As AddressType
        Public Property ParcelData As ParcelDataType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Partial Public Class AddressType
        
        ''' <summary>
        ''' All address fields are strings. Any left as Nothing are omitted, and no length or format
        ''' check happens in this class.
        ''' </summary>
        Public Property Company As String
        Public Property Gender As String
        Public Property Salutation As String
        Public Property FirstName As String
        Public Property LastName As String
        Public Property Name As String
        Public Property Street As String
        Public Property HouseNo As String
        ''' <summary>
        ''' Kept as text, so a code such as 0123 stays 0123 instead of becoming 123.
        ''' </summary>
        Public Property ZipCode As String
        Public Property City As String
        Public Property Country As String
        Public Property State As String
        ''' <summary>
        ''' Being a string, it keeps a leading plus sign and spaces exactly as given.
        ''' </summary>
        Public Property Phone As String
        Public Property Mail As String
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Partial Public Class ParcelDataType
        
        Public Property YourInternalID As String
        Public Property Content As String
        ''' <summary>
        ''' XmlSerializer formats Double with the invariant culture, so 2.5 is sent as 2.5 even
        ''' where the machine's locale uses a comma. An unassigned weight goes out as 0.
        ''' </summary>
        Public Property Weight As Double
        Public Property Reference1 As String
        Public Property Reference2 As String
        ''' <summary>
        ''' Sent as the member name, for example Express_12.
        ''' </summary>
        Public Property ShipService As ShipServiceType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Partial Public Class setOrderResponseType
        
        ''' <summary>
        ''' Stays Nothing when the reply has no such element, so check it before looping. An element
        ''' with no children gives an empty array instead.
        ''' </summary>
        Public Property ErrorDataList As ErrorDataType()
        ''' <summary>
        ''' Also Nothing when the reply lacks this element, for instance when only errors come back.
        ''' </summary>
        Public Property LabelResponse As LabelResponseType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Partial Public Class ErrorDataType
        
        ''' <summary>
        ''' Only this text is kept for each error; any other child elements of the error are skipped
        ''' when reading.
        ''' </summary>
        Public Property ErrorMsgLong As String
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Partial Public Class LabelResponseType
        
        ''' <summary>
        ''' Base64 turns every 4 characters into 3 bytes, so a 4000-character string decodes to at
        ''' most 3000 bytes. Convert.FromBase64String throws ArgumentNullException when this is
        ''' Nothing.
        ''' </summary>
        Public Property LabelPDF As String
        ''' <summary>
        ''' Holds one entry per returned parcel when the reply contains the list, and Nothing when
        ''' it does not.
        ''' </summary>
        Public Property LabelDataList As LabelDataType()
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Partial Public Class LabelDataType
        
        ''' <summary>
        ''' A string, so leading zeros in a parcel number survive intact.
        ''' </summary>
        Public Property ParcelNo As String
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Partial Public Class getZipCodeRulesRequestType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Partial Public Class getZipCodeRulesResponseType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Partial Public Class getParcelShopFinderRequestType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Partial Public Class getParcelShopFinderResponseType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Partial Public Class getParcelLifeCycleRequestType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Partial Public Class getParcelLifeCycleResponseType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Partial Public Class getOrderStatusRequestType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://cloud.dpd.com/")>  _
    Partial Public Class getOrderStatusResponseType
    End Class
End Namespace
