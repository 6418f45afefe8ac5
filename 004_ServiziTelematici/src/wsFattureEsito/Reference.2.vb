Option Strict Off
Option Explicit On

Namespace wsFattureEsito
    
    ''' <summary>
    ''' Outcome of a rejected sending (protocol, date, state, description), the counterpart of
    ''' dettaglioEsitoPositivo without its counters.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://esitoinvio.p730.sanita.sogei.it/")>  _
    Public Class dettaglioEsitoNegativo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing field for protocollo. XmlSerializer fills it through the public setter, so
        ''' PropertyChanged also fires while a reply is being read.
        ''' </summary>
        Private protocolloField As String
        
        Private dataInvioField As String
        
        ''' <summary>
        ''' A reply that lacks the stato element leaves this at 0. That reads the same as an
        ''' explicit 0.
        ''' </summary>
        Private statoField As Integer
        
        Private descrizioneField As String
        
        ''' <summary>
        ''' Order 0 to 3 fixes the element sequence: protocollo, dataInvio, stato, descrizione.
        ''' Every serialized member carries an Order, so any added property needs one too.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property protocollo() As String
            Get
                Return Me.protocolloField
            End Get
            Set
                Me.protocolloField = value
                Me.RaisePropertyChanged("protocollo")
            End Set
        End Property

        ''' <summary>
        ''' The sending date is kept as the raw text from the reply. Nothing here parses it or
        ''' checks its format.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property dataInvio() As String
            Get
                Return Me.dataInvioField
            End Get
            Set
                Me.dataInvioField = value
                Me.RaisePropertyChanged("dataInvio")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property stato() As Integer
            Get
                Return Me.statoField
            End Get
            Set
                Me.statoField = value
                Me.RaisePropertyChanged("stato")
            End Set
        End Property

        ''' <summary>
        ''' Last element of the sequence. Its Order 3 must stay the highest unless new elements
        ''' really follow it on the wire.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property descrizione() As String
            Get
                Return Me.descrizioneField
            End Get
            Set
                Me.descrizioneField = value
                Me.RaisePropertyChanged("descrizione")
            End Set
        End Property

        ''' <summary>
        ''' Implemented so that bound UI can react to changes. Handlers run synchronously on
        ''' whatever thread assigns the property.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Each setter calls this after storing the value, so a handler reading the property sees
        ''' the new value. It fires even when the value is unchanged.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' With no handler attached, RaiseEvent does nothing, so plain serialization use costs
            ' only the event-args allocation.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Service contract of the 730 sending-outcome service, implemented by EsitoInvioDatiSpesa730Client.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://esitoinvio.p730.sanita.sogei.it/", ConfigurationName:="wsFattureEsito.EsitoInvioDatiSpesa730")>  _
    Public Interface EsitoInvioDatiSpesa730
        
        ''' <summary>
        ''' Action is the SOAP action header sent with the request. ReplyAction "*" accepts a reply
        ''' with any action. SupportFaults makes fault details go through XmlSerializer like the
        ''' messages.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://esitoinvio.p730.sanita.sogei.it/EsitoInvii", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function EsitoInvii(ByVal request As ServiziTelematici.wsFattureEsito.EsitoInviiRequest) As ServiziTelematici.wsFattureEsito.EsitoInviiResponse
        
    End Interface
    
End Namespace
