Namespace wsStatoInviiCompleto
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://elencoanaliticoesitoricette.ejb.auxservices.mir.sanita.finanze.it", ConfigurationName:="wsStatoInviiCompleto.ElencoAnaliticoEsitoRicette_SEI")>  _
    Public Interface ElencoAnaliticoEsitoRicette_SEI
        
        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="visualizzaElencoStatoRicette", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiziTelematici.wsStatoInviiCompleto.BustaTS))>  _
        Function visualizzaElencoStatoRicette(ByVal request As ServiziTelematici.wsStatoInviiCompleto.visualizzaElencoStatoRicetteRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="visualizzaElencoStatoRicetteReturn")> ServiziTelematici.wsStatoInviiCompleto.visualizzaElencoStatoRicetteResponse
        
    End Interface
    
End Namespace
