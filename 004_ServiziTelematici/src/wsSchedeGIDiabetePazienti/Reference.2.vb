' Holds the SOAP message and data types for a patient web service, serialized over WCF with
' XmlSerializer under one shared XML namespace. Each operation has a request class and a response
' class. The request classes for the three write operations carry securityToken first, then
' MMGCodFisc, then the patient payload. Their response classes carry a single return element. The
' two data classes hold patient payloads and raise PropertyChanged from each setter. In
' patientComplications, a date element is sent only when its Specified flag is set. The element
' order fixed by the Order values must match what the service expects, so members must not be
' reordered casually.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace wsSchedeGIDiabetePazienti
    
    ''' <summary>
    ''' Result payload returned inside doWriteAnagraficDataResponse. XmlSerializer maps it to an XML
    ''' type in the service namespace, and data-bound views can observe its two properties through
    ''' INotifyPropertyChanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class patientAnagraficDataResult
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing store for citizenId. It stays Nothing until it is set or deserialized; when it
        ''' is Nothing, XmlSerializer omits the element rather than writing an empty one.
        ''' </summary>
        Private citizenIdField As String
        
        ''' <summary>
        ''' Backing store for result, False by default. Because Boolean is a value type with no
        ''' Specified partner, the element is written on every serialization, even when it was never
        ''' assigned.
        ''' </summary>
        Private resultField As Boolean
        
        ''' <summary>
        ''' Order 0 makes citizenId the first child element, ahead of result at Order 1. Unqualified
        ''' form writes the child element without a namespace prefix. When any member uses Order,
        ''' XmlSerializer requires every serialized member to have one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property citizenId() As String
            Get
                Return Me.citizenIdField
            End Get
            Set
                ' The field is stored before the event is raised, so a handler that reads
                ' citizenId back sees the new value. Nothing compares old and new values, so
                ' assigning the same value still raises the event.
                Me.citizenIdField = value
                Me.RaisePropertyChanged("citizenId")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1 places result after citizenId. Adding a new serialized property here needs its
        ''' own Order, for example 2, or XmlSerializer rejects the type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property result() As Boolean
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
                ' The name string must match the property name exactly. Renaming the property
                ' without updating this literal would leave bound listeners watching a name that
                ' never fires.
                Me.RaisePropertyChanged("result")
            End Set
        End Property
        
        ''' <summary>
        ''' Shared notification channel for all setters in this class. Every property funnels
        ''' through RaisePropertyChanged, so a subscriber sees one event per assignment.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so a derived class can reuse the same notification path. It passes Me as
        ''' sender and the given name, unchecked, to every subscriber.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' VB's RaiseEvent does nothing when there are no subscribers, so setters can call this
            ' during deserialization without any handlers attached.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Request message for doWriteAnagraficData. Because IsWrapped is true, WCF puts the three body
    ''' members inside one doWriteAnagraficData element in the service namespace. Within that
    ''' element, the members are ordered by their MessageBodyMember Order values.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteAnagraficData", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class doWriteAnagraficData
        
        ''' <summary>
        ''' Order 0 sends the token first inside the wrapper. The same three-field prefix of token,
        ''' MMGCodFisc and payload recurs in the other write requests.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public securityToken As ServiziTelematici.wsSchedeGIDiabetePazienti.authorizationToken
        
        ''' <summary>
        ''' Order 1; the string is passed through unchanged, and a Nothing value produces no
        ''' element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public MMGCodFisc As String
        
        ''' <summary>
        ''' Order 2, the patient payload. It is referenced by fully qualified name, and
        ''' XmlSerializer serializes it as a nested element named patientAnagraficData.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public patientAnagraficData As ServiziTelematici.wsSchedeGIDiabetePazienti.patientAnagraficData
        
        ''' <summary>
        ''' The parameterless constructor lets WCF and XmlSerializer create an empty instance before
        ''' filling the public fields during deserialization. It must be kept even though callers
        ''' usually use the other constructor.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Convenience constructor that assigns each body member from the argument of the same
        ''' name. No argument is validated, so Nothing values pass straight into the outgoing
        ''' message.
        ''' </summary>
        Public Sub New(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabetePazienti.authorizationToken, ByVal MMGCodFisc As String, ByVal patientAnagraficData As ServiziTelematici.wsSchedeGIDiabetePazienti.patientAnagraficData)
            MyBase.New
            Me.securityToken = securityToken
            Me.MMGCodFisc = MMGCodFisc
            Me.patientAnagraficData = patientAnagraficData
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply to doWriteAnagraficData, wrapped in a doWriteAnagraficDataResponse element. Its single
    ''' member holds the structured result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteAnagraficDataResponse", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class doWriteAnagraficDataResponse
        
        ''' <summary>
        ''' The field is named with the bracket-escaped keyword, so the XML element is called
        ''' return. On the reply path, WCF fills it with a patientAnagraficDataResult carrying
        ''' citizenId and result.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As ServiziTelematici.wsSchedeGIDiabetePazienti.patientAnagraficDataResult
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Builds a response around an existing result object. The object is stored by reference,
        ''' so later changes to it are visible through this field.
        ''' </summary>
        Public Sub New(ByVal [return] As ServiziTelematici.wsSchedeGIDiabetePazienti.patientAnagraficDataResult)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for doWritePatientEnrollmentDate. It repeats the token and MMGCodFisc at Orders 0
    ''' and 1, then sends the patient identifier and date as flat members instead of a nested
    ''' object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWritePatientEnrollmentDate", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class doWritePatientEnrollmentDate
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public securityToken As ServiziTelematici.wsSchedeGIDiabetePazienti.authorizationToken
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public MMGCodFisc As String
        
        ''' <summary>
        ''' Order 2, the patient identifier sent as a plain string. A Nothing value makes
        ''' XmlSerializer omit this element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public citizenId As String
        
        ''' <summary>
        ''' Order 3. Date is a value type with no Specified flag here, so the element is always
        ''' written. If it is never assigned, the default Date value is sent.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public enrollDate As Date
        
        ''' <summary>
        ''' Needed for deserialization, as with the other message classes.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns all four members in the same order as their body Order values, 0 through 3.
        ''' </summary>
        Public Sub New(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabetePazienti.authorizationToken, ByVal MMGCodFisc As String, ByVal citizenId As String, ByVal enrollDate As Date)
            MyBase.New
            Me.securityToken = securityToken
            Me.MMGCodFisc = MMGCodFisc
            Me.citizenId = citizenId
            Me.enrollDate = enrollDate
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply for doWritePatientEnrollmentDate, carrying only a Boolean.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWritePatientEnrollmentDateResponse", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class doWritePatientEnrollmentDateResponse
        
        ''' <summary>
        ''' Element named return. It defaults to False when a response is created with the
        ''' parameterless constructor.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Wraps a Boolean outcome. The value is copied because Boolean is a value type.
        ''' </summary>
        Public Sub New(ByVal [return] As Boolean)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    ''' <summary>
    ''' Complications payload sent in doWriteComplications. Except for citizenId, each condition
    ''' uses three members: a Date with Order n, a Specified flag that XmlSerializer ignores, and a
    ''' Boolean _value with Order n+1. XmlSerializer reads a Boolean property named with the
    ''' Specified suffix as the presence switch for the Date with the same base name. That switch is
    ''' the only way to leave out a value-type element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class patientComplications
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Date backing amputation. It is sent only while amputationFieldSpecified is True.
        ''' </summary>
        Private amputationField As Date
        
        ''' <summary>
        ''' Presence flag for amputation. XmlSerializer sets it to True when it reads an amputation
        ''' element. Setting amputation does not set this flag, so callers must set both.
        ''' </summary>
        Private amputationFieldSpecified As Boolean
        
        ''' <summary>
        ''' Backing for amputation_value. It has no Specified partner and is therefore always
        ''' serialized, false by default.
        ''' </summary>
        Private amputation_valueField As Boolean
        
        Private anginaField As Date
        
        Private anginaFieldSpecified As Boolean
        
        Private angina_valueField As Boolean
        
        Private blindnessField As Date
        
        Private blindnessFieldSpecified As Boolean
        
        Private blindness_valueField As Boolean
        
        ''' <summary>
        ''' Backing store for citizenId, the only reference-typed field in this class. It is left
        ''' out of the XML when it is Nothing.
        ''' </summary>
        Private citizenIdField As String
        
        Private claudicatioField As Date
        
        Private claudicatioFieldSpecified As Boolean
        
        Private claudicatio_valueField As Boolean
        
        Private dialysisField As Date
        
        Private dialysisFieldSpecified As Boolean
        
        Private dialysis_valueField As Boolean
        
        Private fundusField As Date
        
        Private fundusFieldSpecified As Boolean
        
        Private fundus_valueField As Boolean
        
        Private ictusField As Date
        
        Private ictusFieldSpecified As Boolean
        
        Private ictus_valueField As Boolean
        
        Private imaField As Date
        
        Private imaFieldSpecified As Boolean
        
        Private ima_valueField As Boolean
        
        Private ipertensionField As Date
        
        Private ipertensionFieldSpecified As Boolean
        
        Private ipertension_valueField As Boolean
        
        Private ischemicHeartConditionField As Date
        
        Private ischemicHeartConditionFieldSpecified As Boolean
        
        Private ischemicHeartCondition_valueField As Boolean
        
        Private nephropathyField As Date
        
        Private nephropathyFieldSpecified As Boolean
        
        Private nephropathy_valueField As Boolean
        
        Private retinopathyField As Date
        
        Private retinopathyFieldSpecified As Boolean
        
        Private retinopathy_valueField As Boolean
        
        Private revascularizationField As Date
        
        Private revascularizationFieldSpecified As Boolean
        
        Private revascularization_valueField As Boolean
        
        Private tiaField As Date
        
        Private tiaFieldSpecified As Boolean
        
        Private tia_valueField As Boolean
        
        Private ulcerationsField As Date
        
        Private ulcerationsFieldSpecified As Boolean
        
        Private ulcerations_valueField As Boolean
        
        ''' <summary>
        ''' Order 0. Example: with amputationSpecified False, the output starts at amputation_value
        ''' (Order 1). With it True, the output starts with amputation and then amputation_value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property amputation() As Date
            Get
                Return Me.amputationField
            End Get
            Set
                Me.amputationField = value
                Me.RaisePropertyChanged("amputation")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML itself. XmlSerializer uses it only through its
        ''' name, so renaming it breaks the pairing with amputation and the date is always written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property amputationSpecified() As Boolean
            Get
                Return Me.amputationFieldSpecified
            End Get
            Set
                Me.amputationFieldSpecified = value
                Me.RaisePropertyChanged("amputationSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1, directly after its date. The Boolean and the Date are independent, and nothing
        ''' here keeps them consistent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property amputation_value() As Boolean
            Get
                Return Me.amputation_valueField
            End Get
            Set
                Me.amputation_valueField = value
                Me.RaisePropertyChanged("amputation_value")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 2 begins the angina triple. Each triple occupies two consecutive Order values
        ''' because the Specified property carries none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property angina() As Date
            Get
                Return Me.anginaField
            End Get
            Set
                Me.anginaField = value
                Me.RaisePropertyChanged("angina")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property anginaSpecified() As Boolean
            Get
                Return Me.anginaFieldSpecified
            End Get
            Set
                Me.anginaFieldSpecified = value
                Me.RaisePropertyChanged("anginaSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property angina_value() As Boolean
            Get
                Return Me.angina_valueField
            End Get
            Set
                Me.angina_valueField = value
                Me.RaisePropertyChanged("angina_value")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property blindness() As Date
            Get
                Return Me.blindnessField
            End Get
            Set
                Me.blindnessField = value
                Me.RaisePropertyChanged("blindness")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property blindnessSpecified() As Boolean
            Get
                Return Me.blindnessFieldSpecified
            End Get
            Set
                Me.blindnessFieldSpecified = value
                Me.RaisePropertyChanged("blindnessSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 5 closes the blindness triple, just before citizenId at Order 6.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property blindness_value() As Boolean
            Get
                Return Me.blindness_valueField
            End Get
            Set
                Me.blindness_valueField = value
                Me.RaisePropertyChanged("blindness_value")
            End Set
        End Property
        
        ''' <summary>
        ''' citizenId takes Order 6, so it appears in the middle of the complication elements rather
        ''' than first. It sits between blindness_value (5) and claudicatio (7), and moving it would
        ''' change the element order sent to the service.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property citizenId() As String
            Get
                Return Me.citizenIdField
            End Get
            Set
                Me.citizenIdField = value
                Me.RaisePropertyChanged("citizenId")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 7. Because citizenId inserted one slot, the triples after it start on odd Order
        ''' numbers, for example claudicatio 7 and claudicatio_value 8.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property claudicatio() As Date
            Get
                Return Me.claudicatioField
            End Get
            Set
                Me.claudicatioField = value
                Me.RaisePropertyChanged("claudicatio")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property claudicatioSpecified() As Boolean
            Get
                Return Me.claudicatioFieldSpecified
            End Get
            Set
                Me.claudicatioFieldSpecified = value
                Me.RaisePropertyChanged("claudicatioSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=8)>  _
        Public Property claudicatio_value() As Boolean
            Get
                Return Me.claudicatio_valueField
            End Get
            Set
                Me.claudicatio_valueField = value
                Me.RaisePropertyChanged("claudicatio_value")
            End Set
        End Property
        
        ''' <summary>
        ''' dialysis follows the same pattern at Orders 9 and 10. It is omitted unless
        ''' dialysisSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=9)>  _
        Public Property dialysis() As Date
            Get
                Return Me.dialysisField
            End Get
            Set
                Me.dialysisField = value
                Me.RaisePropertyChanged("dialysis")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property dialysisSpecified() As Boolean
            Get
                Return Me.dialysisFieldSpecified
            End Get
            Set
                Me.dialysisFieldSpecified = value
                Me.RaisePropertyChanged("dialysisSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=10)>  _
        Public Property dialysis_value() As Boolean
            Get
                Return Me.dialysis_valueField
            End Get
            Set
                Me.dialysis_valueField = value
                Me.RaisePropertyChanged("dialysis_value")
            End Set
        End Property
        
        ''' <summary>
        ''' fundus at Order 11. Setting only fundus_value sends the Boolean without any date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=11)>  _
        Public Property fundus() As Date
            Get
                Return Me.fundusField
            End Get
            Set
                Me.fundusField = value
                Me.RaisePropertyChanged("fundus")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property fundusSpecified() As Boolean
            Get
                Return Me.fundusFieldSpecified
            End Get
            Set
                Me.fundusFieldSpecified = value
                Me.RaisePropertyChanged("fundusSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=12)>  _
        Public Property fundus_value() As Boolean
            Get
                Return Me.fundus_valueField
            End Get
            Set
                Me.fundus_valueField = value
                Me.RaisePropertyChanged("fundus_value")
            End Set
        End Property
        
        ''' <summary>
        ''' ictus at Order 13. Its Specified flag at the next property governs whether this date
        ''' appears.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=13)>  _
        Public Property ictus() As Date
            Get
                Return Me.ictusField
            End Get
            Set
                Me.ictusField = value
                Me.RaisePropertyChanged("ictus")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ictusSpecified() As Boolean
            Get
                Return Me.ictusFieldSpecified
            End Get
            Set
                Me.ictusFieldSpecified = value
                Me.RaisePropertyChanged("ictusSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=14)>  _
        Public Property ictus_value() As Boolean
            Get
                Return Me.ictus_valueField
            End Get
            Set
                Me.ictus_valueField = value
                Me.RaisePropertyChanged("ictus_value")
            End Set
        End Property
        
        ''' <summary>
        ''' ima at Order 15, with ima_value at 16.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=15)>  _
        Public Property ima() As Date
            Get
                Return Me.imaField
            End Get
            Set
                Me.imaField = value
                Me.RaisePropertyChanged("ima")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property imaSpecified() As Boolean
            Get
                Return Me.imaFieldSpecified
            End Get
            Set
                Me.imaFieldSpecified = value
                Me.RaisePropertyChanged("imaSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=16)>  _
        Public Property ima_value() As Boolean
            Get
                Return Me.ima_valueField
            End Get
            Set
                Me.ima_valueField = value
                Me.RaisePropertyChanged("ima_value")
            End Set
        End Property
        
        ''' <summary>
        ''' ipertension at Order 17. Inserting a new condition here would require renumbering every
        ''' later Order to keep the values unique and consistently ordered.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=17)>  _
        Public Property ipertension() As Date
            Get
                Return Me.ipertensionField
            End Get
            Set
                Me.ipertensionField = value
                Me.RaisePropertyChanged("ipertension")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ipertensionSpecified() As Boolean
            Get
                Return Me.ipertensionFieldSpecified
            End Get
            Set
                Me.ipertensionFieldSpecified = value
                Me.RaisePropertyChanged("ipertensionSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=18)>  _
        Public Property ipertension_value() As Boolean
            Get
                Return Me.ipertension_valueField
            End Get
            Set
                Me.ipertension_valueField = value
                Me.RaisePropertyChanged("ipertension_value")
            End Set
        End Property
        
        ''' <summary>
        ''' ischemicHeartCondition at Order 19, paired with its _value at 20.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=19)>  _
        Public Property ischemicHeartCondition() As Date
            Get
                Return Me.ischemicHeartConditionField
            End Get
            Set
                Me.ischemicHeartConditionField = value
                Me.RaisePropertyChanged("ischemicHeartCondition")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ischemicHeartConditionSpecified() As Boolean
            Get
                Return Me.ischemicHeartConditionFieldSpecified
            End Get
            Set
                Me.ischemicHeartConditionFieldSpecified = value
                Me.RaisePropertyChanged("ischemicHeartConditionSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=20)>  _
        Public Property ischemicHeartCondition_value() As Boolean
            Get
                Return Me.ischemicHeartCondition_valueField
            End Get
            Set
                Me.ischemicHeartCondition_valueField = value
                Me.RaisePropertyChanged("ischemicHeartCondition_value")
            End Set
        End Property
        
        ''' <summary>
        ''' nephropathy at Order 21.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=21)>  _
        Public Property nephropathy() As Date
            Get
                Return Me.nephropathyField
            End Get
            Set
                Me.nephropathyField = value
                Me.RaisePropertyChanged("nephropathy")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property nephropathySpecified() As Boolean
            Get
                Return Me.nephropathyFieldSpecified
            End Get
            Set
                Me.nephropathyFieldSpecified = value
                Me.RaisePropertyChanged("nephropathySpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=22)>  _
        Public Property nephropathy_value() As Boolean
            Get
                Return Me.nephropathy_valueField
            End Get
            Set
                Me.nephropathy_valueField = value
                Me.RaisePropertyChanged("nephropathy_value")
            End Set
        End Property
        
        ''' <summary>
        ''' retinopathy at Order 23.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=23)>  _
        Public Property retinopathy() As Date
            Get
                Return Me.retinopathyField
            End Get
            Set
                Me.retinopathyField = value
                Me.RaisePropertyChanged("retinopathy")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property retinopathySpecified() As Boolean
            Get
                Return Me.retinopathyFieldSpecified
            End Get
            Set
                Me.retinopathyFieldSpecified = value
                Me.RaisePropertyChanged("retinopathySpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=24)>  _
        Public Property retinopathy_value() As Boolean
            Get
                Return Me.retinopathy_valueField
            End Get
            Set
                Me.retinopathy_valueField = value
                Me.RaisePropertyChanged("retinopathy_value")
            End Set
        End Property
        
        ''' <summary>
        ''' revascularization at Order 25.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=25)>  _
        Public Property revascularization() As Date
            Get
                Return Me.revascularizationField
            End Get
            Set
                Me.revascularizationField = value
                Me.RaisePropertyChanged("revascularization")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property revascularizationSpecified() As Boolean
            Get
                Return Me.revascularizationFieldSpecified
            End Get
            Set
                Me.revascularizationFieldSpecified = value
                Me.RaisePropertyChanged("revascularizationSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=26)>  _
        Public Property revascularization_value() As Boolean
            Get
                Return Me.revascularization_valueField
            End Get
            Set
                Me.revascularization_valueField = value
                Me.RaisePropertyChanged("revascularization_value")
            End Set
        End Property
        
        ''' <summary>
        ''' tia at Order 27, with tia_value at 28.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=27)>  _
        Public Property tia() As Date
            Get
                Return Me.tiaField
            End Get
            Set
                Me.tiaField = value
                Me.RaisePropertyChanged("tia")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property tiaSpecified() As Boolean
            Get
                Return Me.tiaFieldSpecified
            End Get
            Set
                Me.tiaFieldSpecified = value
                Me.RaisePropertyChanged("tiaSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=28)>  _
        Public Property tia_value() As Boolean
            Get
                Return Me.tia_valueField
            End Get
            Set
                Me.tia_valueField = value
                Me.RaisePropertyChanged("tia_value")
            End Set
        End Property
        
        ''' <summary>
        ''' ulcerations at Order 29. This is the last date element; when ulcerationsSpecified is
        ''' False, only ulcerations_value follows.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=29)>  _
        Public Property ulcerations() As Date
            Get
                Return Me.ulcerationsField
            End Get
            Set
                Me.ulcerationsField = value
                Me.RaisePropertyChanged("ulcerations")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ulcerationsSpecified() As Boolean
            Get
                Return Me.ulcerationsFieldSpecified
            End Get
            Set
                Me.ulcerationsFieldSpecified = value
                Me.RaisePropertyChanged("ulcerationsSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 30 is the highest value in the class. The serialized members are citizenId plus 15
        ''' Date/_value pairs, which gives 31 elements at Orders 0 through 30.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=30)>  _
        Public Property ulcerations_value() As Boolean
            Get
                Return Me.ulcerations_valueField
            End Get
            Set
                Me.ulcerations_valueField = value
                Me.RaisePropertyChanged("ulcerations_value")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by every setter in the class, including the Specified flags, so a listener sees
        ''' separate events when a date and its flag are both set.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The sender is this instance, and the name is the literal passed by the caller. No
            ' check ties that name to an existing property.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for doWriteComplications. It uses the same token and MMGCodFisc prefix as
    ''' doWriteAnagraficData, with the complications object at Order 2.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteComplications", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class doWriteComplications
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public securityToken As ServiziTelematici.wsSchedeGIDiabetePazienti.authorizationToken
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public MMGCodFisc As String
        
        ''' <summary>
        ''' Nested payload whose inner element order comes from the Order values on
        ''' patientComplications. Only dates whose Specified flag is True reach the service.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public patientComplications As ServiziTelematici.wsSchedeGIDiabetePazienti.patientComplications
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the three arguments by reference, without validation.
        ''' </summary>
        Public Sub New(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabetePazienti.authorizationToken, ByVal MMGCodFisc As String, ByVal patientComplications As ServiziTelematici.wsSchedeGIDiabetePazienti.patientComplications)
            MyBase.New
            Me.securityToken = securityToken
            Me.MMGCodFisc = MMGCodFisc
            Me.patientComplications = patientComplications
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply for doWriteComplications, a single Boolean inside the doWriteComplicationsResponse
    ''' wrapper.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteComplicationsResponse", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class doWriteComplicationsResponse
        
        ''' <summary>
        ''' Element named return, False when it is not set.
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
    
    ''' <summary>
    ''' Request for getVersion with no body members. Because IsWrapped is true, the message body is
    ''' just an empty getVersion element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getVersion", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class getVersion
        
        ''' <summary>
        ''' The only constructor, since the message carries no data.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply for getVersion, wrapping one string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="getVersionResponse", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class getVersionResponse
        
        ''' <summary>
        ''' Element named return. If the reply lacks the element, the field stays Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Builds the reply from a given string, which is stored unchanged.
        ''' </summary>
        Public Sub New(ByVal [return] As String)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
End Namespace
