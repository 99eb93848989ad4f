' Declares the callback signatures and value lists shared by two web service client namespaces,
' one for vehicle lookups and one for part lookups. The delegates fix the signature a caller's
' handler must match to receive the outcome of each asynchronous request, and the outcome travels
' in the event-argument type named after the same operation. The enums are fixed vocabularies that
' XmlSerializer writes and reads as XML text, each bound by its XmlType attribute to an XML
' namespace, so member names must keep the exact spelling the service uses. None of these types
' holds state or needs any order of calls.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WLVEH
    
    ''' <summary>
    ''' A handler gets the sender and the event-argument type named after the same operation, and
    ''' reads the outcome from that argument; each of the seven vehicle delegates below follows this
    ''' same pairing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub findVehicleCompletedEventHandler(ByVal sender As Object, ByVal e As findVehicleCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub findVehicleSpecificationsCompletedEventHandler(ByVal sender As Object, ByVal e As findVehicleSpecificationsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub findVehiclesByVINCompletedEventHandler(ByVal sender As Object, ByVal e As findVehiclesByVINCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub getVehicleDescriptionCompletedEventHandler(ByVal sender As Object, ByVal e As getVehicleDescriptionCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub getVehicleDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getVehicleDetailsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub getVehicleSummaryCompletedEventHandler(ByVal sender As Object, ByVal e As getVehicleSummaryCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub isValidCompletedEventHandler(ByVal sender As Object, ByVal e As isValidCompletedEventArgs)
    
    ''' <summary>
    ''' XmlSerializer writes each member as its own name, so renaming a member changes what is sent
    ''' and stops incoming text from matching. The underlying integers come from declaration order
    ''' starting at zero, which makes year 0 and LicensePlateRegistrationState 40.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ws.lordarel.com/2006/types/vehicle")>  _
    Public Enum ACESAttribute
        
        year
        
        make
        
        model
        
        submodel
        
        region
        
        bedLength
        
        bedType
        
        bodyNumDoors
        
        bodyType
        
        driveType
        
        mfrBodyCode
        
        wheelBase
        
        frontBrakeType
        
        rearBrakeType
        
        brakeSystem
        
        brakeABS
        
        frontSpringType
        
        rearSpringType
        
        steeringType
        
        steeringSystem
        
        engineDesignation
        
        engineVIN
        
        valves
        
        engineBase
        
        fuelDeliveryType
        
        fuelDeliverySubType
        
        fuelSystemControlType
        
        fuelSystemDesign
        
        aspiration
        
        cylinderHeadType
        
        fuelType
        
        ignitionSystemType
        
        engineMfr
        
        engineVersion
        
        transmissionType
        
        transmissionNumSpeeds
        
        transmissionControlType
        
        transmissionMfrCode
        
        transmissionMfr
        
        transmissionElecControlled
        
        ''' <summary>
        ''' This is the one member here that starts with a capital letter, and the serializer
        ''' matches names case-sensitively, so this spelling has to stay as it is.
        ''' </summary>
        LicensePlateRegistrationState
    End Enum
    
    ''' <summary>
    ''' Member names are also the XML text. Declaration order numbers them from displacement at 0 to
    ''' engineStroke at 4, and those numbers matter only where the enum is handled as an integer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ws.lordarel.com/2006/types/vehicle")>  _
    Public Enum EngineBase
        
        displacement
        
        cylinders
        
        blockType
        
        engineBore
        
        engineStroke
    End Enum
    
    ''' <summary>
    ''' IncludeInSchema false keeps this enum out of any schema the serializer exports. Its members
    ''' mix the single attribute names of ACESAttribute with grouping names such as engineConfig,
    ''' vehicle and vehicleConfig, in alphabetical order. Their integers therefore do not line up
    ''' with ACESAttribute: make is 2 there but 26 here, and year is 0 there but 48 here. Any
    ''' conversion between the two must go by name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ws.lordarel.com/2006/types/vehicle", IncludeInSchema:=false)>  _
    Public Enum ItemsChoiceType
        
        aspiration
        
        bedConfig
        
        bedLength
        
        bedType
        
        bodyNumDoors
        
        bodyStyleConfig
        
        bodyType
        
        brakeABS
        
        brakeConfig
        
        brakeSystem
        
        cylinderHeadType
        
        driveType
        
        engineBase
        
        engineConfig
        
        engineDesignation
        
        engineMfr
        
        engineVIN
        
        engineVersion
        
        frontBrakeType
        
        frontSpringType
        
        fuelDeliverySubType
        
        fuelDeliveryType
        
        fuelSystemControlType
        
        fuelSystemDesign
        
        fuelType
        
        ignitionSystemType
        
        make
        
        mfrBodyCode
        
        model
        
        rearBrakeType
        
        rearSpringType
        
        region
        
        springTypeConfig
        
        steeringConfig
        
        steeringSystem
        
        steeringType
        
        submodel
        
        transmission
        
        transmissionControlType
        
        transmissionElecControlled
        
        transmissionMfr
        
        transmissionMfrCode
        
        transmissionNumSpeeds
        
        transmissionType
        
        valves
        
        vehicle
        
        vehicleConfig
        
        wheelBase
        
        year
    End Enum
    
    ''' <summary>
    ''' The same XML type in the common namespace is declared again in WLPART, and the two are
    ''' distinct CLR types. Passing a value across needs a conversion, and because the members are
    ''' in the same order, a numeric cast lands on the same unit only while both lists stay aligned.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ws.lordarel.com/2006/types/common")>  _
    Public Enum UOM
        
        ''' <summary>
        ''' The brackets let the keyword In serve as a member name, and the serialized text is still
        ''' in.
        ''' </summary>
        [in]
        
        cm
        
        L
        
        cc
        
        cid
        
        mm
        
        lb
        
        oz
        
        kg
        
        g
        
        qt
        
        gal
        
        pt
        
        psi
    End Enum
End Namespace

Namespace WLPART
    
    ''' <summary>
    ''' The three part-search handlers take the same shape as the vehicle ones: a sender plus the
    ''' argument type named after the operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub searchPartNumbersCompletedEventHandler(ByVal sender As Object, ByVal e As searchPartNumbersCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub findItemsByItemTypeCompletedEventHandler(ByVal sender As Object, ByVal e As findItemsByItemTypeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub findItemsByCategoryCompletedEventHandler(ByVal sender As Object, ByVal e As findItemsByCategoryCompletedEventArgs)
    
    ''' <summary>
    ''' regular is 0 and stock is 1, so a field of this type that was never assigned reads as
    ''' regular.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ws.lordarel.com/2006/types/commonPart")>  _
    Public Enum OrderType
        
        regular
        
        stock
    End Enum
    
    ''' <summary>
    ''' std is 0, so an unassigned TireType holds std; opt1 and opt2 follow as 1 and 2.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ws.lordarel.com/2006/types/part")>  _
    Public Enum TireType
        
        std
        
        opt1
        
        opt2
    End Enum
    
    ''' <summary>
    ''' This mirrors WLVEH.UOM with identical members in identical order. Keeping that order is what
    ''' lets a numeric cast between the two pick the same unit; for example, cc is 3 in both.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ws.lordarel.com/2006/types/common")>  _
    Public Enum UOM
        
        [in]
        
        cm
        
        L
        
        cc
        
        cid
        
        mm
        
        lb
        
        oz
        
        kg
        
        g
        
        qt
        
        gal
        
        pt
        
        psi
    End Enum
End Namespace
