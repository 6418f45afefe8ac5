' Client for a SOAP patient-data web service, built on SoapHttpClientProtocol, covering seven
' write or lookup operations plus getVersion. Each operation has a blocking method that passes the
' operation name and an ordered argument array to Invoke and casts the first result. It also has
' two async overloads that hand a lazily created callback to InvokeAsync. That callback repackages
' the outcome as an operation-specific event and raises it. The endpoint comes from application
' settings, and a flag shared by the constructor, Url and UseDefaultCredentials decides whether
' changing Url may switch default credentials off. getAuthorizationToken returns the
' authorizationToken type that every other write operation takes as its first argument.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace it.bralalio.di.air
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="PatientDataServiceSoapBinding", [Namespace]:="http://air.di.bralalio.it/")>  _
    Partial Public Class PatientDataService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for async doWriteExemptionCode calls. It stays Nothing until the
        ''' first async call creates it, and that same delegate is reused for every later call.
        ''' </summary>
        Private doWriteExemptionCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion callback for async doWriteAnagraficData calls, created on first use like the
        ''' other callback fields.
        ''' </summary>
        Private doWriteAnagraficDataOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion callback for async doWritePatientEnrollmentDate calls, created on first use.
        ''' </summary>
        Private doWritePatientEnrollmentDateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion callback for async doWriteComplications calls, created on first use.
        ''' </summary>
        Private doWriteComplicationsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion callback for async getVersion calls, created on first use.
        ''' </summary>
        Private getVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion callback for async doWriteAnamnesticData calls, created on first use.
        ''' </summary>
        Private doWriteAnamnesticDataOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion callback for async doWritePatientDisenrollmentDate calls, created on first
        ''' use.
        ''' </summary>
        Private doWritePatientDisenrollmentDateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion callback for async getAuthorizationToken calls, created on first use.
        ''' </summary>
        Private getAuthorizationTokenOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once credentials are considered chosen, either by the caller through the shadowing
        ''' UseDefaultCredentials property or by the constructor finding a non-local endpoint. While
        ''' it is False, the Url setter may turn default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor must run before Url is assigned, because the Url setter reads
            ' MyBase.Url and the base credential settings.
            MyBase.New
            ' The assignment goes through the shadowing Url setter below. A settings value that is
            ' not an absolute URI makes IsLocalFileSystemWebService throw from the Uri
            ' constructor, so construction itself fails.
            Me.Url = Global.AggiornamentoDordalix.My.MySettings.Default.kupgrade_it_bralalio_di_air_PatientDataService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowing setter, which sets the flag to True. That is why
                ' the next line must come after it.
                Me.UseDefaultCredentials = true
                ' Resetting the flag here marks the credential choice as automatic rather than
                ' explicit. A later move to a remote Url can then undo it; with these two lines
                ' swapped, the flag would stay True and default credentials would stick.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the flag is set True, so later Url changes never alter
                ' UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base Url so that endpoint changes can adjust credentials that were switched on
        ''' only because the endpoint was localhost.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes through MyBase so the explicit-credentials flag stays False. Going
                    ' through the shadowing property would mark the choice as the caller's.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new value is stored only after the check, because the check has to inspect
                ' the old endpoint in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base property so that any assignment by callers is recorded as an explicit
        ''' choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once this is True, the Url setter leaves credentials alone whatever endpoints
                ' follow.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event doWriteExemptionCodeCompleted As doWriteExemptionCodeCompletedEventHandler
        
        '''<remarks/>
        Public Event doWriteAnagraficDataCompleted As doWriteAnagraficDataCompletedEventHandler
        
        '''<remarks/>
        Public Event doWritePatientEnrollmentDateCompleted As doWritePatientEnrollmentDateCompletedEventHandler
        
        '''<remarks/>
        Public Event doWriteComplicationsCompleted As doWriteComplicationsCompletedEventHandler
        
        '''<remarks/>
        Public Event getVersionCompleted As getVersionCompletedEventHandler
        
        '''<remarks/>
        Public Event doWriteAnamnesticDataCompleted As doWriteAnamnesticDataCompletedEventHandler
        
        '''<remarks/>
        Public Event doWritePatientDisenrollmentDateCompleted As doWritePatientDisenrollmentDateCompletedEventHandler
        
        '''<remarks/>
        Public Event getAuthorizationTokenCompleted As getAuthorizationTokenCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://air.di.bralalio.it/", ResponseNamespace:="http://air.di.bralalio.it/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doWriteExemptionCode(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal securityToken As authorizationToken, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal MMGCodFisc As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal patientExemption As patientExemption) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> Boolean
            ' Invoke serializes the arguments in array order, which must match the parameter order
            ' of the SOAP operation. A SOAP fault or transport failure surfaces as an exception
            ' thrown from Invoke.
            Dim results() As Object = Me.Invoke("doWriteExemptionCode", New Object() {securityToken, MMGCodFisc, patientExemption})
            ' results(0) holds the deserialized "return" element, here converted to Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub doWriteExemptionCodeAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal patientExemption As patientExemption)
            ' The short overload uses Nothing as userState. Such a call can therefore only be
            ' targeted by CancelAsync(Nothing).
            Me.doWriteExemptionCodeAsync(securityToken, MMGCodFisc, patientExemption, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub doWriteExemptionCodeAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal patientExemption As patientExemption, ByVal userState As Object)
            ' The delegate is built once per instance and then shared by every async
            ' doWriteExemptionCode call on it.
            If (Me.doWriteExemptionCodeOperationCompleted Is Nothing) Then
                Me.doWriteExemptionCodeOperationCompleted = AddressOf Me.OndoWriteExemptionCodeOperationCompleted
            End If
            ' The call returns immediately. The outcome arrives later through the callback, tagged
            ' with userState so that overlapping calls can be told apart.
            Me.InvokeAsync("doWriteExemptionCode", New Object() {securityToken, MMGCodFisc, patientExemption}, Me.doWriteExemptionCodeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an async doWriteExemptionCode call finishes, whether it succeeded, failed or
        ''' was cancelled.
        ''' </summary>
        Private Sub OndoWriteExemptionCodeOperationCompleted(ByVal arg As Object)
            ' doWriteExemptionCodeCompletedEvent is the backing delegate Visual Basic creates for
            ' the event. When it is Nothing, no handler is attached and no event args are built.
            If (Not (Me.doWriteExemptionCodeCompletedEvent) Is Nothing) Then
                ' InvokeAsync always hands this callback an InvokeCompletedEventArgs, so the cast
                ' matches what the base class supplies.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled travel with Results, so handlers learn about a failure from
                ' the event rather than from an exception.
                RaiseEvent doWriteExemptionCodeCompleted(Me, New doWriteExemptionCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://air.di.bralalio.it/", ResponseNamespace:="http://air.di.bralalio.it/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doWriteAnagraficData(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal securityToken As authorizationToken, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal MMGCodFisc As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal patientAnagraficData As patientAnagraficData) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> patientAnagraficDataResult
            ' Unlike the Boolean operations, the result here is a patientAnagraficDataResult
            ' object taken from results(0).
            Dim results() As Object = Me.Invoke("doWriteAnagraficData", New Object() {securityToken, MMGCodFisc, patientAnagraficData})
            Return CType(results(0),patientAnagraficDataResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub doWriteAnagraficDataAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal patientAnagraficData As patientAnagraficData)
            ' Delegates with Nothing as userState.
            Me.doWriteAnagraficDataAsync(securityToken, MMGCodFisc, patientAnagraficData, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub doWriteAnagraficDataAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal patientAnagraficData As patientAnagraficData, ByVal userState As Object)
            ' Lazily creates the shared completion delegate for doWriteAnagraficData.
            If (Me.doWriteAnagraficDataOperationCompleted Is Nothing) Then
                Me.doWriteAnagraficDataOperationCompleted = AddressOf Me.OndoWriteAnagraficDataOperationCompleted
            End If
            ' The argument order matches the blocking doWriteAnagraficData, and the outcome
            ' arrives through the callback below.
            Me.InvokeAsync("doWriteAnagraficData", New Object() {securityToken, MMGCodFisc, patientAnagraficData}, Me.doWriteAnagraficDataOperationCompleted, userState)
        End Sub
        
        Private Sub OndoWriteAnagraficDataOperationCompleted(ByVal arg As Object)
            ' Skips building event args when no handler is attached.
            If (Not (Me.doWriteAnagraficDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Repackages the base completion data as doWriteAnagraficDataCompletedEventArgs
                ' for the event handlers.
                RaiseEvent doWriteAnagraficDataCompleted(Me, New doWriteAnagraficDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://air.di.bralalio.it/", ResponseNamespace:="http://air.di.bralalio.it/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doWritePatientEnrollmentDate(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal securityToken As authorizationToken, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal MMGCodFisc As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal citizenId As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal enrollDate As Date) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> Boolean
            ' The citizen id and the enrollment Date are sent after the token and MMGCodFisc, in
            ' the order the operation expects. XmlSerializer formats the Date value.
            Dim results() As Object = Me.Invoke("doWritePatientEnrollmentDate", New Object() {securityToken, MMGCodFisc, citizenId, enrollDate})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub doWritePatientEnrollmentDateAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal citizenId As String, ByVal enrollDate As Date)
            ' Delegates with Nothing as userState.
            Me.doWritePatientEnrollmentDateAsync(securityToken, MMGCodFisc, citizenId, enrollDate, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub doWritePatientEnrollmentDateAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal citizenId As String, ByVal enrollDate As Date, ByVal userState As Object)
            ' Lazily creates the shared completion delegate for doWritePatientEnrollmentDate.
            If (Me.doWritePatientEnrollmentDateOperationCompleted Is Nothing) Then
                Me.doWritePatientEnrollmentDateOperationCompleted = AddressOf Me.OndoWritePatientEnrollmentDateOperationCompleted
            End If
            ' Sends the same four values as the blocking method, in the same order.
            Me.InvokeAsync("doWritePatientEnrollmentDate", New Object() {securityToken, MMGCodFisc, citizenId, enrollDate}, Me.doWritePatientEnrollmentDateOperationCompleted, userState)
        End Sub
        
        Private Sub OndoWritePatientEnrollmentDateOperationCompleted(ByVal arg As Object)
            ' Skips building event args when no handler is attached.
            If (Not (Me.doWritePatientEnrollmentDateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the operation's completion event with the result, error, cancellation
                ' flag and userState.
                RaiseEvent doWritePatientEnrollmentDateCompleted(Me, New doWritePatientEnrollmentDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://air.di.bralalio.it/", ResponseNamespace:="http://air.di.bralalio.it/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doWriteComplications(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal securityToken As authorizationToken, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal MMGCodFisc As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal patientComplications As patientComplications) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> Boolean
            ' Same shape as doWriteExemptionCode, but with a patientComplications payload.
            Dim results() As Object = Me.Invoke("doWriteComplications", New Object() {securityToken, MMGCodFisc, patientComplications})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub doWriteComplicationsAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal patientComplications As patientComplications)
            ' Delegates with Nothing as userState.
            Me.doWriteComplicationsAsync(securityToken, MMGCodFisc, patientComplications, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub doWriteComplicationsAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal patientComplications As patientComplications, ByVal userState As Object)
            ' Lazily creates the shared completion delegate for doWriteComplications.
            If (Me.doWriteComplicationsOperationCompleted Is Nothing) Then
                Me.doWriteComplicationsOperationCompleted = AddressOf Me.OndoWriteComplicationsOperationCompleted
            End If
            ' Starts the call without blocking, and the outcome reaches
            ' OndoWriteComplicationsOperationCompleted.
            Me.InvokeAsync("doWriteComplications", New Object() {securityToken, MMGCodFisc, patientComplications}, Me.doWriteComplicationsOperationCompleted, userState)
        End Sub
        
        Private Sub OndoWriteComplicationsOperationCompleted(ByVal arg As Object)
            ' Skips building event args when no handler is attached.
            If (Not (Me.doWriteComplicationsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Repackages the base completion data as doWriteComplicationsCompletedEventArgs.
                RaiseEvent doWriteComplicationsCompleted(Me, New doWriteComplicationsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://air.di.bralalio.it/", ResponseNamespace:="http://air.di.bralalio.it/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getVersion() As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' New Object(-1) {} is an array with upper bound -1, meaning zero elements, so
            ' getVersion sends no parameters and needs no token.
            Dim results() As Object = Me.Invoke("getVersion", New Object(-1) {})
            ' The "return" element is read back as a String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getVersionAsync()
            ' Delegates with Nothing as userState.
            Me.getVersionAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getVersionAsync(ByVal userState As Object)
            ' Lazily creates the shared completion delegate for getVersion.
            If (Me.getVersionOperationCompleted Is Nothing) Then
                Me.getVersionOperationCompleted = AddressOf Me.OngetVersionOperationCompleted
            End If
            ' This also passes an empty argument array, matching the blocking getVersion.
            Me.InvokeAsync("getVersion", New Object(-1) {}, Me.getVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OngetVersionOperationCompleted(ByVal arg As Object)
            ' Skips building event args when no handler is attached.
            If (Not (Me.getVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises getVersionCompleted with the outcome of the call.
                RaiseEvent getVersionCompleted(Me, New getVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://air.di.bralalio.it/", ResponseNamespace:="http://air.di.bralalio.it/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doWriteAnamnesticData(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal securityToken As authorizationToken, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal MMGCodFisc As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal patientAnamnesticData As patientAnamnesticData) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> Boolean
            ' Same shape as the other Boolean write operations, carrying a patientAnamnesticData
            ' payload.
            Dim results() As Object = Me.Invoke("doWriteAnamnesticData", New Object() {securityToken, MMGCodFisc, patientAnamnesticData})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub doWriteAnamnesticDataAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal patientAnamnesticData As patientAnamnesticData)
            ' Delegates with Nothing as userState.
            Me.doWriteAnamnesticDataAsync(securityToken, MMGCodFisc, patientAnamnesticData, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub doWriteAnamnesticDataAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal patientAnamnesticData As patientAnamnesticData, ByVal userState As Object)
            ' Lazily creates the shared completion delegate for doWriteAnamnesticData.
            If (Me.doWriteAnamnesticDataOperationCompleted Is Nothing) Then
                Me.doWriteAnamnesticDataOperationCompleted = AddressOf Me.OndoWriteAnamnesticDataOperationCompleted
            End If
            ' Starts the call without blocking, and the outcome reaches
            ' OndoWriteAnamnesticDataOperationCompleted.
            Me.InvokeAsync("doWriteAnamnesticData", New Object() {securityToken, MMGCodFisc, patientAnamnesticData}, Me.doWriteAnamnesticDataOperationCompleted, userState)
        End Sub
        
        Private Sub OndoWriteAnamnesticDataOperationCompleted(ByVal arg As Object)
            ' Skips building event args when no handler is attached.
            If (Not (Me.doWriteAnamnesticDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Repackages the base completion data as doWriteAnamnesticDataCompletedEventArgs.
                RaiseEvent doWriteAnamnesticDataCompleted(Me, New doWriteAnamnesticDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://air.di.bralalio.it/", ResponseNamespace:="http://air.di.bralalio.it/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doWritePatientDisenrollmentDate(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal securityToken As authorizationToken, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal MMGCodFisc As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal citizenId As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal disenrollDate As Date) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> Boolean
            ' Mirrors doWritePatientEnrollmentDate, but sends disenrollDate as the fourth value.
            Dim results() As Object = Me.Invoke("doWritePatientDisenrollmentDate", New Object() {securityToken, MMGCodFisc, citizenId, disenrollDate})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub doWritePatientDisenrollmentDateAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal citizenId As String, ByVal disenrollDate As Date)
            ' Delegates with Nothing as userState.
            Me.doWritePatientDisenrollmentDateAsync(securityToken, MMGCodFisc, citizenId, disenrollDate, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub doWritePatientDisenrollmentDateAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal citizenId As String, ByVal disenrollDate As Date, ByVal userState As Object)
            ' Lazily creates the shared completion delegate for doWritePatientDisenrollmentDate.
            If (Me.doWritePatientDisenrollmentDateOperationCompleted Is Nothing) Then
                Me.doWritePatientDisenrollmentDateOperationCompleted = AddressOf Me.OndoWritePatientDisenrollmentDateOperationCompleted
            End If
            ' Sends the same four values as the blocking method, in the same order.
            Me.InvokeAsync("doWritePatientDisenrollmentDate", New Object() {securityToken, MMGCodFisc, citizenId, disenrollDate}, Me.doWritePatientDisenrollmentDateOperationCompleted, userState)
        End Sub
        
        Private Sub OndoWritePatientDisenrollmentDateOperationCompleted(ByVal arg As Object)
            ' Skips building event args when no handler is attached.
            If (Not (Me.doWritePatientDisenrollmentDateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises doWritePatientDisenrollmentDateCompleted with the outcome of the call.
                RaiseEvent doWritePatientDisenrollmentDateCompleted(Me, New doWritePatientDisenrollmentDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://air.di.bralalio.it/", ResponseNamespace:="http://air.di.bralalio.it/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getAuthorizationToken(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal MMGCodFisc As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal AuthenticationToken As authenticationToken) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> authorizationToken
            ' This is the only operation that takes an authenticationToken instead of an
            ' authorizationToken. Its result is the authorizationToken that the write operations
            ' accept as securityToken.
            Dim results() As Object = Me.Invoke("getAuthorizationToken", New Object() {MMGCodFisc, AuthenticationToken})
            ' The "return" element is deserialized into an authorizationToken.
            Return CType(results(0),authorizationToken)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getAuthorizationTokenAsync(ByVal MMGCodFisc As String, ByVal AuthenticationToken As authenticationToken)
            ' Delegates with Nothing as userState.
            Me.getAuthorizationTokenAsync(MMGCodFisc, AuthenticationToken, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getAuthorizationTokenAsync(ByVal MMGCodFisc As String, ByVal AuthenticationToken As authenticationToken, ByVal userState As Object)
            ' Lazily creates the shared completion delegate for getAuthorizationToken.
            If (Me.getAuthorizationTokenOperationCompleted Is Nothing) Then
                Me.getAuthorizationTokenOperationCompleted = AddressOf Me.OngetAuthorizationTokenOperationCompleted
            End If
            ' The async result arrives through getAuthorizationTokenCompleted rather than as a
            ' return value.
            Me.InvokeAsync("getAuthorizationToken", New Object() {MMGCodFisc, AuthenticationToken}, Me.getAuthorizationTokenOperationCompleted, userState)
        End Sub
        
        Private Sub OngetAuthorizationTokenOperationCompleted(ByVal arg As Object)
            ' Skips building event args when no handler is attached.
            If (Not (Me.getAuthorizationTokenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Repackages the base completion data as getAuthorizationTokenCompletedEventArgs.
                RaiseEvent getAuthorizationTokenCompleted(Me, New getAuthorizationTokenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancellation is keyed by the userState object given to an XxxAsync call. A call is
            ' found only if the same object is passed here.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' A missing URL counts as not local, and the Uri parsing below is skipped.
                Return false
            End If
            ' System.Uri throws for relative or malformed strings, so such a value fails here
            ' instead of returning False.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' The port check comes first. Both conditions must hold, and the host comparison
            ' ignores case.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
