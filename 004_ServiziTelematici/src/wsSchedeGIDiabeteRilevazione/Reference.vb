Option Strict On
Option Explicit On


Namespace wsSchedeGIDiabeteRilevazione
    
    ''' <summary>
    ''' Despite the name, this inherits Object and not System.Exception, so it cannot be thrown or
    ''' caught. It is a serializable record holding an error code and a message.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0")>  _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class DataValidationException
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing store for errorCode. Writing this field directly skips the PropertyChanged
        ''' notification that the property raises.
        ''' </summary>
        Private errorCodeField As String
        
        ''' <summary>
        ''' Starts as Nothing. XmlSerializer omits a Nothing string element that is not marked
        ''' nullable, so an unset message is left out of the XML.
        ''' </summary>
        Private messageField As String
        
        ''' <summary>
        ''' Order fixes the element sequence on the wire. With XmlSerializer, once one member has an
        ''' Order, every serialized member must have one, and renumbering changes the XML sent.
        ''' Unqualified form writes the child element without the type's namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property errorCode() As String
            Get
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = value
                ' The event is raised after the field is stored, so a handler that reads errorCode
                ' sees the new value.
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
        ''' Each class in this file declares its own event and raise helper rather than sharing a
        ''' base class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Fires on every set, even when the value is unchanged. When there are no subscribers,
        ''' RaiseEvent does nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Each setter passes its property name as a literal string, so renaming a property
            ' without updating that string sends listeners the old name.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Every flag and every date has a Specified companion. XmlSerializer writes an element only
    ''' when its Specified property is True, and all of them start as False. Setting footPrevention
    ''' to True on its own therefore sends nothing; footPreventionSpecified must be set as well.
    ''' When reading, the serializer sets Specified to True for each element it finds.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class educativeReinforcement
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Its default False cannot be told apart from an explicit False unless
        ''' footPreventionSpecified is checked as well.
        ''' </summary>
        Private footPreventionField As Boolean
        
        ''' <summary>
        ''' Starts False, so a new instance serializes with no footPrevention element at all.
        ''' </summary>
        Private footPreventionFieldSpecified As Boolean
        
        ''' <summary>
        ''' Defaults to DateTime.MinValue, but it is written only when
        ''' footPrevention_dateFieldSpecified is True, so that default goes out only if the flag is
        ''' set.
        ''' </summary>
        Private footPrevention_dateField As Date
        
        Private footPrevention_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Same value and flag pairing as footPrevention. The pattern repeats for selfMonitoring
        ''' and sport below.
        ''' </summary>
        Private nutritionField As Boolean
        
        Private nutritionFieldSpecified As Boolean
        
        Private nutrition_dateField As Date
        
        Private nutrition_dateFieldSpecified As Boolean
        
        Private selfMonitoringField As Boolean
        
        Private selfMonitoringFieldSpecified As Boolean
        
        Private selfMonitoring_dateField As Date
        
        Private selfMonitoring_dateFieldSpecified As Boolean
        
        Private sportField As Boolean
        
        Private sportFieldSpecified As Boolean
        
        Private sport_dateField As Date
        
        Private sport_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Elements alternate value then date across Orders 0 to 7: footPrevention, nutrition,
        ''' selfMonitoring, sport.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property footPrevention() As Boolean
            Get
                Return Me.footPreventionField
            End Get
            Set
                Me.footPreventionField = value
                Me.RaisePropertyChanged("footPrevention")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps this flag off the wire. It only decides whether footPrevention is
        ''' emitted.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property footPreventionSpecified() As Boolean
            Get
                Return Me.footPreventionFieldSpecified
            End Get
            Set
                ' Setting this alone sends footPrevention with whatever the field holds, which is
                ' False if it was never assigned.
                Me.footPreventionFieldSpecified = value
                Me.RaisePropertyChanged("footPreventionSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' The date has its own flag, separate from the value. A footPrevention that is specified
        ''' without a specified date is sent with no date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property footPrevention_date() As Date
            Get
                Return Me.footPrevention_dateField
            End Get
            Set
                Me.footPrevention_dateField = value
                Me.RaisePropertyChanged("footPrevention_date")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property footPrevention_dateSpecified() As Boolean
            Get
                Return Me.footPrevention_dateFieldSpecified
            End Get
            Set
                ' Independent of footPreventionSpecified. A date can be sent without its flag
                ' value, and the flag value without its date.
                Me.footPrevention_dateFieldSpecified = value
                Me.RaisePropertyChanged("footPrevention_dateSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Assigning nutrition does not touch nutritionSpecified, so both must be set for the
        ''' element to appear.
        ''' </summary>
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
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property nutritionSpecified() As Boolean
            Get
                Return Me.nutritionFieldSpecified
            End Get
            Set
                ' Clearing this drops nutrition from the XML while keeping the stored value, so
                ' setting it True again resends that value.
                Me.nutritionFieldSpecified = value
                Me.RaisePropertyChanged("nutritionSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 3 places this date right after nutrition. Without nutrition_dateSpecified it is
        ''' never written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property nutrition_date() As Date
            Get
                Return Me.nutrition_dateField
            End Get
            Set
                Me.nutrition_dateField = value
                Me.RaisePropertyChanged("nutrition_date")
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' Holds the same semantics as the other flags. An unset selfMonitoringSpecified keeps it
        ''' off the wire whatever its value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property selfMonitoring() As Boolean
            Get
                Return Me.selfMonitoringField
            End Get
            Set
                Me.selfMonitoringField = value
                Me.RaisePropertyChanged("selfMonitoring")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property selfMonitoringSpecified() As Boolean
            Get
                Return Me.selfMonitoringFieldSpecified
            End Get
            Set
                Me.selfMonitoringFieldSpecified = value
                Me.RaisePropertyChanged("selfMonitoringSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Sent only when selfMonitoring_dateSpecified is True, otherwise skipped regardless of the
        ''' stored date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property selfMonitoring_date() As Date
            Get
                Return Me.selfMonitoring_dateField
            End Get
            Set
                Me.selfMonitoring_dateField = value
                Me.RaisePropertyChanged("selfMonitoring_date")
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' Order 6 puts sport after all the selfMonitoring elements.
        ''' </summary>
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
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property sportSpecified() As Boolean
            Get
                Return Me.sportFieldSpecified
            End Get
            Set
                Me.sportFieldSpecified = value
                Me.RaisePropertyChanged("sportSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Last element in the sequence at Order 7. A new member would need Order 8 or later to
        ''' keep the existing elements where they are.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property sport_date() As Date
            Get
                Return Me.sport_dateField
            End Get
            Set
                Me.sport_dateField = value
                Me.RaisePropertyChanged("sport_date")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property sport_dateSpecified() As Boolean
            Get
                Return Me.sport_dateFieldSpecified
            End Get
            Set
                ' Raises PropertyChanged with the flag's own name, not sport_date, so listeners
                ' tell value and flag changes apart.
                Me.sport_dateFieldSpecified = value
                Me.RaisePropertyChanged("sport_dateSpecified")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Optionality is mixed. bmi and waistcircumference, with their dates, are omitted unless their
    ''' Specified flags are set. height, height_date, weight and weight_date have no Specified
    ''' companion and are always written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class antropometricData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' bmi is stored as given. Nothing here derives it from weight and height, so the three
        ''' values can disagree.
        ''' </summary>
        Private bmiField As Double
        
        ''' <summary>
        ''' Starts False, so bmi is omitted until this flag is set, even if bmi already holds a
        ''' value.
        ''' </summary>
        Private bmiFieldSpecified As Boolean
        
        ''' <summary>
        ''' Defaults to DateTime.MinValue. It goes out only when bmi_dateFieldSpecified is True.
        ''' </summary>
        Private bmi_dateField As Date
        
        Private bmi_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' There is no Specified companion, so an unset height is still sent, as 0.
        ''' </summary>
        Private heightField As Integer
        
        ''' <summary>
        ''' Always written. If it is never set, it goes out as DateTime.MinValue,
        ''' 0001-01-01T00:00:00.
        ''' </summary>
        Private height_dateField As Date
        
        ''' <summary>
        ''' This is an Integer, unlike the Double weight. Under Option Strict a fractional
        ''' measurement must be converted explicitly before it is assigned.
        ''' </summary>
        Private waistcircumferenceField As Integer
        
        Private waistcircumferenceFieldSpecified As Boolean
        
        ''' <summary>
        ''' Sent only with waistcircumference_dateSpecified set. It is independent of whether the
        ''' waist value itself is sent.
        ''' </summary>
        Private waistcircumference_dateField As Date
        
        Private waistcircumference_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' There is no Specified flag, so an unset weight is sent as 0 and an unset weight_date as
        ''' DateTime.MinValue.
        ''' </summary>
        Private weightField As Double
        
        Private weight_dateField As Date
        
        ''' <summary>
        ''' Order 0 puts bmi first, ahead of height and weight, even though those two are always
        ''' sent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property bmi() As Double
            Get
                Return Me.bmiField
            End Get
            Set
                Me.bmiField = value
                Me.RaisePropertyChanged("bmi")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property bmiSpecified() As Boolean
            Get
                Return Me.bmiFieldSpecified
            End Get
            Set
                ' Setting this True with bmi never assigned sends a bmi of 0.
                Me.bmiFieldSpecified = value
                Me.RaisePropertyChanged("bmiSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property bmi_date() As Date
            Get
                Return Me.bmi_dateField
            End Get
            Set
                Me.bmi_dateField = value
                Me.RaisePropertyChanged("bmi_date")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property bmi_dateSpecified() As Boolean
            Get
                Return Me.bmi_dateFieldSpecified
            End Get
            Set
                Me.bmi_dateFieldSpecified = value
                Me.RaisePropertyChanged("bmi_dateSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Whole units only. A measurement with a fraction must be rounded by the caller, as Option
        ''' Strict blocks an implicit Double to Integer conversion.
        ''' </summary>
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
        
        ''' <summary>
        ''' Order 3 puts the date straight after height. Both are written on every serialization.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property height_date() As Date
            Get
                Return Me.height_dateField
            End Get
            Set
                Me.height_dateField = value
                Me.RaisePropertyChanged("height_date")
            End Set
        End Property
        
        ''' <summary>
        ''' Omitted unless waistcircumferenceSpecified is True. An explicit 0 is sent only when that
        ''' flag is set.
        ''' </summary>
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
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property waistcircumferenceSpecified() As Boolean
            Get
                Return Me.waistcircumferenceFieldSpecified
            End Get
            Set
                ' Clearing this removes the waist value from the XML without resetting the stored
                ' number.
                Me.waistcircumferenceFieldSpecified = value
                Me.RaisePropertyChanged("waistcircumferenceSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property waistcircumference_date() As Date
            Get
                Return Me.waistcircumference_dateField
            End Get
            Set
                Me.waistcircumference_dateField = value
                Me.RaisePropertyChanged("waistcircumference_date")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property waistcircumference_dateSpecified() As Boolean
            Get
                Return Me.waistcircumference_dateFieldSpecified
            End Get
            Set
                Me.waistcircumference_dateFieldSpecified = value
                Me.RaisePropertyChanged("waistcircumference_dateSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' A Double keeps fractional values. XmlSerializer writes it through XmlConvert, so the
        ''' decimal separator does not depend on the current culture.
        ''' </summary>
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
        
        ''' <summary>
        ''' Dates go through XmlSerializer as dateTime values, so the Kind of the assigned Date
        ''' decides whether an offset, a Z or no zone is written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property weight_date() As Date
            Get
                Return Me.weight_dateField
            End Get
            Set
                Me.weight_dateField = value
                Me.RaisePropertyChanged("weight_date")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raised on every setter in this class, including the Specified flags, each time with that
        ''' property's own name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
