Option Strict Off
Option Explicit On

Namespace wsElencoPersonaleIstruzione
    
    ''' <summary>
    ''' Service contract of the elencoPersonaleIstruzionePT port, implemented by elencoPersonaleIstruzionePTClient (Reference.vb):
    ''' the blocking call and its Task form share one operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://elencopersonaleistruzione.wsdl.sanita.finanze.it", ConfigurationName:="wsElencoPersonaleIstruzione.elencoPersonaleIstruzionePT")>  _
    Public Interface elencoPersonaleIstruzionePT
        
        ''' <summary>
        ''' The blocking form waits until the reply or a fault arrives.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://elencopersonaleistruzione.wsdl.sanita.finanze.it/elencoPersonaleIstruzione", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function elencoPersonaleIstruzione(ByVal request As ServiziTelematici.wsElencoPersonaleIstruzione.elencoPersonaleIstruzioneRequest) As ServiziTelematici.wsElencoPersonaleIstruzione.elencoPersonaleIstruzioneResponse
        
        ''' <summary>
        ''' This uses the same Action as the blocking method, so WCF treats both as one operation
        ''' and strips the Async suffix to match them. The returned Task completes with the reply,
        ''' or faults with the exception the blocking call would have thrown.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://elencopersonaleistruzione.wsdl.sanita.finanze.it/elencoPersonaleIstruzione", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function elencoPersonaleIstruzioneAsync(ByVal request As ServiziTelematici.wsElencoPersonaleIstruzione.elencoPersonaleIstruzioneRequest) As System.Threading.Tasks.Task(Of ServiziTelematici.wsElencoPersonaleIstruzione.elencoPersonaleIstruzioneResponse)
        
    End Interface
    
End Namespace
