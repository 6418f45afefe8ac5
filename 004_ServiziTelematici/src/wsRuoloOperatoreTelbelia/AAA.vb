Option Strict Off
Option Explicit On

Namespace wsRuoloOperatoreTelbelia
    
    ''' <summary>
    ''' Service contract of the operator-roles service (AAA), implemented by AAAClient; the same
    ''' operation as PridaLix.ServiceReference1.AAA, with this folder's message contracts (data contracts).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/", ConfigurationName:="wsRuoloOperatoreTelbelia.AAA")>  _
    Public Interface AAA
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function getRuoliStruttureOperatore(ByVal request As ServiziTelematici.wsRuoloOperatoreTelbelia.getRuoliStruttureOperatoreRequest) As ServiziTelematici.wsRuoloOperatoreTelbelia.getRuoliStruttureOperatoreResponse
        
    End Interface
    
End Namespace
