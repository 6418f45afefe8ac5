Option Strict Off
Option Explicit On

Namespace wsCancellazioneTestSierologico
    
    ''' <summary>
    ''' Service contract of the cancellazioneTestSierologicoPT port, implemented by cancellazioneTestSierologicoPTClient (Reference.vb):
    ''' the blocking call and its Task form share one operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://cancellazionetestsierologico.wsdl.sanita.finanze.it", ConfigurationName:="wsCancellazioneTestSierologico.cancellazioneTestSierologicoPT")>  _
    Public Interface cancellazioneTestSierologicoPT
        
        ''' <summary>
        ''' Action is the value the request is sent with; ReplyAction "*" accepts a reply with any
        ''' action, and SupportFaults True reads and writes SOAP fault details with the
        ''' XmlSerializer.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://cancellazionetestsierologico.wsdl.sanita.finanze.it/cancellazioneTestSierologico", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function cancellazioneTestSierologico(ByVal request As ServiziTelematici.wsCancellazioneTestSierologico.cancellazioneTestSierologicoRequest) As ServiziTelematici.wsCancellazioneTestSierologico.cancellazioneTestSierologicoResponse
        
        ''' <summary>
        ''' Same Action and message types as the blocking form; the Task completes with the response
        ''' once the reply arrives, and a fault surfaces when the Task is awaited.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://cancellazionetestsierologico.wsdl.sanita.finanze.it/cancellazioneTestSierologico", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function cancellazioneTestSierologicoAsync(ByVal request As ServiziTelematici.wsCancellazioneTestSierologico.cancellazioneTestSierologicoRequest) As System.Threading.Tasks.Task(Of ServiziTelematici.wsCancellazioneTestSierologico.cancellazioneTestSierologicoResponse)
        
    End Interface
    
End Namespace
