' Declares the SOAP message wrappers and data types that a client of the relevation service sends
' and receives. Option Strict Off lets implicit narrowing conversions compile, and Option Explicit
' On still requires every variable to be declared. Every request wrapper except getVersion carries
' securityToken and MMGCodFisc first, followed by any payload for the operation. Every response
' wrapper carries a single [return] member, and WCF writes body members as child elements of the
' named wrapper in their Order. The credential and result classes raise PropertyChanged on each
' property set, while periodInformation only stores values.
Option Strict Off
Option Explicit On

' Types of the AIR relevation service that the client (Reference.4.vb) uses and this folder lacked: copied from 002's
' RelevationService proxy and periodInformation from 002's airRelevation proxy of the same service; the patients-number and
' current-period message pairs written in the same shape.

Namespace wsSchedeGIDiabeteRilevazione
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class authenticationToken
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Backing fields for the four credential properties, which are serialized in the order
        ''' clientSecret, password, role, username (Order 0 to 3); the secret and password sit here
        ''' as ordinary strings for as long as the object lives.
        ''' </summary>
        Private clientSecretField As String

        Private passwordField As String

        Private roleField As String

        Private usernameField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property clientSecret() As String
            Get
                ' Form Unqualified means the child element is written without a namespace prefix,
                ' even though the type itself belongs to the service namespace.
                Return Me.clientSecretField
            End Get
            Set
                Me.clientSecretField = value
                ' The event fires on every assignment, including one that stores the same value
                ' again, so a listener that only cares about real changes must compare old and new
                ' values itself.
                Me.RaisePropertyChanged("clientSecret")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property password() As String
            Get
                ' The getter returns the stored string unchanged, and Nothing stays Nothing.
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
                ' The name passed must match the property name exactly, because bindings match
                ' notifications by that string.
                Me.RaisePropertyChanged("password")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property role() As String
            Get
                Return Me.roleField
            End Get
            Set
                Me.roleField = value
                ' The setter does no validation, so any string, empty or Nothing, is accepted and
                ' reported.
                Me.RaisePropertyChanged("role")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
                ' Once this last setter runs, all four credentials are in place and a listener has
                ' seen one notification per property.
                Me.RaisePropertyChanged("username")
            End Set
        End Property

        ''' <summary>
        ''' Implementing INotifyPropertyChanged lets data binding follow edits; RaiseEvent with no
        ''' subscribers does nothing, so the setters work when nothing listens.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Sender is always this instance, so one handler attached to several tokens can tell
            ' them apart by the sender argument.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doEndRelevation", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=True)>  _
    Public Class doEndRelevation

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public securityToken As authorizationToken

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public MMGCodFisc As String

        '''<remarks/>
        Public Sub New()
            ' The empty constructor lets the serialization layer create the wrapper before it
            ' fills the body members from the incoming message.
            MyBase.New
        End Sub

        '''<remarks/>
        Public Sub New(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String)
            MyBase.New
            ' Arguments are stored as given, with no check for Nothing and no copying of the token
            ' object, so later changes to the token show up in this request.
            Me.securityToken = securityToken
            ' MMGCodFisc goes out as the second element of the wrapper, after the token.
            Me.MMGCodFisc = MMGCodFisc
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doEndRelevationResponse", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=True)>  _
    Public Class doEndRelevationResponse

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As doEndRelevationResult

        '''<remarks/>
        Public Sub New()
            ' Used when the reply is read: the instance is created empty and [return] is filled
            ' afterwards.
            MyBase.New
        End Sub

        '''<remarks/>
        Public Sub New(ByVal [return] As doEndRelevationResult)
            MyBase.New
            ' [return] is bracketed because Return is a keyword in Visual Basic; the element name
            ' on the wire is still "return".
            Me.[return] = [return]
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class doEndRelevationResult
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' mailSent has no Specified partner, so it is always written, and it reads as False when
        ''' the element is missing from a reply.
        ''' </summary>
        Private mailSentField As Boolean

        ''' <summary>
        ''' A reference type needs no Specified flag, because a missing element simply leaves mmgCF
        ''' as Nothing.
        ''' </summary>
        Private mmgCFField As String

        ''' <summary>
        ''' Each Long counter below is paired with a Boolean flag, since a value type cannot be
        ''' Nothing and the flag is the only way to tell a real zero from an absent element.
        ''' </summary>
        Private quarterField As Long

        ''' <summary>
        ''' XmlSerializer sets this flag to True when it reads a quarter element, and it writes
        ''' quarter only when the flag is True.
        ''' </summary>
        Private quarterFieldSpecified As Boolean

        ''' <summary>
        ''' quarterValid follows the same value-and-flag pattern as quarter, as do the semestral,
        ''' startup and yearly counters and their Valid counterparts.
        ''' </summary>
        Private quarterValidField As Long

        Private quarterValidFieldSpecified As Boolean

        Private semestralField As Long

        Private semestralFieldSpecified As Boolean

        ''' <summary>
        ''' Taken together, the ten elements mailSent through yearlyValid carry Order 0 to 9, which
        ''' fixes their sequence in the XML.
        ''' </summary>
        Private semestralValidField As Long

        Private semestralValidFieldSpecified As Boolean

        Private startupField As Long

        Private startupFieldSpecified As Boolean

        Private startupValidField As Long

        Private startupValidFieldSpecified As Boolean

        Private yearlyField As Long

        Private yearlyFieldSpecified As Boolean

        Private yearlyValidField As Long

        ''' <summary>
        ''' Last flag of the set, so eight of the ten serialized properties carry a Specified
        ''' partner.
        ''' </summary>
        Private yearlyValidFieldSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property mailSent() As Boolean
            Get
                ' Returns the stored flag as read from the reply, or False if nothing was read.
                Return Me.mailSentField
            End Get
            Set
                Me.mailSentField = value
                Me.RaisePropertyChanged("mailSent")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property mmgCF() As String
            Get
                Return Me.mmgCFField
            End Get
            Set
                Me.mmgCFField = value
                ' Notifications use the property's own name, not the field name, so bindings to
                ' mmgCF pick them up.
                Me.RaisePropertyChanged("mmgCF")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property quarter() As Long
            Get
                ' For example, if a reply holds quarter 3 but no semestral element, reading gives
                ' quarter = 3 with quarterSpecified = True and semestral = 0 with
                ' semestralSpecified = False.
                Return Me.quarterField
            End Get
            Set
                Me.quarterField = value
                ' Assigning quarter does not set quarterSpecified; to send a value, the code must
                ' also set the flag to True, or the element is left out.
                Me.RaisePropertyChanged("quarter")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property quarterSpecified() As Boolean
            Get
                ' XmlIgnore keeps the flag itself out of the XML; the serializer only consults it.
                Return Me.quarterFieldSpecified
            End Get
            Set
                Me.quarterFieldSpecified = value
                ' The flag raises its own notification, separate from the one for quarter.
                Me.RaisePropertyChanged("quarterSpecified")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property quarterValid() As Long
            Get
                ' A value of zero here means something only when quarterValidSpecified is True.
                Return Me.quarterValidField
            End Get
            Set
                Me.quarterValidField = value
                Me.RaisePropertyChanged("quarterValid")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property quarterValidSpecified() As Boolean
            Get
                ' Reads as False after deserializing a reply that omitted quarterValid.
                Return Me.quarterValidFieldSpecified
            End Get
            Set
                Me.quarterValidFieldSpecified = value
                Me.RaisePropertyChanged("quarterValidSpecified")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property semestral() As Long
            Get
                ' Returns 0 when the reply had no semestral element; check semestralSpecified
                ' before relying on it.
                Return Me.semestralField
            End Get
            Set
                Me.semestralField = value
                Me.RaisePropertyChanged("semestral")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property semestralSpecified() As Boolean
            Get
                ' Governs whether semestral is written on send and records whether it was present
                ' on receive.
                Return Me.semestralFieldSpecified
            End Get
            Set
                Me.semestralFieldSpecified = value
                Me.RaisePropertyChanged("semestralSpecified")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property semestralValid() As Long
            Get
                ' Same zero-versus-absent rule as the other counters.
                Return Me.semestralValidField
            End Get
            Set
                Me.semestralValidField = value
                Me.RaisePropertyChanged("semestralValid")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property semestralValidSpecified() As Boolean
            Get
                Return Me.semestralValidFieldSpecified
            End Get
            Set
                Me.semestralValidFieldSpecified = value
                Me.RaisePropertyChanged("semestralValidSpecified")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property startup() As Long
            Get
                ' startup is read like quarter: its value counts only together with
                ' startupSpecified.
                Return Me.startupField
            End Get
            Set
                Me.startupField = value
                Me.RaisePropertyChanged("startup")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property startupSpecified() As Boolean
            Get
                ' False unless the element was present in the reply or the caller set it
                ' explicitly.
                Return Me.startupFieldSpecified
            End Get
            Set
                Me.startupFieldSpecified = value
                Me.RaisePropertyChanged("startupSpecified")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property startupValid() As Long
            Get
                ' Returns 0 both for an explicit zero and for a missing element, which
                ' startupValidSpecified separates.
                Return Me.startupValidField
            End Get
            Set
                Me.startupValidField = value
                Me.RaisePropertyChanged("startupValid")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property startupValidSpecified() As Boolean
            Get
                Return Me.startupValidFieldSpecified
            End Get
            Set
                Me.startupValidFieldSpecified = value
                Me.RaisePropertyChanged("startupValidSpecified")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=8)>  _
        Public Property yearly() As Long
            Get
                ' yearly follows the same pattern and is the last counter before the Valid pair.
                Return Me.yearlyField
            End Get
            Set
                Me.yearlyField = value
                Me.RaisePropertyChanged("yearly")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property yearlySpecified() As Boolean
            Get
                ' Set by the serializer when a yearly element is read.
                Return Me.yearlyFieldSpecified
            End Get
            Set
                Me.yearlyFieldSpecified = value
                Me.RaisePropertyChanged("yearlySpecified")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=9)>  _
        Public Property yearlyValid() As Long
            Get
                ' Last element of the result in Order.
                Return Me.yearlyValidField
            End Get
            Set
                Me.yearlyValidField = value
                Me.RaisePropertyChanged("yearlyValid")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property yearlyValidSpecified() As Boolean
            Get
                Return Me.yearlyValidFieldSpecified
            End Get
            Set
                Me.yearlyValidFieldSpecified = value
                ' Each setter in this class, flags included, ends with exactly one notification.
                Me.RaisePropertyChanged("yearlyValidSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Same event contract as in authenticationToken: raised by every setter, harmless with no
        ''' subscribers.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Raised synchronously on the thread that set the property, so handlers that touch UI
            ' must be called on the UI thread.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteSemestralPatientData", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=True)>  _
    Public Class doWriteSemestralPatientData

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public securityToken As authorizationToken

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public MMGCodFisc As String

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public relevation As semestralRelevation

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public year As Integer

        '''<remarks/>
        Public Sub New()
            ' Parameterless constructor used when the serialization layer builds the request.
            MyBase.New
        End Sub

        '''<remarks/>
        Public Sub New(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As semestralRelevation, ByVal year As Integer)
            MyBase.New
            ' securityToken is typed authorizationToken, a different type from the
            ' authenticationToken class declared here.
            Me.securityToken = securityToken
            Me.MMGCodFisc = MMGCodFisc
            ' The relevation payload is a semestralRelevation; the start-up and quarter requests
            ' use their own payload types in the same position (Order 2).
            Me.relevation = relevation
            ' year is an Integer with no Specified flag, so it is always sent, and a request built
            ' with the empty constructor sends 0.
            Me.year = year
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteSemestralPatientDataResponse", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=True)>  _
    Public Class doWriteSemestralPatientDataResponse

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As Boolean

        '''<remarks/>
        Public Sub New()
            ' The Boolean reply reads as False when the element is missing, so False cannot be
            ' told apart from an absent value.
            MyBase.New
        End Sub

        '''<remarks/>
        Public Sub New(ByVal [return] As Boolean)
            MyBase.New
            ' Stores the server's acknowledgement as received.
            Me.[return] = [return]
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteStartUpPatientData", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=True)>  _
    Public Class doWriteStartUpPatientData

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public securityToken As authorizationToken

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public MMGCodFisc As String

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public relevation As startupRelevation

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public year As Integer

        '''<remarks/>
        Public Sub New()
            ' Same four-member layout as the semestral request: token, MMGCodFisc, payload, year.
            MyBase.New
        End Sub

        '''<remarks/>
        Public Sub New(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As startupRelevation, ByVal year As Integer)
            MyBase.New
            Me.securityToken = securityToken
            Me.MMGCodFisc = MMGCodFisc
            ' The payload is a startupRelevation held by reference, so changes made to it before
            ' sending end up in the message.
            Me.relevation = relevation
            ' No range check is done on year; whatever the caller passes is serialized.
            Me.year = year
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteStartUpPatientDataResponse", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=True)>  _
    Public Class doWriteStartUpPatientDataResponse

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As Boolean

        '''<remarks/>
        Public Sub New()
            ' Empty instance for reading the start-up reply.
            MyBase.New
        End Sub

        '''<remarks/>
        Public Sub New(ByVal [return] As Boolean)
            MyBase.New
            ' True or False as the service returned it in the "return" element.
            Me.[return] = [return]
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getVersion", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=True)>  _
    Public Class getVersion

        '''<remarks/>
        Public Sub New()
            ' getVersion has no body members, so the request is just an empty wrapper element in
            ' the service namespace.
            MyBase.New
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getVersionResponse", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=True)>  _
    Public Class getVersionResponse

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As String

        '''<remarks/>
        Public Sub New()
            ' [return] stays Nothing when the reply carries no return element.
            MyBase.New
        End Sub

        '''<remarks/>
        Public Sub New(ByVal [return] As String)
            MyBase.New
            ' The version is kept as a plain string, with no parsing or comparison done here.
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
        ''' Builds an empty quarter request for the serializer to fill.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Carries a quarterRelevation in Order 2; the shape matches the semestral and start-up
        ''' requests, so only the payload type differs.
        ''' </summary>
        Public Sub New(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As quarterRelevation, ByVal year As Integer)
            MyBase.New
            Me.securityToken = securityToken
            Me.MMGCodFisc = MMGCodFisc
            Me.relevation = relevation
            ' year goes last (Order 3), after the payload.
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
        
        Public Sub New()
            ' Empty reply object, filled from the "return" element.
            MyBase.New
        End Sub
        
        Public Sub New(ByVal [return] As Boolean)
            MyBase.New
            ' As with the other write replies, a missing element leaves this False.
            Me.[return] = [return]
        End Sub
    End Class
    
    ''' <summary>
    ''' Plain data holder: it does not implement INotifyPropertyChanged, so edits are not reported,
    ''' and its elements carry no Order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class periodInformation
        Inherits Object
        
        ''' <summary>
        ''' Backing fields for the period data; none has a Specified partner, so missing elements
        ''' leave the type's default values.
        ''' </summary>
        Private currentQuarterField As Integer
        
        ''' <summary>
        ''' Date fields are value types: an absent element leaves the default Date, which cannot be
        ''' told apart from a real value.
        ''' </summary>
        Private relevationPeriodStartField As Date
        
        Private relevationPeriodEndField As Date
        
        Private sendPeriodOpeningField As Date
        
        Private sendPeriodClosingField As Date
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property currentQuarter() As Integer
            Get
                ' Returns 0 when the reply had no currentQuarter element.
                Return Me.currentQuarterField
            End Get
            Set
                ' The setter checks no range; any Integer is accepted.
                Me.currentQuarterField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property relevationPeriodStart() As Date
            Get
                ' XmlSerializer reads these Date values from xs:dateTime text, so the Kind of the
                ' result depends on whether the text carried an offset.
                Return Me.relevationPeriodStartField
            End Get
            Set
                Me.relevationPeriodStartField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property relevationPeriodEnd() As Date
            Get
                ' The end of the collection window, read the same way as its start.
                Return Me.relevationPeriodEndField
            End Get
            Set
                Me.relevationPeriodEndField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property sendPeriodOpening() As Date
            Get
                ' Opening of the sending window as received; nothing here checks that it falls
                ' before the closing.
                Return Me.sendPeriodOpeningField
            End Get
            Set
                Me.sendPeriodOpeningField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property sendPeriodClosing() As Date
            Get
                ' Closing of the sending window; comparing it with the current time is left to the
                ' caller.
                Return Me.sendPeriodClosingField
            End Get
            Set
                ' Plain assignment, with no notification and no validation.
                Me.sendPeriodClosingField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request of doWritePatientsNumber: the doctor's count of patients in integrated diabetes care and in care, at updateTime.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWritePatientsNumber", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true)>  _
    Public Class doWritePatientsNumber
        
        ''' <summary>
        ''' Token first (Order 0), the same position every authenticated request uses.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken
        
        ''' <summary>
        ''' MMGCodFisc is the second body element, as in the other requests.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public MMGCodFisc As String
        
        ''' <summary>
        ''' Integer counts with no Specified flag: both are always sent, and an unset count goes out
        ''' as 0.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public patientsInIntegratedDiabetesCare As Integer
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public patientsInCare As Integer
        
        ''' <summary>
        ''' When written as xs:dateTime, a Date of Kind Local carries the machine's offset, Utc
        ''' carries Z and Unspecified carries none, so the same clock reading can reach the server
        ''' as different instants.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public updateTime As Date
        
        Public Sub New()
            ' Used by the serialization layer, and by callers that prefer to set the fields one by
            ' one.
            MyBase.New
        End Sub
        
        Public Sub New(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken, ByVal MMGCodFisc As String, ByVal patientsInIntegratedDiabetesCare As Integer, ByVal patientsInCare As Integer, ByVal updateTime As Date)
            MyBase.New
            ' All five arguments are stored without checks, in the same order as their Order
            ' values.
            Me.securityToken = securityToken
            Me.MMGCodFisc = MMGCodFisc
            Me.patientsInIntegratedDiabetesCare = patientsInIntegratedDiabetesCare
            Me.patientsInCare = patientsInCare
            ' updateTime is stored as passed, so its Kind is kept as the caller supplied it.
            Me.updateTime = updateTime
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWritePatientsNumberResponse", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true)>  _
    Public Class doWritePatientsNumberResponse
        
        ''' <summary>
        ''' Single Boolean acknowledgement for the patient counts.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As Boolean
        
        Public Sub New()
            ' Empty reply object for deserialization.
            MyBase.New
        End Sub
        
        Public Sub New(ByVal [return] As Boolean)
            MyBase.New
            ' A missing element reads as False, the same as a refusal.
            Me.[return] = [return]
        End Sub
    End Class
    
    ''' <summary>
    ''' Request of getCurrentPeriod: which quarter is being collected and when sending is open.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getCurrentPeriod", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true)>  _
    Public Class getCurrentPeriod
        
        ''' <summary>
        ''' Only the token and MMGCodFisc are sent; the reply carries all the period data.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken
        
        ''' <summary>
        ''' Second and last body element of this request.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public MMGCodFisc As String
        
        Public Sub New()
            ' Empty request, to be filled before sending.
            MyBase.New
        End Sub
        
        Public Sub New(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken, ByVal MMGCodFisc As String)
            MyBase.New
            Me.securityToken = securityToken
            ' Both members are stored as given, with no check for Nothing.
            Me.MMGCodFisc = MMGCodFisc
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getCurrentPeriodResponse", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true)>  _
    Public Class getCurrentPeriodResponse
        
        ''' <summary>
        ''' The reply wraps one periodInformation; if the element is absent, [return] stays Nothing,
        ''' so callers must check before reading its dates.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As ServiziTelematici.wsSchedeGIDiabeteRilevazione.periodInformation
        
        Public Sub New()
            ' Empty reply object, filled when the response is read.
            MyBase.New
        End Sub
        
        Public Sub New(ByVal [return] As ServiziTelematici.wsSchedeGIDiabeteRilevazione.periodInformation)
            MyBase.New
            ' Keeps the same periodInformation instance that was passed in, without copying it.
            Me.[return] = [return]
        End Sub
    End Class
    
End Namespace
