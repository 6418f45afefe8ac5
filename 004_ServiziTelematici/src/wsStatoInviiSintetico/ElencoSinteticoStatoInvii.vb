' Declares the client contract for a single SOAP operation, visualizzaElencoStatoInvii, that is
' exchanged through XmlSerializer.
Namespace wsStatoInviiSintetico
    
    ''' <summary>
    ''' ConfigurationName must match the endpoint's contract entry in configuration.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://elencosinteticostatoinvii.ejb.auxservices.mir.sanita.finanze.it", ConfigurationName:="wsStatoInviiSintetico.ElencoSinteticoStatoInvii")>  _
    Public Interface ElencoSinteticoStatoInvii
        
        ''' <summary>
        ''' The action sent is the bare operation name, the reply's return part is named
        ''' visualizzaElencoStatoInviiReturn, and registering BustaTS lets that type be serialized
        ''' where a more general type is declared.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="visualizzaElencoStatoInvii", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiziTelematici.wsStatoInviiSintetico.BustaTS))>  _
        Function visualizzaElencoStatoInvii(ByVal request As ServiziTelematici.wsStatoInviiSintetico.visualizzaElencoStatoInviiRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="visualizzaElencoStatoInviiReturn")> ServiziTelematici.wsStatoInviiSintetico.visualizzaElencoStatoInviiResponse
        
    End Interface
    
End Namespace
