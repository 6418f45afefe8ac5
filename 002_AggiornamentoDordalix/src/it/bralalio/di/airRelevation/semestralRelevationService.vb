' Defines the XML-serializable records for yearly and startup relevations, and the event-argument
' types that return results from asynchronous service operations. yearlyRelevation extends
' semestralRelevation with numeric values, Boolean flags and their dates. Each value-type member
' is paired with a Boolean that XmlSerializer reads to decide whether the element is written, and
' sets when the element is read back. startupRelevation has the same shape under its own XML type
' name. Each completed-event-args class keeps the object array it was built with and returns its
' first element, cast to the operation's type, only if the operation did not fail and was not
' cancelled.
Option Strict On
Option Explicit On


Namespace it.bralalio.di.airRelevation
    
    ''' <summary>
    ''' XmlInclude registers startupRelevation with the serializer, so an instance of it placed
    ''' where a yearlyRelevation is expected is written with an xsi:type marker and read back as the
    ''' derived type; without it the serializer rejects the unexpected runtime type. XmlType places
    ''' the type in the service's XML namespace, and Serializable also allows runtime serialization
    ''' of the private fields.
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
        ''' An unset Integer stays at 0, which is indistinguishable from a real zero reading; the
        ''' matching Specified flag is what separates "no value" from "value 0".
        ''' </summary>
        Private aLTField As Integer
        
        ''' <summary>
        ''' Every Specified flag starts False, so a freshly created object writes none of its
        ''' value-type elements until a caller sets the flags it needs.
        ''' </summary>
        Private aLTFieldSpecified As Boolean
        
        ''' <summary>
        ''' An unset Date holds Date.MinValue (0001-01-01 00:00:00), and if its Specified flag is
        ''' True it is written as that date rather than omitted.
        ''' </summary>
        Private aLT_dateField As Date
        
        Private aLT_dateFieldSpecified As Boolean
        
        Private aSTField As Integer
        
        Private aSTFieldSpecified As Boolean
        
        Private aST_dateField As Date
        
        Private aST_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Integer like ALT, AST and GGT, so it carries whole numbers only; a fractional result
        ''' must be rounded by the caller before assignment.
        ''' </summary>
        Private cVRiskCalculationField As Integer
        
        Private cVRiskCalculationFieldSpecified As Boolean
        
        Private cVRiskCalculation_dateField As Date
        
        Private cVRiskCalculation_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Boolean members paired with their own Specified flag have three states on the wire:
        ''' element absent, written as false, or written as true.
        ''' </summary>
        Private cardiologicVisitField As Boolean
        
        Private cardiologicVisitFieldSpecified As Boolean
        
        Private cardiologicVisit_dateField As Date
        
        Private cardiologicVisit_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Double members keep fractional readings; the serializer formats them with the invariant
        ''' culture, so the decimal separator is a dot whatever the machine's locale.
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
        ''' Unlike every other value in the class, this String has no Specified companion, because
        ''' it is a reference type: Nothing means the element is not written, and an empty string
        ''' still produces an element with no content.
        ''' </summary>
        Private emocromopFpField As String
        
        ''' <summary>
        ''' This date does have its own flag even though its value does not, so the date can be sent
        ''' without the text or the text without the date.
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
        
        ''' <summary>
        ''' Double, like creatinemia and uricemia, and subject to the same invariant-culture
        ''' formatting.
        ''' </summary>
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
        
        ''' <summary>
        ''' Last measured value in the class; it follows the same three-part pattern of value, flag
        ''' and dated flag as the others.
        ''' </summary>
        Private uricemiaField As Double
        
        Private uricemiaFieldSpecified As Boolean
        
        Private uricemia_dateField As Date
        
        Private uricemia_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' The element name is taken from the property name exactly, and XML names are
        ''' case-sensitive, so renaming this property changes what the service receives. Unqualified
        ''' form writes the child element without the type's namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ALT() As Integer
            Get
                Return Me.aLTField
            End Get
            Set
                Me.aLTField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself off the wire; the serializer only consults it by naming
        ''' convention (member name plus "Specified"). Example: ALT = 42 with ALTSpecified False
        ''' writes no ALT element at all; with True it writes 42.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ALTSpecified() As Boolean
            Get
                Return Me.aLTFieldSpecified
            End Get
            Set
                Me.aLTFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' No DataType narrows this Date, so it is written as a full xs:dateTime including time of
        ''' day, not as a bare date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ALT_date() As Date
            Get
                Return Me.aLT_dateField
            End Get
            Set
                Me.aLT_dateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Independent of ALTSpecified: a value may be sent with no date, or a date with no value.
        ''' Nothing in this class checks that the two flags agree.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ALT_dateSpecified() As Boolean
            Get
                Return Me.aLT_dateFieldSpecified
            End Get
            Set
                Me.aLT_dateFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern as ALT; setting AST without setting ASTSpecified is silently dropped on
        ''' serialization, with no error raised.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property AST() As Integer
            Get
                Return Me.aSTField
            End Get
            Set
                Me.aSTField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ASTSpecified() As Boolean
            Get
                Return Me.aSTFieldSpecified
            End Get
            Set
                Me.aSTFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property AST_date() As Date
            Get
                Return Me.aST_dateField
            End Get
            Set
                Me.aST_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AST_dateSpecified() As Boolean
            Get
                Return Me.aST_dateFieldSpecified
            End Get
            Set
                Me.aST_dateFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer value with its own flag and date pair; the class computes nothing here and only
        ''' carries what the caller assigns.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property CVRiskCalculation() As Integer
            Get
                Return Me.cVRiskCalculationField
            End Get
            Set
                Me.cVRiskCalculationField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CVRiskCalculationSpecified() As Boolean
            Get
                Return Me.cVRiskCalculationFieldSpecified
            End Get
            Set
                Me.cVRiskCalculationFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property CVRiskCalculation_date() As Date
            Get
                Return Me.cVRiskCalculation_dateField
            End Get
            Set
                Me.cVRiskCalculation_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CVRiskCalculation_dateSpecified() As Boolean
            Get
                Return Me.cVRiskCalculation_dateFieldSpecified
            End Get
            Set
                Me.cVRiskCalculation_dateFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' This element name starts in lower case while ALT, AST and ECG are upper case; each
        ''' matches its property name exactly, and changing the case breaks the match with the
        ''' schema.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property cardiologicVisit() As Boolean
            Get
                Return Me.cardiologicVisitField
            End Get
            Set
                Me.cardiologicVisitField = value
            End Set
        End Property
        
        ''' <summary>
        ''' After deserialization this flag is True only if the incoming XML contained the element,
        ''' even when its content was false; checking it tells "reported false" apart from "not
        ''' reported".
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property cardiologicVisitSpecified() As Boolean
            Get
                Return Me.cardiologicVisitFieldSpecified
            End Get
            Set
                Me.cardiologicVisitFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' The date is kept separate from the Boolean, so a True visit can arrive without a date;
        ''' readers must check cardiologicVisit_dateSpecified before trusting the value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property cardiologicVisit_date() As Date
            Get
                Return Me.cardiologicVisit_dateField
            End Get
            Set
                Me.cardiologicVisit_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property cardiologicVisit_dateSpecified() As Boolean
            Get
                Return Me.cardiologicVisit_dateFieldSpecified
            End Get
            Set
                Me.cardiologicVisit_dateFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Example: creatinemia = 1.2 with creatinemiaSpecified True is written as 1.2 even on a
        ''' machine whose culture uses a comma separator.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property creatinemia() As Double
            Get
                Return Me.creatinemiaField
            End Get
            Set
                Me.creatinemiaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' On reading, the serializer sets this to True when the element is present; a caller that
        ''' copies creatinemia elsewhere should copy this flag too, or the value is lost on the next
        ''' write.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property creatinemiaSpecified() As Boolean
            Get
                Return Me.creatinemiaFieldSpecified
            End Get
            Set
                Me.creatinemiaFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property creatinemia_date() As Date
            Get
                Return Me.creatinemia_dateField
            End Get
            Set
                Me.creatinemia_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property creatinemia_dateSpecified() As Boolean
            Get
                Return Me.creatinemia_dateFieldSpecified
            End Get
            Set
                Me.creatinemia_dateFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same tri-state Boolean pattern as cardiologicVisit.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property diabetologicVisit() As Boolean
            Get
                Return Me.diabetologicVisitField
            End Get
            Set
                Me.diabetologicVisitField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property diabetologicVisitSpecified() As Boolean
            Get
                Return Me.diabetologicVisitFieldSpecified
            End Get
            Set
                Me.diabetologicVisitFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property diabetologicVisit_date() As Date
            Get
                Return Me.diabetologicVisit_dateField
            End Get
            Set
                Me.diabetologicVisit_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property diabetologicVisit_dateSpecified() As Boolean
            Get
                Return Me.diabetologicVisit_dateFieldSpecified
            End Get
            Set
                Me.diabetologicVisit_dateFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean with its own flag; a value of False is only sent when ECGSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ECG() As Boolean
            Get
                Return Me.eCGField
            End Get
            Set
                Me.eCGField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ECGSpecified() As Boolean
            Get
                Return Me.eCGFieldSpecified
            End Get
            Set
                Me.eCGFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' As with the other dates, the time of day is kept and serialized, so callers storing only
        ''' a day should assign midnight for consistent output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ECG_date() As Date
            Get
                Return Me.eCG_dateField
            End Get
            Set
                Me.eCG_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ECG_dateSpecified() As Boolean
            Get
                Return Me.eCG_dateFieldSpecified
            End Get
            Set
                Me.eCG_dateFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' No Specified flag applies here; to leave the element out the caller assigns Nothing, not
        ''' an empty string.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property emocromopFp() As String
            Get
                Return Me.emocromopFpField
            End Get
            Set
                Me.emocromopFpField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Value type despite belonging to a String member, so it still needs
        ''' emocromopFp_dateSpecified set to be written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property emocromopFp_date() As Date
            Get
                Return Me.emocromopFp_dateField
            End Get
            Set
                Me.emocromopFp_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property emocromopFp_dateSpecified() As Boolean
            Get
                Return Me.emocromopFp_dateFieldSpecified
            End Get
            Set
                Me.emocromopFp_dateFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean member whose XML presence is governed by fundusSpecified, independently of
        ''' fundus_date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property fundus() As Boolean
            Get
                Return Me.fundusField
            End Get
            Set
                Me.fundusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property fundusSpecified() As Boolean
            Get
                Return Me.fundusFieldSpecified
            End Get
            Set
                Me.fundusFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property fundus_date() As Date
            Get
                Return Me.fundus_dateField
            End Get
            Set
                Me.fundus_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property fundus_dateSpecified() As Boolean
            Get
                Return Me.fundus_dateFieldSpecified
            End Get
            Set
                Me.fundus_dateFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer with its own flag; like ALT and AST, a reading outside the Integer range cannot
        ''' be stored here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property GGT() As Integer
            Get
                Return Me.gGTField
            End Get
            Set
                Me.gGTField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property GGTSpecified() As Boolean
            Get
                Return Me.gGTFieldSpecified
            End Get
            Set
                Me.gGTFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property GGT_date() As Date
            Get
                Return Me.gGT_dateField
            End Get
            Set
                Me.gGT_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property GGT_dateSpecified() As Boolean
            Get
                Return Me.gGT_dateFieldSpecified
            End Get
            Set
                Me.gGT_dateFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Double value; unset it reads 0.0, so microalbuminuriaSpecified is the only sign of
        ''' whether a reading exists.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property microalbuminuria() As Double
            Get
                Return Me.microalbuminuriaField
            End Get
            Set
                Me.microalbuminuriaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property microalbuminuriaSpecified() As Boolean
            Get
                Return Me.microalbuminuriaFieldSpecified
            End Get
            Set
                Me.microalbuminuriaFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property microalbuminuria_date() As Date
            Get
                Return Me.microalbuminuria_dateField
            End Get
            Set
                Me.microalbuminuria_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property microalbuminuria_dateSpecified() As Boolean
            Get
                Return Me.microalbuminuria_dateFieldSpecified
            End Get
            Set
                Me.microalbuminuria_dateFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' The visit Booleans from nephrologicVisit through oculisticVisit all repeat the same
        ''' value, flag, date and date-flag layout.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property nephrologicVisit() As Boolean
            Get
                Return Me.nephrologicVisitField
            End Get
            Set
                Me.nephrologicVisitField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property nephrologicVisitSpecified() As Boolean
            Get
                Return Me.nephrologicVisitFieldSpecified
            End Get
            Set
                Me.nephrologicVisitFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property nephrologicVisit_date() As Date
            Get
                Return Me.nephrologicVisit_dateField
            End Get
            Set
                Me.nephrologicVisit_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property nephrologicVisit_dateSpecified() As Boolean
            Get
                Return Me.nephrologicVisit_dateFieldSpecified
            End Get
            Set
                Me.nephrologicVisit_dateFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Tri-state on the wire, as for the other visit flags.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property neurologicVisit() As Boolean
            Get
                Return Me.neurologicVisitField
            End Get
            Set
                Me.neurologicVisitField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property neurologicVisitSpecified() As Boolean
            Get
                Return Me.neurologicVisitFieldSpecified
            End Get
            Set
                Me.neurologicVisitFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property neurologicVisit_date() As Date
            Get
                Return Me.neurologicVisit_dateField
            End Get
            Set
                Me.neurologicVisit_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property neurologicVisit_dateSpecified() As Boolean
            Get
                Return Me.neurologicVisit_dateFieldSpecified
            End Get
            Set
                Me.neurologicVisit_dateFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Tri-state on the wire, as for the other visit flags.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property oculisticVisit() As Boolean
            Get
                Return Me.oculisticVisitField
            End Get
            Set
                Me.oculisticVisitField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property oculisticVisitSpecified() As Boolean
            Get
                Return Me.oculisticVisitFieldSpecified
            End Get
            Set
                Me.oculisticVisitFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property oculisticVisit_date() As Date
            Get
                Return Me.oculisticVisit_dateField
            End Get
            Set
                Me.oculisticVisit_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property oculisticVisit_dateSpecified() As Boolean
            Get
                Return Me.oculisticVisit_dateFieldSpecified
            End Get
            Set
                Me.oculisticVisit_dateFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Double value written with invariant formatting when uricemiaSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property uricemia() As Double
            Get
                Return Me.uricemiaField
            End Get
            Set
                Me.uricemiaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property uricemiaSpecified() As Boolean
            Get
                Return Me.uricemiaFieldSpecified
            End Get
            Set
                Me.uricemiaFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property uricemia_date() As Date
            Get
                Return Me.uricemia_dateField
            End Get
            Set
                Me.uricemia_dateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Final flag of the class; any element added to this type needs its own value field, flag
        ''' field and the two matching properties with the same naming.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property uricemia_dateSpecified() As Boolean
            Get
                Return Me.uricemia_dateFieldSpecified
            End Get
            Set
                Me.uricemia_dateFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Adds no members, so it serializes the same elements as yearlyRelevation; only the XML type
    ''' name differs, which lets the receiver tell a startup record from a yearly one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class startupRelevation
        Inherits yearlyRelevation
    End Class
    
    ''' <summary>
    ''' Carries the outcome of one asynchronous operation to its completion handler; the base class
    ''' holds the error, the cancelled flag and the user state.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class doWriteYearlyPatientDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the array passed to the constructor by reference; Result reads only its first
        ''' slot.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can build the arguments; the error, cancel flag
        ''' and user state go to the base class, which uses them in RaiseExceptionIfNecessary.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws before any result is read: a TargetInvocationException wrapping Error if
                ' the call failed, or an InvalidOperationException if it was cancelled. Handlers
                ' should check Error and Cancelled first when they want no exception.
                Me.RaiseExceptionIfNecessary
                ' Option Strict forbids implicit narrowing from Object, hence the explicit CType;
                ' it requires results to hold at least one element, otherwise indexing throws.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as the other completion arguments, but the payload is a structured
    ''' doEndRelevationResult rather than a Boolean.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class doEndRelevationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As doEndRelevationResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Casting to a class type returns Nothing when the slot is Nothing and throws
                ' InvalidCastException when it holds another type.
                Return CType(Me.results(0),doEndRelevationResult)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Boolean payload, read only after the base check passes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class doWriteSemestralPatientDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The payload is a periodInformation object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getCurrentPeriodCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As periodInformation
            Get
                ' Same guard as the other Result getters: an exception is thrown instead of a
                ' result whenever Error is set or Cancelled is True.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),periodInformation)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The payload is a String.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' CType to String on an Object goes through the language conversion rules, so a
                ' non-string value in the slot is converted rather than rejected if it can be.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Boolean payload, handled like the other write operations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class doWritePatientsNumberCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Boolean payload; same construction and guard as the other write operations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class doWriteQuarter1PatientDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Boolean payload; same construction and guard as the other write operations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class doWriteStartUpPatientDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The payload is an authorizationToken object, cast from the first element of the results
    ''' array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getAuthorizationTokenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As authorizationToken
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns Nothing if the first slot is Nothing, so a caller should test the
                ' returned token before using it.
                Return CType(Me.results(0),authorizationToken)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Boolean payload; same construction and guard as the other write operations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class doWriteQuarter3PatientDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Unboxes the first slot to Boolean; as in every Result getter here, the cast runs
                ' only after RaiseExceptionIfNecessary has returned normally.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
End Namespace
