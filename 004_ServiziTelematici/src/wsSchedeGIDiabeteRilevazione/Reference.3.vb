' Defines the XML-serializable data shapes and the wrapped request/response pair used to send one
' yearly record to the remote service and read back a Boolean result. A caller fills a
' yearlyRelevation, or its startupRelevation subtype, then passes it with an authorizationToken,
' the MMGCodFisc string and a year into doWriteYearlyPatientData. The service model serializes
' that request and reads the reply into doWriteYearlyPatientDataResponse. Most optional values
' travel as a value plus a companion ...Specified flag, and XmlSerializer writes an element only
' when its flag is True, so the caller must set both. Every property setter stores its value and
' then calls RaisePropertyChanged with its own name, so listeners see every edit, including edits
' to the flags.
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.ServiceModel


Namespace wsSchedeGIDiabeteRilevazione
    
    ''' <summary>
    ''' The XmlInclude of startupRelevation lets the serializer accept a startupRelevation wherever
    ''' this type is declared, such as the relevation field of the request, and tag it with xsi:type
    ''' so the receiver can rebuild the subtype. On top of semestralRelevation this class adds
    ''' thirty serialized elements, fifteen items each followed by its own date, ranked by Order 0
    ''' to 29.
    ''' </summary>
    <System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(startupRelevation)),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0")>  _
    Public Class yearlyRelevation
        Inherits ServiziTelematici.wsSchedeGIDiabeteRilevazione.semestralRelevation
        
        ''' <summary>
        ''' Integer defaults to 0, so a zero here cannot be told apart from "never set" unless
        ''' aLTFieldSpecified is also read.
        ''' </summary>
        Private aLTField As Integer
        
        ''' <summary>
        ''' Starts False, so a new instance sends no ALT element until the caller sets ALTSpecified
        ''' to True.
        ''' </summary>
        Private aLTFieldSpecified As Boolean
        
        ''' <summary>
        ''' Date is a value type and defaults to its minimum value, midnight on 1 January of year 1,
        ''' so the paired flag is the only sign that a real date was given.
        ''' </summary>
        Private aLT_dateField As Date
        
        Private aLT_dateFieldSpecified As Boolean
        
        Private aSTField As Integer
        
        Private aSTFieldSpecified As Boolean
        
        Private aST_dateField As Date
        
        Private aST_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Held as Integer, so the risk figure can carry no fractional part on the wire.
        ''' </summary>
        Private cVRiskCalculationField As Integer
        
        Private cVRiskCalculationFieldSpecified As Boolean
        
        Private cVRiskCalculation_dateField As Date
        
        Private cVRiskCalculation_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Together with its flag this gives three states: visit reported True, reported False, or
        ''' not reported at all.
        ''' </summary>
        Private cardiologicVisitField As Boolean
        
        Private cardiologicVisitFieldSpecified As Boolean
        
        Private cardiologicVisit_dateField As Date
        
        Private cardiologicVisit_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Double backing field; XmlSerializer formats it through culture-invariant conversion, so
        ''' 1.2 is written as "1.2" even under a locale that uses a decimal comma.
        ''' </summary>
        Private creatinemiaField As Double
        
        Private creatinemiaFieldSpecified As Boolean
        
        Private creatinemia_dateField As Date
        
        Private creatinemia_dateFieldSpecified As Boolean
        
        Private diabetologicVisitField As Boolean
        
        Private diabetologicVisitFieldSpecified As Boolean
        
        Private diabetologicVisit_dateField As Date
        
        Private diabetologicVisit_dateFieldSpecified As Boolean
        
        Private eCGField As Boolean
        
        Private eCGFieldSpecified As Boolean
        
        Private eCG_dateField As Date
        
        Private eCG_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' This string has no Specified flag; as a reference type it is left out of the XML while
        ''' it is Nothing and written once it holds any string.
        ''' </summary>
        Private emocromopFpField As String
        
        ''' <summary>
        ''' The item's value needs no flag, but its date still has one, so the two can be sent
        ''' independently.
        ''' </summary>
        Private emocromopFp_dateField As Date
        
        Private emocromopFp_dateFieldSpecified As Boolean
        
        Private fundusField As Boolean
        
        Private fundusFieldSpecified As Boolean
        
        Private fundus_dateField As Date
        
        Private fundus_dateFieldSpecified As Boolean
        
        Private gGTField As Integer
        
        Private gGTFieldSpecified As Boolean
        
        Private gGT_dateField As Date
        
        Private gGT_dateFieldSpecified As Boolean
        
        Private microalbuminuriaField As Double
        
        Private microalbuminuriaFieldSpecified As Boolean
        
        Private microalbuminuria_dateField As Date
        
        Private microalbuminuria_dateFieldSpecified As Boolean
        
        Private nephrologicVisitField As Boolean
        
        Private nephrologicVisitFieldSpecified As Boolean
        
        Private nephrologicVisit_dateField As Date
        
        Private nephrologicVisit_dateFieldSpecified As Boolean
        
        Private neurologicVisitField As Boolean
        
        Private neurologicVisitFieldSpecified As Boolean
        
        Private neurologicVisit_dateField As Date
        
        Private neurologicVisit_dateFieldSpecified As Boolean
        
        Private oculisticVisitField As Boolean
        
        Private oculisticVisitFieldSpecified As Boolean
        
        Private oculisticVisit_dateField As Date
        
        Private oculisticVisit_dateFieldSpecified As Boolean
        
        Private uricemiaField As Double
        
        Private uricemiaFieldSpecified As Boolean
        
        Private uricemia_dateField As Date
        
        Private uricemia_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Order:=0 makes ALT the first element this class writes, and Unqualified writes the
        ''' element without the type's namespace. Setting ALT alone does not send it: ALT = 40 with
        ''' ALTSpecified left False produces no ALT element, while also setting ALTSpecified = True
        ''' writes it with 40.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property ALT() As Integer
            Get
                Return Me.aLTField
            End Get
            Set
                ' Value is stored before the notification, so a handler that reads ALT back sees
                ' the new number. No comparison is made, so assigning the same value again still
                ' notifies.
                Me.aLTField = value
                Me.RaisePropertyChanged("ALT")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. XmlSerializer links it to ALT by the
        ''' ...Specified naming rule, reading it when writing and setting it True when an ALT
        ''' element is found on reading.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ALTSpecified() As Boolean
            Get
                Return Me.aLTFieldSpecified
            End Get
            Set
                Me.aLTFieldSpecified = value
                Me.RaisePropertyChanged("ALTSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing ties this date to ALT: a value can be sent without its date, or a date without
        ''' its value, depending on which flags are set.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property ALT_date() As Date
            Get
                Return Me.aLT_dateField
            End Get
            Set
                Me.aLT_dateField = value
                Me.RaisePropertyChanged("ALT_date")
            End Set
        End Property
        
        ''' <summary>
        ''' Must be set True for ALT_date to be written; on reading, it stays False when the element
        ''' is absent, and ALT_date keeps its default.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ALT_dateSpecified() As Boolean
            Get
                Return Me.aLT_dateFieldSpecified
            End Get
            Set
                Me.aLT_dateFieldSpecified = value
                Me.RaisePropertyChanged("ALT_dateSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Order:=2 places AST after both ALT elements; reordering these numbers changes the
        ''' element sequence the receiver sees.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property AST() As Integer
            Get
                Return Me.aSTField
            End Get
            Set
                Me.aSTField = value
                Me.RaisePropertyChanged("AST")
            End Set
        End Property
        
        ''' <summary>
        ''' Renaming this property would break the pairing with AST, because the serializer finds
        ''' the flag by the exact name AST plus Specified.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ASTSpecified() As Boolean
            Get
                Return Me.aSTFieldSpecified
            End Get
            Set
                Me.aSTFieldSpecified = value
                Me.RaisePropertyChanged("ASTSpecified")
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' Property name doubles as the element name because no ElementName is given, so renaming
        ''' the property renames the element on the wire.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property CVRiskCalculation() As Integer
            Get
                Return Me.cVRiskCalculationField
            End Get
            Set
                Me.cVRiskCalculationField = value
                Me.RaisePropertyChanged("CVRiskCalculation")
            End Set
        End Property
        
        ''' <summary>
        ''' Flag for CVRiskCalculation; a computed score of 0 is sent only when this is True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CVRiskCalculationSpecified() As Boolean
            Get
                Return Me.cVRiskCalculationFieldSpecified
            End Get
            Set
                Me.cVRiskCalculationFieldSpecified = value
                Me.RaisePropertyChanged("CVRiskCalculationSpecified")
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' With cardiologicVisitSpecified True, False is written explicitly; with it False, the
        ''' element is absent, so the receiver can tell "no visit" from "not reported".
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property cardiologicVisit() As Boolean
            Get
                Return Me.cardiologicVisitField
            End Get
            Set
                Me.cardiologicVisitField = value
                Me.RaisePropertyChanged("cardiologicVisit")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property cardiologicVisitSpecified() As Boolean
            Get
                Return Me.cardiologicVisitFieldSpecified
            End Get
            Set
                ' Flag setters notify as well, so a listener can react when an item switches
                ' between sent and omitted.
                Me.cardiologicVisitFieldSpecified = value
                Me.RaisePropertyChanged("cardiologicVisitSpecified")
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' creatinemia is a Double, written as an XML double; NaN and infinities have XML spellings
        ''' too, as no range check is made here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=8)>  _
        Public Property creatinemia() As Double
            Get
                Return Me.creatinemiaField
            End Get
            Set
                Me.creatinemiaField = value
                Me.RaisePropertyChanged("creatinemia")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property creatinemiaSpecified() As Boolean
            Get
                Return Me.creatinemiaFieldSpecified
            End Get
            Set
                Me.creatinemiaFieldSpecified = value
                Me.RaisePropertyChanged("creatinemiaSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Order:=9 keeps each date immediately after its value element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=9)>  _
        Public Property creatinemia_date() As Date
            Get
                Return Me.creatinemia_dateField
            End Get
            Set
                Me.creatinemia_dateField = value
                Me.RaisePropertyChanged("creatinemia_date")
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' Lower-case property names are written as they stand, so the element is diabetologicVisit
        ''' and not a capitalized form.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=10)>  _
        Public Property diabetologicVisit() As Boolean
            Get
                Return Me.diabetologicVisitField
            End Get
            Set
                Me.diabetologicVisitField = value
                Me.RaisePropertyChanged("diabetologicVisit")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property diabetologicVisitSpecified() As Boolean
            Get
                Return Me.diabetologicVisitFieldSpecified
            End Get
            Set
                Me.diabetologicVisitFieldSpecified = value
                Me.RaisePropertyChanged("diabetologicVisitSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=11)>  _
        Public Property diabetologicVisit_date() As Date
            Get
                Return Me.diabetologicVisit_dateField
            End Get
            Set
                Me.diabetologicVisit_dateField = value
                Me.RaisePropertyChanged("diabetologicVisit_date")
            End Set
        End Property
        
        ''' <summary>
        ''' On reading, this becomes True only when the diabetologicVisit_date element is present in
        ''' the reply XML.
        ''' </summary>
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
        
        ''' <summary>
        ''' Like the other visit flags, ECG is Boolean and needs ECGSpecified to be sent at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=12)>  _
        Public Property ECG() As Boolean
            Get
                Return Me.eCGField
            End Get
            Set
                Me.eCGField = value
                Me.RaisePropertyChanged("ECG")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ECGSpecified() As Boolean
            Get
                Return Me.eCGFieldSpecified
            End Get
            Set
                Me.eCGFieldSpecified = value
                Me.RaisePropertyChanged("ECGSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Date elements here carry no DataType setting, so they serialize as full date-time values
        ''' rather than date-only.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=13)>  _
        Public Property ECG_date() As Date
            Get
                Return Me.eCG_dateField
            End Get
            Set
                Me.eCG_dateField = value
                Me.RaisePropertyChanged("ECG_date")
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' Unlike every other item in this class, emocromopFp is a String, has no Specified
        ''' partner, and is sent whenever it is not Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=14)>  _
        Public Property emocromopFp() As String
            Get
                Return Me.emocromopFpField
            End Get
            Set
                Me.emocromopFpField = value
                Me.RaisePropertyChanged("emocromopFp")
            End Set
        End Property
        
        ''' <summary>
        ''' Order:=15 follows directly from the value's Order:=14 even though the value has no flag.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=15)>  _
        Public Property emocromopFp_date() As Date
            Get
                Return Me.emocromopFp_dateField
            End Get
            Set
                Me.emocromopFp_dateField = value
                Me.RaisePropertyChanged("emocromopFp_date")
            End Set
        End Property
        
        ''' <summary>
        ''' A date of emocromopFp is sent only with this flag, even when emocromopFp itself is
        ''' filled in.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property emocromopFp_dateSpecified() As Boolean
            Get
                Return Me.emocromopFp_dateFieldSpecified
            End Get
            Set
                Me.emocromopFp_dateFieldSpecified = value
                Me.RaisePropertyChanged("emocromopFp_dateSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' fundus follows the same three-state pattern as the visit flags.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=16)>  _
        Public Property fundus() As Boolean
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
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=17)>  _
        Public Property fundus_date() As Date
            Get
                Return Me.fundus_dateField
            End Get
            Set
                Me.fundus_dateField = value
                Me.RaisePropertyChanged("fundus_date")
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' GGT is Integer like ALT and AST; non-integer readings cannot be stored here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=18)>  _
        Public Property GGT() As Integer
            Get
                Return Me.gGTField
            End Get
            Set
                Me.gGTField = value
                Me.RaisePropertyChanged("GGT")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property GGTSpecified() As Boolean
            Get
                Return Me.gGTFieldSpecified
            End Get
            Set
                Me.gGTFieldSpecified = value
                Me.RaisePropertyChanged("GGTSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Order:=19 keeps the GGT date after the GGT value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=19)>  _
        Public Property GGT_date() As Date
            Get
                Return Me.gGT_dateField
            End Get
            Set
                Me.gGT_dateField = value
                Me.RaisePropertyChanged("GGT_date")
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' microalbuminuria is a Double, so unlike the Integer items it can carry fractions such as
        ''' 12.5.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=20)>  _
        Public Property microalbuminuria() As Double
            Get
                Return Me.microalbuminuriaField
            End Get
            Set
                Me.microalbuminuriaField = value
                Me.RaisePropertyChanged("microalbuminuria")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property microalbuminuriaSpecified() As Boolean
            Get
                Return Me.microalbuminuriaFieldSpecified
            End Get
            Set
                Me.microalbuminuriaFieldSpecified = value
                Me.RaisePropertyChanged("microalbuminuriaSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' As with every date here, only the caller decides which date accompanies the value; no
        ''' check links the two.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=21)>  _
        Public Property microalbuminuria_date() As Date
            Get
                Return Me.microalbuminuria_dateField
            End Get
            Set
                Me.microalbuminuria_dateField = value
                Me.RaisePropertyChanged("microalbuminuria_date")
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' nephrologicVisit is sent only with nephrologicVisitSpecified True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=22)>  _
        Public Property nephrologicVisit() As Boolean
            Get
                Return Me.nephrologicVisitField
            End Get
            Set
                Me.nephrologicVisitField = value
                Me.RaisePropertyChanged("nephrologicVisit")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property nephrologicVisitSpecified() As Boolean
            Get
                Return Me.nephrologicVisitFieldSpecified
            End Get
            Set
                Me.nephrologicVisitFieldSpecified = value
                Me.RaisePropertyChanged("nephrologicVisitSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Order:=23 places this date just before the neurologic pair.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=23)>  _
        Public Property nephrologicVisit_date() As Date
            Get
                Return Me.nephrologicVisit_dateField
            End Get
            Set
                Me.nephrologicVisit_dateField = value
                Me.RaisePropertyChanged("nephrologicVisit_date")
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' Follows the same value, flag, date, flag layout as the other visits.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=24)>  _
        Public Property neurologicVisit() As Boolean
            Get
                Return Me.neurologicVisitField
            End Get
            Set
                Me.neurologicVisitField = value
                Me.RaisePropertyChanged("neurologicVisit")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property neurologicVisitSpecified() As Boolean
            Get
                Return Me.neurologicVisitFieldSpecified
            End Get
            Set
                Me.neurologicVisitFieldSpecified = value
                Me.RaisePropertyChanged("neurologicVisitSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=25)>  _
        Public Property neurologicVisit_date() As Date
            Get
                Return Me.neurologicVisit_dateField
            End Get
            Set
                Me.neurologicVisit_dateField = value
                Me.RaisePropertyChanged("neurologicVisit_date")
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' oculisticVisit is separate from fundus; each has its own flag and date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=26)>  _
        Public Property oculisticVisit() As Boolean
            Get
                Return Me.oculisticVisitField
            End Get
            Set
                Me.oculisticVisitField = value
                Me.RaisePropertyChanged("oculisticVisit")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property oculisticVisitSpecified() As Boolean
            Get
                Return Me.oculisticVisitFieldSpecified
            End Get
            Set
                Me.oculisticVisitFieldSpecified = value
                Me.RaisePropertyChanged("oculisticVisitSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=27)>  _
        Public Property oculisticVisit_date() As Date
            Get
                Return Me.oculisticVisit_dateField
            End Get
            Set
                Me.oculisticVisit_dateField = value
                Me.RaisePropertyChanged("oculisticVisit_date")
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' uricemia is a Double with its own flag, like creatinemia.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=28)>  _
        Public Property uricemia() As Double
            Get
                Return Me.uricemiaField
            End Get
            Set
                Me.uricemiaField = value
                Me.RaisePropertyChanged("uricemia")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property uricemiaSpecified() As Boolean
            Get
                Return Me.uricemiaFieldSpecified
            End Get
            Set
                Me.uricemiaFieldSpecified = value
                Me.RaisePropertyChanged("uricemiaSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Order:=29 makes this the last element the class writes.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=29)>  _
        Public Property uricemia_date() As Date
            Get
                Return Me.uricemia_dateField
            End Get
            Set
                Me.uricemia_dateField = value
                Me.RaisePropertyChanged("uricemia_date")
            End Set
        End Property
        
        ''' <summary>
        ''' Last of the twenty-nine flags in this class: fourteen for values, with emocromopFp
        ''' having none, and fifteen for dates.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property uricemia_dateSpecified() As Boolean
            Get
                Return Me.uricemia_dateFieldSpecified
            End Get
            Set
                Me.uricemia_dateFieldSpecified = value
                Me.RaisePropertyChanged("uricemia_dateSpecified")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Adds no members, so its XML body equals that of yearlyRelevation. It differs only in the
    ''' xsi:type tag, which the XmlInclude on the base enables. Being a yearlyRelevation, it can be
    ''' passed wherever the request expects one.
    ''' </summary>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class startupRelevation
        Inherits ServiziTelematici.wsSchedeGIDiabeteRilevazione.yearlyRelevation
    End Class
    
    ''' <summary>
    ''' Holds a single token string for the request. It inherits Object and so implements
    ''' property-change notification itself.
    ''' </summary>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class authorizationToken
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private tokenField As String
        
        ''' <summary>
        ''' Element written only while token is not Nothing, as it has no Specified flag.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property token() As String
            Get
                Return Me.tokenField
            End Get
            Set
                Me.tokenField = value
                Me.RaisePropertyChanged("token")
            End Set
        End Property
        
        ''' <summary>
        ''' Satisfies the INotifyPropertyChanged contract; the setter above raises it after each
        ''' assignment.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so only this class or a subclass can raise the notification. In Visual Basic,
        ''' RaiseEvent does nothing when no handler is attached, so no null check is needed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Plain data class, not derived from System.Exception, so it cannot be thrown or caught. It
    ''' only carries an errorCode and a message in that element order.
    ''' </summary>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class AIRApplicationException
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private errorCodeField As String
        
        Private messageField As String
        
        ''' <summary>
        ''' errorCode is a String, so any code text arrives unparsed; Nothing means the element was
        ''' absent.
        ''' </summary>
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
        ''' Order:=1 puts message after errorCode.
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
    ''' Also a plain data class inheriting Object, not an exception type, with a single message
    ''' element.
    ''' </summary>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class IllegalArgumentException
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private messageField As String
        
        ''' <summary>
        ''' message is written only when it is not Nothing.
        ''' </summary>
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
        
        ''' <summary>
        ''' Same notification helper as in the other data classes, with each class having its own
        ''' copy.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' IsWrapped True places the four body members inside one wrapper element named
    ''' doWriteYearlyPatientData in the service namespace. Their Order values fix the sequence as
    ''' token, MMGCodFisc, relevation, year. These are public fields with no change notification.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteYearlyPatientData", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true)>  _
    Public Class doWriteYearlyPatientData
        
        ''' <summary>
        ''' Element named securityToken, written unqualified inside the wrapper.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken
        
        ''' <summary>
        ''' MMGCodFisc is sent as plain text, with no format check made here.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public MMGCodFisc As String
        
        ''' <summary>
        ''' Declared as yearlyRelevation, so a startupRelevation instance is also accepted and is
        ''' written with its subtype tag.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public relevation As ServiziTelematici.wsSchedeGIDiabeteRilevazione.yearlyRelevation
        
        ''' <summary>
        ''' Integer value type, always written; if the caller never assigns it, 0 is sent.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public year As Integer
        
        ''' <summary>
        ''' The serialization layer creates an empty instance through this constructor and fills the
        ''' fields afterward.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the caller's token and relevation references as given, so later edits to those
        ''' objects appear in this request until it is serialized.
        ''' </summary>
        Public Sub New(ByVal securityToken As ServiziTelematici.wsSchedeGIDiabeteRilevazione.authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As ServiziTelematici.wsSchedeGIDiabeteRilevazione.yearlyRelevation, ByVal year As Integer)
            MyBase.New
            Me.securityToken = securityToken
            Me.MMGCodFisc = MMGCodFisc
            Me.relevation = relevation
            Me.year = year
        End Sub
    End Class
    
    ''' <summary>
    ''' Wrapper for the reply: a single Boolean under an element named
    ''' doWriteYearlyPatientDataResponse in the service namespace.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="doWriteYearlyPatientDataResponse", WrapperNamespace:="http://air.di.bralalio.it/", IsWrapped:=true)>  _
    Public Class doWriteYearlyPatientDataResponse
        
        ''' <summary>
        ''' Brackets let the reserved word Return be used as a field name, giving the body element
        ''' the name "return". It is False until it is assigned or read from the reply.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://air.di.bralalio.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Builds a reply with a given result; the bracketed parameter mirrors the field name.
        ''' </summary>
        Public Sub New(ByVal [return] As Boolean)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
End Namespace
