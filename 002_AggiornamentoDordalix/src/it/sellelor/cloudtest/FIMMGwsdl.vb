' Client-side proxy for a SOAP service bound as FIMMGwsdlBinding in the urn:FIMMGwsdl namespace,
' built on SoapHttpClientProtocol so requests and responses are serialized with XmlSerializer and
' sent over HTTP. The SoapInclude attributes on the class register extra types with the
' serializer, so instances of them can appear where the SOAP-encoded messages declare a base or
' object type. The constructor takes the endpoint from application settings. The shadowed Url and
' UseDefaultCredentials properties share the useDefaultCredentialsSetExplicitly flag: default
' credentials are switched on automatically only for a local file-system endpoint, and that choice
' is undone when the URL later moves to a non-local endpoint, unless the caller has set the option
' itself. The per-operation callback fields and the Completed events make up the event-based
' asynchronous surface of the proxy.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace it.sellelor.cloudtest
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="FIMMGwsdlBinding", [Namespace]:="urn:FIMMGwsdl"),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(datoReferto)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(postazioneGM)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(utentesel)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(scadenziario)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(billingM)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(anamnesifamiliare)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(notifica)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(notificaNetDesk)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(trasmissioneNetDesk))>  _
    Partial Public Class FIMMGwsdl
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each remote operation has one SendOrPostCallback field, named after it. This delegate
        ''' type is what SynchronizationContext.Post and AsyncOperation.PostOperationCompleted
        ''' accept, so each field can carry one operation's completion back to the caller's context.
        ''' </summary>
        Private expressfolderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private loginOperationCompleted As System.Threading.SendOrPostCallback
        
        Private loginGuardiaMedicaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private logoutOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The search_* fields match, by name, the search_*Completed events declared further down,
        ''' one pair per query operation.
        ''' </summary>
        Private search_gruppoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private search_num_pazienteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private searchOperationCompleted As System.Threading.SendOrPostCallback
        
        Private search_pazientiOperationCompleted As System.Threading.SendOrPostCallback
        
        Private search_periodiassistenzaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private search_contattiOperationCompleted As System.Threading.SendOrPostCallback
        
        Private search_esenzioniOperationCompleted As System.Threading.SendOrPostCallback
        
        Private search_stilidivitaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private search_prescrizioniOperationCompleted As System.Threading.SendOrPostCallback
        
        Private search_farmaciOperationCompleted As System.Threading.SendOrPostCallback
        
        Private search_vaccinazioniOperationCompleted As System.Threading.SendOrPostCallback
        
        Private search_certificatiOperationCompleted As System.Threading.SendOrPostCallback
        
        Private search_monitoraggiOperationCompleted As System.Threading.SendOrPostCallback
        
        Private search_esitiOperationCompleted As System.Threading.SendOrPostCallback
        
        Private search_patologieOperationCompleted As System.Threading.SendOrPostCallback
        
        Private search_pazienti_smallOperationCompleted As System.Threading.SendOrPostCallback
        
        Private search_medicoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private search_status_pazienteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private search_diariOperationCompleted As System.Threading.SendOrPostCallback
        
        Private search_allergieOperationCompleted As System.Threading.SendOrPostCallback
        
        Private search_ricoveriOperationCompleted As System.Threading.SendOrPostCallback
        
        Private search_scadenziariOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The write_* fields follow the same per-operation naming as the search fields above.
        ''' </summary>
        Private writeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private write_periodoassistenzaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private write_anagraficaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private write_contattoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private write_esenzioneOperationCompleted As System.Threading.SendOrPostCallback
        
        Private write_allergiaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private write_stiledivitaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private write_ricoveroOperationCompleted As System.Threading.SendOrPostCallback
        
        Private write_prescrizioneOperationCompleted As System.Threading.SendOrPostCallback
        
        Private write_farmacoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private write_vaccinazioneOperationCompleted As System.Threading.SendOrPostCallback
        
        Private write_certificatoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private write_monitoraggioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private write_esitoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private write_esito_refertiOperationCompleted As System.Threading.SendOrPostCallback
        
        Private write_patologiaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private write_diarioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private write_scadenziarioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private invio_RefertoPazienteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private invio_DatiRefertoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private elenco_RefertiPazienteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private elenco_RefertiMedicoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private elenco_RefertiMediciGruppoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private invia_EmailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private invia_EmailImpleaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private salvaOutImpleaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private lettura_RefertoPazienteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private lettura_DatiRefertoPazienteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private read_notificheOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getNumeroNuoveNotificheOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getNuoveNotificheNetDeskOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getNuoveTrasmissioniNetDeskOperationCompleted As System.Threading.SendOrPostCallback
        
        Private delete_recordOperationCompleted As System.Threading.SendOrPostCallback
        
        Private check_medicoabilitatoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private cambioPwdOperationCompleted As System.Threading.SendOrPostCallback
        
        Private insertDataMetedaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private exportPazientiMetedaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private exportPazienteMetedaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while UseDefaultCredentials holds the value the constructor chose
        ''' automatically for a local endpoint. It becomes True once a value is assigned through the
        ''' shadowed property, or when the constructor finds the endpoint is not local. The Url
        ''' setter reads it to decide whether the automatic choice may be reverted.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor runs first, so the protocol state exists before Url is
            ' assigned.
            MyBase.New
            ' Assigning through Me.Url runs the shadowed setter below rather than the base
            ' property. Its local-endpoint check therefore looks at the base's current URL before
            ' the settings value is stored.
            Me.Url = My.MySettings.Default.kupgrade_it_sellelor_cloudtest_FIMMGwsdl
            ' Only a local file-system endpoint gets default credentials automatically. For
            ' example, if the settings value is a local path, the branch below sets
            ' UseDefaultCredentials to True and then marks that choice as not explicit.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must come after the previous line. The shadowed setter has just set the
                ' flag to True, and resetting it to False records that the value was chosen
                ' automatically, so a later change to a remote Url may clear it.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the flag becomes True without UseDefaultCredentials
                ' being touched. The Url setter will then never clear a credential setting that
                ' this class did not make.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base property rather than overriding it. The credential logic runs
        ''' only when the proxy is reached through a FIMMGwsdl-typed reference; code holding it as
        ''' SoapHttpClientProtocol calls the base Url directly.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current URL is local, the credential setting
                ' was made automatically by the constructor, and the new URL is not local.
                ' Example: a proxy constructed against a local path, with no explicit credential
                ' choice, is then given a remote HTTP URL. The flag is False and both locality
                ' checks pass, so default credentials are switched off before the new URL is
                ' stored.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes to MyBase rather than Me, so the flag stays False. Going through
                    ' the shadowed setter would mark the value as explicit and block later
                    ' automatic handling.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The URL is stored only after the check, because the check compares against the
                ' old base value.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that any assignment made through this class is recorded as explicit, which
        ''' stops the Url setter from later overriding the caller's choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Set after the base assignment. The constructor depends on this line running,
                ' then resets the flag itself for the automatic local-endpoint case.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event expressfolderCompleted As expressfolderCompletedEventHandler
        
        '''<remarks/>
        Public Event loginCompleted As loginCompletedEventHandler
        
        '''<remarks/>
        Public Event loginGuardiaMedicaCompleted As loginGuardiaMedicaCompletedEventHandler
        
        '''<remarks/>
        Public Event logoutCompleted As logoutCompletedEventHandler
        
        '''<remarks/>
        Public Event search_gruppoCompleted As search_gruppoCompletedEventHandler
        
        '''<remarks/>
        Public Event search_num_pazienteCompleted As search_num_pazienteCompletedEventHandler
        
        '''<remarks/>
        Public Event searchCompleted As searchCompletedEventHandler
        
        '''<remarks/>
        Public Event search_pazientiCompleted As search_pazientiCompletedEventHandler
        
        '''<remarks/>
        Public Event search_periodiassistenzaCompleted As search_periodiassistenzaCompletedEventHandler
        
        '''<remarks/>
        Public Event search_contattiCompleted As search_contattiCompletedEventHandler
        
        '''<remarks/>
        Public Event search_esenzioniCompleted As search_esenzioniCompletedEventHandler
        
        '''<remarks/>
        Public Event search_stilidivitaCompleted As search_stilidivitaCompletedEventHandler
        
        '''<remarks/>
        Public Event search_prescrizioniCompleted As search_prescrizioniCompletedEventHandler
        
        '''<remarks/>
        Public Event search_farmaciCompleted As search_farmaciCompletedEventHandler
        
        '''<remarks/>
        Public Event search_vaccinazioniCompleted As search_vaccinazioniCompletedEventHandler
        
        '''<remarks/>
        Public Event search_certificatiCompleted As search_certificatiCompletedEventHandler
        
        '''<remarks/>
        Public Event search_monitoraggiCompleted As search_monitoraggiCompletedEventHandler
        
        '''<remarks/>
        Public Event search_esitiCompleted As search_esitiCompletedEventHandler
        
        '''<remarks/>
        Public Event search_patologieCompleted As search_patologieCompletedEventHandler
        
        '''<remarks/>
        Public Event search_pazienti_smallCompleted As search_pazienti_smallCompletedEventHandler
        
        '''<remarks/>
        Public Event search_medicoCompleted As search_medicoCompletedEventHandler
        
        '''<remarks/>
        Public Event search_status_pazienteCompleted As search_status_pazienteCompletedEventHandler
        
        '''<remarks/>
        Public Event search_diariCompleted As search_diariCompletedEventHandler
        
        '''<remarks/>
        Public Event search_allergieCompleted As search_allergieCompletedEventHandler
        
        '''<remarks/>
        Public Event search_ricoveriCompleted As search_ricoveriCompletedEventHandler
        
        '''<remarks/>
        Public Event search_scadenziariCompleted As search_scadenziariCompletedEventHandler
        
        '''<remarks/>
        Public Event writeCompleted As writeCompletedEventHandler
        
        '''<remarks/>
        Public Event write_periodoassistenzaCompleted As write_periodoassistenzaCompletedEventHandler
        
        '''<remarks/>
        Public Event write_anagraficaCompleted As write_anagraficaCompletedEventHandler
        
        '''<remarks/>
        Public Event write_contattoCompleted As write_contattoCompletedEventHandler
        
    End Class
    
End Namespace
