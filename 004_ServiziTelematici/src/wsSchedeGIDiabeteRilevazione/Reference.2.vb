' Declares the data contracts that the XmlSerializer reads and writes for one web service's survey
' records. A base record holds the measurements shared by every kind of record. A derived record
' adds nullable laboratory values and their dates. Every property setter stores its value and then
' calls one shared protected method, which raises PropertyChanged, so bound views see each change.
' The Order and Specified attributes fix which elements appear in the XML and in what sequence.
' The hidden Specified flags decide whether an optional value is written at all.
Namespace wsSchedeGIDiabeteRilevazione
    
    ''' <summary>
    ''' The XmlInclude attributes list the derived record types, so a value typed as
    ''' quarterRelevation can still hold a semestral, yearly or startup instance. Without them the
    ''' serializer cannot write or read that instance's xsi:type. Each element is written
    ''' Unqualified, so child elements carry no namespace even though the type has one. Every
    ''' serialized property has an Order. A new serialized member also needs one, because
    ''' XmlSerializer rejects a type that mixes ordered and unordered members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(startupRelevation)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(yearlyRelevation)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(semestralRelevation)),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://air.di.bralalio.it/")>  _
    Public Class quarterRelevation
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' This is a reference type with no IsNullable, so when it is Nothing its element is left
        ''' out of the XML instead of being written as nil.
        ''' </summary>
        Private antropometricDataField As antropometricData
        
        ''' <summary>
        ''' This field has no Specified flag, so it is always written. A record that never sets it
        ''' sends 0, and the minimum value below behaves the same way.
        ''' </summary>
        Private bloodPressureMaxField As Integer
        
        ''' <summary>
        ''' Date is a value type, so this field starts at Date.MinValue. The date is written only
        ''' while the matching Specified field below is True.
        ''' </summary>
        Private bloodPressureMax_dateField As Date
        
        ''' <summary>
        ''' This backing field for bloodPressureMax_dateSpecified starts False, so a new record
        ''' omits the maximum-pressure date.
        ''' </summary>
        Private bloodPressureMax_dateFieldSpecified As Boolean
        
        Private bloodPressureMinField As Integer
        
        Private bloodPressureMin_dateField As Date
        
        Private bloodPressureMin_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Assignments are stored unchanged, with no format check, and Nothing drops the element
        ''' from the output.
        ''' </summary>
        Private citizenIdField As String
        
        Private educativeReinforcementField As educativeReinforcement
        
        ''' <summary>
        ''' A plain Boolean with no Specified flag, so the element is always written, and it is
        ''' False unless set.
        ''' </summary>
        Private glicemicSelfMonitoringField As Boolean
        
        Private glicemicSelfMonitoring_dateField As Date
        
        Private glicemicSelfMonitoring_dateFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property antropometricData() As antropometricData
            Get
                Return Me.antropometricDataField
            End Get
            Set
                Me.antropometricDataField = value
                ' The value is stored before the event is raised, so a handler that reads the
                ' property back gets the new value.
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
        Public Property bloodPressureMax_date() As Date
            Get
                Return Me.bloodPressureMax_dateField
            End Get
            Set
                Me.bloodPressureMax_dateField = value
                ' Assigning the date does not touch bloodPressureMax_dateSpecified. A caller who
                ' sets only the date, for example to 15 March, still sends no date element until
                ' that flag is also set to True.
                Me.RaisePropertyChanged("bloodPressureMax_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property bloodPressureMax_dateSpecified() As Boolean
            Get
                ' XmlIgnore keeps this flag out of the XML itself. XmlSerializer reads it to
                ' decide whether to write bloodPressureMax_date, and sets it to True when it reads
                ' that element.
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
        Public Property bloodPressureMin_date() As Date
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
                ' Setting this to False removes bloodPressureMin_date from the next serialization
                ' but leaves the stored date in place.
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
                Me.glicemicSelfMonitoringField = value
                Me.RaisePropertyChanged("glicemicSelfMonitoring")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=8)>  _
        Public Property glicemicSelfMonitoring_date() As Date
            Get
                Return Me.glicemicSelfMonitoring_dateField
            End Get
            Set
                ' The same pairing rule applies: this date reaches the XML only when
                ' glicemicSelfMonitoring_dateSpecified is True, whatever glicemicSelfMonitoring
                ' holds.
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
        
        ''' <summary>
        ''' Raised by every property setter in both classes through RaisePropertyChanged.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' This method is Protected so that semestralRelevation's setters can raise the event
        ''' declared here. It has no equality check, so assigning the same value again still raises
        ''' a notification.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' In VB, RaiseEvent does nothing when no handler is attached, so records used only for
            ' serialization need no subscribers.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(yearlyRelevation)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(startupRelevation)),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://air.di.bralalio.it/")>  _
    Public Class semestralRelevation
        Inherits quarterRelevation
        
        ''' <summary>
        ''' The class inherits every quarterRelevation member, and XmlSerializer writes the base
        ''' elements before these. That is why Order starts again at 0 here. The values are
        ''' Nullable(Of Double), so an unknown result can be Nothing instead of 0.
        ''' </summary>
        Private colesteroloLDLField As System.Nullable(Of Double)
        
        ''' <summary>
        ''' Here the nullable date and its Specified flag give two ways to be absent. If the flag is
        ''' False, no element is written. If the flag is True and the date is Nothing, an empty
        ''' element marked xsi:nil is written, because IsNullable is true.
        ''' </summary>
        Private colesteroloLDL_dateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Starts False, so a new record omits the LDL date entirely until the flag is set.
        ''' </summary>
        Private colesteroloLDL_dateFieldSpecified As Boolean
        
        Private colesteroloTotField As System.Nullable(Of Double)
        
        Private colesteroloTot_dateField As System.Nullable(Of Date)
        
        Private colesteroloTot_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Unlike the laboratory values, this is a non-nullable Boolean with no IsNullable, so it
        ''' is always written and defaults to False.
        ''' </summary>
        Private footInspectionField As Boolean
        
        ''' <summary>
        ''' This date has no Specified flag, so its element is always present. When the date is
        ''' Nothing it is written as xsi:nil rather than being left out.
        ''' </summary>
        Private footInspection_dateField As System.Nullable(Of Date)
        
        Private hbA1cField As System.Nullable(Of Double)
        
        Private hbA1c_dateField As System.Nullable(Of Date)
        
        Private hbA1c_dateFieldSpecified As Boolean
        
        Private trigliceridiField As System.Nullable(Of Double)
        
        Private trigliceridi_dateField As System.Nullable(Of Date)
        
        Private trigliceridi_dateFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)>  _
        Public Property colesteroloLDL() As System.Nullable(Of Double)
            Get
                Return Me.colesteroloLDLField
            End Get
            Set
                ' Nothing is a valid value and is written as a nil element. It does not remove the
                ' element, which is what the Specified flags do for the date fields.
                Me.colesteroloLDLField = value
                Me.RaisePropertyChanged("colesteroloLDL")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=1)>  _
        Public Property colesteroloLDL_date() As System.Nullable(Of Date)
            Get
                Return Me.colesteroloLDL_dateField
            End Get
            Set
                Me.colesteroloLDL_dateField = value
                Me.RaisePropertyChanged("colesteroloLDL_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property colesteroloLDL_dateSpecified() As Boolean
            Get
                Return Me.colesteroloLDL_dateFieldSpecified
            End Get
            Set
                Me.colesteroloLDL_dateFieldSpecified = value
                Me.RaisePropertyChanged("colesteroloLDL_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=2)>  _
        Public Property colesteroloTot() As System.Nullable(Of Double)
            Get
                ' On deserialization, a nil element yields Nothing here, and a missing element
                ' also leaves the field at its default of Nothing.
                Return Me.colesteroloTotField
            End Get
            Set
                Me.colesteroloTotField = value
                Me.RaisePropertyChanged("colesteroloTot")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=3)>  _
        Public Property colesteroloTot_date() As System.Nullable(Of Date)
            Get
                Return Me.colesteroloTot_dateField
            End Get
            Set
                Me.colesteroloTot_dateField = value
                Me.RaisePropertyChanged("colesteroloTot_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property colesteroloTot_dateSpecified() As Boolean
            Get
                Return Me.colesteroloTot_dateFieldSpecified
            End Get
            Set
                Me.colesteroloTot_dateFieldSpecified = value
                Me.RaisePropertyChanged("colesteroloTot_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property footInspection() As Boolean
            Get
                Return Me.footInspectionField
            End Get
            Set
                Me.footInspectionField = value
                Me.RaisePropertyChanged("footInspection")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=5)>  _
        Public Property footInspection_date() As System.Nullable(Of Date)
            Get
                ' Since no Specified flag guards this element, a receiver always gets a
                ' footInspection_date element, either holding a date or marked nil.
                Return Me.footInspection_dateField
            End Get
            Set
                Me.footInspection_dateField = value
                Me.RaisePropertyChanged("footInspection_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=6)>  _
        Public Property hbA1c() As System.Nullable(Of Double)
            Get
                Return Me.hbA1cField
            End Get
            Set
                Me.hbA1cField = value
                Me.RaisePropertyChanged("hbA1c")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=7)>  _
        Public Property hbA1c_date() As System.Nullable(Of Date)
            Get
                Return Me.hbA1c_dateField
            End Get
            Set
                ' Setting a date here does not make it appear in the XML. hbA1c_dateSpecified must
                ' also be True, otherwise the element is skipped.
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
                ' Like the other Specified flags, this one is excluded from the XML and is set to
                ' True by XmlSerializer when the hbA1c_date element is read.
                Me.hbA1c_dateFieldSpecified = value
                Me.RaisePropertyChanged("hbA1c_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=8)>  _
        Public Property trigliceridi() As System.Nullable(Of Double)
            Get
                Return Me.trigliceridiField
            End Get
            Set
                ' Stores the nullable value with no range check. Any Double, including negative
                ' ones, is written as given.
                Me.trigliceridiField = value
                Me.RaisePropertyChanged("trigliceridi")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=9)>  _
        Public Property trigliceridi_date() As System.Nullable(Of Date)
            Get
                Return Me.trigliceridi_dateField
            End Get
            Set
                ' As with the other laboratory dates, assigning this value alone is not enough.
                ' trigliceridi_dateSpecified must be True for the element to be written.
                Me.trigliceridi_dateField = value
                Me.RaisePropertyChanged("trigliceridi_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property trigliceridi_dateSpecified() As Boolean
            Get
                Return Me.trigliceridi_dateFieldSpecified
            End Get
            Set
                ' Clearing this flag hides the triglyceride date from serialization while keeping
                ' it in the field, and it still raises a change notification.
                Me.trigliceridi_dateFieldSpecified = value
                Me.RaisePropertyChanged("trigliceridi_dateSpecified")
            End Set
        End Property
    End Class
    
End Namespace
