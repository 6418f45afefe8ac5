' Declares the client contract for the single visualizzaPrescritto SOAP operation.
Namespace wsVisualizzaPrescritto
    
    ''' <summary>
    ''' The Namespace must match the server's message elements, and ConfigurationName must match the
    ''' endpoint entry in configuration.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://visualizzaprescritto.wsdl.dem.sanita.finanze.it", ConfigurationName:="wsVisualizzaPrescritto.visualizzaPrescrittoPT")>  _
    Public Interface visualizzaPrescrittoPT
        
        ''' <summary>
        ''' The client sends the full action URI given here and accepts any reply action. With
        ''' SupportFaults:=true, fault details are serialized with XmlSerializer.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://visualizzaprescritto.wsdl.dem.sanita.finanze.it/VisualizzaPrescritto", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function visualizzaPrescritto(ByVal request As ServiziTelematici.wsVisualizzaPrescritto.visualizzaPrescrittoRequest) As ServiziTelematici.wsVisualizzaPrescritto.visualizzaPrescrittoResponse
        
    End Interface
    
End Namespace
