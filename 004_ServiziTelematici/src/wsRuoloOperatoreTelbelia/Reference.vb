Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.ServiceModel

Namespace wsRuoloOperatoreTelbelia
    
    ''' <summary>
    ''' As a List subclass it supports Add, Remove and indexing directly. The collection contract
    ''' names the outer element elencoIncarichi and each item element incarico.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.CollectionDataContractAttribute(Name:="elencoIncarichi", [Namespace]:="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/", ItemName:="incarico"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class elencoIncarichi
        Inherits System.Collections.Generic.List(Of PridaLix.ServiceReference1.incarico)
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' Because IsWrapped is false, the Body member's Name, getRuoliStruttureOperatore, becomes the
    ''' element placed directly in the SOAP body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class getRuoliStruttureOperatoreRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/", Name:="getRuoliStruttureOperatore", Order:=0)>  _
        Public Body As getRuoliStruttureOperatoreRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As getRuoliStruttureOperatoreRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")>  _
    Public Class getRuoliStruttureOperatoreRequestBody
        
        ''' <summary>
        ''' With EmitDefaultValue false, a Nothing codFiscaleOperatore is left out of the message
        ''' entirely rather than sent as a nil element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public codFiscaleOperatore As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal codFiscaleOperatore As String)
            MyBase.New
            Me.codFiscaleOperatore = codFiscaleOperatore
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class getRuoliStruttureOperatoreResponse
        
        ''' <summary>
        ''' The Name getRuoliStruttureOperatoreResponse is the body element this member is read
        ''' from.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/", Name:="getRuoliStruttureOperatoreResponse", Order:=0)>  _
        Public Body As getRuoliStruttureOperatoreResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As getRuoliStruttureOperatoreResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")>  _
    Public Class getRuoliStruttureOperatoreResponseBody
        
        ''' <summary>
        ''' The brackets escape the VB keyword Return. EmitDefaultValue false means a Nothing result
        ''' is not written.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public [return] As PridaLix.ServiceReference1.ruoliStruttureOperatoreResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal [return] As PridaLix.ServiceReference1.ruoliStruttureOperatoreResponse)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    ''' <summary>
    ''' Like the other proxies, the channel is managed by ClientBase, and the five constructors pick
    ''' the endpoint from configuration or from an explicit binding and address.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class AAAClient
        Inherits System.ServiceModel.ClientBase(Of ServiziTelematici.wsRuoloOperatoreTelbelia.AAA)
        Implements ServiziTelematici.wsRuoloOperatoreTelbelia.AAA
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function wsRuoloOperatoreTelbelia_AAA_getRuoliStruttureOperatore(ByVal request As getRuoliStruttureOperatoreRequest) As getRuoliStruttureOperatoreResponse Implements AAA.getRuoliStruttureOperatore
            ' Passes the message unchanged to the channel. Faults and communication errors
            ' propagate to the caller.
            Return MyBase.Channel.getRuoliStruttureOperatore(request)
        End Function
        
        ''' <summary>
        ''' Builds the request in two levels, an outer message and an inner Body holding the code,
        ''' and returns only Body.[return] from the reply. The input is not validated here.
        ''' </summary>
        Public Function getRuoliStruttureOperatore(ByVal codFiscaleOperatore As String) As PridaLix.ServiceReference1.ruoliStruttureOperatoreResponse
            Dim inValue As getRuoliStruttureOperatoreRequest = New getRuoliStruttureOperatoreRequest()
            inValue.Body = New getRuoliStruttureOperatoreRequestBody()
            inValue.Body.codFiscaleOperatore = codFiscaleOperatore
            ' Casting to AAA dispatches to the interface implementation above, which is the member
            ' that actually sends the message.
            Dim retVal As getRuoliStruttureOperatoreResponse = CType(Me,AAA).getRuoliStruttureOperatore(inValue)
            Return retVal.Body.[return]
        End Function
    End Class
End Namespace
