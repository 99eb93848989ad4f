Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WLFS
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/commonPart")>  _
    Public Enum Feature
        
        '''<remarks/>
        stock
        
        '''<remarks/>
        labor
        
        '''<remarks/>
        service
        
        '''<remarks/>
        maintenance
        
        '''<remarks/>
        specification
        
        '''<remarks/>
        tire
        
        '''<remarks/>
        article
        
        '''<remarks/>
        po
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")> _
    Public Delegate Sub getFeaturesCompletedEventHandler(ByVal sender As Object, ByVal e As getFeaturesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")> _
    Public Delegate Sub getServingStoresCompletedEventHandler(ByVal sender As Object, ByVal e As getServingStoresCompletedEventArgs)
    
End Namespace
