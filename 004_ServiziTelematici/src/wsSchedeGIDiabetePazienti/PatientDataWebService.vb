' Declares the client-side contract for a SOAP service that takes per-patient records: the
' exemption code, anagrafic data, enrollment and disenrollment dates, complications and anamnestic
' data, plus version and authorization-token queries. Each operation is declared twice, as a
' blocking function and as a Task-returning twin that WCF pairs with it by name into one
' operation, so a caller can block or await over the same messages. Every call sends one request
' object and gets back one response object, both typed after the operation and serialized with
' XmlSerializer. The six write operations declare three typed faults, which reach callers as
' FaultException(Of T).
Namespace wsSchedeGIDiabetePazienti
    
    ''' <summary>
    ''' The contract Namespace sets the XML namespace of every request and reply element, so it has
    ''' to equal the one the server expects. ConfigurationName is the value an endpoint's contract
    ''' attribute in the application configuration must carry, so renaming it breaks endpoint lookup
    ''' even though no code refers to it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://air.di.bralalio.it/", ConfigurationName:="wsSchedeGIDiabetePazienti.PatientDataWebService")>  _
    Public Interface PatientDataWebService
        
        ''' <summary>
        ''' Action:="" sends an empty SOAP action, which leaves the server to dispatch on the body's
        ''' root element, and ReplyAction:="*" makes the client accept a reply whatever its action.
        ''' SupportFaults:=true sends fault details through XmlSerializer as well, so the three
        ''' declared fault types can be read back as typed faults instead of an untyped
        ''' FaultException. The MessageParameter attribute names the reply's return part "return".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabetePazienti.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabetePazienti.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabetePazienti.IllegalArgumentException), Action:="", Name:="IllegalArgumentException")>  _
        Function doWriteExemptionCode(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteExemptionCode) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteExemptionCodeResponse
        
        ''' <summary>
        ''' Task-returning twin of doWriteExemptionCode, paired with it as one operation with the
        ''' same empty action, so its request and response types must stay identical to the blocking
        ''' version's for the pairing to hold.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function doWriteExemptionCodeAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteExemptionCode) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteExemptionCodeResponse)
        
        ''' <summary>
        ''' Same attribute set as doWriteExemptionCode. When the server faults with a
        ''' DataValidationException detail, the caller catches FaultException(Of
        ''' DataValidationException) and reads the fault object from its Detail property.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabetePazienti.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabetePazienti.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabetePazienti.IllegalArgumentException), Action:="", Name:="IllegalArgumentException")>  _
        Function doWriteAnagraficData(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnagraficData) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnagraficDataResponse
        
        ''' <summary>
        ''' Awaitable form of doWriteAnagraficData, whose task completes with the deserialized
        ''' response.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function doWriteAnagraficDataAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnagraficData) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnagraficDataResponse)
        
        ''' <summary>
        ''' Enrollment-date write. Only the three declared fault details arrive as typed faults, and
        ''' any other server fault arrives as a plain FaultException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabetePazienti.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabetePazienti.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabetePazienti.IllegalArgumentException), Action:="", Name:="IllegalArgumentException")>  _
        Function doWritePatientEnrollmentDate(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientEnrollmentDate) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientEnrollmentDateResponse
        
        ''' <summary>
        ''' Awaitable pair of doWritePatientEnrollmentDate, sharing its empty action and its
        ''' acceptance of any reply action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function doWritePatientEnrollmentDateAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientEnrollmentDate) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientEnrollmentDateResponse)
        
        ''' <summary>
        ''' Complications write. The order of the attributes on these declarations carries no
        ''' meaning, so a fault contract can be added or removed here without touching the other
        ''' operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabetePazienti.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabetePazienti.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabetePazienti.IllegalArgumentException), Action:="", Name:="IllegalArgumentException")>  _
        Function doWriteComplications(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteComplications) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteComplicationsResponse
        
        ''' <summary>
        ''' Awaitable pair of doWriteComplications over the same request and response types.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function doWriteComplicationsAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteComplications) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteComplicationsResponse)
        
        ''' <summary>
        ''' Declares no FaultContract, so any fault it returns reaches the caller as a non-generic
        ''' FaultException. It still uses XmlSerializer, which keeps its messages in the same format
        ''' as the other operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getVersion(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.getVersion) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> ServiziTelematici.wsSchedeGIDiabetePazienti.getVersionResponse
        
        ''' <summary>
        ''' Awaitable pair of getVersion.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function getVersionAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.getVersion) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.getVersionResponse)
        
        ''' <summary>
        ''' Anamnestic-data write with the same serializer, action and fault rules as the other
        ''' write operations, so one error-handling path can serve all of them.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabetePazienti.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabetePazienti.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabetePazienti.IllegalArgumentException), Action:="", Name:="IllegalArgumentException")>  _
        Function doWriteAnamnesticData(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnamnesticData) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnamnesticDataResponse
        
        ''' <summary>
        ''' Awaitable pair of doWriteAnamnesticData.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function doWriteAnamnesticDataAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnamnesticData) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnamnesticDataResponse)
        
        ''' <summary>
        ''' Disenrollment-date write, mirroring doWritePatientEnrollmentDate in shape and in its
        ''' declared faults.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabetePazienti.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabetePazienti.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabetePazienti.IllegalArgumentException), Action:="", Name:="IllegalArgumentException")>  _
        Function doWritePatientDisenrollmentDate(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientDisenrollmentDate) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientDisenrollmentDateResponse
        
        ''' <summary>
        ''' Awaitable pair of doWritePatientDisenrollmentDate.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function doWritePatientDisenrollmentDateAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientDisenrollmentDate) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientDisenrollmentDateResponse)
        
        ''' <summary>
        ''' Declares AIRApplicationException and DataValidationException but not
        ''' IllegalArgumentException, so a fault with that third detail is not mapped to a typed
        ''' fault for this call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabetePazienti.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabetePazienti.DataValidationException), Action:="", Name:="DataValidationException")>  _
        Function getAuthorizationToken(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.getAuthorizationToken) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> ServiziTelematici.wsSchedeGIDiabetePazienti.getAuthorizationTokenResponse
        
        ''' <summary>
        ''' Awaitable pair of getAuthorizationToken, returning a task of the same response type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function getAuthorizationTokenAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.getAuthorizationToken) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.getAuthorizationTokenResponse)
        
    End Interface
    
End Namespace
