Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WLOS
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/order")>  _
    Public Enum ConfirmationType
        
        '''<remarks/>
        invoice
        
        '''<remarks/>
        confirmation
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/common")>  _
    Public Enum Container
        
        '''<remarks/>
        jug
        
        '''<remarks/>
        bottle
        
        '''<remarks/>
        tube
        
        '''<remarks/>
        drum
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/vehicle", IncludeInSchema:=false)>  _
    Public Enum ItemsChoiceType
        
        '''<remarks/>
        aspiration
        
        '''<remarks/>
        bedConfig
        
        '''<remarks/>
        bedLength
        
        '''<remarks/>
        bedType
        
        '''<remarks/>
        bodyNumDoors
        
        '''<remarks/>
        bodyStyleConfig
        
        '''<remarks/>
        bodyType
        
        '''<remarks/>
        brakeABS
        
        '''<remarks/>
        brakeConfig
        
        '''<remarks/>
        brakeSystem
        
        '''<remarks/>
        cylinderHeadType
        
        '''<remarks/>
        driveType
        
        '''<remarks/>
        engineBase
        
        '''<remarks/>
        engineConfig
        
        '''<remarks/>
        engineDesignation
        
        '''<remarks/>
        engineMfr
        
        '''<remarks/>
        engineVIN
        
        '''<remarks/>
        engineVersion
        
        '''<remarks/>
        frontBrakeType
        
        '''<remarks/>
        frontSpringType
        
        '''<remarks/>
        fuelDeliverySubType
        
        '''<remarks/>
        fuelDeliveryType
        
        '''<remarks/>
        fuelSystemControlType
        
        '''<remarks/>
        fuelSystemDesign
        
        '''<remarks/>
        fuelType
        
        '''<remarks/>
        ignitionSystemType
        
        '''<remarks/>
        make
        
        '''<remarks/>
        mfrBodyCode
        
        '''<remarks/>
        model
        
        '''<remarks/>
        rearBrakeType
        
        '''<remarks/>
        rearSpringType
        
        '''<remarks/>
        region
        
        '''<remarks/>
        springTypeConfig
        
        '''<remarks/>
        steeringConfig
        
        '''<remarks/>
        steeringSystem
        
        '''<remarks/>
        steeringType
        
        '''<remarks/>
        submodel
        
        '''<remarks/>
        transmission
        
        '''<remarks/>
        transmissionControlType
        
        '''<remarks/>
        transmissionElecControlled
        
        '''<remarks/>
        transmissionMfr
        
        '''<remarks/>
        transmissionMfrCode
        
        '''<remarks/>
        transmissionNumSpeeds
        
        '''<remarks/>
        transmissionType
        
        '''<remarks/>
        valves
        
        '''<remarks/>
        vehicle
        
        '''<remarks/>
        vehicleConfig
        
        '''<remarks/>
        wheelBase
        
        '''<remarks/>
        year
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/part")>  _
    Public Enum LocationType
        
        '''<remarks/>
        dc
        
        '''<remarks/>
        ss
        
        '''<remarks/>
        sn
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/commonPart")>  _
    Public Enum OrderType
        
        '''<remarks/>
        regular
        
        '''<remarks/>
        stock
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/common")>  _
    Public Enum UOM
        
        '''<remarks/>
        [in]
        
        '''<remarks/>
        cm
        
        '''<remarks/>
        L
        
        '''<remarks/>
        cc
        
        '''<remarks/>
        cid
        
        '''<remarks/>
        mm
        
        '''<remarks/>
        lb
        
        '''<remarks/>
        oz
        
        '''<remarks/>
        kg
        
        '''<remarks/>
        g
        
        '''<remarks/>
        qt
        
        '''<remarks/>
        gal
        
        '''<remarks/>
        pt
        
        '''<remarks/>
        psi
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")> _
    Public Delegate Sub orderCompletedEventHandler(ByVal sender As Object, ByVal e As orderCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")> _
    Public Delegate Sub getPriceAvailabilityCompletedEventHandler(ByVal sender As Object, ByVal e As getPriceAvailabilityCompletedEventArgs)
    
End Namespace
