' Defines the XML message types for a SOAP web service: a credentials record, a token record, a
' patient's anamnestic data, complications, registry data and exemption, and the reply to a
' registry write. Each type is a set of private fields behind pass-through properties, so
' XmlSerializer fills and reads them with no logic of its own. Optional dates follow the
' serializer's Specified convention: a date is written only when its matching XmlIgnore'd Boolean
' is True, and reading sets that flag when the element is present. Four AsyncCompletedEventArgs
' subclasses give event handlers the outcome of asynchronous calls, and rethrow the call's error
' or cancellation when Result is read. Option Strict Off lets their casts from Object convert at
' run time.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace it.bralalio.di.air
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Partial Public Class authorizationToken
        
        ''' <summary>
        ''' Holds the token text exactly as it was set or read from the element. It is Nothing until
        ''' one of those happens. Because the element is not marked nullable, a Nothing value leaves
        ''' the token element out of the serialized XML.
        ''' </summary>
        Private tokenField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property token() As String
            Get
                ' The getter has no caching or trimming, so a caller reads exactly the string the
                ' serializer filled in.
                Return Me.tokenField
            End Get
            Set
                ' No validation runs here. An empty string is written as an empty token element,
                ' while Nothing omits the element.
                Me.tokenField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Partial Public Class authenticationToken
        
        ''' <summary>
        ''' The four credential fields are independent strings with no checks between them. The
        ''' class never requires any of them, so a partly filled instance serializes with the
        ''' missing elements absent.
        ''' </summary>
        Private clientSecretField As String
        
        ''' <summary>
        ''' This is an ordinary string in memory and is written as plain element content. The class
        ''' applies no masking or encoding beyond the XML escaping the serializer performs.
        ''' </summary>
        Private passwordField As String
        
        ''' <summary>
        ''' This is free text. Nothing in this type limits which role values are accepted, so any
        ''' such restriction lies with whatever reads the element.
        ''' </summary>
        Private roleField As String
        
        ''' <summary>
        ''' Like its siblings, it defaults to Nothing and is then left out of the output rather than
        ''' sent as an empty element.
        ''' </summary>
        Private usernameField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property clientSecret() As String
            Get
                ' Unqualified form writes this child element without a namespace, while the
                ' enclosing type carries the service namespace from XmlType. Switching to
                ' qualified form would change the element name the receiver sees.
                Return Me.clientSecretField
            End Get
            Set
                Me.clientSecretField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property password() As String
            Get
                ' This is a plain read of the stored text. The same string object set by the
                ' caller or the serializer is returned.
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property role() As String
            Get
                ' The getter adds no default, so an instance built without a role returns Nothing
                ' here.
                Return Me.roleField
            End Get
            Set
                Me.roleField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                ' Assigning Nothing removes the username element from the next serialization. It
                ' does not send an empty value.
                Me.usernameField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Partial Public Class patientAnamnesticData
        
        ''' <summary>
        ''' Date is a value type, so an unset check date holds Date.MinValue rather than Nothing.
        ''' Whether the date goes on the wire depends only on the companion Specified flag, never on
        ''' the date's value.
        ''' </summary>
        Private alcoholCheckDateField As Date
        
        ''' <summary>
        ''' XmlSerializer pairs this flag with alcoholCheckDate through the name suffix Specified.
        ''' False, the default, omits the element when writing. Reading sets the flag True only if
        ''' the element was present.
        ''' </summary>
        Private alcoholCheckDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Integer members have no Specified partner, so they are always written. An unset code
        ''' goes out as 0, and the receiver cannot tell it from a deliberate 0.
        ''' </summary>
        Private alcoholKindField As Integer
        
        Private alcoholQuantityField As Integer
        
        ''' <summary>
        ''' citizenId appears in every patient type in this namespace. Nothing in this class checks
        ''' its format or whether it is present.
        ''' </summary>
        Private citizenIdField As String
        
        ''' <summary>
        ''' This is free text. Nothing omits the element because IsNullable is not set, whereas an
        ''' empty string produces an empty element.
        ''' </summary>
        Private currentTherapyField As String
        
        Private educationLevelField As Integer
        
        ''' <summary>
        ''' Same rule as the alcohol check date. Setting enrollDate alone is not enough:
        ''' enrollDateSpecified must also be True, or the value is dropped from the output without
        ''' any error.
        ''' </summary>
        Private enrollDateField As Date
        
        Private enrollDateFieldSpecified As Boolean
        
        Private firstDiabetesDiagnosisField As Integer
        
        Private marital_statusField As Integer
        
        ''' <summary>
        ''' Boolean members, like the integers, are always serialized. An untouched instance
        ''' therefore reports physicalActivity as false, not as unknown.
        ''' </summary>
        Private physicalActivityField As Boolean
        
        ''' <summary>
        ''' One of the four optional dates in this type. The others are alcoholCheckDate, enrollDate
        ''' and smokingCheckDate, and each has its own flag.
        ''' </summary>
        Private physicalActivityCheckDateField As Date
        
        ''' <summary>
        ''' The flag starts False, so a physical activity check date assigned without it is never
        ''' sent.
        ''' </summary>
        Private physicalActivityCheckDateFieldSpecified As Boolean
        
        Private physicalActivityLevelField As Integer
        
        Private smokingCheckDateField As Date
        
        Private smokingCheckDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Current and previous smoking states are separate Booleans with no rule linking them, so
        ''' the class accepts both as True at once.
        ''' </summary>
        Private smokingCurrentAttitudeField As Boolean
        
        ''' <summary>
        ''' Quantities are plain Integers with no range check, so negative or very large values pass
        ''' to the XML unchanged.
        ''' </summary>
        Private smokingDailyQuantityField As Integer
        
        Private smokingLastYearField As Integer
        
        Private smokingPreviousAttitudeField As Boolean
        
        Private smokingTypeField As Integer
        
        ''' <summary>
        ''' alcoholUser is independent of alcoholKind and alcoholQuantity. Setting it False does not
        ''' clear or suppress those integers, which are still written.
        ''' </summary>
        Private alcoholUserField As Boolean
        
        Private workingCategoryField As Integer
        
        Private workingPositionField As Integer
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property alcoholCheckDate() As Date
            Get
                ' Returns the stored value whatever the flag says. After deserialization, check
                ' alcoholCheckDateSpecified first, because an absent element leaves Date.MinValue
                ' here.
                Return Me.alcoholCheckDateField
            End Get
            Set
                ' Assigning a date does not change the Specified flag. Callers must set both, in
                ' either order, before serializing.
                Me.alcoholCheckDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property alcoholCheckDateSpecified() As Boolean
            Get
                ' XmlIgnore keeps the flag itself out of the XML. It only controls whether
                ' alcoholCheckDate is emitted.
                Return Me.alcoholCheckDateFieldSpecified
            End Get
            Set
                ' Example: set alcoholCheckDate to a visit date and leave this False, and the
                ' output has no alcoholCheckDate element. Set this True with no date assigned, and
                ' Date.MinValue is sent.
                Me.alcoholCheckDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property alcoholKind() As Integer
            Get
                Return Me.alcoholKindField
            End Get
            Set
                Me.alcoholKindField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property alcoholQuantity() As Integer
            Get
                ' The quantity is returned as stored. It is 0 both when never set and when the
                ' element carried 0.
                Return Me.alcoholQuantityField
            End Get
            Set
                Me.alcoholQuantityField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property citizenId() As String
            Get
                Return Me.citizenIdField
            End Get
            Set
                ' Stores the reference as given. No trimming or case change happens before it is
                ' serialized.
                Me.citizenIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property currentTherapy() As String
            Get
                Return Me.currentTherapyField
            End Get
            Set
                Me.currentTherapyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property educationLevel() As Integer
            Get
                Return Me.educationLevelField
            End Get
            Set
                Me.educationLevelField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property enrollDate() As Date
            Get
                ' Returns Date.MinValue when the enrollDate element was missing on read.
                ' enrollDateSpecified tells the two cases apart.
                Return Me.enrollDateField
            End Get
            Set
                Me.enrollDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property enrollDateSpecified() As Boolean
            Get
                ' After deserialization, True means the enrollDate element existed, and False
                ' means enrollDate still holds its default.
                Return Me.enrollDateFieldSpecified
            End Get
            Set
                ' Set this True whenever a real enrollment date should reach the service.
                Me.enrollDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property firstDiabetesDiagnosis() As Integer
            Get
                Return Me.firstDiabetesDiagnosisField
            End Get
            Set
                Me.firstDiabetesDiagnosisField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property marital_status() As Integer
            Get
                ' The underscore is part of the XML element name, because the property name is
                ' used as the element name when the attribute gives none.
                Return Me.marital_statusField
            End Get
            Set
                Me.marital_statusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property physicalActivity() As Boolean
            Get
                Return Me.physicalActivityField
            End Get
            Set
                Me.physicalActivityField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property physicalActivityCheckDate() As Date
            Get
                Return Me.physicalActivityCheckDateField
            End Get
            Set
                Me.physicalActivityCheckDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property physicalActivityCheckDateSpecified() As Boolean
            Get
                ' Mirrors the other flags: it reflects element presence after reading and controls
                ' emission when writing.
                Return Me.physicalActivityCheckDateFieldSpecified
            End Get
            Set
                Me.physicalActivityCheckDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property physicalActivityLevel() As Integer
            Get
                Return Me.physicalActivityLevelField
            End Get
            Set
                Me.physicalActivityLevelField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property smokingCheckDate() As Date
            Get
                ' Like the other optional dates, this getter cannot signal absence by itself. Pair
                ' it with smokingCheckDateSpecified.
                Return Me.smokingCheckDateField
            End Get
            Set
                Me.smokingCheckDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property smokingCheckDateSpecified() As Boolean
            Get
                Return Me.smokingCheckDateFieldSpecified
            End Get
            Set
                ' Leaving this False while smokingCheckDate holds a value sends the smoking
                ' Booleans and integers without any check date.
                Me.smokingCheckDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property smokingCurrentAttitude() As Boolean
            Get
                Return Me.smokingCurrentAttitudeField
            End Get
            Set
                Me.smokingCurrentAttitudeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property smokingDailyQuantity() As Integer
            Get
                Return Me.smokingDailyQuantityField
            End Get
            Set
                Me.smokingDailyQuantityField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property smokingLastYear() As Integer
            Get
                ' A plain Integer. The type does not restrict it to any range, and 0 is sent when
                ' it is unset.
                Return Me.smokingLastYearField
            End Get
            Set
                Me.smokingLastYearField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property smokingPreviousAttitude() As Boolean
            Get
                Return Me.smokingPreviousAttitudeField
            End Get
            Set
                Me.smokingPreviousAttitudeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property smokingType() As Integer
            Get
                Return Me.smokingTypeField
            End Get
            Set
                Me.smokingTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property alcoholUser() As Boolean
            Get
                ' The getter gives False for both an explicit false and a missing element, because
                ' Boolean has no Specified partner here.
                Return Me.alcoholUserField
            End Get
            Set
                Me.alcoholUserField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property workingCategory() As Integer
            Get
                Return Me.workingCategoryField
            End Get
            Set
                Me.workingCategoryField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property workingPosition() As Integer
            Get
                ' The last member of the type. Like every Integer here, it is always included in
                ' the output.
                Return Me.workingPositionField
            End Get
            Set
                Me.workingPositionField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Partial Public Class patientComplications
        
        ''' <summary>
        ''' Each condition is stored as a group of three members: a date, its Specified flag and a
        ''' _value Boolean. The date is optional on the wire, but the Boolean is always sent.
        ''' </summary>
        Private amputationField As Date
        
        ''' <summary>
        ''' Controls only the amputation date. amputation_value is written whatever this flag says.
        ''' </summary>
        Private amputationFieldSpecified As Boolean
        
        ''' <summary>
        ''' Example: amputation_value = True with amputationSpecified = False gives an
        ''' amputation_value element of true and no amputation element. Setting a date and the flag
        ''' but leaving this False sends the date together with false.
        ''' </summary>
        Private amputation_valueField As Boolean
        
        ''' <summary>
        ''' Same three-member layout as amputation, repeated for every condition below. Adding a
        ''' condition means adding all three members with matching names, or the serializer will not
        ''' link the flag to its date.
        ''' </summary>
        Private anginaField As Date
        
        Private anginaFieldSpecified As Boolean
        
        Private angina_valueField As Boolean
        
        Private blindnessField As Date
        
        Private blindnessFieldSpecified As Boolean
        
        Private blindness_valueField As Boolean
        
        ''' <summary>
        ''' The only string member of this type. Unlike the condition dates it has no Specified
        ''' partner, and Nothing omits it.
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
        
        ''' <summary>
        ''' The element is named ipertension exactly as spelled here. Renaming the property changes
        ''' the element name the service receives.
        ''' </summary>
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
        
        ''' <summary>
        ''' Same layout as the others, so revascularizationSpecified decides whether this date is
        ''' written.
        ''' </summary>
        Private revascularizationField As Date
        
        Private revascularizationFieldSpecified As Boolean
        
        Private revascularization_valueField As Boolean
        
        Private tiaField As Date
        
        Private tiaFieldSpecified As Boolean
        
        Private tia_valueField As Boolean
        
        ''' <summary>
        ''' The last condition group in the type. It follows the identical date, flag and Boolean
        ''' pattern.
        ''' </summary>
        Private ulcerationsField As Date
        
        Private ulcerationsFieldSpecified As Boolean
        
        Private ulcerations_valueField As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property amputation() As Date
            Get
                ' Like every date getter in this type, this returns Date.MinValue when the element
                ' was absent on read. Test amputationSpecified first.
                Return Me.amputationField
            End Get
            Set
                Me.amputationField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property amputationSpecified() As Boolean
            Get
                Return Me.amputationFieldSpecified
            End Get
            Set
                ' The serializer calls this setter with True when it reads an amputation element.
                ' That is how presence survives a round trip.
                Me.amputationFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property amputation_value() As Boolean
            Get
                Return Me.amputation_valueField
            End Get
            Set
                Me.amputation_valueField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property angina() As Date
            Get
                Return Me.anginaField
            End Get
            Set
                Me.anginaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property anginaSpecified() As Boolean
            Get
                ' The getter returns the flag alone. It does not look at whether anginaField holds
                ' a real date.
                Return Me.anginaFieldSpecified
            End Get
            Set
                Me.anginaFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property angina_value() As Boolean
            Get
                Return Me.angina_valueField
            End Get
            Set
                Me.angina_valueField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property blindness() As Date
            Get
                Return Me.blindnessField
            End Get
            Set
                Me.blindnessField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property blindnessSpecified() As Boolean
            Get
                Return Me.blindnessFieldSpecified
            End Get
            Set
                Me.blindnessFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property blindness_value() As Boolean
            Get
                Return Me.blindness_valueField
            End Get
            Set
                Me.blindness_valueField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property citizenId() As String
            Get
                ' The string passes through unchanged. No normalisation is applied before sending.
                Return Me.citizenIdField
            End Get
            Set
                Me.citizenIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property claudicatio() As Date
            Get
                Return Me.claudicatioField
            End Get
            Set
                Me.claudicatioField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property claudicatioSpecified() As Boolean
            Get
                Return Me.claudicatioFieldSpecified
            End Get
            Set
                Me.claudicatioFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property claudicatio_value() As Boolean
            Get
                Return Me.claudicatio_valueField
            End Get
            Set
                Me.claudicatio_valueField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property dialysis() As Date
            Get
                ' Returns whatever date was last stored, even when dialysisSpecified is False and
                ' the date will not be sent.
                Return Me.dialysisField
            End Get
            Set
                Me.dialysisField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property dialysisSpecified() As Boolean
            Get
                Return Me.dialysisFieldSpecified
            End Get
            Set
                ' Clearing this flag is the way to withdraw a dialysis date from the next message
                ' without resetting the date itself.
                Me.dialysisFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property dialysis_value() As Boolean
            Get
                Return Me.dialysis_valueField
            End Get
            Set
                Me.dialysis_valueField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property fundus() As Date
            Get
                Return Me.fundusField
            End Get
            Set
                Me.fundusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property fundusSpecified() As Boolean
            Get
                Return Me.fundusFieldSpecified
            End Get
            Set
                Me.fundusFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property fundus_value() As Boolean
            Get
                Return Me.fundus_valueField
            End Get
            Set
                Me.fundus_valueField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ictus() As Date
            Get
                ' Same read rule as the other condition dates: Date.MinValue means the element was
                ' missing, unless ictusSpecified says otherwise.
                Return Me.ictusField
            End Get
            Set
                Me.ictusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ictusSpecified() As Boolean
            Get
                Return Me.ictusFieldSpecified
            End Get
            Set
                Me.ictusFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ictus_value() As Boolean
            Get
                Return Me.ictus_valueField
            End Get
            Set
                Me.ictus_valueField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ima() As Date
            Get
                ' Returns the stored date without checking imaSpecified, so the caller must check
                ' the flag.
                Return Me.imaField
            End Get
            Set
                Me.imaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property imaSpecified() As Boolean
            Get
                Return Me.imaFieldSpecified
            End Get
            Set
                Me.imaFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ima_value() As Boolean
            Get
                Return Me.ima_valueField
            End Get
            Set
                Me.ima_valueField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ipertension() As Date
            Get
                Return Me.ipertensionField
            End Get
            Set
                Me.ipertensionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ipertensionSpecified() As Boolean
            Get
                Return Me.ipertensionFieldSpecified
            End Get
            Set
                Me.ipertensionFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ipertension_value() As Boolean
            Get
                Return Me.ipertension_valueField
            End Get
            Set
                Me.ipertension_valueField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ischemicHeartCondition() As Date
            Get
                ' The flag must be named ischemicHeartConditionSpecified, exactly matching this
                ' property plus the suffix, for the serializer to link the two.
                Return Me.ischemicHeartConditionField
            End Get
            Set
                Me.ischemicHeartConditionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ischemicHeartConditionSpecified() As Boolean
            Get
                Return Me.ischemicHeartConditionFieldSpecified
            End Get
            Set
                Me.ischemicHeartConditionFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ischemicHeartCondition_value() As Boolean
            Get
                Return Me.ischemicHeartCondition_valueField
            End Get
            Set
                Me.ischemicHeartCondition_valueField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property nephropathy() As Date
            Get
                Return Me.nephropathyField
            End Get
            Set
                Me.nephropathyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property nephropathySpecified() As Boolean
            Get
                Return Me.nephropathyFieldSpecified
            End Get
            Set
                Me.nephropathyFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property nephropathy_value() As Boolean
            Get
                Return Me.nephropathy_valueField
            End Get
            Set
                Me.nephropathy_valueField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property retinopathy() As Date
            Get
                ' Like the other condition dates, this getter does not enforce any date ordering
                ' relative to other fields.
                Return Me.retinopathyField
            End Get
            Set
                Me.retinopathyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property retinopathySpecified() As Boolean
            Get
                Return Me.retinopathyFieldSpecified
            End Get
            Set
                Me.retinopathyFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property retinopathy_value() As Boolean
            Get
                Return Me.retinopathy_valueField
            End Get
            Set
                Me.retinopathy_valueField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property revascularization() As Date
            Get
                Return Me.revascularizationField
            End Get
            Set
                Me.revascularizationField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property revascularizationSpecified() As Boolean
            Get
                Return Me.revascularizationFieldSpecified
            End Get
            Set
                Me.revascularizationFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property revascularization_value() As Boolean
            Get
                Return Me.revascularization_valueField
            End Get
            Set
                Me.revascularization_valueField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property tia() As Date
            Get
                ' Returns the stored tia date. Whether it is emitted depends only on tiaSpecified.
                Return Me.tiaField
            End Get
            Set
                Me.tiaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property tiaSpecified() As Boolean
            Get
                Return Me.tiaFieldSpecified
            End Get
            Set
                Me.tiaFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property tia_value() As Boolean
            Get
                Return Me.tia_valueField
            End Get
            Set
                Me.tia_valueField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ulcerations() As Date
            Get
                ' Returns Date.MinValue for a record read without an ulcerations element.
                Return Me.ulcerationsField
            End Get
            Set
                Me.ulcerationsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ulcerationsSpecified() As Boolean
            Get
                Return Me.ulcerationsFieldSpecified
            End Get
            Set
                Me.ulcerationsFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ulcerations_value() As Boolean
            Get
                Return Me.ulcerations_valueField
            End Get
            Set
                ' The Boolean is always written, even when every condition date in the record is
                ' unspecified.
                Me.ulcerations_valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Partial Public Class patientAnagraficDataResult
        
        ''' <summary>
        ''' This type pairs a citizenId with a Boolean outcome. Neither member has a Specified flag.
        ''' </summary>
        Private citizenIdField As String
        
        ''' <summary>
        ''' A missing result element deserializes as False, which cannot be told apart from an
        ''' explicit false.
        ''' </summary>
        Private resultField As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property citizenId() As String
            Get
                Return Me.citizenIdField
            End Get
            Set
                Me.citizenIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property result() As Boolean
            Get
                ' Returns the outcome exactly as read. No other state in this type qualifies it.
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Partial Public Class patientAnagraficData
        
        ''' <summary>
        ''' asl is an Integer with no Specified flag, so it is always sent, as 0 when unset.
        ''' </summary>
        Private aslField As Integer
        
        ''' <summary>
        ''' Unlike the optional dates elsewhere, birthdate has no Specified companion, so it is
        ''' always written. An unset birthdate goes out as Date.MinValue.
        ''' </summary>
        Private birthdateField As Date
        
        Private cityField As String
        
        ''' <summary>
        ''' Four members of this type are marked IsNullable: citizenId, name, patientCodFisc and
        ''' surname. For these, Nothing is written as an element with xsi:nil set to true instead of
        ''' being omitted.
        ''' </summary>
        Private citizenIdField As String
        
        ''' <summary>
        ''' houseNumber is a String, so values containing letters or separators are kept exactly as
        ''' entered.
        ''' </summary>
        Private houseNumberField As String
        
        Private nameField As String
        
        Private nationalityField As String
        
        Private roadField As String
        
        ''' <summary>
        ''' Nullable on the wire, like the name fields. Assigning Nothing still produces an element,
        ''' marked nil.
        ''' </summary>
        Private patientCodFiscField As String
        
        Private surnameField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property asl() As Integer
            Get
                ' Returns 0 both for an element that was absent and for one that carried 0.
                Return Me.aslField
            End Get
            Set
                Me.aslField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property birthdate() As Date
            Get
                ' No Specified flag guards this date, so the getter's value is always what is
                ' sent.
                Return Me.birthdateField
            End Get
            Set
                Me.birthdateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property city() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property citizenId() As String
            Get
                ' Because this element is nullable, reading an xsi:nil element stores Nothing
                ' here, while an empty element stores an empty string.
                Return Me.citizenIdField
            End Get
            Set
                Me.citizenIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property houseNumber() As String
            Get
                ' Not nullable, so Nothing omits houseNumber entirely rather than marking it nil.
                Return Me.houseNumberField
            End Get
            Set
                Me.houseNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property name() As String
            Get
                ' Returns Nothing for a nil name element. Callers should not assume a string is
                ' present.
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property nationality() As String
            Get
                Return Me.nationalityField
            End Get
            Set
                Me.nationalityField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property road() As String
            Get
                ' Like city and nationality, road is not nullable: Nothing drops the element.
                Return Me.roadField
            End Get
            Set
                Me.roadField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property patientCodFisc() As String
            Get
                ' The nil handling matches citizenId: Nothing on write becomes xsi:nil, and nil on
                ' read becomes Nothing.
                Return Me.patientCodFiscField
            End Get
            Set
                Me.patientCodFiscField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property surname() As String
            Get
                ' Same nullable behaviour as name. An empty surname string and a Nothing surname
                ' produce different XML.
                Return Me.surnameField
            End Get
            Set
                Me.surnameField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
    Partial Public Class patientExemption
        
        Private citizenIdField As String
        
        Private exemptionCodeField As String
        
        ''' <summary>
        ''' Nullable(Of Date), combined with IsNullable and a Specified flag, gives three wire
        ''' states. Flag False omits the element. Flag True with Nothing sends xsi:nil. Flag True
        ''' with a date sends the date.
        ''' </summary>
        Private exemptionDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Starts False, so even an assigned exemption date is dropped until this is set True.
        ''' </summary>
        Private exemptionDateFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property citizenId() As String
            Get
                ' The same citizenId pattern as the other patient types, with no nil marking.
                Return Me.citizenIdField
            End Get
            Set
                Me.citizenIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property exemptionCode() As String
            Get
                ' The code is a free string with no format check. Nothing omits the element.
                Return Me.exemptionCodeField
            End Get
            Set
                Me.exemptionCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property exemptionDate() As System.Nullable(Of Date)
            Get
                ' Returns Nothing rather than Date.MinValue when no date is held, so callers
                ' should test HasValue.
                Return Me.exemptionDateField
            End Get
            Set
                Me.exemptionDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property exemptionDateSpecified() As Boolean
            Get
                ' After reading, False means the element was absent, and True with Nothing means
                ' it was present but nil.
                Return Me.exemptionDateFieldSpecified
            End Get
            Set
                Me.exemptionDateFieldSpecified = value
            End Set
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class doWriteExemptionCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the return values of the asynchronous call. Result reads only the first slot.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The constructor is Friend, so only code inside this assembly creates these arguments.
        ''' The base class stores the error, the cancellation flag and the caller's state object.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array reference as passed. The array is not copied.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws before any result is touched: a TargetInvocationException wrapping Error
                ' when the call failed, or an InvalidOperationException when it was cancelled.
                Me.RaiseExceptionIfNecessary
                ' CType converts the boxed first element at run time. A Nothing there becomes
                ' False, and a value with no Boolean conversion raises InvalidCastException.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class doWriteAnagraficDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout as the exemption arguments. Here the first slot holds the reply record.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored as-is, so Result reflects later changes to the same array.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As patientAnagraficDataResult
            Get
                ' Reading Result on a failed or cancelled call throws instead of returning
                ' whatever the array holds.
                Me.RaiseExceptionIfNecessary
                ' The first element is cast to patientAnagraficDataResult. A Nothing element
                ' yields Nothing, and any other type raises InvalidCastException.
                Return CType(Me.results(0),patientAnagraficDataResult)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class doWritePatientEnrollmentDateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the outcome array for the enrollment-date call. Only index 0 is ever read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' No copy is made, so the caller that built the array still shares it.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' The error and cancellation check must come first. Otherwise a failed call would
                ' appear to return False.
                Me.RaiseExceptionIfNecessary
                ' Converts the first slot to Boolean. Nothing reads as False, the same as an
                ' explicit negative reply.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class doWriteComplicationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same pattern as the other Boolean completion arguments, for the complications call.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the reference directly. The base constructor has already recorded the error
            ' and cancellation state.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Rethrows the recorded failure or cancellation before the result is read.
                Me.RaiseExceptionIfNecessary
                ' The first slot is converted at run time. Nothing becomes False, and an
                ' unconvertible value raises InvalidCastException.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
End Namespace
