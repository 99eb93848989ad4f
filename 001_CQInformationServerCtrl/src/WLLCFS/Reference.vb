' Client proxy for a single SOAP operation, getLegacyCF, which sends a systemId and a store value
' and returns a string, plus the argument type for its completion event. It offers a blocking
' call, a Begin/End pair and an event-based Async method. All three pack the two arguments into an
' object array in the same order and read the reply from position 0. The Async path creates its
' completion delegate once and raises getLegacyCFCompleted only when a handler is attached.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WLLCFS
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="LegacyCFHttp", [Namespace]:="http://ws.lordarel.com/2006/services/legacy/cf")>  _
    Public Class LegacyCFService
        Inherits Microsoft.Web.Services3.WebServicesClientProtocol
        
        Private getLegacyCFOperationCompleted As System.Threading.SendOrPostCallback
        
        Public Sub New()
            MyBase.New
            ' Sets the default endpoint for each new proxy; change Url before calling to reach
            ' another server.
            Me.Url = "http://ws.lordarel.com/2006/services/LegacyCFHttpPort"
        End Sub
        
        Public Event getLegacyCFCompleted As getLegacyCFCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://ws.lordarel.com/2006/services/legacy/cf", ResponseNamespace:="http://ws.lordarel.com/2006/services/legacy/cf", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getLegacyCF(<System.Xml.Serialization.XmlElementAttribute(DataType:="anyURI")> ByVal systemId As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> ByVal store As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' Arguments are matched by position to the parameters declared on getLegacyCF, whose
            ' attributes mark systemId as anyURI and store as a non-negative integer. Keep
            ' systemId first and store second in every call path.
            Dim results() As Object = Me.Invoke("getLegacyCF", New Object() {systemId, store})
            Return CType(results(0),String)
        End Function
        
        Public Function BegingetLegacyCF(ByVal systemId As String, ByVal store As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getLegacyCF", New Object() {systemId, store}, callback, asyncState)
        End Function
        
        Public Function EndgetLegacyCF(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getLegacyCFAsync(ByVal systemId As String, ByVal store As String)
            Me.getLegacyCFAsync(systemId, store, Nothing)
        End Sub
        
        ''' <summary>
        ''' The delegate is set on first use and reused. userState comes back in the event args and
        ''' identifies the call for CancelAsync.
        ''' </summary>
        Public Overloads Sub getLegacyCFAsync(ByVal systemId As String, ByVal store As String, ByVal userState As Object)
            If (Me.getLegacyCFOperationCompleted Is Nothing) Then
                Me.getLegacyCFOperationCompleted = AddressOf Me.OngetLegacyCFOperationCompleted
            End If
            Me.InvokeAsync("getLegacyCF", New Object() {systemId, store}, Me.getLegacyCFOperationCompleted, userState)
        End Sub
        
        Private Sub OngetLegacyCFOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the returned string is discarded.
            If (Not (Me.getLegacyCFCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getLegacyCFCompleted(Me, New getLegacyCFCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getLegacyCFCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws if the call failed or was cancelled, before the string is read. A Nothing
                ' reply value gives Nothing.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
