' Defines the XML shapes exchanged with a SOAP-style web service: credential and token holders, a
' period description, measurement records, and a result holding paired counters and a mail flag.
' Each class is a plain property bag whose public properties map one-to-one onto child elements
' through XmlSerializer attributes, and no member validates or computes anything. Value-type
' members that may be left off the wire are paired with an XmlIgnore'd Specified flag, which
' XmlSerializer reads when writing and sets when reading. quarterRelevation is the root of a small
' hierarchy that semestralRelevation extends, so a derived record writes its inherited elements
' first and then its own.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace it.bralalio.di.airRelevation
    
    ''' <summary>
    ''' XmlType places the schema type in the service namespace, while Form Unqualified on every
    ''' property writes child elements with no namespace. An incoming child element that carries a
    ''' namespace will not bind, and its property keeps its default. DebuggerStepThrough makes the
    ''' debugger step over these accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class doEndRelevationResult
        Inherits Object
        
        ''' <summary>
        ''' Plain string with no IsNullable, so Nothing produces no mmgCF element at all, and a
        ''' reply without one reads back as Nothing.
        ''' </summary>
        Private mmgCFField As String
        
        ''' <summary>
        ''' Each period below has a value and a Valid value, and each of those has its own presence
        ''' flag. The Long alone cannot tell an explicit 0 from a missing element.
        ''' </summary>
        Private startupField As Long
        
        ''' <summary>
        ''' XmlSerializer checks startupSpecified before it writes startup. When it parses a startup
        ''' element it sets the flag to True, so the flag stays False if the reply leaves the
        ''' element out.
        ''' </summary>
        Private startupFieldSpecified As Boolean
        
        ''' <summary>
        ''' Independent of startup: either of the two can arrive without the other, and each one's
        ''' flag reports which did.
        ''' </summary>
        Private startupValidField As Long
        
        Private startupValidFieldSpecified As Boolean
        
        ''' <summary>
        ''' First-quarter counter. It follows the same value-and-flag contract as startup.
        ''' </summary>
        Private quarter1Field As Long
        
        Private quarter1FieldSpecified As Boolean
        
        Private quarter1ValidField As Long
        
        Private quarter1ValidFieldSpecified As Boolean
        
        ''' <summary>
        ''' Counter between quarter1 and quarter3. XmlSerializer writes elements in the order the
        ''' properties are reflected, normally their declaration order, so moving these properties
        ''' changes the element sequence on the wire.
        ''' </summary>
        Private semestralField As Long
        
        Private semestralFieldSpecified As Boolean
        
        Private semestralValidField As Long
        
        Private semestralValidFieldSpecified As Boolean
        
        Private quarter3Field As Long
        
        Private quarter3FieldSpecified As Boolean
        
        Private quarter3ValidField As Long
        
        Private quarter3ValidFieldSpecified As Boolean
        
        ''' <summary>
        ''' Yearly pair. Callers that fill this class must set both the number and its flag for the
        ''' element to appear.
        ''' </summary>
        Private yearlyField As Long
        
        Private yearlyFieldSpecified As Boolean
        
        Private yearlyValidField As Long
        
        Private yearlyValidFieldSpecified As Boolean
        
        ''' <summary>
        ''' Has no Specified companion, so mailSent is always emitted, and an instance that never
        ''' set it writes False.
        ''' </summary>
        Private mailSentField As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property mmgCF() As String
            Get
                Return Me.mmgCFField
            End Get
            Set
                Me.mmgCFField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Example: with startup = 5 but startupSpecified False, no startup element is written.
        ''' Setting the flag to True makes the writer emit 5, so assigning the number alone is never
        ''' enough.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property startup() As Long
            Get
                Return Me.startupField
            End Get
            Set
                Me.startupField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself off the wire. The serializer pairs it with startup only
        ''' by the name pattern member plus Specified, so renaming either property silently breaks
        ''' the pairing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property startupSpecified() As Boolean
            Get
                Return Me.startupFieldSpecified
            End Get
            Set
                Me.startupFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Example: a reply holding startupValid but not startup gives startupValid its value with
        ''' startupValidSpecified True, while startup stays 0 with startupSpecified False. Test the
        ''' flag before trusting the number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property startupValid() As Long
            Get
                Return Me.startupValidField
            End Get
            Set
                Me.startupValidField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property startupValidSpecified() As Boolean
            Get
                Return Me.startupValidFieldSpecified
            End Get
            Set
                Me.startupValidFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Setting quarter1 leaves quarter1Specified unchanged. The setter does not touch the flag,
        ''' so the two are always set separately.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property quarter1() As Long
            Get
                Return Me.quarter1Field
            End Get
            Set
                Me.quarter1Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' False by default on a new instance, so a freshly built object omits quarter1 until this
        ''' is set to True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property quarter1Specified() As Boolean
            Get
                Return Me.quarter1FieldSpecified
            End Get
            Set
                Me.quarter1FieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property quarter1Valid() As Long
            Get
                Return Me.quarter1ValidField
            End Get
            Set
                Me.quarter1ValidField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Set to True by the reader only when a quarter1Valid element is present. Reusing an
        ''' instance for a second read does not reset it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property quarter1ValidSpecified() As Boolean
            Get
                Return Me.quarter1ValidFieldSpecified
            End Get
            Set
                Me.quarter1ValidFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property semestral() As Long
            Get
                Return Me.semestralField
            End Get
            Set
                Me.semestralField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Because of this presence flag, a zero semestral count can still be sent explicitly:
        ''' assign 0 and set the flag to True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property semestralSpecified() As Boolean
            Get
                Return Me.semestralFieldSpecified
            End Get
            Set
                Me.semestralFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property semestralValid() As Long
            Get
                Return Me.semestralValidField
            End Get
            Set
                Me.semestralValidField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property semestralValidSpecified() As Boolean
            Get
                Return Me.semestralValidFieldSpecified
            End Get
            Set
                Me.semestralValidFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Third-quarter counter with the same value-and-flag contract. There is no second-quarter
        ''' member in this class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property quarter3() As Long
            Get
                Return Me.quarter3Field
            End Get
            Set
                Me.quarter3Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property quarter3Specified() As Boolean
            Get
                Return Me.quarter3FieldSpecified
            End Get
            Set
                Me.quarter3FieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' When quarter3ValidSpecified is False, whatever quarter3Valid holds is ignored on writing
        ''' and never reaches the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property quarter3Valid() As Long
            Get
                Return Me.quarter3ValidField
            End Get
            Set
                Me.quarter3ValidField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property quarter3ValidSpecified() As Boolean
            Get
                Return Me.quarter3ValidFieldSpecified
            End Get
            Set
                Me.quarter3ValidFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property yearly() As Long
            Get
                Return Me.yearlyField
            End Get
            Set
                Me.yearlyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property yearlySpecified() As Boolean
            Get
                Return Me.yearlyFieldSpecified
            End Get
            Set
                Me.yearlyFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last of the paired counters. Its flag at the next line governs whether it appears,
        ''' exactly as for the earlier periods.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property yearlyValid() As Long
            Get
                Return Me.yearlyValidField
            End Get
            Set
                Me.yearlyValidField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property yearlyValidSpecified() As Boolean
            Get
                Return Me.yearlyValidFieldSpecified
            End Get
            Set
                Me.yearlyValidFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property mailSent() As Boolean
            Get
                Return Me.mailSentField
            End Get
            Set
                Me.mailSentField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds four credential strings. None of them is IsNullable, so a Nothing member yields no
    ''' element rather than a nil one, and each value is serialized as stored.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class authenticationToken
        Inherits Object
        
        ''' <summary>
        ''' Example: setting username and password but leaving role Nothing writes exactly two child
        ''' elements, username and password.
        ''' </summary>
        Private usernameField As String
        
        Private passwordField As String
        
        Private roleField As String
        
        ''' <summary>
        ''' Travels in the same element as the other three fields. The class accepts any combination
        ''' of them, including all Nothing, and writes whatever is present.
        ''' </summary>
        Private clientSecretField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property role() As String
            Get
                Return Me.roleField
            End Get
            Set
                Me.roleField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property clientSecret() As String
            Get
                Return Me.clientSecretField
            End Get
            Set
                Me.clientSecretField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wraps a single token string. A new instance has token Nothing, so it serializes to an
    ''' element with no token child.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class authorizationToken
        Inherits Object
        
        ''' <summary>
        ''' The string is kept and returned unchanged. Any format the token must have is not checked
        ''' here.
        ''' </summary>
        Private tokenField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property token() As String
            Get
                Return Me.tokenField
            End Get
            Set
                Me.tokenField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' No member has a Specified flag or a nullable type, so all five elements are always written.
    ''' An unset currentQuarter goes out as 0 and an unset date as Date.MinValue, and on reading, a
    ''' missing element leaves the same default in place.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class periodInformation
        Inherits Object
        
        ''' <summary>
        ''' Any Integer is accepted, with no range check on the quarter number.
        ''' </summary>
        Private currentQuarterField As Integer
        
        ''' <summary>
        ''' Date members serialize as xs:dateTime, so the time of day and the Kind-dependent offset
        ''' travel as well. A Local value gains the machine's UTC offset, a Utc value ends in Z, and
        ''' an Unspecified value carries no offset.
        ''' </summary>
        Private relevationPeriodStartField As Date
        
        Private relevationPeriodEndField As Date
        
        ''' <summary>
        ''' The send window is stored separately from the relevation window, and no ordering between
        ''' any of the four dates is enforced.
        ''' </summary>
        Private sendPeriodOpeningField As Date
        
        Private sendPeriodClosingField As Date
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property currentQuarter() As Integer
            Get
                Return Me.currentQuarterField
            End Get
            Set
                Me.currentQuarterField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property relevationPeriodStart() As Date
            Get
                Return Me.relevationPeriodStartField
            End Get
            Set
                Me.relevationPeriodStartField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property relevationPeriodEnd() As Date
            Get
                Return Me.relevationPeriodEndField
            End Get
            Set
                Me.relevationPeriodEndField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property sendPeriodOpening() As Date
            Get
                Return Me.sendPeriodOpeningField
            End Get
            Set
                Me.sendPeriodOpeningField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property sendPeriodClosing() As Date
            Get
                Return Me.sendPeriodClosingField
            End Get
            Set
                Me.sendPeriodClosingField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Four topics each carry a Boolean and a date, and every one of the eight values has its own
    ''' presence flag. A topic can therefore be reported with or without its date.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class educativeReinforcement
        Inherits Object
        
        ''' <summary>
        ''' Example: footPrevention = False with footPreventionSpecified True writes a
        ''' footPrevention element containing false. With the flag False the element vanishes, and a
        ''' reader cannot tell that apart from the topic never being reported.
        ''' </summary>
        Private footPreventionField As Boolean
        
        Private footPreventionFieldSpecified As Boolean
        
        ''' <summary>
        ''' Its flag is independent of footPrevention's, so making the date appear does not make the
        ''' Boolean appear, and vice versa.
        ''' </summary>
        Private footPrevention_dateField As Date
        
        Private footPrevention_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Same Boolean-and-flag pattern as footPrevention. Each topic's four members are set
        ''' separately.
        ''' </summary>
        Private nutritionField As Boolean
        
        Private nutritionFieldSpecified As Boolean
        
        Private nutrition_dateField As Date
        
        Private nutrition_dateFieldSpecified As Boolean
        
        Private selfMonitoringField As Boolean
        
        Private selfMonitoringFieldSpecified As Boolean
        
        ''' <summary>
        ''' As with the other topic dates, an unset value with its flag True would be written as
        ''' Date.MinValue.
        ''' </summary>
        Private selfMonitoring_dateField As Date
        
        Private selfMonitoring_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Last topic pair. It follows the same independent-flag rules as the other three.
        ''' </summary>
        Private sportField As Boolean
        
        Private sportFieldSpecified As Boolean
        
        Private sport_dateField As Date
        
        Private sport_dateFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property footPrevention() As Boolean
            Get
                Return Me.footPreventionField
            End Get
            Set
                Me.footPreventionField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property footPreventionSpecified() As Boolean
            Get
                Return Me.footPreventionFieldSpecified
            End Get
            Set
                Me.footPreventionFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property footPrevention_date() As Date
            Get
                Return Me.footPrevention_dateField
            End Get
            Set
                Me.footPrevention_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property footPrevention_dateSpecified() As Boolean
            Get
                Return Me.footPrevention_dateFieldSpecified
            End Get
            Set
                Me.footPrevention_dateFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property nutrition() As Boolean
            Get
                Return Me.nutritionField
            End Get
            Set
                Me.nutritionField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property nutritionSpecified() As Boolean
            Get
                Return Me.nutritionFieldSpecified
            End Get
            Set
                Me.nutritionFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property nutrition_date() As Date
            Get
                Return Me.nutrition_dateField
            End Get
            Set
                Me.nutrition_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property nutrition_dateSpecified() As Boolean
            Get
                Return Me.nutrition_dateFieldSpecified
            End Get
            Set
                Me.nutrition_dateFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property selfMonitoring() As Boolean
            Get
                Return Me.selfMonitoringField
            End Get
            Set
                Me.selfMonitoringField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property selfMonitoringSpecified() As Boolean
            Get
                Return Me.selfMonitoringFieldSpecified
            End Get
            Set
                Me.selfMonitoringFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property selfMonitoring_date() As Date
            Get
                Return Me.selfMonitoring_dateField
            End Get
            Set
                Me.selfMonitoring_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property selfMonitoring_dateSpecified() As Boolean
            Get
                Return Me.selfMonitoring_dateFieldSpecified
            End Get
            Set
                Me.selfMonitoring_dateFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property sport() As Boolean
            Get
                Return Me.sportField
            End Get
            Set
                Me.sportField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property sportSpecified() As Boolean
            Get
                Return Me.sportFieldSpecified
            End Get
            Set
                Me.sportFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property sport_date() As Date
            Get
                Return Me.sport_dateField
            End Get
            Set
                Me.sport_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property sport_dateSpecified() As Boolean
            Get
                Return Me.sport_dateFieldSpecified
            End Get
            Set
                Me.sport_dateFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Mixes always-sent and optional members. Height, weight and their two dates have no Specified
    ''' flag and are always written, while bmi, waistcircumference and their dates depend on their
    ''' flags.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class antropometricData
        Inherits Object
        
        ''' <summary>
        ''' Always emitted: an unset height is written as 0 and an unset height_date as
        ''' Date.MinValue.
        ''' </summary>
        Private heightField As Integer
        
        ''' <summary>
        ''' Double, unlike the Integer height. It is written in XmlSerializer's culture-invariant
        ''' form, with a dot as decimal separator.
        ''' </summary>
        Private weightField As Double
        
        ''' <summary>
        ''' Stored independently of height and weight, and nothing here derives it. With height 170
        ''' and weight 72.25 set, bmi stays 0 and absent from the XML until it is assigned and
        ''' bmiSpecified is True.
        ''' </summary>
        Private bmiField As Double
        
        Private bmiFieldSpecified As Boolean
        
        ''' <summary>
        ''' Optional Integer. It appears only when waistcircumferenceSpecified is True.
        ''' </summary>
        Private waistcircumferenceField As Integer
        
        Private waistcircumferenceFieldSpecified As Boolean
        
        Private height_dateField As Date
        
        Private weight_dateField As Date
        
        ''' <summary>
        ''' The bmi date has its own flag, separate from bmiSpecified, so either element can appear
        ''' without the other.
        ''' </summary>
        Private bmi_dateField As Date
        
        Private bmi_dateFieldSpecified As Boolean
        
        Private waistcircumference_dateField As Date
        
        Private waistcircumference_dateFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property height() As Integer
            Get
                Return Me.heightField
            End Get
            Set
                Me.heightField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property weight() As Double
            Get
                Return Me.weightField
            End Get
            Set
                Me.weightField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property bmi() As Double
            Get
                Return Me.bmiField
            End Get
            Set
                Me.bmiField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property bmiSpecified() As Boolean
            Get
                Return Me.bmiFieldSpecified
            End Get
            Set
                Me.bmiFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property waistcircumference() As Integer
            Get
                Return Me.waistcircumferenceField
            End Get
            Set
                Me.waistcircumferenceField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property waistcircumferenceSpecified() As Boolean
            Get
                Return Me.waistcircumferenceFieldSpecified
            End Get
            Set
                Me.waistcircumferenceFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property height_date() As Date
            Get
                Return Me.height_dateField
            End Get
            Set
                Me.height_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property weight_date() As Date
            Get
                Return Me.weight_dateField
            End Get
            Set
                Me.weight_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property bmi_date() As Date
            Get
                Return Me.bmi_dateField
            End Get
            Set
                Me.bmi_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property bmi_dateSpecified() As Boolean
            Get
                Return Me.bmi_dateFieldSpecified
            End Get
            Set
                Me.bmi_dateFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property waistcircumference_date() As Date
            Get
                Return Me.waistcircumference_dateField
            End Get
            Set
                Me.waistcircumference_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property waistcircumference_dateSpecified() As Boolean
            Get
                Return Me.waistcircumference_dateFieldSpecified
            End Get
            Set
                Me.waistcircumference_dateFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The XmlInclude list tells XmlSerializer about startupRelevation, semestralRelevation and
    ''' yearlyRelevation. An instance of any of them passed where quarterRelevation is declared is
    ''' then written with an xsi:type attribute and read back as that type. A subtype missing from
    ''' this list makes serialization throw.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(startupRelevation)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(semestralRelevation)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(yearlyRelevation))>  _
    Public Class quarterRelevation
        Inherits Object
        
        ''' <summary>
        ''' Identifier string. Nothing omits the element, and it is not checked for format or
        ''' emptiness.
        ''' </summary>
        Private citizenIdField As String
        
        ''' <summary>
        ''' bloodPressureMax and bloodPressureMin are always written, as 0 when unset, while their
        ''' dates below are optional. No ordering between the two readings is enforced.
        ''' </summary>
        Private bloodPressureMaxField As Integer
        
        Private bloodPressureMinField As Integer
        
        ''' <summary>
        ''' Always emitted, with False by default. Its date below has its own flag.
        ''' </summary>
        Private glicemicSelfMonitoringField As Boolean
        
        ''' <summary>
        ''' The min date is declared before the max date, the reverse of the value fields above, and
        ''' that order carries into the element sequence.
        ''' </summary>
        Private bloodPressureMin_dateField As Date
        
        Private bloodPressureMin_dateFieldSpecified As Boolean
        
        Private bloodPressureMax_dateField As Date
        
        Private bloodPressureMax_dateFieldSpecified As Boolean
        
        Private glicemicSelfMonitoring_dateField As Date
        
        Private glicemicSelfMonitoring_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Nested record. When Nothing, the whole element is omitted; when set, the child's own
        ''' properties and flags decide its content.
        ''' </summary>
        Private antropometricDataField As antropometricData
        
        ''' <summary>
        ''' Same rule as antropometricData: a Nothing reference means no element, and an instance
        ''' with every flag False writes an empty element.
        ''' </summary>
        Private educativeReinforcementField As educativeReinforcement
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property citizenId() As String
            Get
                Return Me.citizenIdField
            End Get
            Set
                Me.citizenIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property bloodPressureMax() As Integer
            Get
                Return Me.bloodPressureMaxField
            End Get
            Set
                Me.bloodPressureMaxField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property bloodPressureMin() As Integer
            Get
                Return Me.bloodPressureMinField
            End Get
            Set
                Me.bloodPressureMinField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property glicemicSelfMonitoring() As Boolean
            Get
                Return Me.glicemicSelfMonitoringField
            End Get
            Set
                Me.glicemicSelfMonitoringField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property bloodPressureMin_date() As Date
            Get
                Return Me.bloodPressureMin_dateField
            End Get
            Set
                Me.bloodPressureMin_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property bloodPressureMin_dateSpecified() As Boolean
            Get
                Return Me.bloodPressureMin_dateFieldSpecified
            End Get
            Set
                Me.bloodPressureMin_dateFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property bloodPressureMax_date() As Date
            Get
                Return Me.bloodPressureMax_dateField
            End Get
            Set
                Me.bloodPressureMax_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property bloodPressureMax_dateSpecified() As Boolean
            Get
                Return Me.bloodPressureMax_dateFieldSpecified
            End Get
            Set
                Me.bloodPressureMax_dateFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property glicemicSelfMonitoring_date() As Date
            Get
                Return Me.glicemicSelfMonitoring_dateField
            End Get
            Set
                Me.glicemicSelfMonitoring_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property glicemicSelfMonitoring_dateSpecified() As Boolean
            Get
                Return Me.glicemicSelfMonitoring_dateFieldSpecified
            End Get
            Set
                Me.glicemicSelfMonitoring_dateFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property antropometricData() As antropometricData
            Get
                Return Me.antropometricDataField
            End Get
            Set
                Me.antropometricDataField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property educativeReinforcement() As educativeReinforcement
            Get
                Return Me.educativeReinforcementField
            End Get
            Set
                Me.educativeReinforcementField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Extends quarterRelevation, so its XML carries every base element first and then these. Its
    ''' own XmlInclude list lets XmlSerializer handle startupRelevation and yearlyRelevation through
    ''' xsi:type where semestralRelevation is declared.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(startupRelevation)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(yearlyRelevation))>  _
    Public Class semestralRelevation
        Inherits quarterRelevation
        
        ''' <summary>
        ''' Plain Boolean with no flag, so it is always written, as False when unset.
        ''' </summary>
        Private footInspectionField As Boolean
        
        ''' <summary>
        ''' Nullable date marked IsNullable: Nothing is written as an element with xsi:nil set to
        ''' true rather than being omitted, and a nil element reads back as Nothing.
        ''' </summary>
        Private footInspection_dateField As Nullable(Of Date)
        
        ''' <summary>
        ''' Example: hbA1c = 7.1 writes 7.1, and hbA1c = Nothing writes a nil element. This member
        ''' cannot be left out of the XML entirely.
        ''' </summary>
        Private hbA1cField As Nullable(Of Double)
        
        ''' <summary>
        ''' Has both a nullable type and a Specified flag, giving three outcomes: with the flag
        ''' False the element is omitted; with the flag True, Nothing writes a nil element and a
        ''' date writes that date.
        ''' </summary>
        Private hbA1c_dateField As Nullable(Of Date)
        
        Private hbA1c_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Same nullable, nil-when-Nothing rule as hbA1c. The unit or scale of the number is not
        ''' recorded here.
        ''' </summary>
        Private colesteroloTotField As Nullable(Of Double)
        
        ''' <summary>
        ''' Paired with colesteroloTot_dateSpecified, so it follows the three-outcome rule described
        ''' for hbA1c_date.
        ''' </summary>
        Private colesteroloTot_dateField As Nullable(Of Date)
        
        Private colesteroloTot_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Nullable, always-present element, written as nil when Nothing.
        ''' </summary>
        Private colesteroloLDLField As Nullable(Of Double)
        
        Private colesteroloLDL_dateField As Nullable(Of Date)
        
        Private colesteroloLDL_dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Last nullable measurement. Its date at the next field uses the same flag-plus-nil rules
        ''' as the other dates in this class.
        ''' </summary>
        Private trigliceridiField As Nullable(Of Double)
        
        Private trigliceridi_dateField As Nullable(Of Date)
        
        Private trigliceridi_dateFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property footInspection() As Boolean
            Get
                Return Me.footInspectionField
            End Get
            Set
                Me.footInspectionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' IsNullable on a Nullable(Of Date) is what turns Nothing into xsi:nil. Without it, a
        ''' Nothing date would simply be omitted.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property footInspection_date() As Nullable(Of Date)
            Get
                Return Me.footInspection_dateField
            End Get
            Set
                Me.footInspection_dateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reading 7.1 from the reply sets HasValue True. A nil element leaves HasValue False,
        ''' which is distinguishable from 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property hbA1c() As Nullable(Of Double)
            Get
                Return Me.hbA1cField
            End Get
            Set
                Me.hbA1cField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property hbA1c_date() As Nullable(Of Date)
            Get
                Return Me.hbA1c_dateField
            End Get
            Set
                Me.hbA1c_dateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Governs only the date element. hbA1c itself has no flag and is always written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property hbA1c_dateSpecified() As Boolean
            Get
                Return Me.hbA1c_dateFieldSpecified
            End Get
            Set
                Me.hbA1c_dateFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property colesteroloTot() As Nullable(Of Double)
            Get
                Return Me.colesteroloTotField
            End Get
            Set
                Me.colesteroloTotField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property colesteroloTot_date() As Nullable(Of Date)
            Get
                Return Me.colesteroloTot_dateField
            End Get
            Set
                Me.colesteroloTot_dateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Setting colesteroloTot_date to a value without setting this flag to True leaves the date
        ''' off the wire.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property colesteroloTot_dateSpecified() As Boolean
            Get
                Return Me.colesteroloTot_dateFieldSpecified
            End Get
            Set
                Me.colesteroloTot_dateFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property colesteroloLDL() As Nullable(Of Double)
            Get
                Return Me.colesteroloLDLField
            End Get
            Set
                Me.colesteroloLDLField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property colesteroloLDL_date() As Nullable(Of Date)
            Get
                Return Me.colesteroloLDL_dateField
            End Get
            Set
                Me.colesteroloLDL_dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property colesteroloLDL_dateSpecified() As Boolean
            Get
                Return Me.colesteroloLDL_dateFieldSpecified
            End Get
            Set
                Me.colesteroloLDL_dateFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property trigliceridi() As Nullable(Of Double)
            Get
                Return Me.trigliceridiField
            End Get
            Set
                Me.trigliceridiField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property trigliceridi_date() As Nullable(Of Date)
            Get
                Return Me.trigliceridi_dateField
            End Get
            Set
                Me.trigliceridi_dateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Default False, so on a fresh instance trigliceridi_date is omitted even when it holds a
        ''' value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property trigliceridi_dateSpecified() As Boolean
            Get
                Return Me.trigliceridi_dateFieldSpecified
            End Get
            Set
                Me.trigliceridi_dateFieldSpecified = value
            End Set
        End Property
    End Class
End Namespace
