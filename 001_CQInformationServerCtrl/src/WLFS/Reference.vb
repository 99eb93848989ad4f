' Client proxy for a SOAP feature service that lists features and serving stores, together with
' the Store data type and the completion argument types for its asynchronous calls. Each operation
' can be called three ways: a blocking call through Invoke, a Begin/End pair around BeginInvoke
' and EndInvoke, or an event-based Async method. The Async method's callback field is created on
' first use and raises the matching Completed event with a CompletedEventArgs object. Every call
' sends an empty argument array and reads the reply from position 0 of the returned results. The
' constructor sets a default endpoint Url that can be changed before any call.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WLFS
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="FeatureHttp", [Namespace]:="http://ws.lordarel.com/2006/services/common")>  _
    Public Class FeatureService
        Inherits Microsoft.Web.Services3.WebServicesClientProtocol
        
        ''' <summary>
        ''' Created on the first Async call and then reused, so later calls share the same delegate.
        ''' </summary>
        Private getFeaturesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getServingStoresOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The base class does the SOAP work. Setting Url here gives each new proxy a default
        ''' endpoint, which callers can overwrite before calling.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = "http://ws.lordarel.com/2006/services/FeatureHttpPort"
        End Sub
        
        Public Event getFeaturesCompleted As getFeaturesCompletedEventHandler
        
        Public Event getServingStoresCompleted As getServingStoresCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://ws.lordarel.com/2006/services/common", ResponseNamespace:="http://ws.lordarel.com/2006/services/common", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFeatures() As <System.Xml.Serialization.XmlElementAttribute("return")> Feature()
            ' New Object(-1) {} is a zero-length array because its upper bound is -1, matching an
            ' operation with no parameters. The reply's first value is the Feature array.
            Dim results() As Object = Me.Invoke("getFeatures", New Object(-1) {})
            Return CType(results(0),Feature())
        End Function
        
        ''' <summary>
        ''' Starts the request without blocking. Pass the returned IAsyncResult to EndgetFeatures,
        ''' which waits for the reply and throws if the call failed.
        ''' </summary>
        Public Function BegingetFeatures(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getFeatures", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndgetFeatures(ByVal asyncResult As System.IAsyncResult) As Feature()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Feature())
        End Function
        
        Public Overloads Sub getFeaturesAsync()
            Me.getFeaturesAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' userState lets the caller tell concurrent calls apart. It is handed back in the event
        ''' args and is also the key CancelAsync uses.
        ''' </summary>
        Public Overloads Sub getFeaturesAsync(ByVal userState As Object)
            If (Me.getFeaturesOperationCompleted Is Nothing) Then
                Me.getFeaturesOperationCompleted = AddressOf Me.OngetFeaturesOperationCompleted
            End If
            ' InvokeAsync sends the request in the background. When the request ends, it runs the
            ' callback through the context captured at this call, so handlers started from a UI
            ' thread run on that thread.
            Me.InvokeAsync("getFeatures", New Object(-1) {}, Me.getFeaturesOperationCompleted, userState)
        End Sub
        
        Private Sub OngetFeaturesOperationCompleted(ByVal arg As Object)
            ' getFeaturesCompletedEvent is the backing delegate VB creates for the event. When no
            ' handler is attached, the result is dropped.
            If (Not (Me.getFeaturesCompletedEvent) Is Nothing) Then
                ' arg is the InvokeCompletedEventArgs passed back by InvokeAsync, carrying the
                ' results, error, cancellation flag and caller state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getFeaturesCompleted(Me, New getFeaturesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://ws.lordarel.com/2006/services/common", ResponseNamespace:="http://ws.lordarel.com/2006/services/common", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getServingStores() As <System.Xml.Serialization.XmlElementAttribute("return")> Store()
            ' Same pattern as getFeatures: no arguments are sent, and position 0 of the reply
            ' holds the Store array.
            Dim results() As Object = Me.Invoke("getServingStores", New Object(-1) {})
            Return CType(results(0),Store())
        End Function
        
        Public Function BegingetServingStores(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getServingStores", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndgetServingStores(ByVal asyncResult As System.IAsyncResult) As Store()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Store())
        End Function
        
        Public Overloads Sub getServingStoresAsync()
            Me.getServingStoresAsync(Nothing)
        End Sub
        
        Public Overloads Sub getServingStoresAsync(ByVal userState As Object)
            If (Me.getServingStoresOperationCompleted Is Nothing) Then
                Me.getServingStoresOperationCompleted = AddressOf Me.OngetServingStoresOperationCompleted
            End If
            Me.InvokeAsync("getServingStores", New Object(-1) {}, Me.getServingStoresOperationCompleted, userState)
        End Sub
        
        Private Sub OngetServingStoresOperationCompleted(ByVal arg As Object)
            ' As with getFeatures, a completed call with no handler attached is discarded.
            If (Not (Me.getServingStoresCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getServingStoresCompleted(Me, New getServingStoresCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Keeps the base behavior. userState must be the same object passed to an Async call for
        ''' that call to be cancelled; the Completed event then reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds an id, kept as text despite its integer schema type, and a token description.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/feature")>  _
    Public Class Store
        
        Private idField As String
        
        Private descriptionField As String
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getFeaturesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Feature()
            Get
                ' Throws if the call failed or was cancelled, before the Feature array is read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Feature())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getServingStoresCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Same check-then-cast as getFeaturesCompletedEventArgs, with position 0 holding the Store
        ''' array.
        ''' </summary>
        Public ReadOnly Property Result() As Store()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Store())
            End Get
        End Property
    End Class
    
End Namespace
