' Wraps a SOAP order service in a client proxy and defines the XML-serializable types its messages
' carry. OrderService sends getPriceAvailability and order requests in one of three ways: blocking
' Invoke, BeginInvoke/EndInvoke pairs, or InvokeAsync with a completion event. Every path passes
' the arguments as an object array in message order. Every path reads back a results array whose
' slot 0 is the return value and whose later slots are out parameters. The other classes are
' property bags whose XML attributes fix element names, namespaces and schema types, so most
' schema integers travel as strings.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Microsoft.Web.Services3

Namespace WLOS
    
    ''' <summary>
    ''' Client for the order service binding. Inheriting WebServicesClientProtocol routes each call
    ''' through that library's SOAP message pipeline before the HTTP request goes out. Each
    ''' operation comes in four forms: a blocking call, a Begin/End pair, and two Async overloads.
    ''' All four use the same operation name string, which the base class matches to the attributed
    ''' method to find its serialization rules.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="OrderHttp", [Namespace]:="http://ws.lordarel.com/2006/services/order")>  _
    Public Class OrderService
        Inherits Microsoft.Web.Services3.WebServicesClientProtocol
        
        ''' <summary>
        ''' Completion delegate for getPriceAvailabilityAsync. It is created the first time that
        ''' method runs and then reused for every later call on this instance. InvokeAsync calls it
        ''' when a reply, fault or cancellation arrives.
        ''' </summary>
        Private getPriceAvailabilityOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for orderAsync, created lazily in the same way and shared by all of
        ''' this instance's order calls.
        ''' </summary>
        Private orderOperationCompleted As System.Threading.SendOrPostCallback
        
        Public Sub New()
            MyBase.New
            ' Each new proxy starts at this fixed endpoint. Assigning Url afterwards, before a
            ' call, sends that call and later ones to another host, because the base class reads
            ' Url whenever a request is built.
            Me.Url = "http://ws.lordarel.com/2006/services/OrderHttpPort"
        End Sub
        
        ''' <summary>
        ''' Raised only for calls started through getPriceAvailabilityAsync. Calls made with
        ''' BegingetPriceAvailability report back through their AsyncCallback instead.
        ''' </summary>
        Public Event getPriceAvailabilityCompleted As getPriceAvailabilityCompletedEventHandler
        
        ''' <summary>
        ''' Raised only for calls started through orderAsync. Beginorder calls complete through
        ''' their own callback and Endorder.
        ''' </summary>
        Public Event orderCompleted As orderCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal wrapped style: the three arguments become child elements of one wrapper
        ''' element in the request namespace, and the empty first argument sends an empty
        ''' SOAPAction. The store argument is a string tagged nonNegativeInteger, so the caller
        ''' supplies decimal digits as text, for example "42". Each PartId in part becomes its own
        ''' repeated part element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://ws.lordarel.com/2006/services/order", ResponseNamespace:="http://ws.lordarel.com/2006/services/order", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getPriceAvailability(ByVal orderType As OrderType, <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> ByVal store As String, <System.Xml.Serialization.XmlElementAttribute("part")> ByVal part() As PartId) As <System.Xml.Serialization.XmlElementAttribute("return")> Part()
            ' The array order must match the parameter order of this method, because the base
            ' class pairs array entries with message parts by position. The call blocks until the
            ' reply arrives, and a SOAP fault surfaces as an exception here.
            Dim results() As Object = Me.Invoke("getPriceAvailability", New Object() {orderType, store, part})
            ' Slot 0 holds the deserialized return element, an array of Part.
            Return CType(results(0),Part())
        End Function
        
        ''' <summary>
        ''' Starts the same request without blocking. The returned IAsyncResult must later be passed
        ''' to EndgetPriceAvailability on this same proxy to collect the parts or the error.
        ''' </summary>
        Public Function BegingetPriceAvailability(ByVal orderType As OrderType, ByVal store As String, ByVal part() As PartId, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getPriceAvailability", New Object() {orderType, store, part}, callback, asyncState)
        End Function
        
        Public Function EndgetPriceAvailability(ByVal asyncResult As System.IAsyncResult) As Part()
            ' EndInvoke waits if the call is still running. It throws any fault or transport error
            ' that the call produced, so the cast below runs only on success.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Part())
        End Function
        
        Public Overloads Sub getPriceAvailabilityAsync(ByVal orderType As OrderType, ByVal store As String, ByVal part() As PartId)
            ' Convenience overload that passes Nothing as user state. A call started this way has
            ' no caller-chosen token to pass to CancelAsync later.
            Me.getPriceAvailabilityAsync(orderType, store, part, Nothing)
        End Sub
        
        Public Overloads Sub getPriceAvailabilityAsync(ByVal orderType As OrderType, ByVal store As String, ByVal part() As PartId, ByVal userState As Object)
            ' Lazy creation keeps a single delegate instance for all calls, instead of allocating
            ' one per request.
            If (Me.getPriceAvailabilityOperationCompleted Is Nothing) Then
                Me.getPriceAvailabilityOperationCompleted = AddressOf Me.OngetPriceAvailabilityOperationCompleted
            End If
            ' InvokeAsync captures the caller's synchronization context when the call starts. The
            ' completion delegate is then posted back to it, so with a UI thread the event handler
            ' runs on that thread.
            Me.InvokeAsync("getPriceAvailability", New Object() {orderType, store, part}, Me.getPriceAvailabilityOperationCompleted, userState)
        End Sub
        
        Private Sub OngetPriceAvailabilityOperationCompleted(ByVal arg As Object)
            ' getPriceAvailabilityCompletedEvent is the hidden backing field Visual Basic creates
            ' for the event. When no handler is attached it is Nothing, and the results of the
            ' finished call are simply dropped.
            If (Not (Me.getPriceAvailabilityCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands the handler the raw results array along with Error, Cancelled and the
                ' caller's UserState. When Error is set or Cancelled is True, the results array
                ' cannot be relied on.
                RaiseEvent getPriceAvailabilityCompleted(Me, New getPriceAvailabilityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The order operation sends six parts and receives three. memo is both sent and returned,
        ''' so it is ByRef. orderedQuantity is ByRef only to carry the reply back, and its incoming
        ''' value is ignored. systemId is written as anyURI, po as token and memo as
        ''' normalizedString, and each PartOrder becomes a repeated order element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://ws.lordarel.com/2006/services/order", ResponseNamespace:="http://ws.lordarel.com/2006/services/order", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function order(<System.Xml.Serialization.XmlElementAttribute(DataType:="anyURI")> ByVal systemId As String, ByVal orderType As OrderType, <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> ByVal store As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> ByVal po As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> ByRef memo As String, <System.Xml.Serialization.XmlElementAttribute("order")> ByVal order1() As PartOrder, <System.Xml.Serialization.XmlElementAttribute("orderedQuantity")> ByRef orderedQuantity() As OrderedQuantity) As <System.Xml.Serialization.XmlElementAttribute("return")> Confirmation
            ' orderedQuantity is left out of this array because it is a reply-only part. Adding it
            ' here would shift the positional mapping the base class relies on.
            Dim results() As Object = Me.Invoke("order", New Object() {systemId, orderType, store, po, memo, order1})
            ' Slot 1 is the memo as the service returned it. It overwrites the caller's variable,
            ' even when the text is unchanged or Nothing.
            memo = CType(results(1),String)
            ' Slot 2 holds the per-part quantities, replacing whatever array the caller passed in.
            orderedQuantity = CType(results(2),OrderedQuantity())
            ' Slot 0 is the Confirmation returned by the service.
            Return CType(results(0),Confirmation)
        End Function
        
        ''' <summary>
        ''' memo is taken by value here because the updated memo comes back only through Endorder.
        ''' The six-entry array matches the blocking order call.
        ''' </summary>
        Public Function Beginorder(ByVal systemId As String, ByVal orderType As OrderType, ByVal store As String, ByVal po As String, ByVal memo As String, ByVal order1() As PartOrder, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("order", New Object() {systemId, orderType, store, po, memo, order1}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unpacks the reply using the same slot layout as order: 0 is the Confirmation, 1 is the
        ''' memo and 2 is the ordered quantities. It throws if the call failed.
        ''' </summary>
        Public Function Endorder(ByVal asyncResult As System.IAsyncResult, ByRef memo As String, ByRef orderedQuantity() As OrderedQuantity) As Confirmation
            Dim results() As Object = Me.EndInvoke(asyncResult)
            memo = CType(results(1),String)
            orderedQuantity = CType(results(2),OrderedQuantity())
            Return CType(results(0),Confirmation)
        End Function
        
        Public Overloads Sub orderAsync(ByVal systemId As String, ByVal orderType As OrderType, ByVal store As String, ByVal po As String, ByVal memo As String, ByVal order1() As PartOrder)
            ' Starts an order with Nothing as user state, so there is no token to target with
            ' CancelAsync.
            Me.orderAsync(systemId, orderType, store, po, memo, order1, Nothing)
        End Sub
        
        Public Overloads Sub orderAsync(ByVal systemId As String, ByVal orderType As OrderType, ByVal store As String, ByVal po As String, ByVal memo As String, ByVal order1() As PartOrder, ByVal userState As Object)
            ' Created once and reused, matching the price availability path.
            If (Me.orderOperationCompleted Is Nothing) Then
                Me.orderOperationCompleted = AddressOf Me.OnorderOperationCompleted
            End If
            ' The request array is the same as in the blocking call. The outcome is reported only
            ' through the orderCompleted event.
            Me.InvokeAsync("order", New Object() {systemId, orderType, store, po, memo, order1}, Me.orderOperationCompleted, userState)
        End Sub
        
        Private Sub OnorderOperationCompleted(ByVal arg As Object)
            ' The check on the hidden event backing field skips building event arguments when
            ' nobody listens.
            If (Not (Me.orderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The results array passed on has the layout order reads: the Confirmation at 0,
                ' the memo at 1 and the OrderedQuantity array at 2.
                RaiseEvent orderCompleted(Me, New orderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels a pending call that was started through one of the Async overloads with the same
        ''' userState object, compared by reference. The completion event then fires with Cancelled
        ''' set instead of results.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    ''' <summary>
    ''' Identifies a part by line and number, both written as schema token text. It serves as the
    ''' key in getPriceAvailability requests, in order lines, in returned ordered quantities and in
    ''' additional part information.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/part")>  _
    Public Class PartId
        
        Private lineField As String
        
        Private numberField As String
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property line() As String
            Get
                Return Me.lineField
            End Get
            Set
                Me.lineField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property number() As String
            Get
                Return Me.numberField
            End Get
            Set
                Me.numberField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One entry of the order reply, taken from results slot 2. It pairs a part id with the
    ''' quantity ordered, the quantity available and the unit buy price.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/order")>  _
    Public Class OrderedQuantity
        
        Private idField As PartId
        
        Private quantityOrderedField As String
        
        Private quantityAvailableField As String
        
        Private buyPriceField As CurrencyAmount
        
        Public Property id() As PartId
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        ''' <summary>
        ''' positiveInteger as text. The caller must parse it before doing arithmetic, and a valid
        ''' value is never "0".
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public Property quantityOrdered() As String
            Get
                Return Me.quantityOrderedField
            End Get
            Set
                Me.quantityOrderedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' nonNegativeInteger allows zero, so a reply can carry quantityOrdered "3" together with
        ''' quantityAvailable "0".
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property quantityAvailable() As String
            Get
                Return Me.quantityAvailableField
            End Get
            Set
                Me.quantityAvailableField = value
            End Set
        End Property
        
        Public Property buyPrice() As CurrencyAmount
            Get
                Return Me.buyPriceField
            End Get
            Set
                Me.buyPriceField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A money value: a currency code written as a token, plus a Decimal amount. Decimal keeps
    ''' figures such as 12.34 exact rather than binary-approximated, so sums of prices do not drift.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/common")>  _
    Public Class CurrencyAmount
        
        Private currencyField As String
        
        ''' <summary>
        ''' A value type. When it is never set it is still serialized, as 0, because no Specified
        ''' flag exists to suppress it.
        ''' </summary>
        Private amountField As Decimal
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property currency() As String
            Get
                Return Me.currencyField
            End Get
            Set
                Me.currencyField = value
            End Set
        End Property
        
        Public Property amount() As Decimal
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The single return value of order, read from results slot 0. It carries a confirmation kind
    ''' and a confirmation number written as a token.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/order")>  _
    Public Class Confirmation
        
        Private typeField As ConfirmationType
        
        Private numberField As String
        
        Public Property type() As ConfirmationType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property number() As String
            Get
                Return Me.numberField
            End Get
            Set
                Me.numberField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A vehicle description made of an open set of named attributes rather than fixed properties.
    ''' Items and ItemsElementName are parallel arrays: entry i of Items is written under the
    ''' element name chosen by entry i of ItemsElementName. For example, Items {"2004", "5"} with
    ''' the choice members named year and make produces a year element containing 2004 followed by a
    ''' make element containing 5.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/vehicle")>  _
    Public Class Vehicle
        
        Private itemsField() As String
        
        Private itemsElementNameField() As ItemsChoiceType
        
        ''' <summary>
        ''' Each attribute maps one element name to a string with its own schema type. year, make,
        ''' model, vehicle and vehicleConfig are positiveInteger, so they cannot be "0", while every
        ''' other name accepts zero. Both arrays must have the same length, and each choice value
        ''' must name one of these elements, or serialization fails.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("fuelType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("vehicle", GetType(String), DataType:="positiveInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("valves", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("transmissionType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("transmissionNumSpeeds", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("transmissionMfrCode", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("transmissionMfr", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("transmissionElecControlled", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("transmissionControlType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("transmission", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("submodel", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("steeringType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("steeringSystem", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("steeringConfig", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("springTypeConfig", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("region", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("rearSpringType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("rearBrakeType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("model", GetType(String), DataType:="positiveInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("mfrBodyCode", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("make", GetType(String), DataType:="positiveInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("ignitionSystemType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("cylinderHeadType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("vehicleConfig", GetType(String), DataType:="positiveInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("fuelSystemControlType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("fuelDeliveryType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("fuelDeliverySubType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("frontSpringType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("frontBrakeType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("engineVersion", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("engineVIN", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("engineMfr", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("engineDesignation", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("engineConfig", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("engineBase", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("driveType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("fuelSystemDesign", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("brakeSystem", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("brakeConfig", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("brakeABS", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bodyType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bodyStyleConfig", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bodyNumDoors", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bedType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bedLength", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bedConfig", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("aspiration", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemsElementName"),  _
         System.Xml.Serialization.XmlElementAttribute("year", GetType(String), DataType:="positiveInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("wheelBase", GetType(String), DataType:="nonNegativeInteger")>  _
        Public Property Items() As String()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Never written as an element of its own. It only steers the element names of Items, and
        ''' when a reply is read it is filled with the name of each element read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.Xml.Serialization.XmlElementAttribute("ItemsElementName")>  _
        Public Property ItemsElementName() As ItemsChoiceType()
            Get
                Return Me.itemsElementNameField
            End Get
            Set
                Me.itemsElementNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One line of an order: the part, a positive quantity, an optional message, and the vehicle
    ''' the part is for.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/order")>  _
    Public Class PartOrder
        
        Private itemField As Object
        
        Private messageField As String
        
        Private idField As PartId
        
        Private quantityField As String
        
        ''' <summary>
        ''' The runtime type of Item decides the element written. A String becomes customVehicle, as
        ''' normalized text, and a Vehicle becomes acesVehicle. Any other type makes serialization
        ''' fail, and when a reply is read the element name decides which type is created.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("customVehicle", GetType(String), DataType:="normalizedString"),  _
         System.Xml.Serialization.XmlElementAttribute("acesVehicle", GetType(Vehicle))>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Free text written as a schema token.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        Public Property id() As PartId
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        ''' <summary>
        ''' positiveInteger as text, for example "2". It is the count requested for this part on
        ''' this line.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public Property quantity() As String
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Descriptive detail for one part: its id, a normalizedString description, a manufacturer
    ''' token, and a nested Information block with pricing, packaging and media.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/part")>  _
    Public Class AddlPartInformation
        
        Private idField As PartId
        
        Private descriptionField As String
        
        Private manufacturerField As String
        
        Private informationField As Information
        
        Public Property id() As PartId
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property manufacturer() As String
            Get
                Return Me.manufacturerField
            End Get
            Set
                Me.manufacturerField = value
            End Set
        End Property
        
        Public Property information() As Information
            Get
                Return Me.informationField
            End Get
            Set
                Me.informationField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pricing, packaging, media and stock detail for a part. Its array properties are written as
    ''' repeated sibling elements, not inside wrapper elements. The container value is controlled by
    ''' a separate Specified flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/part")>  _
    Public Class Information
        
        Private listPriceField As CurrencyAmount
        
        Private buyQuantityField As String
        
        Private perCarQuantityField As String
        
        Private buyPriceField As CurrencyAmount
        
        Private priceBreakField() As PriceBreak
        
        Private corePriceField As CurrencyAmount
        
        Private packageQtyField As String
        
        Private caseQtyField As String
        
        Private unitSizeField As Measurement
        
        Private containerField As Container
        
        ''' <summary>
        ''' The serializer writes container only when this flag is True, and sets it when a reply
        ''' contains a container element. Setting container while leaving this flag False drops the
        ''' value from output.
        ''' </summary>
        Private containerFieldSpecified As Boolean
        
        Private weightField As Measurement
        
        Private imageField() As Image
        
        Private specificationField() As InfoLink
        
        Private noteField() As Note
        
        Private locationField() As Location
        
        Public Property listPrice() As CurrencyAmount
            Get
                Return Me.listPriceField
            End Get
            Set
                Me.listPriceField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public Property buyQuantity() As String
            Get
                Return Me.buyQuantityField
            End Get
            Set
                Me.buyQuantityField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public Property perCarQuantity() As String
            Get
                Return Me.perCarQuantityField
            End Get
            Set
                Me.perCarQuantityField = value
            End Set
        End Property
        
        Public Property buyPrice() As CurrencyAmount
            Get
                Return Me.buyPriceField
            End Get
            Set
                Me.buyPriceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A flat list: each PriceBreak becomes its own priceBreak element directly inside this
        ''' one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("priceBreak")>  _
        Public Property priceBreak() As PriceBreak()
            Get
                Return Me.priceBreakField
            End Get
            Set
                Me.priceBreakField = value
            End Set
        End Property
        
        Public Property corePrice() As CurrencyAmount
            Get
                Return Me.corePriceField
            End Get
            Set
                Me.corePriceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' packageQty and caseQty below are nonNegativeInteger text, so "0" is allowed, unlike
        ''' buyQuantity and perCarQuantity above, which are positiveInteger.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property packageQty() As String
            Get
                Return Me.packageQtyField
            End Get
            Set
                Me.packageQtyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property caseQty() As String
            Get
                Return Me.caseQtyField
            End Get
            Set
                Me.caseQtyField = value
            End Set
        End Property
        
        Public Property unitSize() As Measurement
            Get
                Return Me.unitSizeField
            End Get
            Set
                Me.unitSizeField = value
            End Set
        End Property
        
        Public Property container() As Container
            Get
                Return Me.containerField
            End Get
            Set
                Me.containerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. The serializer still uses it to decide
        ''' whether container appears.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property containerSpecified() As Boolean
            Get
                Return Me.containerFieldSpecified
            End Get
            Set
                Me.containerFieldSpecified = value
            End Set
        End Property
        
        Public Property weight() As Measurement
            Get
                Return Me.weightField
            End Get
            Set
                Me.weightField = value
            End Set
        End Property
        
        ''' <summary>
        ''' image, specification, note and location are all written as repeated elements with these
        ''' singular names, and Nothing writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("image")>  _
        Public Property image() As Image()
            Get
                Return Me.imageField
            End Get
            Set
                Me.imageField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("specification")>  _
        Public Property specification() As InfoLink()
            Get
                Return Me.specificationField
            End Get
            Set
                Me.specificationField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("note")>  _
        Public Property note() As Note()
            Get
                Return Me.noteField
            End Get
            Set
                Me.noteField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("location")>  _
        Public Property location() As Location()
            Get
                Return Me.locationField
            End Get
            Set
                Me.locationField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs a nonNegativeInteger quantity, as text, with a CurrencyAmount price. An array of these
    ''' hangs off Information.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/part")>  _
    Public Class PriceBreak
        
        Private quantityField As String
        
        Private priceField As CurrencyAmount
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property quantity() As String
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property
        
        Public Property price() As CurrencyAmount
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A decimal quantity with a unit, used for a part's unit size and weight.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/common")>  _
    Public Class Measurement
        
        Private valueField As Decimal
        
        Private unitField As UOM
        
        ''' <summary>
        ''' Inside this setter, value names the incoming argument rather than the property itself,
        ''' so the assignment stores the new number.
        ''' </summary>
        Public Property value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
        
        Public Property unit() As UOM
            Get
                Return Me.unitField
            End Get
            Set
                Me.unitField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A picture of a part. view is a token, width and height are positiveInteger text such as
    ''' "640", and uri is written as anyURI.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/common")>  _
    Public Class Image
        
        Private viewField As String
        
        Private widthField As String
        
        Private heightField As String
        
        Private uriField As String
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property view() As String
            Get
                Return Me.viewField
            End Get
            Set
                Me.viewField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public Property width() As String
            Get
                Return Me.widthField
            End Get
            Set
                Me.widthField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public Property height() As String
            Get
                Return Me.heightField
            End Get
            Set
                Me.heightField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="anyURI")>  _
        Public Property uri() As String
            Get
                Return Me.uriField
            End Get
            Set
                Me.uriField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A link to a specification document: token content and MIME types, plus an anyURI location.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/common")>  _
    Public Class InfoLink
        
        Private contentTypeField As String
        
        Private mimeTypeField As String
        
        Private uriField As String
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property contentType() As String
            Get
                Return Me.contentTypeField
            End Get
            Set
                Me.contentTypeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property mimeType() As String
            Get
                Return Me.mimeTypeField
            End Get
            Set
                Me.mimeTypeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="anyURI")>  _
        Public Property uri() As String
            Get
                Return Me.uriField
            End Get
            Set
                Me.uriField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A note with a token type and a normalizedString body, so line breaks in the body are not
    ''' kept as structure.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/common")>  _
    Public Class Note
        
        Private typeField As String
        
        Private bodyField As String
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
        Public Property body() As String
            Get
                Return Me.bodyField
            End Get
            Set
                Me.bodyField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Stock at one place. quantity is nonNegativeInteger text, so "0" is valid. type is a
    ''' LocationType, and the description and delivery estimate are tokens.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/part")>  _
    Public Class Location
        
        Private quantityField As String
        
        Private typeField As LocationType
        
        Private locationDescriptionField As String
        
        Private deliveryEstimateField As String
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property quantity() As String
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property
        
        Public Property type() As LocationType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property locationDescription() As String
            Get
                Return Me.locationDescriptionField
            End Get
            Set
                Me.locationDescriptionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The delivery estimate is kept as a free token string and is not parsed into a date or
        ''' time span.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property deliveryEstimate() As String
            Get
                Return Me.deliveryEstimateField
            End Get
            Set
                Me.deliveryEstimateField = value
            End Set
        End Property
    End Class
    
End Namespace
