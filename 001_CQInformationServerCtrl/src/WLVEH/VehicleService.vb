' Sends vehicle lookups to a SOAP web service and defines the Vehicle message type that these
' lookups exchange. VehicleService exposes seven remote operations, and each can be reached four
' ways: a blocking call built on Invoke, a Begin/End pair built on BeginInvoke and EndInvoke, and
' two Async overloads built on InvokeAsync. For the Async overloads, completion passes through a
' private On...OperationCompleted method that raises the matching public Completed event. Each
' call passes the operation name and an argument array to the inherited protocol, which returns
' the response parts as an object array: the return value, if any, first, then a ByRef vehicle,
' which replaces the caller's variable. Vehicle keeps its data in two parallel arrays, values and
' element-name choices, which must stay aligned.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WLVEH
    
    ''' <summary>
    ''' WebServiceBinding gives the binding name and namespace that the SoapDocumentMethod
    ''' attributes below are matched against. Inheriting the WSE3 WebServicesClientProtocol means
    ''' any policy or SOAP settings applied to the base class apply to every operation here.
    ''' DebuggerStepThrough makes the debugger step over these members instead of into them.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="VehicleHttp", [Namespace]:="http://ws.lordarel.com/2006/services/vehicle")>  _
    Public Class VehicleService
        Inherits Microsoft.Web.Services3.WebServicesClientProtocol
        
        ''' <summary>
        ''' Holds one cached completion delegate per operation. Each starts as Nothing, is created
        ''' on the first Async call for its operation, and is then reused for every later call on
        ''' the same proxy instance. The six fields below follow the same pattern.
        ''' </summary>
        Private findVehicleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private findVehiclesByVINOperationCompleted As System.Threading.SendOrPostCallback
        
        Private findVehicleSpecificationsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getVehicleDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getVehicleSummaryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getVehicleDescriptionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private isValidOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Sets the default endpoint. Each operation reads Url when it is called, so assigning
            ' Url on an instance after construction sends all later calls to another server.
            Me.Url = "http://ws.lordarel.com/2006/services/VehicleHttpPort"
        End Sub
        
        '''<remarks/>
        Public Event findVehicleCompleted As findVehicleCompletedEventHandler
        
        '''<remarks/>
        Public Event findVehiclesByVINCompleted As findVehiclesByVINCompletedEventHandler
        
        '''<remarks/>
        Public Event findVehicleSpecificationsCompleted As findVehicleSpecificationsCompletedEventHandler
        
        '''<remarks/>
        Public Event getVehicleDetailsCompleted As getVehicleDetailsCompletedEventHandler
        
        '''<remarks/>
        Public Event getVehicleSummaryCompleted As getVehicleSummaryCompletedEventHandler
        
        '''<remarks/>
        Public Event getVehicleDescriptionCompleted As getVehicleDescriptionCompletedEventHandler
        
        '''<remarks/>
        Public Event isValidCompleted As isValidCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://ws.lordarel.com/2006/services/vehicle", ResponseNamespace:="http://ws.lordarel.com/2006/services/vehicle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function findVehicle(ByRef vehicle As Vehicle, ByVal attribute As ACESAttribute) As <System.Xml.Serialization.XmlElementAttribute("return")> ACESOptions
            ' Because vehicle is ByRef, the response has two parts, and Invoke returns them in
            ' order: the ACESOptions return element at index 0 and the updated vehicle at index 1.
            ' A SOAP fault or transport error is thrown from Invoke, so in that case the
            ' assignment below never runs and vehicle keeps the value the caller passed.
            Dim results() As Object = Me.Invoke("findVehicle", New Object() {vehicle, attribute})
            ' Reassigns the caller's variable to the vehicle read back from the response; other
            ' references to the object passed in are not changed by this line.
            vehicle = CType(results(1),Vehicle)
            Return CType(results(0),ACESOptions)
        End Function
        
        '''<remarks/>
        Public Function BeginfindVehicle(ByVal vehicle As Vehicle, ByVal attribute As ACESAttribute, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The Begin form takes vehicle ByVal because it cannot write back when it returns; the
            ' updated vehicle comes out through EndfindVehicle instead. The callback runs when the
            ' call finishes, and asyncState is carried on the returned IAsyncResult.
            Return Me.BeginInvoke("findVehicle", New Object() {vehicle, attribute}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndfindVehicle(ByVal asyncResult As System.IAsyncResult, ByRef vehicle As Vehicle) As ACESOptions
            ' EndInvoke waits if the call has not finished yet and throws any failure from it.
            ' asyncResult must be the value that BeginfindVehicle returned on this instance. The
            ' index layout matches the blocking findVehicle: return value at 0, vehicle at 1.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            vehicle = CType(results(1),Vehicle)
            Return CType(results(0),ACESOptions)
        End Function
        
        '''<remarks/>
        Public Overloads Sub findVehicleAsync(ByVal vehicle As Vehicle, ByVal attribute As ACESAttribute)
            ' Passes Nothing as userState, so handlers of findVehicleCompleted cannot tell such
            ' calls apart by their state.
            Me.findVehicleAsync(vehicle, attribute, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub findVehicleAsync(ByVal vehicle As Vehicle, ByVal attribute As ACESAttribute, ByVal userState As Object)
            ' The delegate is built on the first findVehicleAsync call and shared by every later
            ' one on this instance.
            If (Me.findVehicleOperationCompleted Is Nothing) Then
                Me.findVehicleOperationCompleted = AddressOf Me.OnfindVehicleOperationCompleted
            End If
            ' InvokeAsync returns at once. When the call ends, the base class posts
            ' findVehicleOperationCompleted through the synchronization context that was current
            ' when this method ran, so in a Windows Forms caller the Completed event fires on the
            ' UI thread. userState is kept with the pending call and returned in the event
            ' arguments.
            Me.InvokeAsync("findVehicle", New Object() {vehicle, attribute}, Me.findVehicleOperationCompleted, userState)
        End Sub
        
        Private Sub OnfindVehicleOperationCompleted(ByVal arg As Object)
            ' findVehicleCompletedEvent is the delegate behind the findVehicleCompleted event.
            ' When nobody has subscribed, the finished call's outcome, including any error, is
            ' dropped without notice.
            If (Not (Me.findVehicleCompletedEvent) Is Nothing) Then
                ' The base class passes its InvokeCompletedEventArgs for this call as arg.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the raw Results array unread, together with Error, Cancelled and
                ' UserState, so the event is raised for failed and cancelled calls as well as
                ' successful ones.
                RaiseEvent findVehicleCompleted(Me, New findVehicleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://ws.lordarel.com/2006/services/vehicle", ResponseNamespace:="http://ws.lordarel.com/2006/services/vehicle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function findVehiclesByVIN(<System.Xml.Serialization.XmlElementAttribute(DataType:="token")> ByVal vin As String) As <System.Xml.Serialization.XmlElementAttribute("return")> VehicleDescription()
            ' vin is written with the XML Schema token datatype. Nothing is passed ByRef, so the
            ' response has a single part, and index 0 holds the array of matching
            ' VehicleDescription values.
            Dim results() As Object = Me.Invoke("findVehiclesByVIN", New Object() {vin})
            Return CType(results(0),VehicleDescription())
        End Function
        
        '''<remarks/>
        Public Function BeginfindVehiclesByVIN(ByVal vin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' vin is the only argument; the array of matches comes back from EndfindVehiclesByVIN.
            Return Me.BeginInvoke("findVehiclesByVIN", New Object() {vin}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndfindVehiclesByVIN(ByVal asyncResult As System.IAsyncResult) As VehicleDescription()
            ' Any failure from the call is thrown here, not from BeginfindVehiclesByVIN. As in the
            ' blocking form, only index 0 is read.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),VehicleDescription())
        End Function
        
        '''<remarks/>
        Public Overloads Sub findVehiclesByVINAsync(ByVal vin As String)
            ' Delegates with a Nothing userState, in the same way as the other short Async
            ' overloads.
            Me.findVehiclesByVINAsync(vin, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub findVehiclesByVINAsync(ByVal vin As String, ByVal userState As Object)
            ' Uses the same lazy, once-per-instance delegate creation as findVehicleAsync.
            If (Me.findVehiclesByVINOperationCompleted Is Nothing) Then
                Me.findVehiclesByVINOperationCompleted = AddressOf Me.OnfindVehiclesByVINOperationCompleted
            End If
            ' The argument array must list parameters in the order the operation expects; here it
            ' holds only vin.
            Me.InvokeAsync("findVehiclesByVIN", New Object() {vin}, Me.findVehiclesByVINOperationCompleted, userState)
        End Sub
        
        Private Sub OnfindVehiclesByVINOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, the outcome of findVehiclesByVINAsync is discarded.
            If (Not (Me.findVehiclesByVINCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The result array, error, cancel flag and userState reach the handler through
                ' findVehiclesByVINCompletedEventArgs.
                RaiseEvent findVehiclesByVINCompleted(Me, New findVehiclesByVINCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://ws.lordarel.com/2006/services/vehicle", ResponseNamespace:="http://ws.lordarel.com/2006/services/vehicle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function findVehicleSpecifications(ByRef vehicle As Vehicle) As <System.Xml.Serialization.XmlElementAttribute("return")> Description
            ' Uses the same two-part response as findVehicle: the Description return value at
            ' index 0 and the updated vehicle at index 1.
            Dim results() As Object = Me.Invoke("findVehicleSpecifications", New Object() {vehicle})
            ' Overwrites the caller's vehicle with the one the service returned alongside the
            ' specifications.
            vehicle = CType(results(1),Vehicle)
            Return CType(results(0),Description)
        End Function
        
        '''<remarks/>
        Public Function BeginfindVehicleSpecifications(ByVal vehicle As Vehicle, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The vehicle is sent as it stands at this moment; its returned form is available only
            ' through EndfindVehicleSpecifications.
            Return Me.BeginInvoke("findVehicleSpecifications", New Object() {vehicle}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndfindVehicleSpecifications(ByVal asyncResult As System.IAsyncResult, ByRef vehicle As Vehicle) As Description
            ' Must receive the IAsyncResult from BeginfindVehicleSpecifications. The vehicle is
            ' read from index 1 here, just as in the blocking form.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            vehicle = CType(results(1),Vehicle)
            Return CType(results(0),Description)
        End Function
        
        '''<remarks/>
        Public Overloads Sub findVehicleSpecificationsAsync(ByVal vehicle As Vehicle)
            Me.findVehicleSpecificationsAsync(vehicle, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub findVehicleSpecificationsAsync(ByVal vehicle As Vehicle, ByVal userState As Object)
            ' Creates the completion delegate on first use only.
            If (Me.findVehicleSpecificationsOperationCompleted Is Nothing) Then
                Me.findVehicleSpecificationsOperationCompleted = AddressOf Me.OnfindVehicleSpecificationsOperationCompleted
            End If
            ' The updated vehicle is not written back to any variable; a handler finds it in the
            ' results held by the event arguments.
            Me.InvokeAsync("findVehicleSpecifications", New Object() {vehicle}, Me.findVehicleSpecificationsOperationCompleted, userState)
        End Sub
        
        Private Sub OnfindVehicleSpecificationsOperationCompleted(ByVal arg As Object)
            ' An unsubscribed event means the specifications returned by the service are lost.
            If (Not (Me.findVehicleSpecificationsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent findVehicleSpecificationsCompleted(Me, New findVehicleSpecificationsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://ws.lordarel.com/2006/services/vehicle", ResponseNamespace:="http://ws.lordarel.com/2006/services/vehicle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub getVehicleDetails(ByRef vehicle As Vehicle)
            ' getVehicleDetails has no return value, so the only response part is the updated
            ' vehicle, and it sits at index 0. In findVehicle and findVehicleSpecifications the
            ' vehicle is at index 1 instead. Changing an operation from one shape to the other
            ' means changing this index.
            Dim results() As Object = Me.Invoke("getVehicleDetails", New Object() {vehicle})
            ' The caller's variable now refers to the vehicle carrying the service's details.
            vehicle = CType(results(0),Vehicle)
        End Sub
        
        '''<remarks/>
        Public Function BegingetVehicleDetails(ByVal vehicle As Vehicle, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The Begin form cannot update the caller's variable; EndgetVehicleDetails hands back
            ' the detailed vehicle.
            Return Me.BeginInvoke("getVehicleDetails", New Object() {vehicle}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndgetVehicleDetails(ByVal asyncResult As System.IAsyncResult, ByRef vehicle As Vehicle)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The vehicle is read from index 0, matching the blocking getVehicleDetails.
            vehicle = CType(results(0),Vehicle)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getVehicleDetailsAsync(ByVal vehicle As Vehicle)
            Me.getVehicleDetailsAsync(vehicle, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getVehicleDetailsAsync(ByVal vehicle As Vehicle, ByVal userState As Object)
            ' The delegate is created once per instance on the first Async call.
            If (Me.getVehicleDetailsOperationCompleted Is Nothing) Then
                Me.getVehicleDetailsOperationCompleted = AddressOf Me.OngetVehicleDetailsOperationCompleted
            End If
            ' Completion is posted to OngetVehicleDetailsOperationCompleted, which raises
            ' getVehicleDetailsCompleted.
            Me.InvokeAsync("getVehicleDetails", New Object() {vehicle}, Me.getVehicleDetailsOperationCompleted, userState)
        End Sub
        
        Private Sub OngetVehicleDetailsOperationCompleted(ByVal arg As Object)
            ' If no handler is attached, the detailed vehicle from the response is dropped.
            If (Not (Me.getVehicleDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getVehicleDetailsCompleted(Me, New getVehicleDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://ws.lordarel.com/2006/services/vehicle", ResponseNamespace:="http://ws.lordarel.com/2006/services/vehicle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub getVehicleSummary(ByRef vehicle As Vehicle)
            ' Uses the same shape as getVehicleDetails: the vehicle is at index 0 of the results
            ' and overwrites the caller's variable.
            Dim results() As Object = Me.Invoke("getVehicleSummary", New Object() {vehicle})
            vehicle = CType(results(0),Vehicle)
        End Sub
        
        '''<remarks/>
        Public Function BegingetVehicleSummary(ByVal vehicle As Vehicle, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The summary comes back through EndgetVehicleSummary; the vehicle passed here is not
            ' changed by this call.
            Return Me.BeginInvoke("getVehicleSummary", New Object() {vehicle}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndgetVehicleSummary(ByVal asyncResult As System.IAsyncResult, ByRef vehicle As Vehicle)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Reads the vehicle at index 0, the same position as in the blocking form.
            vehicle = CType(results(0),Vehicle)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getVehicleSummaryAsync(ByVal vehicle As Vehicle)
            Me.getVehicleSummaryAsync(vehicle, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getVehicleSummaryAsync(ByVal vehicle As Vehicle, ByVal userState As Object)
            ' The delegate is created lazily, as for the other operations.
            If (Me.getVehicleSummaryOperationCompleted Is Nothing) Then
                Me.getVehicleSummaryOperationCompleted = AddressOf Me.OngetVehicleSummaryOperationCompleted
            End If
            ' userState is returned to the getVehicleSummaryCompleted handler and identifies the
            ' call for CancelAsync.
            Me.InvokeAsync("getVehicleSummary", New Object() {vehicle}, Me.getVehicleSummaryOperationCompleted, userState)
        End Sub
        
        Private Sub OngetVehicleSummaryOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, the summarised vehicle from the response is not delivered
            ' anywhere.
            If (Not (Me.getVehicleSummaryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getVehicleSummaryCompleted(Me, New getVehicleSummaryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://ws.lordarel.com/2006/services/vehicle", ResponseNamespace:="http://ws.lordarel.com/2006/services/vehicle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getVehicleDescription(ByVal vehicle As Vehicle) As <System.Xml.Serialization.XmlElementAttribute("return")> Description
            ' vehicle is ByVal here, so the response carries just the Description at index 0, and
            ' the caller's vehicle is never replaced.
            Dim results() As Object = Me.Invoke("getVehicleDescription", New Object() {vehicle})
            Return CType(results(0),Description)
        End Function
        
        '''<remarks/>
        Public Function BegingetVehicleDescription(ByVal vehicle As Vehicle, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Only the vehicle is sent; the Description is read back through
            ' EndgetVehicleDescription.
            Return Me.BeginInvoke("getVehicleDescription", New Object() {vehicle}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetVehicleDescription(ByVal asyncResult As System.IAsyncResult) As Description
            ' Reads index 0, matching the blocking form; failures of the call are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Description)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getVehicleDescriptionAsync(ByVal vehicle As Vehicle)
            Me.getVehicleDescriptionAsync(vehicle, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getVehicleDescriptionAsync(ByVal vehicle As Vehicle, ByVal userState As Object)
            ' The delegate is created once and reused for later getVehicleDescriptionAsync calls.
            If (Me.getVehicleDescriptionOperationCompleted Is Nothing) Then
                Me.getVehicleDescriptionOperationCompleted = AddressOf Me.OngetVehicleDescriptionOperationCompleted
            End If
            ' The result reaches callers only through the getVehicleDescriptionCompleted event.
            Me.InvokeAsync("getVehicleDescription", New Object() {vehicle}, Me.getVehicleDescriptionOperationCompleted, userState)
        End Sub
        
        Private Sub OngetVehicleDescriptionOperationCompleted(ByVal arg As Object)
            ' If the event has no subscriber, the Description is discarded.
            If (Not (Me.getVehicleDescriptionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getVehicleDescriptionCompleted(Me, New getVehicleDescriptionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://ws.lordarel.com/2006/services/vehicle", ResponseNamespace:="http://ws.lordarel.com/2006/services/vehicle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function isValid(ByVal vehicle As Vehicle) As <System.Xml.Serialization.XmlElementAttribute("return")> Boolean
            ' Returns the service's answer as a Boolean unboxed from index 0; the vehicle is only
            ' sent, not updated.
            Dim results() As Object = Me.Invoke("isValid", New Object() {vehicle})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginisValid(ByVal vehicle As Vehicle, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The Boolean answer is read through EndisValid.
            Return Me.BeginInvoke("isValid", New Object() {vehicle}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndisValid(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' EndisValid returns the Boolean at index 0, the same position the blocking isValid
            ' reads.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub isValidAsync(ByVal vehicle As Vehicle)
            Me.isValidAsync(vehicle, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub isValidAsync(ByVal vehicle As Vehicle, ByVal userState As Object)
            ' The delegate is created once per instance.
            If (Me.isValidOperationCompleted Is Nothing) Then
                Me.isValidOperationCompleted = AddressOf Me.OnisValidOperationCompleted
            End If
            ' The Boolean answer arrives in the isValidCompleted event arguments rather than as a
            ' return value.
            Me.InvokeAsync("isValid", New Object() {vehicle}, Me.isValidOperationCompleted, userState)
        End Sub
        
        Private Sub OnisValidOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the validity answer, and any error, is lost.
            If (Not (Me.isValidCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent isValidCompleted(Me, New isValidCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Shadows hides the base CancelAsync and forwards to it. The call it targets is the
            ' pending one started through an Async overload with the same userState.
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/vehicle")>  _
    Public Class Vehicle
        
        ''' <summary>
        ''' Holds the value of each vehicle field as text. Entry i is written under the XML element
        ''' named by ItemsElementName(i).
        ''' </summary>
        Private itemsField() As String
        
        ''' <summary>
        ''' Runs parallel to itemsField: entry i names the element for itemsField(i). Both arrays
        ''' need the same length and order.
        ''' </summary>
        Private itemsElementNameField() As ItemsChoiceType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("transmissionMfrCode", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("engineDesignation", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("cylinderHeadType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("brakeSystem", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("aspiration", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemsElementName"),  _
         System.Xml.Serialization.XmlElementAttribute("year", GetType(String), DataType:="positiveInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("wheelBase", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("vehicleConfig", GetType(String), DataType:="positiveInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("vehicle", GetType(String), DataType:="positiveInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("valves", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("transmissionType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("transmissionNumSpeeds", GetType(String), DataType:="nonNegativeInteger"),  _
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
         System.Xml.Serialization.XmlElementAttribute("fuelType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("fuelSystemDesign", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("fuelSystemControlType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("fuelDeliveryType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("fuelDeliverySubType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("frontSpringType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("frontBrakeType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("engineVersion", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("engineVIN", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("engineMfr", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("engineConfig", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("engineBase", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("driveType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("brakeConfig", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("brakeABS", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bodyType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bodyStyleConfig", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bodyNumDoors", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bedType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bedLength", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bedConfig", GetType(String), DataType:="nonNegativeInteger")>  _
        Public Property Items() As String()
            Get
                ' The XmlElement attributes list every element a vehicle may carry, each as a
                ' string with a positiveInteger or nonNegativeInteger schema type.
                ' XmlChoiceIdentifier points at ItemsElementName to say which element each entry
                ' is. For example, Items = {"2004", "17"} with ItemsElementName holding the year
                ' and make choices in that order serializes as a year element holding 2004
                ' followed by a make element holding 17. Reordering only one of the two arrays
                ' swaps the element names.
                Return Me.itemsField
            End Get
            Set
                ' The array is stored by reference, so editing it after assignment changes what is
                ' later serialized.
                Me.itemsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ItemsElementName"),  _
         System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ItemsElementName() As ItemsChoiceType()
            Get
                ' XmlIgnore keeps this array out of the XML. The serializer reads it only to pick
                ' the element name for each Items entry, matching each ItemsChoiceType value to
                ' the element of the same name.
                Return Me.itemsElementNameField
            End Get
            Set
                ' Replace this array whenever Items is replaced. Entries that do not line up with
                ' Items give wrong element names or a serializer error.
                Me.itemsElementNameField = value
            End Set
        End Property
    End Class
    
End Namespace
