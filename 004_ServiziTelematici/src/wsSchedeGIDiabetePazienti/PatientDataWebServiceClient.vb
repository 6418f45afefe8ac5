Option Strict On
Option Explicit On


Namespace wsSchedeGIDiabetePazienti
    
    ''' <summary>
    ''' Typed WCF client for the patient-data contract. Each operation comes in four forms. A
    ''' message-contract sync and async pair implements the interface. A flattened sync and async
    ''' pair builds the request message from loose arguments. If the channel enters the Faulted
    ''' state, this instance cannot be reused and must be aborted and replaced.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class PatientDataWebServiceClient
        Inherits System.ServiceModel.ClientBase(Of ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService)
        Implements ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService
        
        ''' <summary>
        ''' Uses the single endpoint configured for this contract. ClientBase throws if the
        ''' configuration holds no endpoint for it, or holds several and no name is given.
        ''' </summary>
        Public Sub New()
            ' Construction only reads configuration. No connection is made until the first
            ' operation runs or Open is called explicitly.
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The name must match the name attribute of an endpoint element in the client
        ''' configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            ' An unknown name makes ClientBase throw here, at construction, rather than later at
            ' the first call.
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The address string replaces the address of the named endpoint, while the binding and
        ''' behaviors still come from configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            ' The string is turned into an EndpointAddress, so a malformed URI fails here at
            ' construction instead of when an operation is called.
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Works like the string overload, but an EndpointAddress can also carry an endpoint
        ''' identity and address headers that a plain string cannot express.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration entry, so both the binding and the address must be built in code.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' Credentials and other behaviors then come only from code. They must be set through
            ' ClientCredentials or Endpoint before the first call opens the client, because they
            ' cannot be changed once it is open.
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Hidden from IntelliSense. It takes and returns the wrapper messages, so the caller must
        ''' fill every field itself, securityToken included.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteExemptionCode(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteExemptionCode) As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteExemptionCodeResponse Implements ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService.doWriteExemptionCode
            ' ClientBase creates the channel on first access, and the first call opens the client
            ' implicitly if Open was not called first.
            Return MyBase.Channel.doWriteExemptionCode(request)
        End Function
        
        ''' <summary>
        ''' securityToken has the type that getAuthorizationToken returns, so that call must come
        ''' before any write. A False reply comes back as a value, not as an exception, so callers
        ''' have to test it.
        ''' </summary>
        Public Function doWriteExemptionCode(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabetePazienti.authorizationToken, ByVal MMGCodFisc As String, ByVal patientExemption As ServiziTelematici.wsSchedeGIDiabetePazienti.patientExemption) As Boolean
            ' A new wrapper is built on every call, so no field from an earlier request carries
            ' over into this one.
            Dim inValue As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteExemptionCode = New ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteExemptionCode()
            ' Each argument is copied in as given. Nothing here rejects a Nothing token, an empty
            ' MMGCodFisc or a Nothing patientExemption.
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.patientExemption = patientExemption
            ' The call goes through the interface, which binds to the message-contract overload
            ' above. The flattened and wrapped forms therefore share one path to the channel.
            Dim retVal As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteExemptionCodeResponse = CType(Me,ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService).doWriteExemptionCode(inValue)
            ' Unwraps the single return element of the response message.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Passes the caller's wrapper to the channel's async operation without filling or checking
        ''' any field.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteExemptionCodeAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteExemptionCode) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteExemptionCodeResponse) Implements ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService.doWriteExemptionCodeAsync
            ' The Task comes straight from the channel with no continuation added, so awaiting it
            ' and handling its faults are left to the caller.
            Return MyBase.Channel.doWriteExemptionCodeAsync(request)
        End Function
        
        ''' <summary>
        ''' Unlike the sync form, this returns a Task of the whole response wrapper. Callers read
        ''' its return member after awaiting.
        ''' </summary>
        Public Function doWriteExemptionCodeAsync(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabetePazienti.authorizationToken, ByVal MMGCodFisc As String, ByVal patientExemption As ServiziTelematici.wsSchedeGIDiabetePazienti.patientExemption) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteExemptionCodeResponse)
            ' Builds exactly the same request as the synchronous flattened form. Only the dispatch
            ' differs.
            Dim inValue As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteExemptionCode = New ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteExemptionCode()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.patientExemption = patientExemption
            ' Dispatching through the interface reaches the async message-contract overload above,
            ' so both async forms share one path to the channel.
            Return CType(Me,ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService).doWriteExemptionCodeAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwards the caller's wrapper unchanged. The token, MMGCodFisc and patientAnagraficData
        ''' must already be set in it.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteAnagraficData(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnagraficData) As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnagraficDataResponse Implements ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService.doWriteAnagraficData
            Return MyBase.Channel.doWriteAnagraficData(request)
        End Function
        
        ''' <summary>
        ''' Returns the service's result object rather than a Boolean, so success is judged from
        ''' patientAnagraficDataResult and not from a flag.
        ''' </summary>
        Public Function doWriteAnagraficData(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabetePazienti.authorizationToken, ByVal MMGCodFisc As String, ByVal patientAnagraficData As ServiziTelematici.wsSchedeGIDiabetePazienti.patientAnagraficData) As ServiziTelematici.wsSchedeGIDiabetePazienti.patientAnagraficDataResult
            ' The whole patientAnagraficData object goes into the request, and its content is not
            ' inspected or validated on this side.
            Dim inValue As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnagraficData = New ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnagraficData()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.patientAnagraficData = patientAnagraficData
            ' The interface call binds to the message-contract overload above, which forwards to
            ' the channel.
            Dim retVal As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnagraficDataResponse = CType(Me,ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService).doWriteAnagraficData(inValue)
            ' The result object is handed back without inspection, so reading its outcome is left
            ' entirely to the caller.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Returns the channel's Task as is. The caller takes patientAnagraficDataResult from the
        ''' response's return member.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteAnagraficDataAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnagraficData) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnagraficDataResponse) Implements ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService.doWriteAnagraficDataAsync
            Return MyBase.Channel.doWriteAnagraficDataAsync(request)
        End Function
        
        ''' <summary>
        ''' Unlike the synchronous form, which returns patientAnagraficDataResult directly, this
        ''' yields the full response wrapper, so callers read its return member after awaiting.
        ''' </summary>
        Public Function doWriteAnagraficDataAsync(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabetePazienti.authorizationToken, ByVal MMGCodFisc As String, ByVal patientAnagraficData As ServiziTelematici.wsSchedeGIDiabetePazienti.patientAnagraficData) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnagraficDataResponse)
            Dim inValue As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnagraficData = New ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnagraficData()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.patientAnagraficData = patientAnagraficData
            ' Routed through the interface to the async message-contract overload, which forwards
            ' to the channel.
            Return CType(Me,ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService).doWriteAnagraficDataAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwards unchanged. The caller's request must already hold citizenId and enrollDate as
        ''' well as the token and MMGCodFisc.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWritePatientEnrollmentDate(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientEnrollmentDate) As ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientEnrollmentDateResponse Implements ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService.doWritePatientEnrollmentDate
            Return MyBase.Channel.doWritePatientEnrollmentDate(request)
        End Function
        
        ''' <summary>
        ''' enrollDate is a Date and cannot be Nothing. Whatever value is passed, the default
        ''' included, is placed in the request without any check here.
        ''' </summary>
        Public Function doWritePatientEnrollmentDate(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabetePazienti.authorizationToken, ByVal MMGCodFisc As String, ByVal citizenId As String, ByVal enrollDate As Date) As Boolean
            Dim inValue As ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientEnrollmentDate = New ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientEnrollmentDate()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            ' citizenId and MMGCodFisc are separate fields of the request. Nothing here checks
            ' that they are consistent with each other.
            inValue.citizenId = citizenId
            inValue.enrollDate = enrollDate
            ' Bound through the interface to the message-contract overload above, the same route
            ' that every flattened method uses.
            Dim retVal As ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientEnrollmentDateResponse = CType(Me,ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService).doWritePatientEnrollmentDate(inValue)
            ' The Boolean comes straight from the response's return member. Nothing maps False to
            ' an error.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Passes the wrapper through. Its enrollDate is whatever the caller set, or
        ''' DateTime.MinValue if it was never assigned.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWritePatientEnrollmentDateAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientEnrollmentDate) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientEnrollmentDateResponse) Implements ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService.doWritePatientEnrollmentDateAsync
            Return MyBase.Channel.doWritePatientEnrollmentDateAsync(request)
        End Function
        
        ''' <summary>
        ''' Takes the same arguments as the synchronous version but returns the whole response, so
        ''' the Boolean is read from its return member after awaiting.
        ''' </summary>
        Public Function doWritePatientEnrollmentDateAsync(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabetePazienti.authorizationToken, ByVal MMGCodFisc As String, ByVal citizenId As String, ByVal enrollDate As Date) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientEnrollmentDateResponse)
            Dim inValue As ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientEnrollmentDate = New ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientEnrollmentDate()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.citizenId = citizenId
            inValue.enrollDate = enrollDate
            ' Sent through the interface to the async message-contract overload, like the other
            ' flattened async methods.
            Return CType(Me,ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService).doWritePatientEnrollmentDateAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwards the caller's wrapper unchanged, with no field filled or checked.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteComplications(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteComplications) As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteComplicationsResponse Implements ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService.doWriteComplications
            Return MyBase.Channel.doWriteComplications(request)
        End Function
        
        ''' <summary>
        ''' Same pattern as doWriteExemptionCode: a False result is returned, not raised.
        ''' </summary>
        Public Function doWriteComplications(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabetePazienti.authorizationToken, ByVal MMGCodFisc As String, ByVal patientComplications As ServiziTelematici.wsSchedeGIDiabetePazienti.patientComplications) As Boolean
            Dim inValue As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteComplications = New ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteComplications()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.patientComplications = patientComplications
            ' No Try block surrounds the call, so any communication or fault exception reaches the
            ' caller unchanged, with no retry.
            Dim retVal As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteComplicationsResponse = CType(Me,ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService).doWriteComplications(inValue)
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Hands the caller's wrapper to the channel's async operation and returns its Task
        ''' untouched.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteComplicationsAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteComplications) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteComplicationsResponse) Implements ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService.doWriteComplicationsAsync
            Return MyBase.Channel.doWriteComplicationsAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the response wrapper rather than a Boolean. After awaiting, the outcome is in
        ''' its return member.
        ''' </summary>
        Public Function doWriteComplicationsAsync(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabetePazienti.authorizationToken, ByVal MMGCodFisc As String, ByVal patientComplications As ServiziTelematici.wsSchedeGIDiabetePazienti.patientComplications) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteComplicationsResponse)
            Dim inValue As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteComplications = New ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteComplications()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.patientComplications = patientComplications
            ' Reaches the channel through the async message-contract overload above.
            Return CType(Me,ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService).doWriteComplicationsAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwards the empty version request. It is an ordinary channel call, so it still opens
        ''' the client if the client is not yet open.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getVersion(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.getVersion) As ServiziTelematici.wsSchedeGIDiabetePazienti.getVersionResponse Implements ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService.getVersion
            Return MyBase.Channel.getVersion(request)
        End Function
        
        ''' <summary>
        ''' Takes no arguments and sends an empty request, with no securityToken, so it can be
        ''' called before any token is obtained.
        ''' </summary>
        Public Function getVersion() As String
            ' The getVersion request has no fields to set, so the new instance is sent exactly as
            ' constructed.
            Dim inValue As ServiziTelematici.wsSchedeGIDiabetePazienti.getVersion = New ServiziTelematici.wsSchedeGIDiabetePazienti.getVersion()
            Dim retVal As ServiziTelematici.wsSchedeGIDiabetePazienti.getVersionResponse = CType(Me,ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService).getVersion(inValue)
            ' The version string is returned as the service sent it. Nothing here parses or
            ' compares it.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Passes the caller's getVersion wrapper through to the channel's async operation.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getVersionAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.getVersion) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.getVersionResponse) Implements ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService.getVersionAsync
            Return MyBase.Channel.getVersionAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the response wrapper, not the string, so the version is read from its return
        ''' member after awaiting.
        ''' </summary>
        Public Function getVersionAsync() As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.getVersionResponse)
            Dim inValue As ServiziTelematici.wsSchedeGIDiabetePazienti.getVersion = New ServiziTelematici.wsSchedeGIDiabetePazienti.getVersion()
            Return CType(Me,ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService).getVersionAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwards the caller's wrapper unchanged. patientAnamnesticData and the token must
        ''' already be set in it.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteAnamnesticData(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnamnesticData) As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnamnesticDataResponse Implements ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService.doWriteAnamnesticData
            Return MyBase.Channel.doWriteAnamnesticData(request)
        End Function
        
        ''' <summary>
        ''' Same pattern as doWriteExemptionCode: a False result is returned, not raised.
        ''' </summary>
        Public Function doWriteAnamnesticData(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabetePazienti.authorizationToken, ByVal MMGCodFisc As String, ByVal patientAnamnesticData As ServiziTelematici.wsSchedeGIDiabetePazienti.patientAnamnesticData) As Boolean
            Dim inValue As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnamnesticData = New ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnamnesticData()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            ' patientAnamnesticData is placed in the request as given, with no check for Nothing.
            inValue.patientAnamnesticData = patientAnamnesticData
            ' Goes through the interface to the message-contract overload, so this write shares
            ' the single path to the channel.
            Dim retVal As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnamnesticDataResponse = CType(Me,ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService).doWriteAnamnesticData(inValue)
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Returns the channel's Task for the anamnestic write with nothing added.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteAnamnesticDataAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnamnesticData) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnamnesticDataResponse) Implements ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService.doWriteAnamnesticDataAsync
            Return MyBase.Channel.doWriteAnamnesticDataAsync(request)
        End Function
        
        ''' <summary>
        ''' Yields the whole response wrapper. The Boolean outcome is read from its return member
        ''' after awaiting.
        ''' </summary>
        Public Function doWriteAnamnesticDataAsync(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabetePazienti.authorizationToken, ByVal MMGCodFisc As String, ByVal patientAnamnesticData As ServiziTelematici.wsSchedeGIDiabetePazienti.patientAnamnesticData) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnamnesticDataResponse)
            Dim inValue As ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnamnesticData = New ServiziTelematici.wsSchedeGIDiabetePazienti.doWriteAnamnesticData()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.patientAnamnesticData = patientAnamnesticData
            Return CType(Me,ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService).doWriteAnamnesticDataAsync(inValue)
        End Function
        
        ''' <summary>
        ''' The caller's wrapper goes out unchanged, including any disenrollDate left at its
        ''' default.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWritePatientDisenrollmentDate(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientDisenrollmentDate) As ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientDisenrollmentDateResponse Implements ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService.doWritePatientDisenrollmentDate
            Return MyBase.Channel.doWritePatientDisenrollmentDate(request)
        End Function
        
        ''' <summary>
        ''' Mirrors doWritePatientEnrollmentDate. citizenId and disenrollDate are copied into the
        ''' request unchecked, so any validation is left to the service.
        ''' </summary>
        Public Function doWritePatientDisenrollmentDate(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabetePazienti.authorizationToken, ByVal MMGCodFisc As String, ByVal citizenId As String, ByVal disenrollDate As Date) As Boolean
            ' Fills the same fields in the same order as doWritePatientEnrollmentDate, with
            ' disenrollDate in place of enrollDate.
            Dim inValue As ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientDisenrollmentDate = New ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientDisenrollmentDate()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.citizenId = citizenId
            inValue.disenrollDate = disenrollDate
            Dim retVal As ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientDisenrollmentDateResponse = CType(Me,ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService).doWritePatientDisenrollmentDate(inValue)
            ' The Boolean is returned as received, so a False reply must be tested by the caller.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Returns the channel's Task directly. The disenrollment result is in the response's
        ''' return member.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWritePatientDisenrollmentDateAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientDisenrollmentDate) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientDisenrollmentDateResponse) Implements ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService.doWritePatientDisenrollmentDateAsync
            Return MyBase.Channel.doWritePatientDisenrollmentDateAsync(request)
        End Function
        
        ''' <summary>
        ''' Same arguments as the synchronous form, but the Task yields the response wrapper rather
        ''' than the Boolean.
        ''' </summary>
        Public Function doWritePatientDisenrollmentDateAsync(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabetePazienti.authorizationToken, ByVal MMGCodFisc As String, ByVal citizenId As String, ByVal disenrollDate As Date) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientDisenrollmentDateResponse)
            Dim inValue As ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientDisenrollmentDate = New ServiziTelematici.wsSchedeGIDiabetePazienti.doWritePatientDisenrollmentDate()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.citizenId = citizenId
            inValue.disenrollDate = disenrollDate
            Return CType(Me,ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService).doWritePatientDisenrollmentDateAsync(inValue)
        End Function
        
        ''' <summary>
        ''' The caller must supply MMGCodFisc and AuthenticationToken in the wrapper. No
        ''' securityToken is part of this request.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getAuthorizationToken(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.getAuthorizationToken) As ServiziTelematici.wsSchedeGIDiabetePazienti.getAuthorizationTokenResponse Implements ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService.getAuthorizationToken
            Return MyBase.Channel.getAuthorizationToken(request)
        End Function
        
        ''' <summary>
        ''' This is the only operation that takes no authorizationToken. It exchanges MMGCodFisc and
        ''' an authenticationToken for the authorizationToken that every write call requires.
        ''' </summary>
        Public Function getAuthorizationToken(ByVal MMGCodFisc As String, ByVal AuthenticationToken As ServiziTelematici.wsSchedeGIDiabetePazienti.authenticationToken) As ServiziTelematici.wsSchedeGIDiabetePazienti.authorizationToken
            Dim inValue As ServiziTelematici.wsSchedeGIDiabetePazienti.getAuthorizationToken = New ServiziTelematici.wsSchedeGIDiabetePazienti.getAuthorizationToken()
            inValue.MMGCodFisc = MMGCodFisc
            inValue.AuthenticationToken = AuthenticationToken
            ' The call goes through the interface like every other flattened method, so obtaining
            ' a token opens the client if this is the first operation.
            Dim retVal As ServiziTelematici.wsSchedeGIDiabetePazienti.getAuthorizationTokenResponse = CType(Me,ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService).getAuthorizationToken(inValue)
            ' The token is returned as is. Nothing here caches it or tracks its lifetime, so
            ' callers must keep it and pass it to each write.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Passes the wrapper through. The resulting Task yields the response, whose return member
        ''' is the authorizationToken.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getAuthorizationTokenAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabetePazienti.getAuthorizationToken) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.getAuthorizationTokenResponse) Implements ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService.getAuthorizationTokenAsync
            Return MyBase.Channel.getAuthorizationTokenAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the response wrapper, not the token, so the token is read from its return member
        ''' after awaiting.
        ''' </summary>
        Public Function getAuthorizationTokenAsync(ByVal MMGCodFisc As String, ByVal AuthenticationToken As ServiziTelematici.wsSchedeGIDiabetePazienti.authenticationToken) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabetePazienti.getAuthorizationTokenResponse)
            Dim inValue As ServiziTelematici.wsSchedeGIDiabetePazienti.getAuthorizationToken = New ServiziTelematici.wsSchedeGIDiabetePazienti.getAuthorizationToken()
            inValue.MMGCodFisc = MMGCodFisc
            inValue.AuthenticationToken = AuthenticationToken
            ' Uses the same two fields as the synchronous form and reaches the channel through the
            ' async message-contract overload.
            Return CType(Me,ServiziTelematici.wsSchedeGIDiabetePazienti.PatientDataWebService).getAuthorizationTokenAsync(inValue)
        End Function
    End Class
    
End Namespace
