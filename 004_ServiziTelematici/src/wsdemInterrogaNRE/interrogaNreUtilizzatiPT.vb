' Declares the client contract for the single interrogaNreUtilizzati SOAP operation.
Namespace wsdemInterrogaNRE
    
    ''' <summary>
    ''' Namespace fixes the request and reply element namespace, and ConfigurationName must match
    ''' the endpoint entry.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://interroganreutilizzati.wsdl.dem.sanita.finanze.it", ConfigurationName:="wsdemInterrogaNRE.interrogaNreUtilizzatiPT")>  _
    Public Interface interrogaNreUtilizzatiPT
        
        ''' <summary>
        ''' The action header carries exactly the URI written here, which is independent of the
        ''' contract Namespace. Any reply action is accepted, and faults use XmlSerializer.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://interroganreassociati.wsdl.dem.sanita.finanze.it/InterrogaNreUtilizzati", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function interrogaNreUtilizzati(ByVal request As ServiziTelematici.wsdemInterrogaNRE.interrogaNreUtilizzatiRequest) As ServiziTelematici.wsdemInterrogaNRE.interrogaNreUtilizzatiResponse
        
    End Interface
    
End Namespace
