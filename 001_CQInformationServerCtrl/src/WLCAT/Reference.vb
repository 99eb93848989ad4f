Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WLCAT
    
    ''' <summary>
    ''' Proxy for the category service: each operation comes as a blocking call and as *Async
    ''' with a Completed event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="CategoryHttp", [Namespace]:="http://ws.lordarel.com/2006/services/category")>  _
    Public Class CategoryService
        Inherits Microsoft.Web.Services3.WebServicesClientProtocol
        
        ''' <summary>
        ''' Delegate that InvokeAsync calls back when a getCategory request ends. It is created on
        ''' the first getCategoryAsync call and then reused by every later call, and the only target
        ''' ever assigned to it is OngetCategoryOperationCompleted.
        ''' </summary>
        Private getCategoryOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Plays the same role for searchItemTypes. It is set on the first searchItemTypesAsync
        ''' call and then passed unchanged to each InvokeAsync, which leads back to
        ''' OnsearchItemTypesOperationCompleted.
        ''' </summary>
        Private searchItemTypesOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor has to run before Url is assigned, because Url is a property of
            ' the base class.
            MyBase.New
            ' Every new proxy starts with this endpoint. Both the blocking and the Async methods
            ' post to whatever Url holds at call time, so to send requests elsewhere, assign Url
            ' after construction and before the first call.
            Me.Url = "http://ws.lordarel.com/2006/services/CategoryHttpPort"
        End Sub
        
        '''<remarks/>
        Public Event getCategoryCompleted As getCategoryCompletedEventHandler
        
        '''<remarks/>
        Public Event searchItemTypesCompleted As searchItemTypesCompletedEventHandler
        
        ''' <summary>
        ''' Both callers pass 0 for first and 1 for last; what the service makes of the two numbers
        ''' is not known from them. The reply is the category with its child categories and item
        ''' types in Items.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://ws.lordarel.com/2006/services/category", ResponseNamespace:="http://ws.lordarel.com/2006/services/category", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCategory(<System.Xml.Serialization.XmlElementAttribute(DataType:="integer")> ByVal id As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> ByVal first As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> ByVal last As String, <System.Xml.Serialization.XmlElementAttribute("type")> ByVal type() As ItemTypeType) As <System.Xml.Serialization.XmlElementAttribute("return")> Category
            ' Invoke finds this method's SOAP settings by the name given, so the string must stay
            ' equal to the method name. The array must keep the order id, first, last, type to
            ' match the parameters. The strings become the text of integer-typed elements, and the
            ' type array becomes one type element per entry.
            Dim results() As Object = Me.Invoke("getCategory", New Object() {id, first, last, type})
            ' Invoke hands back the reply's values in an array whose element 0 is the return
            ' element, deserialized as a Category. A SOAP fault makes Invoke throw, so this line
            ' only runs for a normal reply.
            Return CType(results(0),Category)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getCategoryAsync(ByVal id As String, ByVal first As String, ByVal last As String, ByVal type() As ItemTypeType)
            ' With userState set to Nothing, a getCategoryCompleted handler cannot use UserState
            ' to tell overlapping requests apart. Use the other overload to pass a distinct object
            ' for that.
            Me.getCategoryAsync(id, first, last, type, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getCategoryAsync(ByVal id As String, ByVal first As String, ByVal last As String, ByVal type() As ItemTypeType, ByVal userState As Object)
            ' The delegate is built once per proxy, so concurrent calls share one callback and
            ' differ only by the userState they carry.
            If (Me.getCategoryOperationCompleted Is Nothing) Then
                Me.getCategoryOperationCompleted = AddressOf Me.OngetCategoryOperationCompleted
            End If
            ' Returns without waiting. When the reply or an error arrives, the base class calls
            ' the stored delegate with completion data that holds the results, the error, the
            ' cancel flag and this userState.
            Me.InvokeAsync("getCategory", New Object() {id, first, last, type}, Me.getCategoryOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Bridges the untyped callback to the typed event: it unpacks the base class's completion
        ''' data and re-raises it as getCategoryCompleted.
        ''' </summary>
        Private Sub OngetCategoryOperationCompleted(ByVal arg As Object)
            ' getCategoryCompletedEvent is the field Visual Basic keeps behind the
            ' getCategoryCompleted event. It is Nothing while no handler is attached, and in that
            ' case the reply is dropped without any notice.
            If (Not (Me.getCategoryCompletedEvent) Is Nothing) Then
                ' The base class delivers its completion data to this callback as
                ' InvokeCompletedEventArgs, which is why the cast is done before anything is read.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A failure is not thrown here. Error and Cancelled travel inside the new args and
                ' only surface when a handler reads Result.
                RaiseEvent getCategoryCompleted(Me, New getCategoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' search and type are sent as repeated search and type elements. The reply is the matching
        ''' item types.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://ws.lordarel.com/2006/services/category", ResponseNamespace:="http://ws.lordarel.com/2006/services/category", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function searchItemTypes(<System.Xml.Serialization.XmlElementAttribute("search", DataType:="token")> ByVal search() As String, <System.Xml.Serialization.XmlElementAttribute("type")> ByVal type() As ItemTypeType) As <System.Xml.Serialization.XmlElementAttribute("return")> ItemType()
            ' As with getCategory, the name must match this method and the array order must follow
            ' the parameters, here search then type. Each array is written as a run of repeated
            ' elements, one per entry.
            Dim results() As Object = Me.Invoke("searchItemTypes", New Object() {search, type})
            ' Element 0 is the return content, deserialized as an array of ItemType with one entry
            ' per return element in the reply.
            Return CType(results(0),ItemType())
        End Function
        
        '''<remarks/>
        Public Overloads Sub searchItemTypesAsync(ByVal search() As String, ByVal type() As ItemTypeType)
            ' Sends Nothing as userState, so handlers of searchItemTypesCompleted get no caller
            ' state back.
            Me.searchItemTypesAsync(search, type, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub searchItemTypesAsync(ByVal search() As String, ByVal type() As ItemTypeType, ByVal userState As Object)
            ' The delegate is created on first use and then kept, so every searchItemTypes call on
            ' this proxy reports through the same method.
            If (Me.searchItemTypesOperationCompleted Is Nothing) Then
                Me.searchItemTypesOperationCompleted = AddressOf Me.OnsearchItemTypesOperationCompleted
            End If
            ' Returns immediately. The outcome reaches OnsearchItemTypesOperationCompleted later,
            ' with userState handed back as UserState.
            Me.InvokeAsync("searchItemTypes", New Object() {search, type}, Me.searchItemTypesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Unpacks the base class's completion data and raises searchItemTypesCompleted with a
        ''' typed result.
        ''' </summary>
        Private Sub OnsearchItemTypesOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the backing field is Nothing and the finished search is
            ' discarded.
            If (Not (Me.searchItemTypesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Errors and cancellation are carried inside the args rather than thrown, until a
                ' handler reads Result.
                RaiseEvent searchItemTypesCompleted(Me, New searchItemTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/category")>  _
    Public Class Category
        
        ''' <summary>
        ''' The category id is kept as text and sent as an XML integer element. The proxy never
        ''' parses it, so it stays exactly as the service sent it.
        ''' </summary>
        Private idField As String
        
        ''' <summary>
        ''' Text of the description element, declared as an XML token.
        ''' </summary>
        Private descriptionField As String
        
        ''' <summary>
        ''' Mixed array in which each entry is either a Category or an ItemType, so readers must
        ''' test each entry's type. It is Nothing when the reply has neither element.
        ''' </summary>
        Private itemsField() As Object
        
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
        <System.Xml.Serialization.XmlElementAttribute("category", GetType(Category)),  _
         System.Xml.Serialization.XmlElementAttribute("itemType", GetType(ItemType))>  _
        Public Property Items() As Object()
            Get
                ' Child categories (category elements) and item types (itemType elements) in
                ' document order.
                Return Me.itemsField
            End Get
            Set
                ' Replaces the whole array. When written, each entry's runtime type picks its
                ' element name, and an entry of any type other than Category or ItemType cannot be
                ' serialized.
                Me.itemsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/commonPart")>  _
    Public Class ItemType
        
        ''' <summary>
        ''' There is no companion "specified" flag, so this value is always written. If never set,
        ''' it holds A, the enum's first member with value 0.
        ''' </summary>
        Private typeField As ItemTypeType
        
        ''' <summary>
        ''' Item type id held as the text of an XML integer element; this class does not parse it.
        ''' </summary>
        Private idField As String
        
        Private descriptionField As String
        
        ''' <summary>
        ''' One Position per position element, kept in reply order; Nothing when the reply has none.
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/commonPart")>  _
    Public Class Position
        
        ''' <summary>
        ''' Position number held as the text of a nonNegativeInteger element and not parsed here.
        ''' </summary>
        Private idField As String
        
        ''' <summary>
        ''' Free text for the position, declared as an XML token.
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/commonPart")>  _
    Public Enum ItemTypeType
        
        '''<remarks/>
        A
        
        '''<remarks/>
        NA
        
        '''<remarks/>
        L
        
        '''<remarks/>
        S
        
        '''<remarks/>
        REC
        
        '''<remarks/>
        TSB
        
        '''<remarks/>
        REP
        
        '''<remarks/>
        T
        
        '''<remarks/>
        VSD
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")> _
    Public Delegate Sub getCategoryCompletedEventHandler(ByVal sender As Object, ByVal e As getCategoryCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")> _
    Public Delegate Sub searchItemTypesCompletedEventHandler(ByVal sender As Object, ByVal e As searchItemTypesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getCategoryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the results array from the finished call; only element 0 is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Declared Friend, so only code in this assembly, such as OngetCategoryOperationCompleted,
        ''' can create these.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class stores the error, cancel flag and userState that Error, Cancelled and
            ' UserState later report.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Category
            Get
                ' Throws a TargetInvocationException wrapping Error if the call failed, or an
                ' InvalidOperationException if it was cancelled, so the cast below only runs after
                ' success.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Category)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class searchItemTypesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of searchItemTypes; only element 0, the returned array, is used.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Created only inside this assembly, by OnsearchItemTypesOperationCompleted.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ItemType()
            Get
                ' As with getCategoryCompletedEventArgs.Result, reading Result after a failure or
                ' a cancel throws instead of returning a value.
                Me.RaiseExceptionIfNecessary
                ' Element 0 holds the ItemType array deserialized from the reply.
                Return CType(Me.results(0),ItemType())
            End Get
        End Property
    End Class
    
End Namespace
