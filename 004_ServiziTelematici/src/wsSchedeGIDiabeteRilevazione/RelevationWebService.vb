' Declares the client-side contract for a second SOAP service that receives periodic patient data:
' start-up, quarter 1, quarter 3, semestral and yearly writes, a patients-number write and
' doEndRelevation, plus queries for the current period, the version and an authorization token. As
' in the patient contract, each operation has a blocking form and a Task-returning twin that WCF
' pairs with it by name. Every blocking declaration also registers quarterRelevation as a known
' type, so the serializer can read or write a quarterRelevation object where a member is declared
' with a more general type. Fault declarations vary: getVersion declares none, and
' getAuthorizationToken leaves out IllegalArgumentException.
Namespace wsSchedeGIDiabeteRilevazione
    
    ''' <summary>
    ''' Shares its XML namespace with the patient contract but has its own ConfigurationName, so
    ''' each contract needs its own endpoint entry. Its getVersion and getAuthorizationToken take
    ''' request and response types from this VB namespace, which are distinct from the patient
    ''' contract's types of the same names and cannot be passed between the two.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://air.di.bralalio.it/", ConfigurationName:="wsSchedeGIDiabeteRilevazione.RelevationWebService")>  _
    Public Interface RelevationWebService
        
        ''' <summary>
        ''' The empty Action and ReplyAction:="*" work as in the patient contract: the server
        ''' dispatches on the body element and the client does not check the reply action.
        ''' SupportFaults:=true makes the three fault details use XmlSerializer. The
        ''' ServiceKnownType entry adds quarterRelevation to the types the serializer knows for this
        ''' operation, and removing it would make a quarterRelevation value in the request or reply
        ''' fail to serialize.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.IllegalArgumentException), Action:="", Name:="IllegalArgumentException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.quarterRelevation))>  _
        Function doWriteYearlyPatientData(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteYearlyPatientData) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteYearlyPatientDataResponse
        
        ''' <summary>
        ''' Awaitable pair of doWriteYearlyPatientData. It carries only the OperationContract and
        ''' relies on being paired with the blocking declaration.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function doWriteYearlyPatientDataAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteYearlyPatientData) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteYearlyPatientDataResponse)
        
        ''' <summary>
        ''' Declares the same three faults and known type as the data writes, so a failure on
        ''' doEndRelevation is caught with the same FaultException(Of T) handlers.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.IllegalArgumentException), Action:="", Name:="IllegalArgumentException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.quarterRelevation))>  _
        Function doEndRelevation(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doEndRelevation) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> ServiziTelematici.wsSchedeGIDiabeteRilevazione.doEndRelevationResponse
        
        ''' <summary>
        ''' Awaitable pair of doEndRelevation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function doEndRelevationAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doEndRelevation) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.doEndRelevationResponse)
        
        ''' <summary>
        ''' Semestral write with the same attribute set as the yearly write, which differs from it
        ''' only in its request and response types.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.IllegalArgumentException), Action:="", Name:="IllegalArgumentException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.quarterRelevation))>  _
        Function doWriteSemestralPatientData(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteSemestralPatientData) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteSemestralPatientDataResponse
        
        ''' <summary>
        ''' Awaitable pair of doWriteSemestralPatientData.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function doWriteSemestralPatientDataAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteSemestralPatientData) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteSemestralPatientDataResponse)
        
        ''' <summary>
        ''' Declares all three typed faults even though it only reads, so callers should handle the
        ''' same fault types here as on the writes. The quarterRelevation known type lets the reply
        ''' carry that type where a more general one is declared.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.IllegalArgumentException), Action:="", Name:="IllegalArgumentException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.quarterRelevation))>  _
        Function getCurrentPeriod(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getCurrentPeriod) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> ServiziTelematici.wsSchedeGIDiabeteRilevazione.getCurrentPeriodResponse
        
        ''' <summary>
        ''' Awaitable pair of getCurrentPeriod.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function getCurrentPeriodAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getCurrentPeriod) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.getCurrentPeriodResponse)
        
        ''' <summary>
        ''' Registers quarterRelevation like every other blocking operation here but declares no
        ''' fault contracts, so its failures surface as a non-generic FaultException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.quarterRelevation))>  _
        Function getVersion(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getVersion) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> ServiziTelematici.wsSchedeGIDiabeteRilevazione.getVersionResponse
        
        ''' <summary>
        ''' Awaitable pair of getVersion.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function getVersionAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getVersion) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.getVersionResponse)
        
        ''' <summary>
        ''' Lists DataValidationException before IllegalArgumentException, unlike most operations in
        ''' this contract. The order has no effect, and the set of faults is the same three.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.IllegalArgumentException), Action:="", Name:="IllegalArgumentException"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.quarterRelevation))>  _
        Function doWritePatientsNumber(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWritePatientsNumber) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWritePatientsNumberResponse
        
        ''' <summary>
        ''' Awaitable pair of doWritePatientsNumber.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function doWritePatientsNumberAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWritePatientsNumber) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWritePatientsNumberResponse)
        
        ''' <summary>
        ''' Quarter-1 write with the standard set of three faults and the known type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.IllegalArgumentException), Action:="", Name:="IllegalArgumentException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.quarterRelevation))>  _
        Function doWriteQuarter1PatientData(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter1PatientData) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter1PatientDataResponse
        
        ''' <summary>
        ''' Awaitable pair of doWriteQuarter1PatientData.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function doWriteQuarter1PatientDataAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter1PatientData) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter1PatientDataResponse)
        
        ''' <summary>
        ''' Start-up write, declared exactly like the quarterly writes.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.IllegalArgumentException), Action:="", Name:="IllegalArgumentException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.quarterRelevation))>  _
        Function doWriteStartUpPatientData(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteStartUpPatientData) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteStartUpPatientDataResponse
        
        ''' <summary>
        ''' Awaitable pair of doWriteStartUpPatientData.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function doWriteStartUpPatientDataAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteStartUpPatientData) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteStartUpPatientDataResponse)
        
        ''' <summary>
        ''' Leaves out IllegalArgumentException, so only AIRApplicationException and
        ''' DataValidationException details arrive as typed faults for this call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.quarterRelevation))>  _
        Function getAuthorizationToken(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getAuthorizationToken) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> ServiziTelematici.wsSchedeGIDiabeteRilevazione.getAuthorizationTokenResponse
        
        ''' <summary>
        ''' Awaitable pair of getAuthorizationToken.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function getAuthorizationTokenAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getAuthorizationToken) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.getAuthorizationTokenResponse)
        
        ''' <summary>
        ''' The attributes are listed in a different order, with XmlSerializerFormat in the middle,
        ''' but the set equals the other quarterly writes, so behaviour is the same.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.AIRApplicationException), Action:="", Name:="AIRApplicationException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.DataValidationException), Action:="", Name:="DataValidationException"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.quarterRelevation)),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiziTelematici.wsSchedeGIDiabeteRilevazione.IllegalArgumentException), Action:="", Name:="IllegalArgumentException")>  _
        Function doWriteQuarter3PatientData(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter3PatientData) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter3PatientDataResponse
        
        ''' <summary>
        ''' Awaitable pair of doWriteQuarter3PatientData, the last operation in the contract.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function doWriteQuarter3PatientDataAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter3PatientData) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter3PatientDataResponse)
        
    End Interface
    
End Namespace
