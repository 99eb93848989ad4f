' Defines XML-serializable data types and a SOAP client for a parts service. PartService exposes
' each remote operation in three forms: a blocking call, a Begin/End pair and an event-based Async
' call. All three go through the base protocol's Invoke, BeginInvoke or InvokeAsync, with the
' inputs packed into an Object array in parameter order. Each reply is an Object array with the
' return value in slot 0 and any output parameters, such as memo, in the slots after it; each
' wrapper casts those slots back to typed values. Event-based calls finish in a private callback
' that wraps the completion data in an event-args object whose typed getters first rethrow any
' stored error, and the remaining classes are property bags whose attributes fix element names,
' namespaces and schema types on the wire.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WLOS
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ws.lordarel.com/2006/types/part")>  _
    Partial Public Class Part
        
        ''' <summary>
        ''' Written as an id element of type PartId; when left as Nothing the serializer omits the
        ''' element instead of writing an empty one.
        ''' </summary>
        Private idField As PartId
        
        ''' <summary>
        ''' Sent as xs:normalizedString, so the schema expects this text to hold no carriage
        ''' returns, line feeds or tabs.
        ''' </summary>
        Private descriptionField As String
        
        ''' <summary>
        ''' Sent as xs:token, which adds to the normalizedString limits: no leading or trailing
        ''' spaces and no runs of two or more spaces.
        ''' </summary>
        Private manufacturerField As String
        
        Private informationField As Information
        
        ''' <summary>
        ''' Because the property carries an XmlElement rename, each entry becomes its own repeated
        ''' alternate element with no wrapping list element, and Nothing writes no alternate
        ''' elements at all.
        ''' </summary>
        Private alternateField() As AddlPartInformation
        
        ''' <summary>
        ''' Serialized the same way as the alternates: one supersession element per array entry,
        ''' placed directly under the part element.
        ''' </summary>
        Private supersessionField() As AddlPartInformation
        
        '''<remarks/>
        Public Property id() As PartId
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property manufacturer() As String
            Get
                Return Me.manufacturerField
            End Get
            Set
                Me.manufacturerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property information() As Information
            Get
                Return Me.informationField
            End Get
            Set
                Me.informationField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("alternate")>  _
        Public Property alternate() As AddlPartInformation()
            Get
                Return Me.alternateField
            End Get
            Set
                Me.alternateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("supersession")>  _
        Public Property supersession() As AddlPartInformation()
            Get
                Return Me.supersessionField
            End Get
            Set
                Me.supersessionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class getPriceAvailabilityCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply slots as handed over on completion; only slot 0, the operation's return value, is
        ''' read by this class.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend keeps construction inside this assembly; the error and cancel flag go to the base
        ''' class, which later decides whether the typed Result may be read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Part()
            Get
                ' Throws before any cast when the call failed (a TargetInvocationException
                ' wrapping the stored error) or was cancelled (an InvalidOperationException), so
                ' Result never returns data from a call that did not succeed.
                Me.RaiseExceptionIfNecessary
                ' CType of Nothing yields Nothing rather than failing, so a reply without a return
                ' value reads as Nothing instead of throwing.
                Return CType(Me.results(0),Part())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class orderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot order follows the reply: 0 holds the Confirmation return value, 1 the memo output
        ''' and 2 the orderedQuantity output.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Confirmation
            Get
                ' Every getter repeats this guard on its own, so reading memo or orderedQuantity
                ' after a failed or cancelled call throws just as Result does.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Confirmation)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property memo() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Output parameters follow the return value, so memo sits in slot 1; if the
                ' reply's parameter order ever changes, these indexes must change with it or the
                ' casts throw InvalidCastException.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property orderedQuantity() As OrderedQuantity()
            Get
                Me.RaiseExceptionIfNecessary
                ' The second output parameter, an OrderedQuantity array, sits in slot 2.
                Return CType(Me.results(2),OrderedQuantity())
            End Get
        End Property
    End Class
    
End Namespace

Namespace WLPART
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="PartHttp", [Namespace]:="http://ws.lordarel.com/2006/services/part")>  _
    Partial Public Class PartService
        Inherits Microsoft.Web.Services3.WebServicesClientProtocol
        
        ''' <summary>
        ''' Delegate to the private completion handler for findItemsByItemType, built on the first
        ''' Async call and then reused by every later call on this instance.
        ''' </summary>
        Private findItemsByItemTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion delegate for findItemsByCategoryAsync, set up lazily the same way.
        ''' </summary>
        Private findItemsByCategoryOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion delegate for searchPartNumbersAsync, set up lazily the same way.
        ''' </summary>
        Private searchPartNumbersOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Default endpoint; callers can assign Url after construction to reach another host,
            ' and each call made afterwards uses the new value.
            Me.Url = "http://ws.lordarel.com/2006/services/PartHttpPort"
        End Sub
        
        '''<remarks/>
        Public Event findItemsByItemTypeCompleted As findItemsByItemTypeCompletedEventHandler
        
        '''<remarks/>
        Public Event findItemsByCategoryCompleted As findItemsByCategoryCompletedEventHandler
        
        '''<remarks/>
        Public Event searchPartNumbersCompleted As searchPartNumbersCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://ws.lordarel.com/2006/services/part", ResponseNamespace:="http://ws.lordarel.com/2006/services/part", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function findItemsByItemType(ByVal orderType As OrderType, <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> ByVal store As String, ByVal vehicle As Vehicle, <System.Xml.Serialization.XmlElementAttribute("item")> ByVal item() As ItemRequest, <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> ByRef memo As String) As <System.Xml.Serialization.XmlElementAttribute("return")> Items
            ' The base Invoke maps array elements to SOAP parameters by position, so the order
            ' must match the method signature. Memo is left out because it is output only:
            ' whatever the caller passes in is ignored and then overwritten.
            Dim results() As Object = Me.Invoke("findItemsByItemType", New Object() {orderType, store, vehicle, item})
            ' Output parameters follow the return value in the reply array, so memo is read from
            ' slot 1 while the Items result stays in slot 0.
            memo = CType(results(1),String)
            Return CType(results(0),Items)
        End Function
        
        '''<remarks/>
        Public Function BeginfindItemsByItemType(ByVal orderType As OrderType, ByVal store As String, ByVal vehicle As Vehicle, ByVal item() As ItemRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Sends the same request without blocking; the callback fires when the reply arrives,
            ' and EndfindItemsByItemType must then be called with the returned IAsyncResult to get
            ' the data or the error.
            Return Me.BeginInvoke("findItemsByItemType", New Object() {orderType, store, vehicle, item}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndfindItemsByItemType(ByVal asyncResult As System.IAsyncResult, ByRef memo As String) As Items
            ' EndInvoke blocks if the call is still running and rethrows any failure from the
            ' request, so memo is assigned only when a reply was received.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            memo = CType(results(1),String)
            Return CType(results(0),Items)
        End Function
        
        '''<remarks/>
        Public Overloads Sub findItemsByItemTypeAsync(ByVal orderType As OrderType, ByVal store As String, ByVal vehicle As Vehicle, ByVal item() As ItemRequest)
            ' Supplies Nothing as the user state, so the completion event reports Nothing in
            ' UserState and the caller cannot tell overlapping calls apart by state.
            Me.findItemsByItemTypeAsync(orderType, store, vehicle, item, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub findItemsByItemTypeAsync(ByVal orderType As OrderType, ByVal store As String, ByVal vehicle As Vehicle, ByVal item() As ItemRequest, ByVal userState As Object)
            ' The delegate is created once per instance; later calls find it set and skip this
            ' step.
            If (Me.findItemsByItemTypeOperationCompleted Is Nothing) Then
                Me.findItemsByItemTypeOperationCompleted = AddressOf Me.OnfindItemsByItemTypeOperationCompleted
            End If
            ' InvokeAsync returns at once. When the reply arrives, the base class posts the cached
            ' delegate through the synchronization context captured at this call, so the handler
            ' below runs on that context, for example a form's UI thread.
            Me.InvokeAsync("findItemsByItemType", New Object() {orderType, store, vehicle, item}, Me.findItemsByItemTypeOperationCompleted, userState)
        End Sub
        
        Private Sub OnfindItemsByItemTypeOperationCompleted(ByVal arg As Object)
            ' findItemsByItemTypeCompletedEvent is the hidden delegate field VB creates for the
            ' event. With no subscribers the reply, including any error, is discarded without
            ' notice.
            If (Not (Me.findItemsByItemTypeCompletedEvent) Is Nothing) Then
                ' The callback argument is typed Object and is cast to InvokeCompletedEventArgs to
                ' reach the reply array, error, cancel flag and user state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw reply array is passed on unchanged, keeping the same slot order as the
                ' blocking call, so the event args must read the Items return from slot 0 and memo
                ' from slot 1.
                RaiseEvent findItemsByItemTypeCompleted(Me, New findItemsByItemTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://ws.lordarel.com/2006/services/part", ResponseNamespace:="http://ws.lordarel.com/2006/services/part", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function findItemsByCategory(ByVal orderType As OrderType, <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> ByVal store As String, ByVal vehicle As Vehicle, <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")> ByVal category As String, <System.Xml.Serialization.XmlElementAttribute("type")> ByVal type() As ItemTypeType, <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")> ByRef memo As String) As <System.Xml.Serialization.XmlElementAttribute("return")> Items
            ' Five inputs here. Category travels as xs:integer text inside a String, and each type
            ' entry becomes a repeated type element because of the XmlElement rename; memo again
            ' comes back through slot 1.
            Dim results() As Object = Me.Invoke("findItemsByCategory", New Object() {orderType, store, vehicle, category, type})
            memo = CType(results(1),String)
            Return CType(results(0),Items)
        End Function
        
        '''<remarks/>
        Public Function BeginfindItemsByCategory(ByVal orderType As OrderType, ByVal store As String, ByVal vehicle As Vehicle, ByVal category As String, ByVal type() As ItemTypeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Non-blocking start of findItemsByCategory; the argument array must list the inputs
            ' in the same order as the blocking call.
            Return Me.BeginInvoke("findItemsByCategory", New Object() {orderType, store, vehicle, category, type}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndfindItemsByCategory(ByVal asyncResult As System.IAsyncResult, ByRef memo As String) As Items
            ' Rethrows any request failure before either slot is read, matching the blocking
            ' call's extraction of Items and memo.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            memo = CType(results(1),String)
            Return CType(results(0),Items)
        End Function
        
        '''<remarks/>
        Public Overloads Sub findItemsByCategoryAsync(ByVal orderType As OrderType, ByVal store As String, ByVal vehicle As Vehicle, ByVal category As String, ByVal type() As ItemTypeType)
            ' Convenience overload that forwards with a Nothing user state.
            Me.findItemsByCategoryAsync(orderType, store, vehicle, category, type, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub findItemsByCategoryAsync(ByVal orderType As OrderType, ByVal store As String, ByVal vehicle As Vehicle, ByVal category As String, ByVal type() As ItemTypeType, ByVal userState As Object)
            ' Lazy one-time creation of the completion delegate for this operation.
            If (Me.findItemsByCategoryOperationCompleted Is Nothing) Then
                Me.findItemsByCategoryOperationCompleted = AddressOf Me.OnfindItemsByCategoryOperationCompleted
            End If
            ' Returns immediately; the cached delegate is posted to the captured synchronization
            ' context when the reply arrives.
            Me.InvokeAsync("findItemsByCategory", New Object() {orderType, store, vehicle, category, type}, Me.findItemsByCategoryOperationCompleted, userState)
        End Sub
        
        Private Sub OnfindItemsByCategoryOperationCompleted(ByVal arg As Object)
            ' No subscribers means the completed reply is silently dropped.
            If (Not (Me.findItemsByCategoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands the unchanged reply array, error, cancel flag and user state to the
                ' operation-specific event args.
                RaiseEvent findItemsByCategoryCompleted(Me, New findItemsByCategoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://ws.lordarel.com/2006/services/part", ResponseNamespace:="http://ws.lordarel.com/2006/services/part", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function searchPartNumbers(ByVal orderType As OrderType, <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> ByVal store As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="token")> ByVal partNumber As String, ByVal interchange As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return")> Part()
            ' No output parameters, so the reply carries only slot 0; interchange is sent as
            ' xs:boolean and partNumber as xs:token text.
            Dim results() As Object = Me.Invoke("searchPartNumbers", New Object() {orderType, store, partNumber, interchange})
            Return CType(results(0),Part())
        End Function
        
        '''<remarks/>
        Public Function BeginsearchPartNumbers(ByVal orderType As OrderType, ByVal store As String, ByVal partNumber As String, ByVal interchange As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Non-blocking start; pair it with EndsearchPartNumbers using the returned
            ' IAsyncResult.
            Return Me.BeginInvoke("searchPartNumbers", New Object() {orderType, store, partNumber, interchange}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndsearchPartNumbers(ByVal asyncResult As System.IAsyncResult) As Part()
            ' Same slot-0 extraction as the blocking call, done after EndInvoke has rethrown any
            ' failure.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Part())
        End Function
        
        '''<remarks/>
        Public Overloads Sub searchPartNumbersAsync(ByVal orderType As OrderType, ByVal store As String, ByVal partNumber As String, ByVal interchange As Boolean)
            ' Forwards with a Nothing user state, so UserState in the completion event is Nothing.
            Me.searchPartNumbersAsync(orderType, store, partNumber, interchange, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub searchPartNumbersAsync(ByVal orderType As OrderType, ByVal store As String, ByVal partNumber As String, ByVal interchange As Boolean, ByVal userState As Object)
            ' Creates the completion delegate on the first Async call only.
            If (Me.searchPartNumbersOperationCompleted Is Nothing) Then
                Me.searchPartNumbersOperationCompleted = AddressOf Me.OnsearchPartNumbersOperationCompleted
            End If
            ' The argument order matches the blocking searchPartNumbers call, since the base class
            ' maps arguments by position.
            Me.InvokeAsync("searchPartNumbers", New Object() {orderType, store, partNumber, interchange}, Me.searchPartNumbersOperationCompleted, userState)
        End Sub
        
        Private Sub OnsearchPartNumbersOperationCompleted(ByVal arg As Object)
            ' Checks the hidden event field; without handlers the Part array result is discarded.
            If (Not (Me.searchPartNumbersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent searchPartNumbersCompleted(Me, New searchPartNumbersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Shadows redeclares the base CancelAsync as Public here and passes straight through;
            ' it cancels the pending Async call that was started with the same userState object.
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ws.lordarel.com/2006/types/vehicle")>  _
    Partial Public Class Vehicle
        
        ''' <summary>
        ''' Vehicle attribute values, one string per element. Which element name each value is
        ''' written under comes from ItemsElementName at the same index, not from the value itself.
        ''' </summary>
        Private itemsField() As String
        
        ''' <summary>
        ''' Parallel to itemsField: entry i names the element for itemsField(i), so both arrays must
        ''' have the same length and be kept aligned whenever entries are added, removed or
        ''' reordered.
        ''' </summary>
        Private itemsElementNameField() As ItemsChoiceType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("submodel", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("rearSpringType", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("rearBrakeType", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("model", GetType(String),DataType:="positiveInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("mfrBodyCode", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("make", GetType(String),DataType:="positiveInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("ignitionSystemType", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("fuelType", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("fuelSystemDesign", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("fuelSystemControlType", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("fuelDeliveryType", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("fuelDeliverySubType", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("frontSpringType", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("frontBrakeType", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("engineVersion", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("engineVIN", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("engineMfr", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("engineDesignation", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("engineConfig", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("engineBase", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("driveType", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("cylinderHeadType", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("brakeSystem", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("brakeConfig", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("brakeABS", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bodyType", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bodyStyleConfig", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bodyNumDoors", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bedType", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bedLength", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bedConfig", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("aspiration", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("steeringType", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("steeringSystem", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("steeringConfig", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("springTypeConfig", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("region", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemsElementName"),  _
         System.Xml.Serialization.XmlElementAttribute("year", GetType(String),DataType:="positiveInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("wheelBase", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("vehicleConfig", GetType(String),DataType:="positiveInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("vehicle", GetType(String),DataType:="positiveInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("valves", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("transmissionType", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("transmissionNumSpeeds", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("transmissionMfrCode", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("transmissionMfr", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("transmissionElecControlled", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("transmissionControlType", GetType(String),DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("transmission", GetType(String),DataType:="nonNegativeInteger")>  _
        Public Property Items() As String()
            Get
                ' XmlChoiceIdentifier ties this array to ItemsElementName. For example, with Items
                ' = {"2005", "7"} and ItemsElementName holding the year and make choices in that
                ' order, the serializer writes a year element containing 2005 and then a make
                ' element containing 7. Each listed element is typed as a positive or non-negative
                ' integer but stored as String, so callers must supply digit text that fits: "0"
                ' suits the nonNegativeInteger elements but is outside positiveInteger for year,
                ' make or model.
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ItemsElementName"),  _
         System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ItemsElementName() As ItemsChoiceType()
            Get
                ' XmlIgnore keeps this array out of the XML itself; it only steers element naming
                ' for Items, and on reading it is filled with the name of each element found.
                Return Me.itemsElementNameField
            End Get
            Set
                Me.itemsElementNameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ws.lordarel.com/2006/types/part")>  _
    Partial Public Class SystemDiagram
        
        ''' <summary>
        ''' Written as a single link element of type InfoLink; Nothing omits it.
        ''' </summary>
        Private linkField As InfoLink
        
        ''' <summary>
        ''' Each note entry becomes its own note element directly under the diagram, with no
        ''' wrapping list element.
        ''' </summary>
        Private noteField() As Note
        
        '''<remarks/>
        Public Property link() As InfoLink
            Get
                Return Me.linkField
            End Get
            Set
                Me.linkField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("note")>  _
        Public Property note() As Note()
            Get
                Return Me.noteField
            End Get
            Set
                Me.noteField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ws.lordarel.com/2006/types/common")>  _
    Partial Public Class InfoLink
        
        ''' <summary>
        ''' Sent as xs:token, so the schema expects no line breaks, tabs, edge spaces or doubled
        ''' spaces in this text.
        ''' </summary>
        Private contentTypeField As String
        
        ''' <summary>
        ''' Also sent as xs:token text.
        ''' </summary>
        Private mimeTypeField As String
        
        ''' <summary>
        ''' An xs:anyURI held as a plain String. Nothing in this class checks its form, so code that
        ''' turns it into a Uri must handle text that does not parse.
        ''' </summary>
        Private uriField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property contentType() As String
            Get
                Return Me.contentTypeField
            End Get
            Set
                Me.contentTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property mimeType() As String
            Get
                Return Me.mimeTypeField
            End Get
            Set
                Me.mimeTypeField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ws.lordarel.com/2006/types/common")>  _
    Partial Public Class Note
        
        ''' <summary>
        ''' Sent as xs:token text, held as a String.
        ''' </summary>
        Private typeField As String
        
        ''' <summary>
        ''' Sent as xs:normalizedString, so the schema expects a single line without tabs.
        ''' </summary>
        Private bodyField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ws.lordarel.com/2006/types/part")>  _
    Partial Public Class SystemDiagramItem
        
        ''' <summary>
        ''' Written as a single itemType element; Nothing omits it.
        ''' </summary>
        Private itemTypeField As ItemType
        
        ''' <summary>
        ''' One diagram element per SystemDiagram entry, repeated directly under this item.
        ''' </summary>
        Private diagramField() As SystemDiagram
        
        '''<remarks/>
        Public Property itemType() As ItemType
            Get
                Return Me.itemTypeField
            End Get
            Set
                Me.itemTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("diagram")>  _
        Public Property diagram() As SystemDiagram()
            Get
                Return Me.diagramField
            End Get
            Set
                Me.diagramField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ws.lordarel.com/2006/types/commonPart")>  _
    Partial Public Class ItemType
        
        ''' <summary>
        ''' Written as a type element using the ItemTypeType schema type.
        ''' </summary>
        Private typeField As ItemTypeType
        
        ''' <summary>
        ''' xs:integer has no fixed size, so the id is kept as text that can carry as many digits as
        ''' the schema allows rather than being narrowed to a fixed-width number.
        ''' </summary>
        Private idField As String
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Each Position becomes a repeated position element with no wrapper; Nothing writes no
        ''' position elements.
        ''' </summary>
        Private positionField() As Position
        
        '''<remarks/>
        Public Property type() As ItemTypeType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>  _
        Public Property id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("position")>  _
        Public Property position() As Position()
            Get
                Return Me.positionField
            End Get
            Set
                Me.positionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ws.lordarel.com/2006/types/commonPart")>  _
    Partial Public Class Position
        
        ''' <summary>
        ''' An xs:nonNegativeInteger kept as text: "0" is valid here, unlike the positiveInteger
        ''' fields elsewhere in this namespace.
        ''' </summary>
        Private idField As String
        
        ''' <summary>
        ''' Sent as xs:token text.
        ''' </summary>
        Private descriptionField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ws.lordarel.com/2006/types/part")>  _
    Partial Public Class Tire
        
        ''' <summary>
        ''' Each Measurement becomes a repeated weight element directly under the tire.
        ''' </summary>
        Private weightField() As Measurement
        
        ''' <summary>
        ''' Repeated wheelBase elements, one per Measurement entry.
        ''' </summary>
        Private wheelBaseField() As Measurement
        
        ''' <summary>
        ''' Written as a single type element using the TireType schema type.
        ''' </summary>
        Private typeField As TireType
        
        Private rimField As String
        
        Private wheelBoltsField As String
        
        Private sizeField As String
        
        ''' <summary>
        ''' Unlike weight, wheelBase and torque, which allow many entries, front and rear inflation
        ''' each hold exactly one Measurement.
        ''' </summary>
        Private frontInflationField As Measurement
        
        Private rearInflationField As Measurement
        
        ''' <summary>
        ''' Repeated torque elements, one per Measurement entry.
        ''' </summary>
        Private torqueField() As Measurement
        
        Private plyField As String
        
        ''' <summary>
        ''' An xs:positiveInteger kept as text, so "0" falls outside the schema type while "1" and
        ''' larger whole numbers fit.
        ''' </summary>
        Private loadIndexField As String
        
        ''' <summary>
        ''' Sent as xs:token text.
        ''' </summary>
        Private speedRatingField As String
        
        ''' <summary>
        ''' Free-form notes for the tire, each written as a repeated note element.
        ''' </summary>
        Private noteField() As Note
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("weight")>  _
        Public Property weight() As Measurement()
            Get
                Return Me.weightField
            End Get
            Set
                Me.weightField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("wheelBase")>  _
        Public Property wheelBase() As Measurement()
            Get
                Return Me.wheelBaseField
            End Get
            Set
                Me.wheelBaseField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property type() As TireType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property rim() As String
            Get
                Return Me.rimField
            End Get
            Set
                Me.rimField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property wheelBolts() As String
            Get
                Return Me.wheelBoltsField
            End Get
            Set
                Me.wheelBoltsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property size() As String
            Get
                Return Me.sizeField
            End Get
            Set
                Me.sizeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property frontInflation() As Measurement
            Get
                Return Me.frontInflationField
            End Get
            Set
                Me.frontInflationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property rearInflation() As Measurement
            Get
                Return Me.rearInflationField
            End Get
            Set
                Me.rearInflationField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("torque")>  _
        Public Property torque() As Measurement()
            Get
                Return Me.torqueField
            End Get
            Set
                Me.torqueField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property ply() As String
            Get
                Return Me.plyField
            End Get
            Set
                Me.plyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public Property loadIndex() As String
            Get
                Return Me.loadIndexField
            End Get
            Set
                Me.loadIndexField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property speedRating() As String
            Get
                Return Me.speedRatingField
            End Get
            Set
                Me.speedRatingField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("note")>  _
        Public Property note() As Note()
            Get
                Return Me.noteField
            End Get
            Set
                Me.noteField = value
            End Set
        End Property
    End Class
    
End Namespace
