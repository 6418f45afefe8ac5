Option Strict Off
Option Explicit On

Namespace wsInvioTelematico
    
    ''' <summary>
    ''' Service contract of the prescription batch upload (invio telematico), implemented by
    ''' invioTelematicoSanitaClient. The zip travels as a SOAP attachment (message property
    ''' "swa_encoder_soap_attachment"), not in the body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="urn:attachment.ws.it", ConfigurationName:="wsInvioTelematico.invioTelematicoSanita")>  _
    Public Interface invioTelematicoSanita
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:attachment.ws.it/inviaFileSanita", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function inviaFileSanita(ByVal request As ServiziTelematici.wsInvioTelematico.inviaFileSanitaRequest) As ServiziTelematici.wsInvioTelematico.inviaFileSanitaResponse
        
    End Interface
    
End Namespace
