Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WLCAT
    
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
    
End Namespace
