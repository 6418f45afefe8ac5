' Declares the client contract for the single invioPrescritto SOAP operation.
Namespace wsdemInvioPrescritto
    
    ''' <summary>
    ''' ConfigurationName must match the endpoint's contract entry in configuration.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://invioprescritto.wsdl.dem.sanita.finanze.it", ConfigurationName:="wsdemInvioPrescritto.invioPrescrittoPT")>  _
    Public Interface invioPrescrittoPT
        
        ''' <summary>
        ''' Sends the explicit action URI given here, accepts any reply action, and serializes both
        ''' the messages and the fault details with XmlSerializer.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://invioprescritto.wsdl.dem.sanita.finanze.it/InvioPrescritto", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function invioPrescritto(ByVal request As ServiziTelematici.wsdemInvioPrescritto.invioPrescrittoRequest) As ServiziTelematici.wsdemInvioPrescritto.invioPrescrittoResponse
        
    End Interface
    
End Namespace
