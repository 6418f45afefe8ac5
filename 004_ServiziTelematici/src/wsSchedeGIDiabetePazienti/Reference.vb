Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace wsSchedeGIDiabetePazienti
    
    ''' <summary>
    ''' Plain data type for fault detail that does not derive from System.Exception. It cannot be
    ''' thrown or caught and only holds errorCode and message as data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class DataValidationException
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing store for errorCode. Only the property setter below writes it, so each change
        ''' made through the property also raises PropertyChanged.
        ''' </summary>
        Private errorCodeField As String
        
        Private messageField As String
        
        ''' <summary>
        ''' Order 0 writes errorCode before message. The Unqualified form writes the child element
        ''' without the type's namespace, so the element name stands alone inside its parent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property errorCode() As String
            Get
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = value
                ' The event is raised after the field is assigned, so a handler that reads
                ' errorCode sees the new value. It fires on every set, even when the new value
                ' equals the old one.
                Me.RaisePropertyChanged("errorCode")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1 places message after errorCode in the serialized element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
                Me.RaisePropertyChanged("message")
            End Set
        End Property
        
        ''' <summary>
        ''' With no subscribers the event has no handler list, and RaiseEvent then does nothing.
        ''' Setting properties on a fresh instance therefore never fails for lack of handlers.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Each call builds new PropertyChangedEventArgs. The name passed must match the
            ' property name exactly, or listeners filtering on that property will not react.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Exemption record sent inside doWriteExemptionCode: the citizen, the exemption code and an
    ''' optional date.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class patientExemption
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Citizen identifier, written as the first child of the exemption element.
        ''' </summary>
        Private citizenIdField As String
        
        ''' <summary>
        ''' Exemption code text, written second. It is passed through as given, with no format check
        ''' in this type.
        ''' </summary>
        Private exemptionCodeField As String
        
        ''' <summary>
        ''' The date is written only when exemptionDateSpecified is True. Setting exemptionDate
        ''' alone does not set that flag, so the date is left out of the message.
        ''' </summary>
        Private exemptionDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Presence flag for exemptionDate. It is False in a new instance, so a new record leaves
        ''' the date out until a caller sets the flag to True.
        ''' </summary>
        Private exemptionDateFieldSpecified As Boolean
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property exemptionCode() As String
            Get
                Return Me.exemptionCodeField
            End Get
            Set
                ' Assigning Nothing here has no special handling. Because IsNullable is not set on
                ' this element, a Nothing code is left out of the message entirely.
                Me.exemptionCodeField = value
                Me.RaisePropertyChanged("exemptionCode")
            End Set
        End Property
        
        ''' <summary>
        ''' With IsNullable True, a True flag with a Nothing value still writes the element, as
        ''' xsi:nil="true". That is different from omitting it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=2)>  _
        Public Property exemptionDate() As System.Nullable(Of Date)
            Get
                ' Returns Nothing for a record whose date was never assigned, or whose date
                ' element was read with xsi:nil.
                Return Me.exemptionDateField
            End Get
            Set
                Me.exemptionDateField = value
                ' This raises the event only for exemptionDate, not for exemptionDateSpecified. A
                ' handler waiting for the date to become sendable must also watch for the flag's
                ' name.
                Me.RaisePropertyChanged("exemptionDate")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer treats a Boolean member named after another member plus "Specified" as
        ''' that member's presence switch. XmlIgnore keeps the flag itself off the wire, and on
        ''' reading it becomes True when the date element is present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property exemptionDateSpecified() As Boolean
            Get
                Return Me.exemptionDateFieldSpecified
            End Get
            Set
                ' Setting the flag to False after a read drops the date from any later send, even
                ' though exemptionDate still holds the value.
                Me.exemptionDateFieldSpecified = value
                Me.RaisePropertyChanged("exemptionDateSpecified")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The token travels as an ordinary body element, the first member of doWriteExemptionCode, not
    ''' as a SOAP header.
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
        ''' The token string is sent as given. Nothing is not checked here; without IsNullable, a
        ''' Nothing token leaves the token element out.
        ''' </summary>
        Private tokenField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property token() As String
            Get
                Return Me.tokenField
            End Get
            Set
                ' The event fires on every assignment, including reassigning the same token.
                Me.tokenField = value
                Me.RaisePropertyChanged("token")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Same shape as DataValidationException and likewise not an Exception subtype, so it is only
    ''' data to read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class AIRApplicationException
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Same fields and element order as DataValidationException: errorCode at Order 0, then
        ''' message at Order 1.
        ''' </summary>
        Private errorCodeField As String
        
        Private messageField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property errorCode() As String
            Get
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = value
                Me.RaisePropertyChanged("errorCode")
            End Set
        End Property
        
        ''' <summary>
        ''' Both strings lack IsNullable, so either one can simply be absent when read, leaving the
        ''' property Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
                Me.RaisePropertyChanged("message")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Not related to System.ArgumentException and not throwable; it carries only a message.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class IllegalArgumentException
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Single field. The message element is omitted when the value is Nothing, because
        ''' IsNullable is not set.
        ''' </summary>
        Private messageField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
                Me.RaisePropertyChanged("message")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Request wrapper. With IsWrapped True, securityToken, MMGCodFisc and patientExemption go out
    ''' as children of one doWriteExemptionCode element, in Order 0, 1, 2. These are public fields
    ''' rather than properties, so changing them raises no events.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteExemptionCode", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true)>  _
    Public Class doWriteExemptionCode
        
        ''' <summary>
        ''' The token goes first in the body at Order 0. Its inner token element follows
        ''' authorizationToken's own rules for Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0), _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public securityToken As authorizationToken
        
        ''' <summary>
        ''' This plain string is sent unqualified, right after the token. No format check is made
        ''' here, so the service receives whatever the caller holds.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=1), _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public MMGCodFisc As String
        
        ''' <summary>
        ''' Carries the exemption record last, at Order 2. Inside it, the date follows
        ''' patientExemption's Specified and nil rules.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=2), _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public patientExemption As patientExemption
        
        ''' <summary>
        ''' Parameterless constructor so the instance can be created before its members are filled.
        ''' All three members start as Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal patientExemption As patientExemption)
            MyBase.New
            ' Me. is needed because each parameter has the same name as the field it fills.
            ' Without it, the parameter would be assigned to itself and the field would stay
            ' Nothing.
            Me.securityToken = securityToken
            Me.MMGCodFisc = MMGCodFisc
            Me.patientExemption = patientExemption
        End Sub
    End Class
    
    ''' <summary>
    ''' Response wrapper. The answer arrives as one doWriteExemptionCodeResponse element holding a
    ''' single return child.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteExemptionCodeResponse", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true)>  _
    Public Class doWriteExemptionCodeResponse
        
        ''' <summary>
        ''' Boolean cannot be Nothing, so a missing return element reads as False, the same as an
        ''' explicit false from the service.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0), _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As Boolean
        
        ''' <summary>
        ''' Used when reading a reply. return stays False until the element is read into it.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The brackets escape the keyword Return, so it can serve as both a field name and a
        ''' parameter name.
        ''' </summary>
        Public Sub New(ByVal [return] As Boolean)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    ''' <summary>
    ''' Patient personal data. The ten elements are written and read in the sequence fixed by the
    ''' Order values 0 to 9 below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class patientAnagraficData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' asl and birthdate are value types with no Specified flag, so they are always written. An
        ''' unset record sends asl 0 and birthdate 0001-01-01, which is Date.MinValue.
        ''' </summary>
        Private aslField As Integer
        
        ''' <summary>
        ''' Date has no Nothing value. It is written in xs:dateTime form, so a time part goes out
        ''' along with the day.
        ''' </summary>
        Private birthdateField As Date
        
        ''' <summary>
        ''' City name. It is omitted when Nothing, because IsNullable is not set.
        ''' </summary>
        Private cityField As String
        
        Private citizenIdField As String
        
        ''' <summary>
        ''' houseNumber is a String, not a number, so values with letters or slashes pass through
        ''' unchanged.
        ''' </summary>
        Private houseNumberField As String
        
        Private nameField As String
        
        ''' <summary>
        ''' Nationality text, passed through as given. It is omitted when Nothing.
        ''' </summary>
        Private nationalityField As String
        
        ''' <summary>
        ''' Street text, written at Order 7. It is omitted when Nothing.
        ''' </summary>
        Private roadField As String
        
        ''' <summary>
        ''' Fiscal code, written at Order 8 and not next to citizenId. Its element becomes nil
        ''' rather than absent when the value is Nothing.
        ''' </summary>
        Private patientCodFiscField As String
        
        Private surnameField As String
        
        ''' <summary>
        ''' Order 0 makes asl the first child. The full sequence is asl, birthdate, city, citizenId,
        ''' houseNumber, name, nationality, road, patientCodFisc, surname.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property asl() As Integer
            Get
                Return Me.aslField
            End Get
            Set
                Me.aslField = value
                ' Setting asl to 0 still raises the event and still sends 0. On the wire, 0 cannot
                ' be told apart from a record where asl was never set.
                Me.RaisePropertyChanged("asl")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property birthdate() As Date
            Get
                Return Me.birthdateField
            End Get
            Set
                Me.birthdateField = value
                ' An unset birthdate sends Date.MinValue rather than being left out. Callers that
                ' lack a birth date cannot express that through this property.
                Me.RaisePropertyChanged("birthdate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property city() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
                Me.RaisePropertyChanged("city")
            End Set
        End Property
        
        ''' <summary>
        ''' citizenId, name, patientCodFisc and surname have IsNullable True, so Nothing goes out as
        ''' an element with xsi:nil="true". city, houseNumber, nationality and road lack it, so
        ''' Nothing there omits the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=3)>  _
        Public Property citizenId() As String
            Get
                ' Returns Nothing both when never set and when the element was read as nil.
                Return Me.citizenIdField
            End Get
            Set
                Me.citizenIdField = value
                Me.RaisePropertyChanged("citizenId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property houseNumber() As String
            Get
                Return Me.houseNumberField
            End Get
            Set
                Me.houseNumberField = value
                Me.RaisePropertyChanged("houseNumber")
            End Set
        End Property
        
        ''' <summary>
        ''' name sits at Order 5, between houseNumber and nationality, and is far from surname at
        ''' Order 9. Changing these Order values changes the element sequence the service sees.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=5)>  _
        Public Property name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
                Me.RaisePropertyChanged("name")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property nationality() As String
            Get
                ' Returns the text as read, with no trimming or case change.
                Return Me.nationalityField
            End Get
            Set
                Me.nationalityField = value
                Me.RaisePropertyChanged("nationality")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property road() As String
            Get
                Return Me.roadField
            End Get
            Set
                Me.roadField = value
                Me.RaisePropertyChanged("road")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=8)>  _
        Public Property patientCodFisc() As String
            Get
                Return Me.patientCodFiscField
            End Get
            Set
                Me.patientCodFiscField = value
                Me.RaisePropertyChanged("patientCodFisc")
            End Set
        End Property
        
        ''' <summary>
        ''' surname is the last element, at Order 9. Nothing here is written as an explicit nil
        ''' element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=9)>  _
        Public Property surname() As String
            Get
                Return Me.surnameField
            End Get
            Set
                Me.surnameField = value
                Me.RaisePropertyChanged("surname")
            End Set
        End Property
        
        ''' <summary>
        ''' One event serves all ten properties. Each setter passes its own property name, so
        ''' handlers must switch on PropertyName.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The name is taken from the setter's string literal. Renaming a property without
            ' updating that literal would make its change notices name the old property.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
