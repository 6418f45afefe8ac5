' Maps a set of SOAP operations on patient relevation data to .NET calls made through a WCF
' client. Each wrapped request class carries an authorization token, the MMGCodFisc string, a
' relevation payload and a year as ordered body elements, and each response class carries a single
' [return] value. RelevationWebServiceClient gets its channel and endpoint setup from ClientBase,
' and every operation has two overloads. The first sends a whole request object over that channel;
' the second builds that object from separate arguments, calls the first through the
' RelevationWebService interface, and returns only the reply's [return] member.
' getAuthorizationToken returns an authorizationToken, which is the type every write call and
' doEndRelevation take as securityToken.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace RelevationService
    
    ''' <summary>
    ''' The reply body is wrapped in one element named doWriteQuarter3PatientDataResponse, and the
    ''' single [return] element sits inside it unqualified. Because WrapperName fixes the element
    ''' name, renaming the class does not change what goes on the wire. The field name is bracketed
    ''' because Return is a Visual Basic keyword.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteQuarter3PatientDataResponse", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true)>  _
    Public Class doWriteQuarter3PatientDataResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As Boolean
        
        ''' <summary>
        ''' Leaves [return] at its Boolean default of False until deserialization or the other
        ''' constructor assigns it.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Me is needed on the left side because the parameter has the same name as the field and
        ''' would otherwise hide it.
        ''' </summary>
        Public Sub New(ByVal [return] As Boolean)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteQuarter1PatientData", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true)>  _
    Public Class doWriteQuarter1PatientData
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public securityToken As authorizationToken
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://air.di.bralalio.it/", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public MMGCodFisc As String
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://air.di.bralalio.it/", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public relevation As quarterRelevation
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://air.di.bralalio.it/", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public year As Integer
        
        ''' <summary>
        ''' Creates an empty request whose four fields are then set one by one, which is how the
        ''' field-based doWriteQuarter1PatientData overload in the client below builds its message.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The arguments follow the Order values 0 to 3 of the body members. That is also the order
        ''' in which securityToken, MMGCodFisc, relevation and year are written inside the
        ''' doWriteQuarter1PatientData wrapper element.
        ''' </summary>
        Public Sub New(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As quarterRelevation, ByVal year As Integer)
            MyBase.New
            Me.securityToken = securityToken
            Me.MMGCodFisc = MMGCodFisc
            Me.relevation = relevation
            Me.year = year
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteQuarter1PatientDataResponse", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true)>  _
    Public Class doWriteQuarter1PatientDataResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As Boolean
        
        ''' <summary>
        ''' As with the quarter 3 reply, [return] stays False until it is filled from the received
        ''' message or by the constructor below.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The wrapper name differs from the quarter 3 reply, so each reply class matches only its
        ''' own operation, even though the two bodies have the same shape.
        ''' </summary>
        Public Sub New(ByVal [return] As Boolean)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class RelevationWebServiceClient
        Inherits System.ServiceModel.ClientBase(Of AggiornamentoDordalix.RelevationService.RelevationWebService)
        Implements AggiornamentoDordalix.RelevationService.RelevationWebService
        
        ''' <summary>
        ''' Takes the binding and address from the client endpoint configured for the
        ''' RelevationWebService contract in the application configuration.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks a configured endpoint by its name, which lets configuration hold more than one
        ''' endpoint for this contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Uses the named configuration for the binding but sends to remoteAddress instead of the
        ''' address stored there.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the previous constructor, but takes an address object that is already built
        ''' instead of a string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration at all, because both the binding and the address come from code.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Implements the interface member by handing the whole request object to the channel that
        ''' ClientBase holds for this contract, and returns the reply object unchanged.
        ''' EditorBrowsable Advanced keeps it out of default member lists, so callers usually see
        ''' the field-based overload.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteStartUpPatientData(ByVal request As AggiornamentoDordalix.RelevationService.doWriteStartUpPatientData) As AggiornamentoDordalix.RelevationService.doWriteStartUpPatientDataResponse Implements AggiornamentoDordalix.RelevationService.RelevationWebService.doWriteStartUpPatientData
            Return MyBase.Channel.doWriteStartUpPatientData(request)
        End Function
        
        ''' <summary>
        ''' Example: a call with year 2014 builds a doWriteStartUpPatientData object whose year
        ''' field is 2014 and sends it through the overload above. The caller gets the Boolean
        ''' [return] of the reply. Service faults and channel errors are not caught here and reach
        ''' the caller.
        ''' </summary>
        Public Function doWriteStartUpPatientData(ByVal securityToken As AggiornamentoDordalix.RelevationService.authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As AggiornamentoDordalix.RelevationService.startupRelevation, ByVal year As Integer) As Boolean
            Dim inValue As AggiornamentoDordalix.RelevationService.doWriteStartUpPatientData = New AggiornamentoDordalix.RelevationService.doWriteStartUpPatientData()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.relevation = relevation
            inValue.year = year
            ' The cast to RelevationWebService routes the call through the interface member, which
            ' is the message-level overload above. This avoids relying on overload resolution
            ' between two methods with the same name.
            Dim retVal As AggiornamentoDordalix.RelevationService.doWriteStartUpPatientDataResponse = CType(Me,AggiornamentoDordalix.RelevationService.RelevationWebService).doWriteStartUpPatientData(inValue)
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Same pass-through as the start-up version, using the semestral request and response
        ''' types.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteSemestralPatientData(ByVal request As AggiornamentoDordalix.RelevationService.doWriteSemestralPatientData) As AggiornamentoDordalix.RelevationService.doWriteSemestralPatientDataResponse Implements AggiornamentoDordalix.RelevationService.RelevationWebService.doWriteSemestralPatientData
            Return MyBase.Channel.doWriteSemestralPatientData(request)
        End Function
        
        ''' <summary>
        ''' Follows the same steps as the start-up overload, except that relevation must be a
        ''' semestralRelevation.
        ''' </summary>
        Public Function doWriteSemestralPatientData(ByVal securityToken As AggiornamentoDordalix.RelevationService.authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As AggiornamentoDordalix.RelevationService.semestralRelevation, ByVal year As Integer) As Boolean
            Dim inValue As AggiornamentoDordalix.RelevationService.doWriteSemestralPatientData = New AggiornamentoDordalix.RelevationService.doWriteSemestralPatientData()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.relevation = relevation
            inValue.year = year
            Dim retVal As AggiornamentoDordalix.RelevationService.doWriteSemestralPatientDataResponse = CType(Me,AggiornamentoDordalix.RelevationService.RelevationWebService).doWriteSemestralPatientData(inValue)
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Passes the version request straight to the channel and returns the whole reply object.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getVersion(ByVal request As AggiornamentoDordalix.RelevationService.getVersion) As AggiornamentoDordalix.RelevationService.getVersionResponse Implements AggiornamentoDordalix.RelevationService.RelevationWebService.getVersion
            Return MyBase.Channel.getVersion(request)
        End Function
        
        ''' <summary>
        ''' Sets no fields on the request, and the service's answer comes back as the String in the
        ''' reply's [return] member.
        ''' </summary>
        Public Function getVersion() As String
            Dim inValue As AggiornamentoDordalix.RelevationService.getVersion = New AggiornamentoDordalix.RelevationService.getVersion()
            Dim retVal As AggiornamentoDordalix.RelevationService.getVersionResponse = CType(Me,AggiornamentoDordalix.RelevationService.RelevationWebService).getVersion(inValue)
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Same pass-through as the other write operations, using the yearly request and response
        ''' types.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteYearlyPatientData(ByVal request As AggiornamentoDordalix.RelevationService.doWriteYearlyPatientData) As AggiornamentoDordalix.RelevationService.doWriteYearlyPatientDataResponse Implements AggiornamentoDordalix.RelevationService.RelevationWebService.doWriteYearlyPatientData
            Return MyBase.Channel.doWriteYearlyPatientData(request)
        End Function
        
        ''' <summary>
        ''' Packs the same four values as the other write calls, but with a yearlyRelevation
        ''' payload, and returns the Boolean from the reply.
        ''' </summary>
        Public Function doWriteYearlyPatientData(ByVal securityToken As AggiornamentoDordalix.RelevationService.authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As AggiornamentoDordalix.RelevationService.yearlyRelevation, ByVal year As Integer) As Boolean
            Dim inValue As AggiornamentoDordalix.RelevationService.doWriteYearlyPatientData = New AggiornamentoDordalix.RelevationService.doWriteYearlyPatientData()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.relevation = relevation
            inValue.year = year
            Dim retVal As AggiornamentoDordalix.RelevationService.doWriteYearlyPatientDataResponse = CType(Me,AggiornamentoDordalix.RelevationService.RelevationWebService).doWriteYearlyPatientData(inValue)
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Forwards the end-of-relevation request unchanged and returns the full reply object.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doEndRelevation(ByVal request As AggiornamentoDordalix.RelevationService.doEndRelevation) As AggiornamentoDordalix.RelevationService.doEndRelevationResponse Implements AggiornamentoDordalix.RelevationService.RelevationWebService.doEndRelevation
            Return MyBase.Channel.doEndRelevation(request)
        End Function
        
        ''' <summary>
        ''' Unlike the write calls, it identifies the patient by patientCodFisc rather than
        ''' MMGCodFisc and sends no year. It also returns the doEndRelevationResult object from the
        ''' reply instead of a Boolean.
        ''' </summary>
        Public Function doEndRelevation(ByVal securityToken As AggiornamentoDordalix.RelevationService.authorizationToken, ByVal patientCodFisc As String) As AggiornamentoDordalix.RelevationService.doEndRelevationResult
            Dim inValue As AggiornamentoDordalix.RelevationService.doEndRelevation = New AggiornamentoDordalix.RelevationService.doEndRelevation()
            inValue.securityToken = securityToken
            inValue.patientCodFisc = patientCodFisc
            Dim retVal As AggiornamentoDordalix.RelevationService.doEndRelevationResponse = CType(Me,AggiornamentoDordalix.RelevationService.RelevationWebService).doEndRelevation(inValue)
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Sends the token request as a whole and returns the reply object carrying the
        ''' authorizationToken.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getAuthorizationToken(ByVal request As AggiornamentoDordalix.RelevationService.getAuthorizationToken) As AggiornamentoDordalix.RelevationService.getAuthorizationTokenResponse Implements AggiornamentoDordalix.RelevationService.RelevationWebService.getAuthorizationToken
            Return MyBase.Channel.getAuthorizationToken(request)
        End Function
        
        ''' <summary>
        ''' Builds the request from the MMGCodFisc string and the authenticationToken argument. The
        ''' authorizationToken it returns is the type the write operations and doEndRelevation
        ''' expect as securityToken, so a caller can pass it straight on.
        ''' </summary>
        Public Function getAuthorizationToken(ByVal MMGCodFisc As String, ByVal AuthenticationToken As AggiornamentoDordalix.RelevationService.authenticationToken) As AggiornamentoDordalix.RelevationService.authorizationToken
            Dim inValue As AggiornamentoDordalix.RelevationService.getAuthorizationToken = New AggiornamentoDordalix.RelevationService.getAuthorizationToken()
            inValue.MMGCodFisc = MMGCodFisc
            inValue.AuthenticationToken = AuthenticationToken
            Dim retVal As AggiornamentoDordalix.RelevationService.getAuthorizationTokenResponse = CType(Me,AggiornamentoDordalix.RelevationService.RelevationWebService).getAuthorizationToken(inValue)
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Same pass-through as the quarter 1 operation, using the quarter 3 request and response
        ''' types.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteQuarter3PatientData(ByVal request As AggiornamentoDordalix.RelevationService.doWriteQuarter3PatientData) As AggiornamentoDordalix.RelevationService.doWriteQuarter3PatientDataResponse Implements AggiornamentoDordalix.RelevationService.RelevationWebService.doWriteQuarter3PatientData
            Return MyBase.Channel.doWriteQuarter3PatientData(request)
        End Function
        
        ''' <summary>
        ''' Takes the same fields as the quarter 1 call, including a quarterRelevation. Only the
        ''' request and reply types, and therefore the wrapper element names, tell the service that
        ''' the data belongs to quarter 3.
        ''' </summary>
        Public Function doWriteQuarter3PatientData(ByVal securityToken As AggiornamentoDordalix.RelevationService.authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As AggiornamentoDordalix.RelevationService.quarterRelevation, ByVal year As Integer) As Boolean
            Dim inValue As AggiornamentoDordalix.RelevationService.doWriteQuarter3PatientData = New AggiornamentoDordalix.RelevationService.doWriteQuarter3PatientData()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.relevation = relevation
            inValue.year = year
            Dim retVal As AggiornamentoDordalix.RelevationService.doWriteQuarter3PatientDataResponse = CType(Me,AggiornamentoDordalix.RelevationService.RelevationWebService).doWriteQuarter3PatientData(inValue)
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Sends the quarter 1 request object over the channel and returns the reply object without
        ''' looking at it.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function doWriteQuarter1PatientData(ByVal request As AggiornamentoDordalix.RelevationService.doWriteQuarter1PatientData) As AggiornamentoDordalix.RelevationService.doWriteQuarter1PatientDataResponse Implements AggiornamentoDordalix.RelevationService.RelevationWebService.doWriteQuarter1PatientData
            Return MyBase.Channel.doWriteQuarter1PatientData(request)
        End Function
        
        ''' <summary>
        ''' Fills a doWriteQuarter1PatientData request in the member order declared on that class,
        ''' then returns the Boolean [return] of the doWriteQuarter1PatientDataResponse.
        ''' </summary>
        Public Function doWriteQuarter1PatientData(ByVal securityToken As AggiornamentoDordalix.RelevationService.authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As AggiornamentoDordalix.RelevationService.quarterRelevation, ByVal year As Integer) As Boolean
            Dim inValue As AggiornamentoDordalix.RelevationService.doWriteQuarter1PatientData = New AggiornamentoDordalix.RelevationService.doWriteQuarter1PatientData()
            inValue.securityToken = securityToken
            inValue.MMGCodFisc = MMGCodFisc
            inValue.relevation = relevation
            inValue.year = year
            Dim retVal As AggiornamentoDordalix.RelevationService.doWriteQuarter1PatientDataResponse = CType(Me,AggiornamentoDordalix.RelevationService.RelevationWebService).doWriteQuarter1PatientData(inValue)
            Return retVal.[return]
        End Function
    End Class
End Namespace
