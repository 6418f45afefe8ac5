Option Strict Off
Option Explicit On

Namespace wsElencoTestSierologici
    
    ''' <summary>
    ''' Service contract of the elencoTestSierologiciPT port, implemented by elencoTestSierologiciPTClient (Reference.vb):
    ''' the blocking call and its Task form share one operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://elencotestsierologici.wsdl.sanita.finanze.it", ConfigurationName:="wsElencoTestSierologici.elencoTestSierologiciPT")>  _
    Public Interface elencoTestSierologiciPT
        
        ''' <summary>
        ''' The blocking call returns only after the reply or a fault arrives. Its types are named
        ''' through the wsElencoTestSierologici namespace without the ServiziTelematici prefix.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://elencotestsierologici.wsdl.sanita.finanze.it/elencoTestSierologici", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function elencoTestSierologici(ByVal request As wsElencoTestSierologici.elencoTestSierologiciRequest) As wsElencoTestSierologici.elencoTestSierologiciResponse
        
        ''' <summary>
        ''' Same Action as the blocking call, so both are one operation, matched after WCF strips
        ''' the Async suffix. The Task carries the reply, or the fault as an exception when it is
        ''' awaited.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://elencotestsierologici.wsdl.sanita.finanze.it/elencoTestSierologici", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function elencoTestSierologiciAsync(ByVal request As wsElencoTestSierologici.elencoTestSierologiciRequest) As System.Threading.Tasks.Task(Of wsElencoTestSierologici.elencoTestSierologiciResponse)
        
    End Interface
    
End Namespace
