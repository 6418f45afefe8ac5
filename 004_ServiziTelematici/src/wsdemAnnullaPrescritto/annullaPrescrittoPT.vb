' Declares the client contract for the single annullaPrescritto SOAP operation.
Namespace wsdemAnnullaPrescritto
    
    ''' <summary>
    ''' ConfigurationName ties this contract to its endpoint entry in configuration, and Namespace
    ''' fixes the XML namespace of its messages.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://annullaprescritto.wsdl.dem.sanita.finanze.it", ConfigurationName:="wsdemAnnullaPrescritto.annullaPrescrittoPT")>  _
    Public Interface annullaPrescrittoPT
        
        ''' <summary>
        ''' Sends the explicit action URI given here, accepts any reply action, and reads fault
        ''' details with XmlSerializer.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://annullaprescritto.wsdl.dem.sanita.finanze.it/AnnullaPrescritto", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function annullaPrescritto(ByVal request As ServiziTelematici.wsdemAnnullaPrescritto.annullaPrescrittoRequest) As ServiziTelematici.wsdemAnnullaPrescritto.annullaPrescrittoResponse
        
    End Interface
    
End Namespace
