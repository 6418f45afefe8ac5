Option Strict Off
Option Explicit On

' Types of the AIR patient-data service that the client (PatientDataWebServiceClient.vb) uses and this folder lacked:
' copied from 002's PatientData proxy of the same service; the disenrollment pair follows this folder's enrollment pair.

Namespace wsSchedeGIDiabetePazienti
    
    ''' <summary>
    ''' Credentials sent inside getAuthorizationToken. XmlSerializer requires that once one member
    ''' of a class has an Order, every serialized member has one, so any new property here needs an
    ''' Order too. This class is distinct from authorizationToken, the type the response returns and
    ''' the write calls carry.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://air.di.bralalio.it/"),  _
     System.SerializableAttribute()>  _
    Public Class authenticationToken
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The backing fields are private, so XmlSerializer never writes them directly; it goes
        ''' through the public properties, and assigning a field directly skips PropertyChanged.
        ''' </summary>
        Private clientSecretField As String
        
        Private passwordField As String
        
        Private roleField As String
        
        Private usernameField As String
        
        ''' <summary>
        ''' Unqualified form writes the element in no namespace, and Order 0 puts clientSecret
        ''' first. The setter raises PropertyChanged with the literal property name, which must
        ''' follow any rename or bindings stop updating.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property clientSecret() As String
            Get
                Return Me.clientSecretField
            End Get
            Set
                Me.clientSecretField = value
                Me.RaisePropertyChanged("clientSecret")
            End Set
        End Property
        
        ''' <summary>
        ''' Second element (Order 1). The setter does not compare values, so it raises
        ''' PropertyChanged even when the new value equals the old one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
                Me.RaisePropertyChanged("password")
            End Set
        End Property
        
        ''' <summary>
        ''' Third element (Order 2). A value of Nothing leaves the element out, because
        ''' XmlSerializer skips a null reference member that is not marked nullable.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property role() As String
            Get
                Return Me.roleField
            End Get
            Set
                Me.roleField = value
                Me.RaisePropertyChanged("role")
            End Set
        End Property
        
        ''' <summary>
        ''' username closes the sequence at Order 3.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
                Me.RaisePropertyChanged("username")
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers hear every assignment made through a property, with the property name as the
        ''' argument.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached. Being Protected, this is the one
        ''' place a derived class can raise the event from.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Request message of getAuthorizationToken. IsWrapped with WrapperName puts MMGCodFisc and
    ''' AuthenticationToken, in their Order, inside a single getAuthorizationToken element of the
    ''' service namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getAuthorizationToken", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class getAuthorizationToken
        
        ''' <summary>
        ''' First child of the wrapper (Order 0); the string is sent as given, with no format check.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public MMGCodFisc As String
        
        ''' <summary>
        ''' Second child (Order 1), of the credentials class above. VB names ignore case, so the
        ''' field and its type share one name and only context tells them apart.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://air.di.bralalio.it/", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public AuthenticationToken As authenticationToken
        
        ''' <summary>
        ''' Leaves both members Nothing, for callers that set the public fields one by one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores both arguments as given, without checks, so Nothing passes through unchanged.
        ''' </summary>
        Public Sub New(ByVal MMGCodFisc As String, ByVal AuthenticationToken As authenticationToken)
            MyBase.New
            Me.MMGCodFisc = MMGCodFisc
            Me.AuthenticationToken = AuthenticationToken
        End Sub
    End Class
    
    ''' <summary>
    ''' Response message of getAuthorizationToken: a getAuthorizationTokenResponse wrapper element
    ''' with a single child.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getAuthorizationTokenResponse", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class getAuthorizationTokenResponse
        
        ''' <summary>
        ''' The brackets escape Return, a VB keyword, so the member and its element are both named
        ''' return. Its type is the one the write requests below hold in securityToken.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As authorizationToken
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal [return] As authorizationToken)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    ''' <summary>
    ''' Anamnestic payload of doWriteAnamnesticData: 21 elements written at Order 0 to 20, plus four
    ''' XmlIgnore flags. The order is not alphabetical at its end, since alcoholUser comes at 18,
    ''' after the smoking fields. Changing any Order changes the XML that is sent. The Integer codes
    ''' go out as stored, with no range check in this class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://air.di.bralalio.it/"),  _
     System.SerializableAttribute()>  _
    Public Class patientAnamnesticData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' DateTime is a value type, so an unset date holds DateTime.MinValue. That value is sent
        ''' if the matching Specified flag is set without a date being assigned.
        ''' </summary>
        Private alcoholCheckDateField As System.DateTime
        
        ''' <summary>
        ''' Defaults to False, so the date element stays out of the XML until this flag is set to
        ''' True.
        ''' </summary>
        Private alcoholCheckDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' An Integer with no Specified companion is always written, as 0 when never assigned.
        ''' </summary>
        Private alcoholKindField As Integer
        
        Private alcoholQuantityField As Integer
        
        ''' <summary>
        ''' A String left as Nothing is omitted from the XML rather than sent empty.
        ''' </summary>
        Private citizenIdField As String
        
        Private currentTherapyField As Integer
        
        Private educationLevelField As Integer
        
        ''' <summary>
        ''' enrollDate and its flag follow the same rule as alcoholCheckDate.
        ''' </summary>
        Private enrollDateField As System.DateTime
        
        Private enrollDateFieldSpecified As Boolean
        
        Private firstDiabetesDiagnosisField As Integer
        
        Private marital_statusField As Integer
        
        ''' <summary>
        ''' A Boolean with no Specified companion is always written, so an unassigned value and
        ''' False produce the same XML.
        ''' </summary>
        Private physicalActivityField As Boolean
        
        Private physicalActivityCheckDateField As System.DateTime
        
        Private physicalActivityCheckDateFieldSpecified As Boolean
        
        Private physicalActivityLevelField As Integer
        
        Private smokingCheckDateField As System.DateTime
        
        Private smokingCheckDateFieldSpecified As Boolean
        
        Private smokingCurrentAttitudeField As Boolean
        
        Private smokingDailyQuantityField As Integer
        
        Private smokingLastYearField As Integer
        
        Private smokingPreviousAttitudeField As Boolean
        
        Private smokingTypeField As Integer
        
        ''' <summary>
        ''' This field is declared late but serialized at Order 18; where a field is declared has no
        ''' effect on the XML.
        ''' </summary>
        Private alcoholUserField As Boolean
        
        Private workingCategoryField As Integer
        
        Private workingPositionField As Integer
        
        ''' <summary>
        ''' Setting this date does not set alcoholCheckDateSpecified, and unless the caller also
        ''' sets that flag to True the date is not written. XmlSerializer writes the date according
        ''' to its Kind: Utc with Z, Local with the machine's offset, Unspecified with no offset.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property alcoholCheckDate() As System.DateTime
            Get
                Return Me.alcoholCheckDateField
            End Get
            Set
                Me.alcoholCheckDateField = value
                Me.RaisePropertyChanged("alcoholCheckDate")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. XmlSerializer links the flag to
        ''' alcoholCheckDate only by the name plus the Specified suffix, so renaming either property
        ''' breaks the pairing. When reading, the serializer sets the flag to True if the element
        ''' was present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property alcoholCheckDateSpecified() As Boolean
            Get
                Return Me.alcoholCheckDateFieldSpecified
            End Get
            Set
                Me.alcoholCheckDateFieldSpecified = value
                Me.RaisePropertyChanged("alcoholCheckDateSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Code sent as the raw Integer; 0 goes out when unassigned.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property alcoholKind() As Integer
            Get
                Return Me.alcoholKindField
            End Get
            Set
                Me.alcoholKindField = value
                Me.RaisePropertyChanged("alcoholKind")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property alcoholQuantity() As Integer
            Get
                Return Me.alcoholQuantityField
            End Get
            Set
                Me.alcoholQuantityField = value
                Me.RaisePropertyChanged("alcoholQuantity")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 3, between the alcohol fields and currentTherapy; Nothing omits the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property citizenId() As String
            Get
                Return Me.citizenIdField
            End Get
            Set
                Me.citizenIdField = value
                Me.RaisePropertyChanged("citizenId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property currentTherapy() As Integer
            Get
                Return Me.currentTherapyField
            End Get
            Set
                Me.currentTherapyField = value
                Me.RaisePropertyChanged("currentTherapy")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property educationLevel() As Integer
            Get
                Return Me.educationLevelField
            End Get
            Set
                Me.educationLevelField = value
                Me.RaisePropertyChanged("educationLevel")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 6; written only when enrollDateSpecified is True, like the other three dates.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property enrollDate() As System.DateTime
            Get
                Return Me.enrollDateField
            End Get
            Set
                Me.enrollDateField = value
                Me.RaisePropertyChanged("enrollDate")
            End Set
        End Property
        
        ''' <summary>
        ''' Name-based companion of enrollDate, kept out of the XML by XmlIgnore.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property enrollDateSpecified() As Boolean
            Get
                Return Me.enrollDateFieldSpecified
            End Get
            Set
                Me.enrollDateFieldSpecified = value
                Me.RaisePropertyChanged("enrollDateSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property firstDiabetesDiagnosis() As Integer
            Get
                Return Me.firstDiabetesDiagnosisField
            End Get
            Set
                Me.firstDiabetesDiagnosisField = value
                Me.RaisePropertyChanged("firstDiabetesDiagnosis")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=8)>  _
        Public Property marital_status() As Integer
            Get
                Return Me.marital_statusField
            End Get
            Set
                Me.marital_statusField = value
                Me.RaisePropertyChanged("marital_status")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 9; always written, so an unset value goes out as false.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=9)>  _
        Public Property physicalActivity() As Boolean
            Get
                Return Me.physicalActivityField
            End Get
            Set
                Me.physicalActivityField = value
                Me.RaisePropertyChanged("physicalActivity")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 10, written only when physicalActivityCheckDateSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=10)>  _
        Public Property physicalActivityCheckDate() As System.DateTime
            Get
                Return Me.physicalActivityCheckDateField
            End Get
            Set
                Me.physicalActivityCheckDateField = value
                Me.RaisePropertyChanged("physicalActivityCheckDate")
            End Set
        End Property
        
        ''' <summary>
        ''' Raises its own PropertyChanged, separate from the date's, so a binding to the date does
        ''' not notice when only the flag changes.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property physicalActivityCheckDateSpecified() As Boolean
            Get
                Return Me.physicalActivityCheckDateFieldSpecified
            End Get
            Set
                Me.physicalActivityCheckDateFieldSpecified = value
                Me.RaisePropertyChanged("physicalActivityCheckDateSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=11)>  _
        Public Property physicalActivityLevel() As Integer
            Get
                Return Me.physicalActivityLevelField
            End Get
            Set
                Me.physicalActivityLevelField = value
                Me.RaisePropertyChanged("physicalActivityLevel")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 12, the last of the four dates that depend on a Specified flag.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=12)>  _
        Public Property smokingCheckDate() As System.DateTime
            Get
                Return Me.smokingCheckDateField
            End Get
            Set
                Me.smokingCheckDateField = value
                Me.RaisePropertyChanged("smokingCheckDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property smokingCheckDateSpecified() As Boolean
            Get
                Return Me.smokingCheckDateFieldSpecified
            End Get
            Set
                Me.smokingCheckDateFieldSpecified = value
                Me.RaisePropertyChanged("smokingCheckDateSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 13; always sent, false by default.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=13)>  _
        Public Property smokingCurrentAttitude() As Boolean
            Get
                Return Me.smokingCurrentAttitudeField
            End Get
            Set
                Me.smokingCurrentAttitudeField = value
                Me.RaisePropertyChanged("smokingCurrentAttitude")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=14)>  _
        Public Property smokingDailyQuantity() As Integer
            Get
                Return Me.smokingDailyQuantityField
            End Get
            Set
                Me.smokingDailyQuantityField = value
                Me.RaisePropertyChanged("smokingDailyQuantity")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 15; an Integer sent as stored, 0 when unassigned.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=15)>  _
        Public Property smokingLastYear() As Integer
            Get
                Return Me.smokingLastYearField
            End Get
            Set
                Me.smokingLastYearField = value
                Me.RaisePropertyChanged("smokingLastYear")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=16)>  _
        Public Property smokingPreviousAttitude() As Boolean
            Get
                Return Me.smokingPreviousAttitudeField
            End Get
            Set
                Me.smokingPreviousAttitudeField = value
                Me.RaisePropertyChanged("smokingPreviousAttitude")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=17)>  _
        Public Property smokingType() As Integer
            Get
                Return Me.smokingTypeField
            End Get
            Set
                Me.smokingTypeField = value
                Me.RaisePropertyChanged("smokingType")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 18 places this element after smokingType, away from the other alcohol fields.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=18)>  _
        Public Property alcoholUser() As Boolean
            Get
                Return Me.alcoholUserField
            End Get
            Set
                Me.alcoholUserField = value
                Me.RaisePropertyChanged("alcoholUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=19)>  _
        Public Property workingCategory() As Integer
            Get
                Return Me.workingCategoryField
            End Get
            Set
                Me.workingCategoryField = value
                Me.RaisePropertyChanged("workingCategory")
            End Set
        End Property
        
        ''' <summary>
        ''' Last element, at Order 20.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=20)>  _
        Public Property workingPosition() As Integer
            Get
                Return Me.workingPositionField
            End Get
            Set
                Me.workingPositionField = value
                Me.RaisePropertyChanged("workingPosition")
            End Set
        End Property
        
        ''' <summary>
        ''' Same event as in authenticationToken; every setter above raises it, the four flags
        ''' included.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' When no handler is attached, RaiseEvent does nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Request of doWriteAnamnesticData: one wrapper element holding securityToken, MMGCodFisc and
    ''' patientAnamnesticData, in that order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteAnamnesticData", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class doWriteAnamnesticData
        
        ''' <summary>
        ''' Same type as getAuthorizationTokenResponse.return, not the authenticationToken
        ''' credentials class.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public securityToken As authorizationToken
        
        ''' <summary>
        ''' Order 1, after the token.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://air.di.bralalio.it/", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public MMGCodFisc As String
        
        ''' <summary>
        ''' Order 2. The field and its type share the name patientAnamnesticData, which VB resolves
        ''' by context.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://air.di.bralalio.it/", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public patientAnamnesticData As patientAnamnesticData
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the three references as given, so changes made to the payload object before the
        ''' call are still sent.
        ''' </summary>
        Public Sub New(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal patientAnamnesticData As patientAnamnesticData)
            MyBase.New
            Me.securityToken = securityToken
            Me.MMGCodFisc = MMGCodFisc
            Me.patientAnamnesticData = patientAnamnesticData
        End Sub
    End Class
    
    ''' <summary>
    ''' Response of doWriteAnamnesticData: a single Boolean named return inside its wrapper.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteAnamnesticDataResponse", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class doWriteAnamnesticDataResponse
        
        ''' <summary>
        ''' As a Boolean value type, it stays False until something assigns it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal [return] As Boolean)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    ''' <summary>
    ''' Request of doWritePatientDisenrollmentDate: a wrapper with securityToken, MMGCodFisc,
    ''' citizenId and disenrollDate at Order 0 to 3. The [Namespace] spelling of the attribute
    ''' argument is the same argument as Namespace in the classes above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWritePatientDisenrollmentDate", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class doWritePatientDisenrollmentDate
        
        ''' <summary>
        ''' Order 0; carries the authorizationToken the same way doWriteAnamnesticData does.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public securityToken As ServiziTelematici.wsSchedeGIDiabetePazienti.authorizationToken
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public MMGCodFisc As String
        
        ''' <summary>
        ''' Order 2; a String passed on unchanged, with Nothing leaving the element out.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public citizenId As String
        
        ''' <summary>
        ''' Date is DateTime and has no Specified flag here, so it is always written. An unassigned
        ''' value goes out as DateTime.MinValue, and the value's Kind decides the offset that is
        ''' written.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public disenrollDate As Date
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores all four arguments without checks; disenrollDate keeps whatever Kind the caller
        ''' gave it.
        ''' </summary>
        Public Sub New(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabetePazienti.authorizationToken, ByVal MMGCodFisc As String, ByVal citizenId As String, ByVal disenrollDate As Date)
            MyBase.New
            Me.securityToken = securityToken
            Me.MMGCodFisc = MMGCodFisc
            Me.citizenId = citizenId
            Me.disenrollDate = disenrollDate
        End Sub
    End Class
    
    ''' <summary>
    ''' Response of doWritePatientDisenrollmentDate: one Boolean return in its wrapper.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWritePatientDisenrollmentDateResponse", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class doWritePatientDisenrollmentDateResponse
        
        ''' <summary>
        ''' False until assigned, as with doWriteAnamnesticDataResponse.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal [return] As Boolean)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
End Namespace
