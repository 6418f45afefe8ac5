Option Strict Off
Option Explicit On

Namespace wsInserimentoTestSierologico
    
    ''' <summary>
    ''' Service contract of the inserimentoTestSierologicoPT port, implemented by inserimentoTestSierologicoPTClient (Reference.vb):
    ''' the blocking call and its Task form share one operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://inserimentotestsierologico.wsdl.sanita.finanze.it", ConfigurationName:="wsInserimentoTestSierologico.inserimentoTestSierologicoPT")>  _
    Public Interface inserimentoTestSierologicoPT
        
        ''' <summary>
        ''' Blocking form: it returns only after the reply is read, and a SOAP fault surfaces as an
        ''' exception. Action is the SOAP action header sent, and ReplyAction "*" accepts a reply
        ''' with any action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://inserimentotestsierologico.wsdl.sanita.finanze.it/inserimentoTestSierologico", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function inserimentoTestSierologico(ByVal request As ServiziTelematici.wsInserimentoTestSierologico.inserimentoTestSierologicoRequest) As ServiziTelematici.wsInserimentoTestSierologico.inserimentoTestSierologicoResponse
        
        ''' <summary>
        ''' WCF pairs this with the blocking method through the Async suffix. The Action, request
        ''' type and response type must therefore stay identical between the two. The returned Task
        ''' completes with the response, or faults where the blocking call would throw.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://inserimentotestsierologico.wsdl.sanita.finanze.it/inserimentoTestSierologico", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function inserimentoTestSierologicoAsync(ByVal request As ServiziTelematici.wsInserimentoTestSierologico.inserimentoTestSierologicoRequest) As System.Threading.Tasks.Task(Of ServiziTelematici.wsInserimentoTestSierologico.inserimentoTestSierologicoResponse)
        
    End Interface
    
End Namespace
