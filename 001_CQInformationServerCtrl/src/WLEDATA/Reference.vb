' Defines the XML data shapes exchanged over SOAP for vehicles, services, labor and operations,
' plus the completion argument types for asynchronous calls that return them. Vehicle and Service
' carry repeated choice elements as two parallel arrays: one holds the values, and the other holds
' names that tell the XmlSerializer which element to write or read for the value at the same
' index. ServiceRequest uses the same scheme for a single value. Service nests a ServiceType,
' while Labor and ServiceOperation each hold a flat list of Note objects. The two
' CompletedEventArgs classes wrap the raw results array of an asynchronous call and unpack it by
' position, after raising any stored error or cancellation.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WLEDATA
    
    ''' <summary>
    ''' Vehicle holds any mix of the listed fields as a sequence of elements. Each value is kept as
    ''' text even where the schema types it as an integer, so a year is stored as "2004" rather than
    ''' as a number.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/vehicle")>  _
    Public Class Vehicle
        
        ''' <summary>
        ''' Holds the values in element order. Entry i is paired with itemsElementNameField(i), so
        ''' both arrays must be the same length and stay in step whenever entries are added or
        ''' removed.
        ''' </summary>
        Private itemsField() As String
        
        ''' <summary>
        ''' Holds one name per entry of itemsField. When reading, the serializer fills both arrays
        ''' together.
        ''' </summary>
        Private itemsElementNameField() As ItemsChoiceType
        
        ''' <summary>
        ''' XmlChoiceIdentifier makes the serializer take each value's element name from the
        ''' matching ItemsElementName entry, because every alternative here is a String and the type
        ''' alone cannot choose. For example, Items = {"2004", "15"} with ItemsElementName = {year,
        ''' make} is written as a year element holding 2004, then a make element holding 15. Every
        ''' element name listed needs an ItemsChoiceType member of the same name, or the serializer
        ''' cannot be built.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("brakeABS", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("mfrBodyCode", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("model", GetType(String), DataType:="positiveInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("make", GetType(String), DataType:="positiveInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bedConfig", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("aspiration", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemsElementName"),  _
         System.Xml.Serialization.XmlElementAttribute("year", GetType(String), DataType:="positiveInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("wheelBase", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("vehicleConfig", GetType(String), DataType:="positiveInteger"),  _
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
         System.Xml.Serialization.XmlElementAttribute("engineMfr", GetType(String), DataType:="nonNegativeInteger"),  _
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
         System.Xml.Serialization.XmlElementAttribute("brakeSystem", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bedLength", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("engineConfig", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("engineBase", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("driveType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("cylinderHeadType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("engineDesignation", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("brakeConfig", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bodyType", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bodyStyleConfig", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bodyNumDoors", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("bedType", GetType(String), DataType:="nonNegativeInteger")>  _
        Public Property Items() As String()
            Get
                ' Returns the stored array itself, so editing its entries changes this Vehicle
                ' directly.
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps this array out of the XML. It only steers naming for Items, so changing
        ''' an entry renames the element written for the value at that index and leaves the value as
        ''' it is.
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
    ''' Holds one operation record: two token strings, a note list and a Boolean. Because the
    ''' Boolean is a value type, it is written on every serialization, as False when never set.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/edata")>  _
    Public Class ServiceOperation
        
        Private operationField As String
        
        Private componentField As String
        
        Private noteField() As Note
        
        Private indicatorField As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property operation() As String
            Get
                Return Me.operationField
            End Get
            Set
                Me.operationField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property component() As String
            Get
                Return Me.componentField
            End Get
            Set
                Me.componentField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElement on an array writes notes as repeated note elements directly inside the
        ''' operation, with no wrapping list element. A Nothing array writes no note elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("note")>  _
        Public Property note() As Note()
            Get
                Return Me.noteField
            End Get
            Set
                Me.noteField = value
            End Set
        End Property
        
        Public Property indicator() As Boolean
            Get
                Return Me.indicatorField
            End Get
            Set
                Me.indicatorField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds a typed note, shared by ServiceOperation and Labor for their note lists. Both fields
    ''' are plain strings in memory, whatever their schema types.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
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
    ''' Because time is a Decimal, it is always written, as 0 when never set, and cannot express an
    ''' absent value. Notes use the same flat repeated-element layout as ServiceOperation.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/edata")>  _
    Public Class Labor
        
        ''' <summary>
        ''' Decimal keeps the fractional digits of the time exactly, without binary rounding.
        ''' </summary>
        Private timeField As Decimal
        
        Private noteField() As Note
        
        Public Property time() As Decimal
            Get
                Return Me.timeField
            End Get
            Set
                Me.timeField = value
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
    End Class
    
    ''' <summary>
    ''' Describes a request as a type code plus exactly one of a mileage or a time value, chosen
    ''' through ItemElementName.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/edata")>  _
    Public Class ServiceRequest
        
        Private typeField As String
        
        Private itemField As String
        
        Private itemElementNameField As ItemChoiceType
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Both alternatives are strings, so the serializer reads ItemElementName to decide whether
        ''' to write a mileage or a time element. For example, Item = "30000" with ItemElementName
        ''' set to mileage produces a mileage element holding 30000. Set both together, because
        ''' changing only Item keeps the previous element name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("mileage", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("time", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")>  _
        Public Property Item() As String
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
        
        ''' <summary>
        ''' If never assigned, this holds the enum's zero value. The element name then falls to
        ''' whichever ItemChoiceType member has that value; the element is not left out.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ItemElementName() As ItemChoiceType
            Get
                Return Me.itemElementNameField
            End Get
            Set
                Me.itemElementNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs an id with a description. Service uses it to name the kind of service it carries.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/edata")>  _
    Public Class ServiceType
        
        ''' <summary>
        ''' Kept as text although the schema types it as a non-negative integer, so the setter
        ''' applies no numeric check.
        ''' </summary>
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
    
    ''' <summary>
    ''' Holds a service entry: its ServiceType plus a sequence of mileage and time values. The
    ''' values use the same parallel-array naming as Vehicle, with names taken from
    ''' ItemsChoiceType1.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/edata")>  _
    Public Class Service
        
        Private typeField As ServiceType
        
        ''' <summary>
        ''' Entry i is named by itemsElementNameField(i), so both arrays must match in length and
        ''' order. For example, {"30000", "12"} with {mileage, time} yields a mileage element
        ''' followed by a time element.
        ''' </summary>
        Private itemsField() As String
        
        Private itemsElementNameField() As ItemsChoiceType1
        
        Public Property type() As ServiceType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("mileage", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("time", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemsElementName")>  _
        Public Property Items() As String()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Not written to XML; it only picks the element name for each entry of Items.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ItemsElementName"),  _
         System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ItemsElementName() As ItemsChoiceType1()
            Get
                Return Me.itemsElementNameField
            End Get
            Set
                Me.itemsElementNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the outcome of an asynchronous call whose first result is a Service array. The
    ''' error, cancellation flag and caller state are inherited from AsyncCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getServicesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw reply values by position; index 0 holds the Service array.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can build it, passing the invoke results through
        ''' unchanged.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Service()
            Get
                ' Throws before the results are read if the call failed or was cancelled. A stored
                ' error surfaces wrapped in a TargetInvocationException and a cancellation as an
                ' InvalidOperationException, so handlers should check Error and Cancelled first.
                Me.RaiseExceptionIfNecessary
                ' If position 0 is Nothing, Result is Nothing rather than an empty array.
                Return CType(Me.results(0),Service())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result type for an asynchronous call that returns two values: a Labor array and a
    ''' ServiceOperation array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getServiceDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The positions are fixed: index 0 holds the Labor array and index 1 the ServiceOperation
        ''' array. Swapping them would make both casts fail.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Labor()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Labor())
            End Get
        End Property
        
        Public ReadOnly Property operation() As ServiceOperation()
            Get
                ' Runs the same error and cancellation check as Result, so reading either property
                ' after a failed call throws.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),ServiceOperation())
            End Get
        End Property
    End Class
    
End Namespace
