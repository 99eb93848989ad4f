Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WLEDATA
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/edata", IncludeInSchema:=false)>  _
    Public Enum ItemChoiceType
        
        '''<remarks/>
        mileage
        
        '''<remarks/>
        time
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/edata", IncludeInSchema:=false)>  _
    Public Enum ItemsChoiceType1
        
        '''<remarks/>
        mileage
        
        '''<remarks/>
        time
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")> _
    Public Delegate Sub getServicesCompletedEventHandler(ByVal sender As Object, ByVal e As getServicesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")> _
    Public Delegate Sub getServiceDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getServiceDetailsCompletedEventArgs)
    
End Namespace
