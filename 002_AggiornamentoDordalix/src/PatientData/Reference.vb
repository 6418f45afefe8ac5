' Defines the data shapes exchanged with a SOAP patient-data service over WCF. It has two kinds of
' class. Payload classes (token, exemption, personal data, result and fault details) hold values
' and raise PropertyChanged whenever a property is set. Message-contract classes wrap a payload
' into a named request or response body. A caller fills a payload, puts it into a request wrapper
' together with an authorization token and the MMGCodFisc string, and the matching Response class
' brings back one return value. The XML element sequence comes from each Order argument, so
' changing those numbers changes the format on the wire.
Imports System.ComponentModel
Imports System.ServiceModel
Imports System.Xml.Serialization



Namespace PatientData
    
    ''' <summary>
    ''' Holds the token string that each write request sends as its securityToken member. The
    ''' XmlType namespace puts the type's elements in the service's namespace; if it differed, the
    ''' receiving side would not match the elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class authorizationToken
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Stays Nothing until the setter runs. Because the element is not marked IsNullable,
        ''' XmlSerializer leaves it out entirely when it is Nothing, instead of writing an empty or
        ''' nil element.
        ''' </summary>
        Private tokenField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property token() As String
            Get
                Return Me.tokenField
            End Get
            Set
                Me.tokenField = value
                ' Raised after the field is stored, so a handler that reads token already sees the
                ' new value. There is no equality check, so assigning the same string again still
                ' raises the event.
                Me.RaisePropertyChanged("token")
            End Set
        End Property
        
        ''' <summary>
        ''' The same event, backed only by the setters, appears in every payload class here. With no
        ''' handlers attached, VB's RaiseEvent does nothing, so setting properties never fails for
        ''' lack of a subscriber.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The sender is the instance itself, and the name passed in must match the property's
            ' name exactly. Binding code compares that string, so a misspelled name would silently
            ' fail to refresh the bound value.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class IllegalArgumentException
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Only a message string is carried here. The class derives from Object, not
        ''' System.Exception, so it cannot be thrown and exists purely as XML data.
        ''' </summary>
        Private messageField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
                ' Raised on every assignment, including one that sets Nothing or repeats the
                ' current text.
                Me.RaisePropertyChanged("message")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class DataValidationException
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' errorCode has Order 0 and message has Order 1, so errorCode is always written and read
        ''' first. Swapping the Order values would reverse the sequence and break a reader that
        ''' expects this order.
        ''' </summary>
        Private errorCodeField As String
        
        Private messageField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property errorCode() As String
            Get
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = value
                ' Like every setter here, this one stores the value and then raises; there is no
                ' validation or trimming of the code string.
                Me.RaisePropertyChanged("errorCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
                ' The message property name is repeated per class, so a handler can tell the
                ' classes apart only by the sender, not by the name in the event args.
                Me.RaisePropertyChanged("message")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteComplications", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true)>  _
    Public Class doWriteComplications
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0)>  _
        Public securityToken As AggiornamentoDordalix.PatientData.authorizationToken
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=1)>  _
        Public MMGCodFisc As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=2)>  _
        Public patientComplications As AggiornamentoDordalix.PatientData.patientComplications
        
        '''<remarks/>
        Public Sub New()
            ' The serializer needs this parameterless constructor so it can create the wrapper
            ' before filling its members from an incoming message. All three members start as
            ' Nothing.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal securityToken As AggiornamentoDordalix.PatientData.authorizationToken, ByVal MMGCodFisc As String, ByVal patientComplications As AggiornamentoDordalix.PatientData.patientComplications)
            ' Assigns the three arguments as given, with no null or format checks. The Me
            ' qualifier is needed because each parameter has the same name as the field it fills.
            MyBase.New
            Me.securityToken = securityToken
            Me.MMGCodFisc = MMGCodFisc
            ' The wrapper keeps a reference to the caller's object, not a copy, so later changes
            ' to that payload before sending are also sent.
            Me.patientComplications = patientComplications
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteComplicationsResponse", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true)>  _
    Public Class doWriteComplicationsResponse
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0)>  _
        Public [return] As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' When built this way and nothing assigns [return], it keeps Boolean's default of
            ' False. A False result therefore cannot be told apart from one that was never set.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal [return] As Boolean)
            MyBase.New
            ' The brackets let the reserved word Return serve as the member name, so the XML
            ' element is named return.
            Me.[return] = [return]
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class patientExemption
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' citizenId and exemptionCode are not marked IsNullable, so a Nothing value drops the
        ''' element from the XML rather than sending it empty.
        ''' </summary>
        Private citizenIdField As String
        
        Private exemptionCodeField As String
        
        ''' <summary>
        ''' This field is Nullable(Of Date) and its element has IsNullable true. Nothing is
        ''' therefore written as an element carrying xsi:nil="true" instead of being left out. For
        ''' example, a record with citizenId set, exemptionCode Nothing and exemptionDate Nothing
        ''' serializes as citizenId, no exemptionCode element, then a nil exemptionDate.
        ''' </summary>
        Private exemptionDateField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property citizenId() As String
            Get
                Return Me.citizenIdField
            End Get
            Set
                Me.citizenIdField = value
                Me.RaisePropertyChanged("citizenId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property exemptionCode() As String
            Get
                Return Me.exemptionCodeField
            End Get
            Set
                Me.exemptionCodeField = value
                Me.RaisePropertyChanged("exemptionCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=2)>  _
        Public Property exemptionDate() As System.Nullable(Of Date)
            Get
                Return Me.exemptionDateField
            End Get
            Set
                Me.exemptionDateField = value
                ' Raised for a change to or from Nothing as well as for a new date, because the
                ' Nullable value is stored unconditionally.
                Me.RaisePropertyChanged("exemptionDate")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteExemptionCode", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true)>  _
    Public Class doWriteExemptionCode
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0)>  _
        Public securityToken As AggiornamentoDordalix.PatientData.authorizationToken
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=1)>  _
        Public MMGCodFisc As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=2)>  _
        Public patientExemption As AggiornamentoDordalix.PatientData.patientExemption
        
        '''<remarks/>
        Public Sub New()
            ' Leaves securityToken, MMGCodFisc and patientExemption as Nothing until they are
            ' assigned; each missing member is then omitted from the request body.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal securityToken As AggiornamentoDordalix.PatientData.authorizationToken, ByVal MMGCodFisc As String, ByVal patientExemption As AggiornamentoDordalix.PatientData.patientExemption)
            ' Same pattern as the complications request: token first (Order 0), then MMGCodFisc
            ' (Order 1), then the exemption payload (Order 2). The constructor parameters follow
            ' that sequence.
            MyBase.New
            Me.securityToken = securityToken
            Me.MMGCodFisc = MMGCodFisc
            ' The exemption object is shared by reference, so its PropertyChanged handlers stay
            ' attached while it sits inside the request.
            Me.patientExemption = patientExemption
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteExemptionCodeResponse", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true)>  _
    Public Class doWriteExemptionCodeResponse
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0)>  _
        Public [return] As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' As with the other Boolean responses, [return] is False until assigned.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal [return] As Boolean)
            MyBase.New
            ' Stores the single result flag. It is the only body member, so the wrapper element
            ' holds exactly one child.
            Me.[return] = [return]
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getVersion", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true)>  _
    Public Class getVersion
        
        '''<remarks/>
        Public Sub New()
            ' There are no body members, so the request is just an empty wrapper element named
            ' getVersion.
            MyBase.New
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getVersionResponse", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true)>  _
    Public Class getVersionResponse
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0)>  _
        Public [return] As String
        
        '''<remarks/>
        Public Sub New()
            ' Here [return] is a String and starts as Nothing. A response built this way without
            ' assignment carries no version text.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal [return] As String)
            MyBase.New
            ' Stores the version string exactly as given, with no parsing or formatting.
            Me.[return] = [return]
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class patientAnagraficData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' asl and dsb are plain Integer values, not nullable. They are always serialized, and an
        ''' instance where they were never set sends 0.
        ''' </summary>
        Private aslField As Integer
        
        ''' <summary>
        ''' The birth date is nullable and its element has IsNullable true, so an unknown date goes
        ''' out as a nil element rather than a missing one.
        ''' </summary>
        Private birthdateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' city, houseNumber, nationality and road are IsNullable strings, so Nothing is written as
        ''' a nil element. citizenId, name, patientCodFisc and surname lack that flag, so Nothing
        ''' removes their elements entirely.
        ''' </summary>
        Private cityField As String
        
        Private citizenIdField As String
        
        Private dsbField As Integer
        
        Private houseNumberField As String
        
        Private nameField As String
        
        Private nationalityField As String
        
        Private roadField As String
        
        ''' <summary>
        ''' The XML sequence follows the Order arguments, not alphabetical order: patientCodFisc is
        ''' Order 9, between road (8) and surname (10). New fields need an Order value that keeps
        ''' the sequence the service expects.
        ''' </summary>
        Private patientCodFiscField As String
        
        Private surnameField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property asl() As Integer
            Get
                Return Me.aslField
            End Get
            Set
                Me.aslField = value
                ' Assigning 0 still raises the event and later serializes as 0, because an Integer
                ' has no empty state.
                Me.RaisePropertyChanged("asl")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=1)>  _
        Public Property birthdate() As System.Nullable(Of Date)
            Get
                Return Me.birthdateField
            End Get
            Set
                Me.birthdateField = value
                ' Nothing and a real date both raise the change. Only the stored value decides
                ' whether a nil element or a date is written.
                Me.RaisePropertyChanged("birthdate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=2)>  _
        Public Property city() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
                Me.RaisePropertyChanged("city")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property citizenId() As String
            Get
                Return Me.citizenIdField
            End Get
            Set
                Me.citizenIdField = value
                ' Both citizenId and patientCodFisc exist here as separate strings. Neither setter
                ' checks or derives one from the other.
                Me.RaisePropertyChanged("citizenId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property dsb() As Integer
            Get
                Return Me.dsbField
            End Get
            Set
                Me.dsbField = value
                ' Like asl, dsb has no unset state, so 0 is what gets sent when no value was
                ' assigned.
                Me.RaisePropertyChanged("dsb")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=5)>  _
        Public Property houseNumber() As String
            Get
                Return Me.houseNumberField
            End Get
            Set
                Me.houseNumberField = value
                Me.RaisePropertyChanged("houseNumber")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
                ' name is sent exactly as stored; the class applies no casing or trimming.
                Me.RaisePropertyChanged("name")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=7)>  _
        Public Property nationality() As String
            Get
                Return Me.nationalityField
            End Get
            Set
                Me.nationalityField = value
                Me.RaisePropertyChanged("nationality")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=8)>  _
        Public Property road() As String
            Get
                Return Me.roadField
            End Get
            Set
                Me.roadField = value
                Me.RaisePropertyChanged("road")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=9)>  _
        Public Property patientCodFisc() As String
            Get
                Return Me.patientCodFiscField
            End Get
            Set
                Me.patientCodFiscField = value
                ' patientCodFisc is separate from the MMGCodFisc string that the request wrapper
                ' carries beside this payload.
                Me.RaisePropertyChanged("patientCodFisc")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=10)>  _
        Public Property surname() As String
            Get
                Return Me.surnameField
            End Get
            Set
                Me.surnameField = value
                ' surname, with Order 10, is the last element of the payload, so it closes the
                ' element sequence.
                Me.RaisePropertyChanged("surname")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class patientAnagraficDataResult
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Pairs a citizen identifier with an outcome flag. When citizenId is Nothing, its element
        ''' is omitted.
        ''' </summary>
        Private citizenIdField As String
        
        ''' <summary>
        ''' result is a plain Boolean, so it reads False until assigned and is always serialized.
        ''' </summary>
        Private resultField As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property citizenId() As String
            Get
                Return Me.citizenIdField
            End Get
            Set
                Me.citizenIdField = value
                Me.RaisePropertyChanged("citizenId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property result() As Boolean
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
                ' Raised on every assignment, even when the flag keeps the same value.
                Me.RaisePropertyChanged("result")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteAnagraficData", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true)>  _
    Public Class doWriteAnagraficData
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0)>  _
        Public securityToken As AggiornamentoDordalix.PatientData.authorizationToken
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=1)>  _
        Public MMGCodFisc As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=2)>  _
        Public patientAnagraficData As AggiornamentoDordalix.PatientData.patientAnagraficData
        
        '''<remarks/>
        Public Sub New()
            ' Members start as Nothing. Each unset member is dropped from the body, which leaves
            ' the request without its token, tax-code string or data.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal securityToken As AggiornamentoDordalix.PatientData.authorizationToken, ByVal MMGCodFisc As String, ByVal patientAnagraficData As AggiornamentoDordalix.PatientData.patientAnagraficData)
            ' Keeps the same three-member layout as the other write requests, so all three
            ' requests differ only in the type and element name of the third member.
            MyBase.New
            Me.securityToken = securityToken
            Me.MMGCodFisc = MMGCodFisc
            ' The personal-data object is stored by reference and serialized only when the wrapper
            ' is sent, so changes made to it before then are included.
            Me.patientAnagraficData = patientAnagraficData
        End Sub
    End Class
    
End Namespace
