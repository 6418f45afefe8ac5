Option Strict Off
Option Explicit On

Namespace wsElencoAssistiti
    
    ''' <summary>
    ''' Service contract of the patient list (elenco assistiti), implemented by ElencoAssistitiClient.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://elencoassistiti.ejb.auxservices.mir.sanita.finanze.it", ConfigurationName:="wsElencoAssistiti.ElencoAssistiti")>  _
    Public Interface ElencoAssistiti
        
        ''' <summary>
        ''' The bare Action "visualizzaElencoAssistiti" must match the service's SOAP action.
        ''' ServiceKnownType registers BustaTS so the serializer can handle the BustaTS-derived
        ''' message type. MessageParameter names the returned element
        ''' visualizzaElencoAssistitiReturn, so that element name is the one read from the reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="visualizzaElencoAssistiti", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiziTelematici.wsElencoAssistiti.BustaTS))>  _
        Function visualizzaElencoAssistiti(ByVal request As ServiziTelematici.wsElencoAssistiti.visualizzaElencoAssistitiRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="visualizzaElencoAssistitiReturn")> ServiziTelematici.wsElencoAssistiti.visualizzaElencoAssistitiResponse
        
    End Interface
    
End Namespace
