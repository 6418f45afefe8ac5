' XML-serializable data classes for a web service's relevation records, each public property
' mapped to an unqualified child element in a fixed Order under the service's XML namespace.
' quarterRelevation is the record that gets sent: it holds scalar readings, a citizenId string and
' references to an antropometricData and an educativeReinforcement object, and semestralRelevation
' extends it with more readings. Most dates are paired with an XmlIgnore'd *_dateSpecified Boolean
' that XmlSerializer checks when writing and sets when reading, so callers must assign a date and
' its flag together. Every setter stores the new value and then calls RaisePropertyChanged, so
' bound views see each change.
Option Strict On
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace RelevationService
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://air.di.bralalio.it/")>  _
    Partial Public Class educativeReinforcement
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Four Boolean indicators, each with a date and a date flag, serialized as elements Order
        ''' 0 to 7: indicator, then its date. The Booleans have no Specified companion, so each is
        ''' always written, as false when never set.
        ''' </summary>
        Private footPreventionField As Boolean
        
        Private footPrevention_dateField As System.DateTime
        
        ''' <summary>
        ''' XmlSerializer writes footPrevention_date only while this is True, and sets it to True
        ''' when that element is read. Example: footPrevention = True and a date assigned but the
        ''' flag left False gives XML with footPrevention true and no footPrevention_date element.
        ''' </summary>
        Private footPrevention_dateFieldSpecified As Boolean
        
        Private nutritionField As Boolean
        
        Private nutrition_dateField As System.DateTime
        
        Private nutrition_dateFieldSpecified As Boolean
        
        Private selfMonitoringField As Boolean
        
        Private selfMonitoring_dateField As System.DateTime
        
        Private selfMonitoring_dateFieldSpecified As Boolean
        
        Private sportField As Boolean
        
        Private sport_dateField As System.DateTime
        
        Private sport_dateFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property footPrevention() As Boolean
            Get
                Return Me.footPreventionField
            End Get
            Set
                ' The field is stored before the event fires, so a handler that reads the property
                ' back sees the new value. There is no equality check: assigning the same value
                ' again still raises PropertyChanged.
                Me.footPreventionField = value
                Me.RaisePropertyChanged("footPrevention")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property footPrevention_date() As System.DateTime
            Get
                Return Me.footPrevention_dateField
            End Get
            Set
                ' Assigning the date does not touch footPrevention_dateSpecified. Without setting
                ' that flag too, the date is dropped on serialization.
                Me.footPrevention_dateField = value
                Me.RaisePropertyChanged("footPrevention_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property footPrevention_dateSpecified() As Boolean
            Get
                Return Me.footPrevention_dateFieldSpecified
            End Get
            Set
                Me.footPrevention_dateFieldSpecified = value
                Me.RaisePropertyChanged("footPrevention_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property nutrition() As Boolean
            Get
                Return Me.nutritionField
            End Get
            Set
                Me.nutritionField = value
                Me.RaisePropertyChanged("nutrition")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property nutrition_date() As System.DateTime
            Get
                Return Me.nutrition_dateField
            End Get
            Set
                ' While nutrition_dateSpecified is False this value is not written, and after
                ' deserialization it stays at DateTime.MinValue when the element was absent.
                Me.nutrition_dateField = value
                Me.RaisePropertyChanged("nutrition_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property nutrition_dateSpecified() As Boolean
            Get
                Return Me.nutrition_dateFieldSpecified
            End Get
            Set
                Me.nutrition_dateFieldSpecified = value
                Me.RaisePropertyChanged("nutrition_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property selfMonitoring() As Boolean
            Get
                Return Me.selfMonitoringField
            End Get
            Set
                ' XmlSerializer fills objects through these setters, so reading XML raises
                ' PropertyChanged once for each element present, for any handler already attached.
                Me.selfMonitoringField = value
                Me.RaisePropertyChanged("selfMonitoring")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property selfMonitoring_date() As System.DateTime
            Get
                Return Me.selfMonitoring_dateField
            End Get
            Set
                Me.selfMonitoring_dateField = value
                Me.RaisePropertyChanged("selfMonitoring_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property selfMonitoring_dateSpecified() As Boolean
            Get
                Return Me.selfMonitoring_dateFieldSpecified
            End Get
            Set
                Me.selfMonitoring_dateFieldSpecified = value
                Me.RaisePropertyChanged("selfMonitoring_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property sport() As Boolean
            Get
                Return Me.sportField
            End Get
            Set
                Me.sportField = value
                Me.RaisePropertyChanged("sport")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property sport_date() As System.DateTime
            Get
                Return Me.sport_dateField
            End Get
            Set
                ' sport_date is the last element (Order 7), and it is written only when
                ' sport_dateSpecified is True.
                Me.sport_dateField = value
                Me.RaisePropertyChanged("sport_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property sport_dateSpecified() As Boolean
            Get
                Return Me.sport_dateFieldSpecified
            End Get
            Set
                Me.sport_dateFieldSpecified = value
                Me.RaisePropertyChanged("sport_dateSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' In Visual Basic this declaration also creates the hidden delegate field
        ''' PropertyChangedEvent, which RaisePropertyChanged reads directly.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The delegate is copied to a local first, so a handler removed on another thread
            ' between the Nothing test and the call cannot cause a null-reference failure.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Handlers run synchronously on the setter's thread with this instance as sender.
                ' An exception in a handler comes back out of the property setter after the field
                ' has already been updated.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://air.di.bralalio.it/")>  _
    Partial Public Class antropometricData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Body measurements, each with a date. bmi and waistcircumference have optional dates
        ''' guarded by Specified flags, while height_date and weight_date have no flag and so are
        ''' always serialized.
        ''' </summary>
        Private bmiField As Double
        
        Private bmi_dateField As System.DateTime
        
        Private bmi_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' height and waistcircumference are Integer, while bmi and weight are Double. Under Option
        ''' Strict a Double must be converted explicitly before assignment here, which rounds any
        ''' fraction.
        ''' </summary>
        Private heightField As Integer
        
        Private height_dateField As System.DateTime
        
        Private waistcircumferenceField As Integer
        
        Private waistcircumference_dateField As System.DateTime
        
        Private waistcircumference_dateFieldSpecified As Boolean
        
        Private weightField As Double
        
        ''' <summary>
        ''' With no Specified companion, an unassigned weight_date is written as DateTime.MinValue
        ''' rather than being omitted.
        ''' </summary>
        Private weight_dateField As System.DateTime
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property bmi() As Double
            Get
                Return Me.bmiField
            End Get
            Set
                ' The stored bmi is independent of height and weight: nothing here computes or
                ' checks it against them.
                Me.bmiField = value
                Me.RaisePropertyChanged("bmi")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property bmi_date() As System.DateTime
            Get
                Return Me.bmi_dateField
            End Get
            Set
                Me.bmi_dateField = value
                Me.RaisePropertyChanged("bmi_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property bmi_dateSpecified() As Boolean
            Get
                Return Me.bmi_dateFieldSpecified
            End Get
            Set
                ' Set this to True after assigning bmi_date, otherwise the date is left out of the
                ' XML even though bmi itself is written.
                Me.bmi_dateFieldSpecified = value
                Me.RaisePropertyChanged("bmi_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property height() As Integer
            Get
                Return Me.heightField
            End Get
            Set
                Me.heightField = value
                Me.RaisePropertyChanged("height")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property height_date() As System.DateTime
            Get
                Return Me.height_dateField
            End Get
            Set
                ' height_date is always emitted, so a record built without assigning it carries
                ' DateTime.MinValue for this element.
                Me.height_dateField = value
                Me.RaisePropertyChanged("height_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property waistcircumference() As Integer
            Get
                Return Me.waistcircumferenceField
            End Get
            Set
                Me.waistcircumferenceField = value
                Me.RaisePropertyChanged("waistcircumference")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property waistcircumference_date() As System.DateTime
            Get
                Return Me.waistcircumference_dateField
            End Get
            Set
                Me.waistcircumference_dateField = value
                Me.RaisePropertyChanged("waistcircumference_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property waistcircumference_dateSpecified() As Boolean
            Get
                Return Me.waistcircumference_dateFieldSpecified
            End Get
            Set
                ' As with the other flags, the event names the Specified property, so UI bindings
                ' on that flag update separately from the date.
                Me.waistcircumference_dateFieldSpecified = value
                Me.RaisePropertyChanged("waistcircumference_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property weight() As Double
            Get
                Return Me.weightField
            End Get
            Set
                Me.weightField = value
                Me.RaisePropertyChanged("weight")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property weight_date() As System.DateTime
            Get
                Return Me.weight_dateField
            End Get
            Set
                ' The date sits in Order 7, after weight, so elements in incoming XML must follow
                ' this sequence for the serializer to read them.
                Me.weight_dateField = value
                Me.RaisePropertyChanged("weight_date")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://air.di.bralalio.it/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(startupRelevation)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(yearlyRelevation)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(semestralRelevation))>  _
    Partial Public Class quarterRelevation
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Base record of the service. The XmlInclude attributes register startupRelevation,
        ''' yearlyRelevation and semestralRelevation, so an instance of one of those held in a
        ''' quarterRelevation-typed slot is written with an xsi:type marker and read back as that
        ''' type.
        ''' </summary>
        Private antropometricDataField As antropometricData
        
        ''' <summary>
        ''' Blood pressure is stored as two separate Integer readings, each with its own optional
        ''' date, and nothing compares Max with Min.
        ''' </summary>
        Private bloodPressureMaxField As Integer
        
        Private bloodPressureMax_dateField As System.DateTime
        
        Private bloodPressureMax_dateFieldSpecified As Boolean
        
        Private bloodPressureMinField As Integer
        
        Private bloodPressureMin_dateField As System.DateTime
        
        Private bloodPressureMin_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' A null citizenId is omitted from the XML by XmlSerializer rather than written as an
        ''' empty element, and an empty string is written as an empty element.
        ''' </summary>
        Private citizenIdField As String
        
        ''' <summary>
        ''' Nested object serialized as a child element at Order 6. When Nothing, no element is
        ''' written, and on read it stays Nothing if the element is absent.
        ''' </summary>
        Private educativeReinforcementField As educativeReinforcement
        
        Private glicemicSelfMonitoringField As Boolean
        
        Private glicemicSelfMonitoring_dateField As System.DateTime
        
        Private glicemicSelfMonitoring_dateFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property antropometricData() As antropometricData
            Get
                Return Me.antropometricDataField
            End Get
            Set
                ' Only replacing the reference raises the event here. Changes made inside the
                ' nested object raise that object's own PropertyChanged and are not passed on to
                ' this record's listeners.
                Me.antropometricDataField = value
                Me.RaisePropertyChanged("antropometricData")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property bloodPressureMax() As Integer
            Get
                Return Me.bloodPressureMaxField
            End Get
            Set
                Me.bloodPressureMaxField = value
                Me.RaisePropertyChanged("bloodPressureMax")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property bloodPressureMax_date() As System.DateTime
            Get
                Return Me.bloodPressureMax_dateField
            End Get
            Set
                Me.bloodPressureMax_dateField = value
                Me.RaisePropertyChanged("bloodPressureMax_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property bloodPressureMax_dateSpecified() As Boolean
            Get
                Return Me.bloodPressureMax_dateFieldSpecified
            End Get
            Set
                Me.bloodPressureMax_dateFieldSpecified = value
                Me.RaisePropertyChanged("bloodPressureMax_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property bloodPressureMin() As Integer
            Get
                Return Me.bloodPressureMinField
            End Get
            Set
                Me.bloodPressureMinField = value
                Me.RaisePropertyChanged("bloodPressureMin")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property bloodPressureMin_date() As System.DateTime
            Get
                Return Me.bloodPressureMin_dateField
            End Get
            Set
                Me.bloodPressureMin_dateField = value
                Me.RaisePropertyChanged("bloodPressureMin_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property bloodPressureMin_dateSpecified() As Boolean
            Get
                Return Me.bloodPressureMin_dateFieldSpecified
            End Get
            Set
                Me.bloodPressureMin_dateFieldSpecified = value
                Me.RaisePropertyChanged("bloodPressureMin_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property citizenId() As String
            Get
                Return Me.citizenIdField
            End Get
            Set
                ' The identifier is stored as given, with no trimming or format check.
                Me.citizenIdField = value
                Me.RaisePropertyChanged("citizenId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property educativeReinforcement() As educativeReinforcement
            Get
                Return Me.educativeReinforcementField
            End Get
            Set
                Me.educativeReinforcementField = value
                Me.RaisePropertyChanged("educativeReinforcement")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property glicemicSelfMonitoring() As Boolean
            Get
                Return Me.glicemicSelfMonitoringField
            End Get
            Set
                ' glicemicSelfMonitoring is always written, and its date at Order 8 only when
                ' glicemicSelfMonitoring_dateSpecified is True.
                Me.glicemicSelfMonitoringField = value
                Me.RaisePropertyChanged("glicemicSelfMonitoring")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=8)>  _
        Public Property glicemicSelfMonitoring_date() As System.DateTime
            Get
                Return Me.glicemicSelfMonitoring_dateField
            End Get
            Set
                Me.glicemicSelfMonitoring_dateField = value
                Me.RaisePropertyChanged("glicemicSelfMonitoring_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property glicemicSelfMonitoring_dateSpecified() As Boolean
            Get
                Return Me.glicemicSelfMonitoring_dateFieldSpecified
            End Get
            Set
                Me.glicemicSelfMonitoring_dateFieldSpecified = value
                Me.RaisePropertyChanged("glicemicSelfMonitoring_dateSpecified")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so semestralRelevation and other derived types can raise the same event from
        ''' their own setters.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the check skips the call, so setters on freshly deserialized or
            ' unbound objects cost only the field write.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://air.di.bralalio.it/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(startupRelevation)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(yearlyRelevation))>  _
    Partial Public Class semestralRelevation
        Inherits quarterRelevation
        
        ''' <summary>
        ''' Adds foot inspection and HbA1c readings. Order numbering restarts at 0 because
        ''' XmlSerializer writes all inherited quarterRelevation elements first. Example: the
        ''' sequence runs antropometricData through glicemicSelfMonitoring_date, then
        ''' footInspection, footInspection_date, hbA1c, hbA1c_date.
        ''' </summary>
        Private footInspectionField As Boolean
        
        Private footInspection_dateField As System.DateTime
        
        ''' <summary>
        ''' Governs footInspection_date only: footInspection itself is always serialized.
        ''' </summary>
        Private footInspection_dateFieldSpecified As Boolean
        
        Private hbA1cField As Double
        
        Private hbA1c_dateField As System.DateTime
        
        Private hbA1c_dateFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property footInspection() As Boolean
            Get
                Return Me.footInspectionField
            End Get
            Set
                Me.footInspectionField = value
                ' Calls the inherited RaisePropertyChanged, so the single PropertyChanged event
                ' declared on quarterRelevation reports both base and derived property changes.
                Me.RaisePropertyChanged("footInspection")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property footInspection_date() As System.DateTime
            Get
                Return Me.footInspection_dateField
            End Get
            Set
                Me.footInspection_dateField = value
                Me.RaisePropertyChanged("footInspection_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property footInspection_dateSpecified() As Boolean
            Get
                Return Me.footInspection_dateFieldSpecified
            End Get
            Set
                Me.footInspection_dateFieldSpecified = value
                Me.RaisePropertyChanged("footInspection_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property hbA1c() As Double
            Get
                Return Me.hbA1cField
            End Get
            Set
                ' Stored as Double with no range check. A value of 0 is indistinguishable from
                ' never set, because hbA1c has no Specified flag and is always written.
                Me.hbA1cField = value
                Me.RaisePropertyChanged("hbA1c")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property hbA1c_date() As System.DateTime
            Get
                Return Me.hbA1c_dateField
            End Get
            Set
                Me.hbA1c_dateField = value
                Me.RaisePropertyChanged("hbA1c_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property hbA1c_dateSpecified() As Boolean
            Get
                Return Me.hbA1c_dateFieldSpecified
            End Get
            Set
                ' As with the other flags, assign hbA1c_date first and then set this to True for
                ' the date to appear in the XML.
                Me.hbA1c_dateFieldSpecified = value
                Me.RaisePropertyChanged("hbA1c_dateSpecified")
            End Set
        End Property
    End Class
    
End Namespace
