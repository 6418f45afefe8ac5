' Defines a SOAP client for a relevation web service: message classes that wrap each operation's
' arguments in one named XML element, and a client class that sends them over a WCF channel. In
' the client, each operation has four methods. A request-object method forwards straight to the
' channel. A parameter overload builds that request object and calls the first method through the
' interface. A matching pair does the same and returns a Task. The authorizationToken returned by
' getAuthorizationToken is the type that every write, period and end call takes as securityToken.
' getVersion takes no token. Nothing here catches channel exceptions, so they reach the caller
' unchanged.
Option Strict On
Option Explicit On

Namespace wsSchedeGIDiabeteRilevazione
    
    ''' <summary>
    ''' Request message for getAuthorizationToken. WCF writes it as a wrapper element named
    ''' getAuthorizationToken in the service namespace, with MMGCodFisc and then AuthenticationToken
    ''' inside it. Changing WrapperName, WrapperNamespace or any Order value changes the XML the
    ''' service receives, and the service may then reject or misread the call.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getAuthorizationToken", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class getAuthorizationToken
        
        ''' <summary>
        ''' Order 0 puts this element first inside the wrapper. Unqualified form writes the child
        ''' element name with no namespace, while the wrapper element itself stays in the service
        ''' namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://air.di.bralalio.it/", Order:=0), System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public MMGCodFisc As String
        
        ''' <summary>
        ''' Second body element. It carries the authenticationToken credential, a different type
        ''' from the authorizationToken the service returns, so the two cannot be passed in place of
        ''' each other.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://air.di.bralalio.it/", Order:=1), System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public AuthenticationToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authenticationToken
        
        ''' <summary>
        ''' The parameterless constructor lets the serializer create instances. The client's
        ''' parameter overloads also use it and fill the fields one by one afterwards.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Convenience constructor that assigns both body members in the same order as the message
        ''' body.
        ''' </summary>
        Public Sub New(ByVal MMGCodFisc As String, ByVal AuthenticationToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authenticationToken)
            MyBase.New
            Me.MMGCodFisc = MMGCodFisc
            Me.AuthenticationToken = AuthenticationToken
        End Sub
    End Class
    
    ''' <summary>
    ''' Response wrapper for getAuthorizationToken. Its single body member holds the token that the
    ''' client's parameter overload unwraps and returns.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getAuthorizationTokenResponse", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class getAuthorizationTokenResponse
        
        ''' <summary>
        ''' The name is bracketed because Return is a Visual Basic keyword; the XML element is still
        ''' called return. If the service sends no token, Nothing reaches the caller of the
        ''' parameter overload.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://air.di.bralalio.it/", Order:=0), System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal [return] As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    ''' <summary>
    ''' Request message for the third-quarter write. The body order is securityToken, MMGCodFisc,
    ''' relevation, year, which matches the parameter order of the client overloads. It uses the
    ''' same quarterRelevation payload type as the first-quarter write, so only the wrapper name
    ''' tells the two messages apart.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteQuarter3PatientData", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class doWriteQuarter3PatientData
        
        ''' <summary>
        ''' The token obtained earlier from getAuthorizationToken goes first in the body, at Order
        ''' 0.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://air.di.bralalio.it/", Order:=0), System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://air.di.bralalio.it/", Order:=1), System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public MMGCodFisc As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://air.di.bralalio.it/", Order:=2), System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public relevation As ServiziTelematici.wsSchedeGIDiabeteRilevazione.quarterRelevation
        
        ''' <summary>
        ''' Integer is a value type, so a request whose year was never set is sent with year 0
        ''' rather than leaving the element out.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://air.di.bralalio.it/", Order:=3), System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public year As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As ServiziTelematici.wsSchedeGIDiabeteRilevazione.quarterRelevation, ByVal year As Integer)
            MyBase.New
            Me.securityToken = securityToken
            Me.MMGCodFisc = MMGCodFisc
            Me.relevation = relevation
            Me.year = year
        End Sub
    End Class
    
    ''' <summary>
    ''' Response wrapper for the third-quarter write, carrying one Boolean.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteQuarter3PatientDataResponse", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class doWriteQuarter3PatientDataResponse
        
        ''' <summary>
        ''' Boolean cannot hold Nothing, so this member holds False until the deserialized reply
        ''' sets it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://air.di.bralalio.it/", Order:=0), System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Convenience constructor that sets the reply value directly.
        ''' </summary>
        Public Sub New(ByVal [return] As Boolean)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    ''' <summary>
    ''' Client proxy. It inherits ClientBase, which creates, opens and holds the channel, and it
    ''' implements the service contract interface, so each operation can be reached through the
    ''' interface or through the plainer parameter overloads. Close or abort an instance when done
    ''' with it. Once its channel has faulted, further calls on the same instance fail.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class RelevationWebServiceClient
        Inherits System.ServiceModel.ClientBase(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService)
        Implements ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService
        
        ''' <summary>
        ''' Uses the single endpoint configured for this contract in the application configuration.
        ''' ClientBase throws if the configuration holds no such endpoint or more than one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects the endpoint element with this name from configuration, which decides the
        ''' binding and the address.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Uses the named endpoint configuration but replaces its address with this URI string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the previous constructor, but with an EndpointAddress object, which can also
        ''' carry identity and headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client entirely in code from a binding and an address, with no configuration
        ''' lookup.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Interface implementation: gives the wrapped request to the channel, which serializes it,
        ''' sends it and blocks until the response wrapper arrives. ClientBase creates the channel
        ''' on first use.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteYearlyPatientData(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteYearlyPatientData) As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteYearlyPatientDataResponse Implements ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService.doWriteYearlyPatientData
            Return MyBase.Channel.doWriteYearlyPatientData(request)
        End Function
        
        ''' <summary>
        ''' Parameter overload: copies the four arguments into a new request wrapper, sends it
        ''' through the interface method above and returns the Boolean from the reply. CType(Me,
        ''' RelevationWebService) resolves to the Implements method, so both entry points share one
        ''' send path.
        ''' </summary>
        Public Function doWriteYearlyPatientData(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As ServiziTelematici.wsSchedeGIDiabeteRilevazione.yearlyRelevation, ByVal year As Integer) As Boolean
            Dim inValue As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteYearlyPatientData = New ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteYearlyPatientData()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.relevation = relevation
            inValue.year = year
            ' Any exception raised by the channel propagates from here, so the Boolean comes back
            ' only when the service actually replied.
            Dim retVal As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteYearlyPatientDataResponse = CType(Me,ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService).doWriteYearlyPatientData(inValue)
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Task-based version of the same send. The task completes with the response wrapper, or
        ''' fails with the channel's exception.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteYearlyPatientDataAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteYearlyPatientData) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteYearlyPatientDataResponse) Implements ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService.doWriteYearlyPatientDataAsync
            Return MyBase.Channel.doWriteYearlyPatientDataAsync(request)
        End Function
        
        ''' <summary>
        ''' Unlike the synchronous overload, this returns the whole response wrapper, so callers
        ''' read return from the awaited result themselves.
        ''' </summary>
        Public Function doWriteYearlyPatientDataAsync(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As ServiziTelematici.wsSchedeGIDiabeteRilevazione.yearlyRelevation, ByVal year As Integer) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteYearlyPatientDataResponse)
            Dim inValue As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteYearlyPatientData = New ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteYearlyPatientData()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.relevation = relevation
            inValue.year = year
            Return CType(Me,ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService).doWriteYearlyPatientDataAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Sends the end-of-relevation request, which carries only the token and MMGCodFisc.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doEndRelevation(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doEndRelevation) As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doEndRelevationResponse Implements ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService.doEndRelevation
            Return MyBase.Channel.doEndRelevation(request)
        End Function
        
        ''' <summary>
        ''' Returns a doEndRelevationResult rather than a Boolean, taken from the reply's return
        ''' member.
        ''' </summary>
        Public Function doEndRelevation(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken, ByVal MMGCodFisc As String) As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doEndRelevationResult
            Dim inValue As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doEndRelevation = New ServiziTelematici.wsSchedeGIDiabeteRilevazione.doEndRelevation()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            Dim retVal As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doEndRelevationResponse = CType(Me,ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService).doEndRelevation(inValue)
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Task-based end call that goes straight to the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doEndRelevationAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doEndRelevation) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.doEndRelevationResponse) Implements ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService.doEndRelevationAsync
            Return MyBase.Channel.doEndRelevationAsync(request)
        End Function
        
        ''' <summary>
        ''' Builds the two-field end request. The returned task yields the response wrapper, not the
        ''' unwrapped doEndRelevationResult.
        ''' </summary>
        Public Function doEndRelevationAsync(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken, ByVal MMGCodFisc As String) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.doEndRelevationResponse)
            Dim inValue As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doEndRelevation = New ServiziTelematici.wsSchedeGIDiabeteRilevazione.doEndRelevation()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            Return CType(Me,ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService).doEndRelevationAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Semestral write. It has the same message shape as the yearly write, but its payload type
        ''' is semestralRelevation.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteSemestralPatientData(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteSemestralPatientData) As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteSemestralPatientDataResponse Implements ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService.doWriteSemestralPatientData
            Return MyBase.Channel.doWriteSemestralPatientData(request)
        End Function
        
        ''' <summary>
        ''' Copies the token, MMGCodFisc, semestral payload and year into a new wrapper, sends it
        ''' synchronously and returns the Boolean from the reply.
        ''' </summary>
        Public Function doWriteSemestralPatientData(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As ServiziTelematici.wsSchedeGIDiabeteRilevazione.semestralRelevation, ByVal year As Integer) As Boolean
            Dim inValue As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteSemestralPatientData = New ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteSemestralPatientData()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.relevation = relevation
            inValue.year = year
            Dim retVal As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteSemestralPatientDataResponse = CType(Me,ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService).doWriteSemestralPatientData(inValue)
            Return retVal.[return]
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteSemestralPatientDataAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteSemestralPatientData) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteSemestralPatientDataResponse) Implements ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService.doWriteSemestralPatientDataAsync
            ' Task-based semestral write that goes straight to the channel.
            Return MyBase.Channel.doWriteSemestralPatientDataAsync(request)
        End Function
        
        ''' <summary>
        ''' Builds the semestral request. The task yields the response wrapper, so the Boolean is
        ''' read after awaiting.
        ''' </summary>
        Public Function doWriteSemestralPatientDataAsync(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As ServiziTelematici.wsSchedeGIDiabeteRilevazione.semestralRelevation, ByVal year As Integer) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteSemestralPatientDataResponse)
            Dim inValue As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteSemestralPatientData = New ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteSemestralPatientData()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.relevation = relevation
            inValue.year = year
            Return CType(Me,ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService).doWriteSemestralPatientDataAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Asks the service for the current period for the given MMGCodFisc.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getCurrentPeriod(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getCurrentPeriod) As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getCurrentPeriodResponse Implements ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService.getCurrentPeriod
            Return MyBase.Channel.getCurrentPeriod(request)
        End Function
        
        ''' <summary>
        ''' Unwraps the periodInformation from the reply's return member. It can be Nothing if the
        ''' service sent no element.
        ''' </summary>
        Public Function getCurrentPeriod(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken, ByVal MMGCodFisc As String) As ServiziTelematici.wsSchedeGIDiabeteRilevazione.periodInformation
            Dim inValue As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getCurrentPeriod = New ServiziTelematici.wsSchedeGIDiabeteRilevazione.getCurrentPeriod()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            Dim retVal As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getCurrentPeriodResponse = CType(Me,ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService).getCurrentPeriod(inValue)
            Return retVal.[return]
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getCurrentPeriodAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getCurrentPeriod) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.getCurrentPeriodResponse) Implements ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService.getCurrentPeriodAsync
            ' Task-based period query that goes straight to the channel.
            Return MyBase.Channel.getCurrentPeriodAsync(request)
        End Function
        
        ''' <summary>
        ''' Builds the period request. The task yields getCurrentPeriodResponse, not
        ''' periodInformation.
        ''' </summary>
        Public Function getCurrentPeriodAsync(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken, ByVal MMGCodFisc As String) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.getCurrentPeriodResponse)
            Dim inValue As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getCurrentPeriod = New ServiziTelematici.wsSchedeGIDiabeteRilevazione.getCurrentPeriod()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            Return CType(Me,ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService).getCurrentPeriodAsync(inValue)
        End Function
        
        ''' <summary>
        ''' The only operation here that takes neither a token nor MMGCodFisc.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getVersion(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getVersion) As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getVersionResponse Implements ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService.getVersion
            Return MyBase.Channel.getVersion(request)
        End Function
        
        ''' <summary>
        ''' Sends a getVersion wrapper with no fields set and returns the version string from the
        ''' reply.
        ''' </summary>
        Public Function getVersion() As String
            Dim inValue As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getVersion = New ServiziTelematici.wsSchedeGIDiabeteRilevazione.getVersion()
            Dim retVal As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getVersionResponse = CType(Me,ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService).getVersion(inValue)
            Return retVal.[return]
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getVersionAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getVersion) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.getVersionResponse) Implements ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService.getVersionAsync
            Return MyBase.Channel.getVersionAsync(request)
        End Function
        
        ''' <summary>
        ''' Asynchronous version query. The task yields the response wrapper holding the version
        ''' string.
        ''' </summary>
        Public Function getVersionAsync() As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.getVersionResponse)
            Dim inValue As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getVersion = New ServiziTelematici.wsSchedeGIDiabeteRilevazione.getVersion()
            Return CType(Me,ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService).getVersionAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Writes the patient counts.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWritePatientsNumber(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWritePatientsNumber) As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWritePatientsNumberResponse Implements ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService.doWritePatientsNumber
            Return MyBase.Channel.doWritePatientsNumber(request)
        End Function
        
        ''' <summary>
        ''' Sends the two Integer counts and the update time in one message. No range check is done
        ''' here, so any value, including 0 or a negative number, reaches the service as given, and
        ''' the reply's Boolean is returned.
        ''' </summary>
        Public Function doWritePatientsNumber(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken, ByVal MMGCodFisc As String, ByVal patientsInIntegratedDiabetesCare As Integer, ByVal patientsInCare As Integer, ByVal updateTime As Date) As Boolean
            Dim inValue As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWritePatientsNumber = New ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWritePatientsNumber()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.patientsInIntegratedDiabetesCare = patientsInIntegratedDiabetesCare
            inValue.patientsInCare = patientsInCare
            ' updateTime is passed as the caller gives it, with no conversion of time zone or
            ' Kind.
            inValue.updateTime = updateTime
            Dim retVal As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWritePatientsNumberResponse = CType(Me,ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService).doWritePatientsNumber(inValue)
            Return retVal.[return]
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWritePatientsNumberAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWritePatientsNumber) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWritePatientsNumberResponse) Implements ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService.doWritePatientsNumberAsync
            ' Task-based counts write that goes straight to the channel.
            Return MyBase.Channel.doWritePatientsNumberAsync(request)
        End Function
        
        ''' <summary>
        ''' Builds the same five-field request. The task yields the response wrapper rather than the
        ''' Boolean.
        ''' </summary>
        Public Function doWritePatientsNumberAsync(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken, ByVal MMGCodFisc As String, ByVal patientsInIntegratedDiabetesCare As Integer, ByVal patientsInCare As Integer, ByVal updateTime As Date) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWritePatientsNumberResponse)
            Dim inValue As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWritePatientsNumber = New ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWritePatientsNumber()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.patientsInIntegratedDiabetesCare = patientsInIntegratedDiabetesCare
            inValue.patientsInCare = patientsInCare
            inValue.updateTime = updateTime
            Return CType(Me,ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService).doWritePatientsNumberAsync(inValue)
        End Function
        
        ''' <summary>
        ''' First-quarter write, sent directly through the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteQuarter1PatientData(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter1PatientData) As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter1PatientDataResponse Implements ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService.doWriteQuarter1PatientData
            Return MyBase.Channel.doWriteQuarter1PatientData(request)
        End Function
        
        ''' <summary>
        ''' The body layout is identical to the third-quarter write. Only the operation, and so the
        ''' wrapper element name, tells the service which quarter the quarterRelevation belongs to.
        ''' Calling the wrong method files the payload under the wrong quarter.
        ''' </summary>
        Public Function doWriteQuarter1PatientData(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As ServiziTelematici.wsSchedeGIDiabeteRilevazione.quarterRelevation, ByVal year As Integer) As Boolean
            Dim inValue As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter1PatientData = New ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter1PatientData()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.relevation = relevation
            inValue.year = year
            Dim retVal As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter1PatientDataResponse = CType(Me,ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService).doWriteQuarter1PatientData(inValue)
            Return retVal.[return]
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteQuarter1PatientDataAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter1PatientData) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter1PatientDataResponse) Implements ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService.doWriteQuarter1PatientDataAsync
            Return MyBase.Channel.doWriteQuarter1PatientDataAsync(request)
        End Function
        
        ''' <summary>
        ''' Asynchronous first-quarter write. The task yields the response wrapper.
        ''' </summary>
        Public Function doWriteQuarter1PatientDataAsync(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As ServiziTelematici.wsSchedeGIDiabeteRilevazione.quarterRelevation, ByVal year As Integer) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter1PatientDataResponse)
            Dim inValue As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter1PatientData = New ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter1PatientData()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.relevation = relevation
            inValue.year = year
            Return CType(Me,ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService).doWriteQuarter1PatientDataAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Start-up write, sent directly through the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteStartUpPatientData(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteStartUpPatientData) As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteStartUpPatientDataResponse Implements ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService.doWriteStartUpPatientData
            Return MyBase.Channel.doWriteStartUpPatientData(request)
        End Function
        
        ''' <summary>
        ''' Same four-argument pattern as the other writes, but the payload type is
        ''' startupRelevation. The reply's Boolean is returned.
        ''' </summary>
        Public Function doWriteStartUpPatientData(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As ServiziTelematici.wsSchedeGIDiabeteRilevazione.startupRelevation, ByVal year As Integer) As Boolean
            Dim inValue As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteStartUpPatientData = New ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteStartUpPatientData()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.relevation = relevation
            inValue.year = year
            Dim retVal As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteStartUpPatientDataResponse = CType(Me,ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService).doWriteStartUpPatientData(inValue)
            Return retVal.[return]
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteStartUpPatientDataAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteStartUpPatientData) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteStartUpPatientDataResponse) Implements ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService.doWriteStartUpPatientDataAsync
            Return MyBase.Channel.doWriteStartUpPatientDataAsync(request)
        End Function
        
        ''' <summary>
        ''' Asynchronous start-up write. The task yields the response wrapper.
        ''' </summary>
        Public Function doWriteStartUpPatientDataAsync(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As ServiziTelematici.wsSchedeGIDiabeteRilevazione.startupRelevation, ByVal year As Integer) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteStartUpPatientDataResponse)
            Dim inValue As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteStartUpPatientData = New ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteStartUpPatientData()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.relevation = relevation
            inValue.year = year
            Return CType(Me,ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService).doWriteStartUpPatientDataAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Sends the token request directly through the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getAuthorizationToken(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getAuthorizationToken) As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getAuthorizationTokenResponse Implements ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService.getAuthorizationToken
            Return MyBase.Channel.getAuthorizationToken(request)
        End Function
        
        ''' <summary>
        ''' Exchanges MMGCodFisc and the authenticationToken for an authorizationToken, which the
        ''' write, period and end calls take as securityToken. Nothing is cached, so each call makes
        ''' a new round trip to the service.
        ''' </summary>
        Public Function getAuthorizationToken(ByVal MMGCodFisc As String, ByVal AuthenticationToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authenticationToken) As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken
            Dim inValue As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getAuthorizationToken = New ServiziTelematici.wsSchedeGIDiabeteRilevazione.getAuthorizationToken()
            inValue.MMGCodFisc = MMGCodFisc
            inValue.AuthenticationToken = AuthenticationToken
            Dim retVal As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getAuthorizationTokenResponse = CType(Me,ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService).getAuthorizationToken(inValue)
            Return retVal.[return]
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getAuthorizationTokenAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getAuthorizationToken) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.getAuthorizationTokenResponse) Implements ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService.getAuthorizationTokenAsync
            Return MyBase.Channel.getAuthorizationTokenAsync(request)
        End Function
        
        ''' <summary>
        ''' Asynchronous token request. The task yields getAuthorizationTokenResponse, so the token
        ''' is read from its return member after awaiting.
        ''' </summary>
        Public Function getAuthorizationTokenAsync(ByVal MMGCodFisc As String, ByVal AuthenticationToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authenticationToken) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.getAuthorizationTokenResponse)
            Dim inValue As ServiziTelematici.wsSchedeGIDiabeteRilevazione.getAuthorizationToken = New ServiziTelematici.wsSchedeGIDiabeteRilevazione.getAuthorizationToken()
            inValue.MMGCodFisc = MMGCodFisc
            inValue.AuthenticationToken = AuthenticationToken
            Return CType(Me,ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService).getAuthorizationTokenAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Third-quarter write, sent directly through the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteQuarter3PatientData(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter3PatientData) As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter3PatientDataResponse Implements ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService.doWriteQuarter3PatientData
            Return MyBase.Channel.doWriteQuarter3PatientData(request)
        End Function
        
        ''' <summary>
        ''' Fills the quarter-3 wrapper with the four arguments, sends it and returns the reply's
        ''' Boolean. Exceptions from the channel are not caught.
        ''' </summary>
        Public Function doWriteQuarter3PatientData(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As ServiziTelematici.wsSchedeGIDiabeteRilevazione.quarterRelevation, ByVal year As Integer) As Boolean
            Dim inValue As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter3PatientData = New ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter3PatientData()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.relevation = relevation
            inValue.year = year
            Dim retVal As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter3PatientDataResponse = CType(Me,ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService).doWriteQuarter3PatientData(inValue)
            Return retVal.[return]
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteQuarter3PatientDataAsync(ByVal request As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter3PatientData) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter3PatientDataResponse) Implements ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService.doWriteQuarter3PatientDataAsync
            Return MyBase.Channel.doWriteQuarter3PatientDataAsync(request)
        End Function
        
        ''' <summary>
        ''' Asynchronous third-quarter write. The task yields the response wrapper.
        ''' </summary>
        Public Function doWriteQuarter3PatientDataAsync(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As ServiziTelematici.wsSchedeGIDiabeteRilevazione.quarterRelevation, ByVal year As Integer) As System.Threading.Tasks.Task(Of ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter3PatientDataResponse)
            Dim inValue As ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter3PatientData = New ServiziTelematici.wsSchedeGIDiabeteRilevazione.doWriteQuarter3PatientData()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.relevation = relevation
            inValue.year = year
            Return CType(Me,ServiziTelematici.wsSchedeGIDiabeteRilevazione.RelevationWebService).doWriteQuarter3PatientDataAsync(inValue)
        End Function
    End Class
End Namespace
