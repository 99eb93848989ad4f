Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WLLCFS
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")> _
    Public Delegate Sub getLegacyCFCompletedEventHandler(ByVal sender As Object, ByVal e As getLegacyCFCompletedEventArgs)
    
End Namespace
