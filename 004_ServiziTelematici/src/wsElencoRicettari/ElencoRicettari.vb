Option Strict Off
Option Explicit On

Namespace wsElencoRicettari
    
    ''' <summary>
    ''' Service contract of the prescription-pad list (elenco ricettari), implemented by ElencoRicettariClient.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://elencoricettari.ejb.auxservices.mir.sanita.finanze.it", ConfigurationName:="wsElencoRicettari.ElencoRicettari")>  _
    Public Interface ElencoRicettari
        
        ''' <summary>
        ''' The bare Action "visualizzaElencoRicettari" must match the service's SOAP action.
        ''' ServiceKnownType registers BustaTS for the message type derived from it. The reply is
        ''' read from the element visualizzaElencoRicettariReturn named by MessageParameter.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="visualizzaElencoRicettari", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiziTelematici.wsElencoRicettari.BustaTS))>  _
        Function visualizzaElencoRicettari(ByVal request As ServiziTelematici.wsElencoRicettari.visualizzaElencoRicettariRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="visualizzaElencoRicettariReturn")> ServiziTelematici.wsElencoRicettari.visualizzaElencoRicettariResponse
        
    End Interface
    
End Namespace
