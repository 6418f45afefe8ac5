' Holds XML-serializable data types: yearlyRelevation adds paired readings and dates to the
' semestralRelevation it extends, and startupRelevation reuses all of them under its own XML type
' name. authorizationToken wraps one token string, and IllegalArgumentException carries one
' message. Each public property is backed by a private field. Its setter stores the value first
' and then raises a change notification named after the property. XmlSerializer writes elements in
' the declared Order, and it consults each *_dateSpecified flag to decide whether the matching
' date element is written at all. No member validates or converts anything, so every range check
' belongs to callers.
Namespace RelevationService
    
    ''' <summary>
    ''' yearlyRelevation adds eighteen readings to what semestralRelevation already holds. Each
    ''' reading is a value, its date and a date-present flag. XmlInclude lets the serializer accept
    ''' a startupRelevation wherever a yearlyRelevation is declared, marking it with xsi:type. Only
    ''' values and dates get Order numbers, because the flags are ignored for XML. So each reading
    ''' uses two consecutive numbers, from 0 to 35. Inserting a reading in the middle means
    ''' renumbering every later one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(startupRelevation))>  _
    Public Class yearlyRelevation
        Inherits semestralRelevation
        
        ''' <summary>
        ''' Every reading follows the same three-field shape: value, date and flag. A new instance
        ''' leaves ALT at 0 and the flag False. As a result ALT is still written as 0, while
        ''' ALT_date is left out.
        ''' </summary>
        Private aLTField As Integer
        
        Private aLT_dateField As Date
        
        ''' <summary>
        ''' This flag starts False and nothing in the class sets it. Assigning ALT_date alone
        ''' therefore leaves the date out of the XML until a caller also sets ALT_dateSpecified to
        ''' True.
        ''' </summary>
        Private aLT_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Held as an Integer like ALT and GGT. A fractional reading cannot be stored here without
        ''' rounding by the caller.
        ''' </summary>
        Private aSTField As Integer
        
        Private aST_dateField As Date
        
        Private aST_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' An Integer, unlike the cholesterol and triglyceride readings, which are Double. A caller
        ''' holding a decimal score must convert it before assigning.
        ''' </summary>
        Private cVRiskCalculationField As Integer
        
        Private cVRiskCalculation_dateField As Date
        
        Private cVRiskCalculation_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Visit and exam entries hold only a Boolean. The element is always written, so an unset
        ''' visit and a visit reported as not done look the same on the wire: both are false.
        ''' </summary>
        Private cardiologicVisitField As Boolean
        
        Private cardiologicVisit_dateField As Date
        
        Private cardiologicVisit_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Lab values of this kind are Double. XmlSerializer writes them in culture-invariant form
        ''' with a dot as decimal separator, whatever the current culture of the process is.
        ''' </summary>
        Private colesteroloLDLField As Double
        
        Private colesteroloLDL_dateField As Date
        
        Private colesteroloLDL_dateFieldSpecified As Boolean
        
        Private colesteroloTotField As Double
        
        Private colesteroloTot_dateField As Date
        
        Private colesteroloTot_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Unlike ALT and AST, this reading is a Double.
        ''' </summary>
        Private creatinemiaField As Double
        
        Private creatinemia_dateField As Date
        
        Private creatinemia_dateFieldSpecified As Boolean
        
        Private diabetologicVisitField As Boolean
        
        Private diabetologicVisit_dateField As Date
        
        Private diabetologicVisit_dateFieldSpecified As Boolean
        
        Private eCGField As Boolean
        
        Private eCG_dateField As Date
        
        Private eCG_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' This is the only reading held as a reference type. When it is Nothing the serializer
        ''' omits its element, so only this reading can be absent from the XML.
        ''' </summary>
        Private emocromopFpField As String
        
        Private emocromopFp_dateField As Date
        
        Private emocromopFp_dateFieldSpecified As Boolean
        
        Private fundusField As Boolean
        
        Private fundus_dateField As Date
        
        Private fundus_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' An Integer, sharing its shape with ALT and AST.
        ''' </summary>
        Private gGTField As Integer
        
        Private gGT_dateField As Date
        
        Private gGT_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' A Double; its value element is written even when its date flag is False.
        ''' </summary>
        Private microalbuminuriaField As Double
        
        Private microalbuminuria_dateField As Date
        
        Private microalbuminuria_dateFieldSpecified As Boolean
        
        Private nephrologicVisitField As Boolean
        
        Private nephrologicVisit_dateField As Date
        
        Private nephrologicVisit_dateFieldSpecified As Boolean
        
        Private neurologicVisitField As Boolean
        
        Private neurologicVisit_dateField As Date
        
        Private neurologicVisit_dateFieldSpecified As Boolean
        
        Private oculisticVisitField As Boolean
        
        Private oculisticVisit_dateField As Date
        
        Private oculisticVisit_dateFieldSpecified As Boolean
        
        Private trigliceridiField As Double
        
        Private trigliceridi_dateField As Date
        
        Private trigliceridi_dateFieldSpecified As Boolean
        
        Private uricemiaField As Double
        
        Private uricemia_dateField As Date
        
        Private uricemia_dateFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property ALT() As Integer
            Get
                ' Returns the stored field unchanged. No default or conversion is applied, so a
                ' fresh instance reads 0.
                Return Me.aLTField
            End Get
            Set
                ' The field is assigned before the notification is raised. Listeners that read ALT
                ' inside their handler therefore already see the new value.
                Me.aLTField = value
                ' The string literal must match the property name exactly. The XML element name is
                ' also taken from the property name, because XmlElement names none. Renaming the
                ' property therefore changes the wire format and requires updating this literal
                ' too. The setter does not compare old and new values, so assigning the same
                ' number again still notifies.
                Me.RaisePropertyChanged("ALT")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property ALT_date() As Date
            Get
                ' The date is independent of ALT itself. Nothing checks that a date exists when a
                ' value does, or the reverse.
                Return Me.aLT_dateField
            End Get
            Set
                ' With no DataType given, the serializer writes this Date as an xs:dateTime. The
                ' time of day and any offset from the value's Kind are written too, not only the
                ' day.
                Me.aLT_dateField = value
                Me.RaisePropertyChanged("ALT_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ALT_dateSpecified() As Boolean
            Get
                ' XmlSerializer reads this before writing ALT_date. False skips the element
                ' entirely, whatever value ALT_date holds.
                Return Me.aLT_dateFieldSpecified
            End Get
            Set
                ' When reading XML, the serializer sets this to True if an ALT_date element was
                ' present. If the element is missing, the flag stays False and ALT_date keeps
                ' Date's default value.
                Me.aLT_dateFieldSpecified = value
                Me.RaisePropertyChanged("ALT_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property AST() As Integer
            Get
                ' Order 2 and 3 place AST and its date right after ALT and ALT_date in the XML.
                Return Me.aSTField
            End Get
            Set
                Me.aSTField = value
                Me.RaisePropertyChanged("AST")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property AST_date() As Date
            Get
                Return Me.aST_dateField
            End Get
            Set
                Me.aST_dateField = value
                Me.RaisePropertyChanged("AST_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AST_dateSpecified() As Boolean
            Get
                Return Me.aST_dateFieldSpecified
            End Get
            Set
                Me.aST_dateFieldSpecified = value
                Me.RaisePropertyChanged("AST_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property CVRiskCalculation() As Integer
            Get
                ' Same Integer-plus-date shape as ALT. The element name keeps its capitalised
                ' form, and element names in XML are case-sensitive.
                Return Me.cVRiskCalculationField
            End Get
            Set
                Me.cVRiskCalculationField = value
                Me.RaisePropertyChanged("CVRiskCalculation")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property CVRiskCalculation_date() As Date
            Get
                Return Me.cVRiskCalculation_dateField
            End Get
            Set
                Me.cVRiskCalculation_dateField = value
                Me.RaisePropertyChanged("CVRiskCalculation_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CVRiskCalculation_dateSpecified() As Boolean
            Get
                Return Me.cVRiskCalculation_dateFieldSpecified
            End Get
            Set
                Me.cVRiskCalculation_dateFieldSpecified = value
                Me.RaisePropertyChanged("CVRiskCalculation_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property cardiologicVisit() As Boolean
            Get
                ' Property names mix capitalised forms such as ALT and ECG with lower-camel forms
                ' such as cardiologicVisit. The wire names copy each one exactly, so their case
                ' must not be normalised.
                Return Me.cardiologicVisitField
            End Get
            Set
                Me.cardiologicVisitField = value
                Me.RaisePropertyChanged("cardiologicVisit")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property cardiologicVisit_date() As Date
            Get
                Return Me.cardiologicVisit_dateField
            End Get
            Set
                Me.cardiologicVisit_dateField = value
                Me.RaisePropertyChanged("cardiologicVisit_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property cardiologicVisit_dateSpecified() As Boolean
            Get
                Return Me.cardiologicVisit_dateFieldSpecified
            End Get
            Set
                Me.cardiologicVisit_dateFieldSpecified = value
                Me.RaisePropertyChanged("cardiologicVisit_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=8)>  _
        Public Property colesteroloLDL() As Double
            Get
                ' The value element is always written. A reading never taken therefore goes out as
                ' 0, not as an absent element.
                Return Me.colesteroloLDLField
            End Get
            Set
                Me.colesteroloLDLField = value
                Me.RaisePropertyChanged("colesteroloLDL")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=9)>  _
        Public Property colesteroloLDL_date() As Date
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
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=10)>  _
        Public Property colesteroloTot() As Double
            Get
                Return Me.colesteroloTotField
            End Get
            Set
                Me.colesteroloTotField = value
                Me.RaisePropertyChanged("colesteroloTot")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=11)>  _
        Public Property colesteroloTot_date() As Date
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
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=12)>  _
        Public Property creatinemia() As Double
            Get
                Return Me.creatinemiaField
            End Get
            Set
                Me.creatinemiaField = value
                Me.RaisePropertyChanged("creatinemia")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=13)>  _
        Public Property creatinemia_date() As Date
            Get
                Return Me.creatinemia_dateField
            End Get
            Set
                Me.creatinemia_dateField = value
                Me.RaisePropertyChanged("creatinemia_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property creatinemia_dateSpecified() As Boolean
            Get
                Return Me.creatinemia_dateFieldSpecified
            End Get
            Set
                Me.creatinemia_dateFieldSpecified = value
                Me.RaisePropertyChanged("creatinemia_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=14)>  _
        Public Property diabetologicVisit() As Boolean
            Get
                Return Me.diabetologicVisitField
            End Get
            Set
                Me.diabetologicVisitField = value
                Me.RaisePropertyChanged("diabetologicVisit")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=15)>  _
        Public Property diabetologicVisit_date() As Date
            Get
                Return Me.diabetologicVisit_dateField
            End Get
            Set
                Me.diabetologicVisit_dateField = value
                Me.RaisePropertyChanged("diabetologicVisit_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property diabetologicVisit_dateSpecified() As Boolean
            Get
                Return Me.diabetologicVisit_dateFieldSpecified
            End Get
            Set
                Me.diabetologicVisit_dateFieldSpecified = value
                Me.RaisePropertyChanged("diabetologicVisit_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=16)>  _
        Public Property ECG() As Boolean
            Get
                ' Order 16 sits between diabetologicVisit_date (15) and emocromopFp (18). ECG_date
                ' takes 17.
                Return Me.eCGField
            End Get
            Set
                Me.eCGField = value
                Me.RaisePropertyChanged("ECG")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=17)>  _
        Public Property ECG_date() As Date
            Get
                Return Me.eCG_dateField
            End Get
            Set
                Me.eCG_dateField = value
                Me.RaisePropertyChanged("ECG_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ECG_dateSpecified() As Boolean
            Get
                Return Me.eCG_dateFieldSpecified
            End Get
            Set
                Me.eCG_dateFieldSpecified = value
                Me.RaisePropertyChanged("ECG_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=18)>  _
        Public Property emocromopFp() As String
            Get
                ' May return Nothing on a fresh instance or after reading XML that lacks the
                ' element.
                Return Me.emocromopFpField
            End Get
            Set
                ' Assigning Nothing makes the serializer drop the element. An empty string still
                ' writes an empty element. The two cases can be told apart after a round trip.
                Me.emocromopFpField = value
                Me.RaisePropertyChanged("emocromopFp")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=19)>  _
        Public Property emocromopFp_date() As Date
            Get
                Return Me.emocromopFp_dateField
            End Get
            Set
                Me.emocromopFp_dateField = value
                Me.RaisePropertyChanged("emocromopFp_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property emocromopFp_dateSpecified() As Boolean
            Get
                ' This flag is independent of whether emocromopFp holds text. The serializer can
                ' write a date with no matching value element.
                Return Me.emocromopFp_dateFieldSpecified
            End Get
            Set
                Me.emocromopFp_dateFieldSpecified = value
                Me.RaisePropertyChanged("emocromopFp_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=20)>  _
        Public Property fundus() As Boolean
            Get
                Return Me.fundusField
            End Get
            Set
                Me.fundusField = value
                Me.RaisePropertyChanged("fundus")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=21)>  _
        Public Property fundus_date() As Date
            Get
                Return Me.fundus_dateField
            End Get
            Set
                Me.fundus_dateField = value
                Me.RaisePropertyChanged("fundus_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property fundus_dateSpecified() As Boolean
            Get
                Return Me.fundus_dateFieldSpecified
            End Get
            Set
                Me.fundus_dateFieldSpecified = value
                Me.RaisePropertyChanged("fundus_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=22)>  _
        Public Property GGT() As Integer
            Get
                ' GGT takes Order 22 and GGT_date 23. The pattern is value at an even number, date
                ' at the next odd one, and the flag gets none.
                Return Me.gGTField
            End Get
            Set
                Me.gGTField = value
                Me.RaisePropertyChanged("GGT")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=23)>  _
        Public Property GGT_date() As Date
            Get
                Return Me.gGT_dateField
            End Get
            Set
                Me.gGT_dateField = value
                Me.RaisePropertyChanged("GGT_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property GGT_dateSpecified() As Boolean
            Get
                Return Me.gGT_dateFieldSpecified
            End Get
            Set
                Me.gGT_dateFieldSpecified = value
                Me.RaisePropertyChanged("GGT_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=24)>  _
        Public Property microalbuminuria() As Double
            Get
                ' Written as a Double even when zero, exactly like the other lab values.
                Return Me.microalbuminuriaField
            End Get
            Set
                Me.microalbuminuriaField = value
                Me.RaisePropertyChanged("microalbuminuria")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=25)>  _
        Public Property microalbuminuria_date() As Date
            Get
                Return Me.microalbuminuria_dateField
            End Get
            Set
                Me.microalbuminuria_dateField = value
                Me.RaisePropertyChanged("microalbuminuria_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property microalbuminuria_dateSpecified() As Boolean
            Get
                Return Me.microalbuminuria_dateFieldSpecified
            End Get
            Set
                Me.microalbuminuria_dateFieldSpecified = value
                Me.RaisePropertyChanged("microalbuminuria_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=26)>  _
        Public Property nephrologicVisit() As Boolean
            Get
                Return Me.nephrologicVisitField
            End Get
            Set
                Me.nephrologicVisitField = value
                Me.RaisePropertyChanged("nephrologicVisit")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=27)>  _
        Public Property nephrologicVisit_date() As Date
            Get
                Return Me.nephrologicVisit_dateField
            End Get
            Set
                Me.nephrologicVisit_dateField = value
                Me.RaisePropertyChanged("nephrologicVisit_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property nephrologicVisit_dateSpecified() As Boolean
            Get
                Return Me.nephrologicVisit_dateFieldSpecified
            End Get
            Set
                Me.nephrologicVisit_dateFieldSpecified = value
                Me.RaisePropertyChanged("nephrologicVisit_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=28)>  _
        Public Property neurologicVisit() As Boolean
            Get
                Return Me.neurologicVisitField
            End Get
            Set
                Me.neurologicVisitField = value
                Me.RaisePropertyChanged("neurologicVisit")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=29)>  _
        Public Property neurologicVisit_date() As Date
            Get
                Return Me.neurologicVisit_dateField
            End Get
            Set
                Me.neurologicVisit_dateField = value
                Me.RaisePropertyChanged("neurologicVisit_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property neurologicVisit_dateSpecified() As Boolean
            Get
                Return Me.neurologicVisit_dateFieldSpecified
            End Get
            Set
                Me.neurologicVisit_dateFieldSpecified = value
                Me.RaisePropertyChanged("neurologicVisit_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=30)>  _
        Public Property oculisticVisit() As Boolean
            Get
                Return Me.oculisticVisitField
            End Get
            Set
                Me.oculisticVisitField = value
                Me.RaisePropertyChanged("oculisticVisit")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=31)>  _
        Public Property oculisticVisit_date() As Date
            Get
                Return Me.oculisticVisit_dateField
            End Get
            Set
                Me.oculisticVisit_dateField = value
                Me.RaisePropertyChanged("oculisticVisit_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property oculisticVisit_dateSpecified() As Boolean
            Get
                Return Me.oculisticVisit_dateFieldSpecified
            End Get
            Set
                Me.oculisticVisit_dateFieldSpecified = value
                Me.RaisePropertyChanged("oculisticVisit_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=32)>  _
        Public Property trigliceridi() As Double
            Get
                Return Me.trigliceridiField
            End Get
            Set
                Me.trigliceridiField = value
                Me.RaisePropertyChanged("trigliceridi")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=33)>  _
        Public Property trigliceridi_date() As Date
            Get
                Return Me.trigliceridi_dateField
            End Get
            Set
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
                Me.trigliceridi_dateFieldSpecified = value
                Me.RaisePropertyChanged("trigliceridi_dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=34)>  _
        Public Property uricemia() As Double
            Get
                ' uricemia and uricemia_date are the last pair, at Order 34 and 35. A reading
                ' appended later continues at 36.
                Return Me.uricemiaField
            End Get
            Set
                Me.uricemiaField = value
                Me.RaisePropertyChanged("uricemia")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=35)>  _
        Public Property uricemia_date() As Date
            Get
                Return Me.uricemia_dateField
            End Get
            Set
                Me.uricemia_dateField = value
                Me.RaisePropertyChanged("uricemia_date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property uricemia_dateSpecified() As Boolean
            Get
                Return Me.uricemia_dateFieldSpecified
            End Get
            Set
                Me.uricemia_dateFieldSpecified = value
                ' The class declares no RaisePropertyChanged of its own. Every setter here calls
                ' the one it inherits through semestralRelevation.
                Me.RaisePropertyChanged("uricemia_dateSpecified")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class startupRelevation
        Inherits yearlyRelevation
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class authorizationToken
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' authorizationToken holds one string and defines its own notification event instead of
        ''' sharing a base class. It starts as Nothing, so its element is omitted until a token is
        ''' assigned.
        ''' </summary>
        Private tokenField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property token() As String
            Get
                ' Returns the stored token as is; no trimming or checks are applied.
                Return Me.tokenField
            End Get
            Set
                Me.tokenField = value
                ' Notifies after every assignment, including assigning Nothing or the same token
                ' again.
                Me.RaisePropertyChanged("token")
            End Set
        End Property
        
        ''' <summary>
        ''' Implementing INotifyPropertyChanged lets data-binding code watch this object. The event
        ''' is an instance member, so each token object has its own subscribers.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so that any subclass can report changes under this same event. The name passed
        ''' in is not checked against real properties.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' In Visual Basic, RaiseEvent does nothing when no handler is attached. Handlers run
            ' synchronously on the setter's thread. If one throws, the exception leaves the setter
            ' after the field has already changed.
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
        ''' IllegalArgumentException derives from Object, not System.Exception. It cannot be thrown
        ''' or caught: it is a data object whose only content is this message string.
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
                ' Notifies after the store, the same way the token setter does.
                Me.RaisePropertyChanged("message")
            End Set
        End Property
        
        ''' <summary>
        ''' This event is separate from authorizationToken's. The two classes share no base, so a
        ''' handler has to subscribe to each instance.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The sender is always this instance and the arguments carry only the property name.
            ' Handlers must read the new value back through the property.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
