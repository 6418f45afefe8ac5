' Declares the WCF service contract of the AIR patient-data SOAP service: four doWrite operations,
' getVersion and getAuthorizationToken. Each operation takes one request object and returns one
' response object. Every operation sends an empty SOAP action and uses XmlSerializer formatting.
' Apart from their types, the operations differ only in the typed faults they declare.
Namespace PatientData
    
    ''' <summary>
    ''' ConfigurationName is the contract name that an endpoint in the configuration file must give
    ''' to use this interface. Namespace is the XML namespace the messages are written in.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://air.di.bralalio.it/", ConfigurationName:="PatientData.PatientDataWebService")>  _
    Public Interface PatientDataWebService
        
        ''' <summary>
        ''' Action "" sends the request with an empty SOAP action, and ReplyAction "*" accepts a
        ''' reply with any action. With SupportFaults, XmlSerializer reads both the bodies and the
        ''' fault details. A fault of one of the three declared types reaches the caller as
        ''' FaultException(Of that type); any other fault arrives as a plain FaultException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.PatientData.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.PatientData.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.PatientData.IllegalArgumentException), Action:="", Name:="IllegalArgumentException")>  _
        Function doWriteExemptionCode(ByVal request As AggiornamentoDordalix.PatientData.doWriteExemptionCode) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> AggiornamentoDordalix.PatientData.doWriteExemptionCodeResponse
        
        ''' <summary>
        ''' Declares the same three faults as doWriteExemptionCode, so callers catch them the same
        ''' way.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.PatientData.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.PatientData.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.PatientData.IllegalArgumentException), Action:="", Name:="IllegalArgumentException")>  _
        Function doWriteAnagraficData(ByVal request As AggiornamentoDordalix.PatientData.doWriteAnagraficData) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> AggiornamentoDordalix.PatientData.doWriteAnagraficDataResponse
        
        ''' <summary>
        ''' Same formatting and fault list as the two operations above; only the request and
        ''' response types change.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.PatientData.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.PatientData.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.PatientData.IllegalArgumentException), Action:="", Name:="IllegalArgumentException")>  _
        Function doWriteComplications(ByVal request As AggiornamentoDordalix.PatientData.doWriteComplications) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> AggiornamentoDordalix.PatientData.doWriteComplicationsResponse
        
        ''' <summary>
        ''' getVersion declares no FaultContract, so any fault it returns reaches the caller as an
        ''' untyped FaultException, never as FaultException(Of AIRApplicationException).
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getVersion(ByVal request As AggiornamentoDordalix.PatientData.getVersion) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> AggiornamentoDordalix.PatientData.getVersionResponse
        
        ''' <summary>
        ''' Declares the same three typed faults as the other doWrite operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.PatientData.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.PatientData.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.PatientData.IllegalArgumentException), Action:="", Name:="IllegalArgumentException")>  _
        Function doWriteAnamnesticData(ByVal request As AggiornamentoDordalix.PatientData.doWriteAnamnesticData) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> AggiornamentoDordalix.PatientData.doWriteAnamnesticDataResponse
        
        ''' <summary>
        ''' Only two faults are declared here, so an IllegalArgumentException fault from this call
        ''' arrives as a plain FaultException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.PatientData.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(AggiornamentoDordalix.PatientData.DataValidationException), Action:="", Name:="DataValidationException")>  _
        Function getAuthorizationToken(ByVal request As AggiornamentoDordalix.PatientData.getAuthorizationToken) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> AggiornamentoDordalix.PatientData.getAuthorizationTokenResponse
        
    End Interface
    
End Namespace
