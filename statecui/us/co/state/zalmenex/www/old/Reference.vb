' Defines data classes that XmlSerializer maps to and from SOAP message content in a single XML
' namespace. Two of them are header types that ride in the SOAP header block; the rest are records
' for logins, errors, error code tables, climate stations, structures, crops, districts and time
' series values. Every class keeps private fields behind public read/write properties, and the
' serializer works only through those properties, so property names, their exact capitalisation
' and their types define the XML layout. No accessor validates or converts anything: a value
' arrives exactly as parsed, and a missing element leaves its field at the type's default. Option
' Strict Off also lets code in this file make narrowing conversions and late-bound calls without
' casts, though the accessors shown need neither.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace us.co.state.zalmenex.www.old
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.zalmenex.state.co.us/", IsNullable:=false)>  _
    Partial Public Class HbAuthenticationHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' Backing store for UserNum. It is an Integer with no companion Specified member, so
        ''' XmlSerializer always writes it: a header built without setting UserNum still goes out
        ''' carrying 0, and a received header that lacks the element also reads back as 0. Like
        ''' every class here, this type is marked Serializable and DebuggerStepThrough. Binary
        ''' serialization works from private field names such as this one, and the debugger steps
        ''' over these accessors, so breakpoints belong in calling code.
        ''' </summary>
        Private userNumField As Integer
        
        ''' <summary>
        ''' Backing store for SessionID. While it is Nothing, the serializer leaves the SessionID
        ''' element out of the header entirely, unlike UserNum, which is always written.
        ''' </summary>
        Private sessionIDField As String
        
        ''' <summary>
        ''' Inheriting SoapHeader lets a web service proxy place this object in the SOAP header
        ''' block. The XmlRoot setting IsNullable:=false means it is written as a root element with
        ''' no xsi:nil form. This field holds any attributes found on that element that no other
        ''' member claims; see AnyAttr.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' Serialized as an element named UserNum in the type's namespace. XML names are case
        ''' sensitive, so this element and Login's userNum are different names even though both hold
        ''' an Integer, and renaming either property changes what the serializer matches.
        ''' </summary>
        Public Property UserNum() As Integer
            Get
                Return Me.userNumField
            End Get
            Set
                Me.userNumField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Carried as text, while Login.sessionId is a Guid, so code that copies one into the other
        ''' must convert. Guid.ToString produces the text form, and New Guid(text) throws
        ''' FormatException for text that is not in a Guid format.
        ''' </summary>
        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set
                Me.sessionIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlAnyAttribute sends every attribute on the header element that has no matching member
        ''' into this array when deserializing, and writes the array's attributes back when
        ''' serializing. Attributes this class does not model therefore pass through instead of
        ''' being dropped.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Partial Public Class Login
        
        ''' <summary>
        ''' Backing store for sessionId. A Guid is a value type, so it is always serialized and
        ''' reading it never yields Nothing; a caller cannot use Is Nothing to tell whether a
        ''' session was issued.
        ''' </summary>
        Private sessionIdField As System.Guid
        
        ''' <summary>
        ''' Integer, so it reads as 0 both when the service sends 0 and when the userNum element is
        ''' missing.
        ''' </summary>
        Private userNumField As Integer
        
        ''' <summary>
        ''' Double, copied exactly as parsed. Nothing here turns it into a TimeSpan or an expiry
        ''' moment, so any expiry arithmetic is left to the caller.
        ''' </summary>
        Private sessionDurationField As Double
        
        ''' <summary>
        ''' Reference to the shared Error type. When the XML carries no error element this stays
        ''' Nothing, so callers must check it before reading errorMessage or errorCode, or they get
        ''' a NullReferenceException.
        ''' </summary>
        Private errorField As [Error]
        
        Public Property sessionId() As System.Guid
            Get
                Return Me.sessionIdField
            End Get
            Set
                Me.sessionIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Lowercase element name userNum; it is not interchangeable with the header's UserNum
        ''' element, although the values can be copied directly because both are Integer.
        ''' </summary>
        Public Property userNum() As Integer
            Get
                Return Me.userNumField
            End Get
            Set
                Me.userNumField = value
            End Set
        End Property
        
        Public Property sessionDuration() As Double
            Get
                Return Me.sessionDurationField
            End Get
            Set
                Me.sessionDurationField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The brackets let the keyword Error be used as a name. The serializer uses the name
        ''' without them, so the element is named error. The type [Error] is bracketed for the same
        ''' reason.
        ''' </summary>
        Public Property [error]() As [Error]
            Get
                Return Me.errorField
            End Get
            Set
                Me.errorField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Partial Public Class [Error]
        
        ''' <summary>
        ''' Failure text, kept exactly as received; nothing here trims, formats or localizes it.
        ''' </summary>
        Private errorMessageField As String
        
        ''' <summary>
        ''' errorType is free text, separate from the numeric errorCode, and nothing here checks
        ''' that the two agree.
        ''' </summary>
        Private errorTypeField As String
        
        ''' <summary>
        ''' A fresh Error, or one whose XML lacks the errorCode element, holds 0 here. Every member
        ''' of a fresh ErrorCodes instance is also 0, so comparing against an unfilled ErrorCodes
        ''' reports a false match on every code.
        ''' </summary>
        Private errorCodeField As Integer
        
        ''' <summary>
        ''' Filled only from its own element, so it can be Nothing even when errorMessage is set,
        ''' and the reverse.
        ''' </summary>
        Private exceptionDescriptionField As String
        
        Public Property errorMessage() As String
            Get
                Return Me.errorMessageField
            End Get
            Set
                Me.errorMessageField = value
            End Set
        End Property
        
        Public Property errorType() As String
            Get
                Return Me.errorTypeField
            End Get
            Set
                Me.errorTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Meant to be compared with members of a filled ErrorCodes instance, for example errorCode
        ''' = codes.AuthSessionExpired. ErrorCodes holds no constants, so there is no fixed number
        ''' in code to compare against.
        ''' </summary>
        Public Property errorCode() As Integer
            Get
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' String property; absent XML leaves it Nothing, so string operations on it need a Nothing
        ''' check first.
        ''' </summary>
        Public Property exceptionDescription() As String
            Get
                Return Me.exceptionDescriptionField
            End Get
            Set
                Me.exceptionDescriptionField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Partial Public Class DbVersion
        
        ''' <summary>
        ''' Only member of DbVersion. It reads as 0 when the element is absent, so a real 0 and a
        ''' missing value look the same.
        ''' </summary>
        Private versionIdField As Integer
        
        Public Property versionId() As Integer
            Get
                Return Me.versionIdField
            End Get
            Set
                Me.versionIdField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Partial Public Class ErrorCodes
        
        ''' <summary>
        ''' ErrorCodes stores each code as a settable instance Integer, not as a constant or an
        ''' Enum. The numbers exist only once an instance is filled, for example by deserializing a
        ''' response; until then every member is 0.
        ''' </summary>
        Private webServiceExceptionField As Integer
        
        Private authHeaderMissingField As Integer
        
        Private authHeaderIncompleteField As Integer
        
        Private authErrorGeneralField As Integer
        
        Private authSessionCorruptField As Integer
        
        Private authUserIDInvalidField As Integer
        
        Private authSessionInvalidField As Integer
        
        Private authUserInvalidForSessionField As Integer
        
        Private authSessionExpiredField As Integer
        
        Private authFailedField As Integer
        
        ''' <summary>
        ''' SearchTooBroad, ParameterFormatInvalid and ParameterMissing are ordinary members beside
        ''' the auth codes; nothing in the class groups them.
        ''' </summary>
        Private searchTooBroadField As Integer
        
        Private parameterFormatInvalidField As Integer
        
        Private parameterMissingField As Integer
        
        ''' <summary>
        ''' The three fields from here down each hold one Integer for a whole category of errors.
        ''' Nothing in this class relates a category number to the individual codes above, so any
        ''' range or grouping rule has to come from the values the service sends.
        ''' </summary>
        Private authenticationErrorsField As Integer
        
        Private searchErrorsField As Integer
        
        Private soapErrorsField As Integer
        
        ''' <summary>
        ''' These properties map to elements of exactly the same PascalCase names, unlike the
        ''' camelCase names in Login or Error. Changing the capitalisation of any of them stops that
        ''' element from being read.
        ''' </summary>
        Public Property WebServiceException() As Integer
            Get
                Return Me.webServiceExceptionField
            End Get
            Set
                Me.webServiceExceptionField = value
            End Set
        End Property
        
        Public Property AuthHeaderMissing() As Integer
            Get
                Return Me.authHeaderMissingField
            End Get
            Set
                Me.authHeaderMissingField = value
            End Set
        End Property
        
        Public Property AuthHeaderIncomplete() As Integer
            Get
                Return Me.authHeaderIncompleteField
            End Get
            Set
                Me.authHeaderIncompleteField = value
            End Set
        End Property
        
        Public Property AuthErrorGeneral() As Integer
            Get
                Return Me.authErrorGeneralField
            End Get
            Set
                Me.authErrorGeneralField = value
            End Set
        End Property
        
        Public Property AuthSessionCorrupt() As Integer
            Get
                Return Me.authSessionCorruptField
            End Get
            Set
                Me.authSessionCorruptField = value
            End Set
        End Property
        
        Public Property AuthUserIDInvalid() As Integer
            Get
                Return Me.authUserIDInvalidField
            End Get
            Set
                Me.authUserIDInvalidField = value
            End Set
        End Property
        
        Public Property AuthSessionInvalid() As Integer
            Get
                Return Me.authSessionInvalidField
            End Get
            Set
                Me.authSessionInvalidField = value
            End Set
        End Property
        
        Public Property AuthUserInvalidForSession() As Integer
            Get
                Return Me.authUserInvalidForSessionField
            End Get
            Set
                Me.authUserInvalidForSessionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like every member here, its meaning rests only on the number received. If two codes
        ''' arrive with the same value, a comparison cannot tell them apart.
        ''' </summary>
        Public Property AuthSessionExpired() As Integer
            Get
                Return Me.authSessionExpiredField
            End Get
            Set
                Me.authSessionExpiredField = value
            End Set
        End Property
        
        Public Property AuthFailed() As Integer
            Get
                Return Me.authFailedField
            End Get
            Set
                Me.authFailedField = value
            End Set
        End Property
        
        Public Property SearchTooBroad() As Integer
            Get
                Return Me.searchTooBroadField
            End Get
            Set
                Me.searchTooBroadField = value
            End Set
        End Property
        
        Public Property ParameterFormatInvalid() As Integer
            Get
                Return Me.parameterFormatInvalidField
            End Get
            Set
                Me.parameterFormatInvalidField = value
            End Set
        End Property
        
        Public Property ParameterMissing() As Integer
            Get
                Return Me.parameterMissingField
            End Get
            Set
                Me.parameterMissingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Category value; it is an independent Integer and is not computed from the individual
        ''' codes.
        ''' </summary>
        Public Property AuthenticationErrors() As Integer
            Get
                Return Me.authenticationErrorsField
            End Get
            Set
                Me.authenticationErrorsField = value
            End Set
        End Property
        
        Public Property SearchErrors() As Integer
            Get
                Return Me.searchErrorsField
            End Get
            Set
                Me.searchErrorsField = value
            End Set
        End Property
        
        Public Property SoapErrors() As Integer
            Get
                Return Me.soapErrorsField
            End Get
            Set
                Me.soapErrorsField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Partial Public Class StructureMeasurementType
        
        ''' <summary>
        ''' measurementNum, an Integer, and identifier, a String, are independent members; neither
        ''' is derived from the other.
        ''' </summary>
        Private measurementNumField As Integer
        
        Private measurementTypeField As String
        
        ''' <summary>
        ''' quality, type, timeStep and source are free text. Nothing here restricts them to a set
        ''' of values, so code that branches on them must compare strings exactly as the service
        ''' spells them.
        ''' </summary>
        Private qualityField As String
        
        Private typeField As String
        
        Private timeStepField As String
        
        ''' <summary>
        ''' startYear and endYear are independent Integers, and nothing checks startYear &lt;=
        ''' endYear. An absent element reads as 0, so a span computed as endYear - startYear + 1
        ''' from a record with only endYear = E comes out as E + 1.
        ''' </summary>
        Private startYearField As Integer
        
        Private endYearField As Integer
        
        Private identifierField As String
        
        ''' <summary>
        ''' Stored as sent, separately from the year range; it is not computed from startYear and
        ''' endYear.
        ''' </summary>
        Private measurementCountField As Integer
        
        Private sourceField As String
        
        Public Property measurementNum() As Integer
            Get
                Return Me.measurementNumField
            End Get
            Set
                Me.measurementNumField = value
            End Set
        End Property
        
        ''' <summary>
        ''' measurementType and type are distinct elements with distinct values; neither property
        ''' falls back to the other when one is Nothing.
        ''' </summary>
        Public Property measurementType() As String
            Get
                Return Me.measurementTypeField
            End Get
            Set
                Me.measurementTypeField = value
            End Set
        End Property
        
        Public Property quality() As String
            Get
                Return Me.qualityField
            End Get
            Set
                Me.qualityField = value
            End Set
        End Property
        
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        Public Property timeStep() As String
            Get
                Return Me.timeStepField
            End Get
            Set
                Me.timeStepField = value
            End Set
        End Property
        
        Public Property startYear() As Integer
            Get
                Return Me.startYearField
            End Get
            Set
                Me.startYearField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Read independently of startYear; a record may carry one without the other, leaving the
        ''' missing one at 0.
        ''' </summary>
        Public Property endYear() As Integer
            Get
                Return Me.endYearField
            End Get
            Set
                Me.endYearField = value
            End Set
        End Property
        
        Public Property identifier() As String
            Get
                Return Me.identifierField
            End Get
            Set
                Me.identifierField = value
            End Set
        End Property
        
        Public Property measurementCount() As Integer
            Get
                Return Me.measurementCountField
            End Get
            Set
                Me.measurementCountField = value
            End Set
        End Property
        
        Public Property source() As String
            Get
                Return Me.sourceField
            End Get
            Set
                Me.sourceField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Partial Public Class StructureDiversionsTS
        
        ''' <summary>
        ''' Each record carries two month/year pairs, irrMonth/irrYear and calMonth/calYear, filled
        ''' independently from their own elements. Nothing here derives one pair from the other or
        ''' keeps them consistent.
        ''' </summary>
        Private irrMonthField As Integer
        
        Private irrYearField As Integer
        
        Private calMonthField As Integer
        
        Private calYearField As Integer
        
        ''' <summary>
        ''' amount is a Single, which keeps about seven significant digits. Whole numbers are exact
        ''' only up to 16,777,216, so 16,777,217 is stored as 16,777,216, and sums of many amounts
        ''' accumulated in a Single lose precision in the same way.
        ''' </summary>
        Private amountField As Single
        
        ''' <summary>
        ''' No range check: a month outside 1 to 12 is stored as received, and an absent element
        ''' reads as 0.
        ''' </summary>
        Public Property irrMonth() As Integer
            Get
                Return Me.irrMonthField
            End Get
            Set
                Me.irrMonthField = value
            End Set
        End Property
        
        Public Property irrYear() As Integer
            Get
                Return Me.irrYearField
            End Get
            Set
                Me.irrYearField = value
            End Set
        End Property
        
        Public Property calMonth() As Integer
            Get
                Return Me.calMonthField
            End Get
            Set
                Me.calMonthField = value
            End Set
        End Property
        
        Public Property calYear() As Integer
            Get
                Return Me.calYearField
            End Get
            Set
                Me.calYearField = value
            End Set
        End Property
        
        Public Property amount() As Single
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Partial Public Class CropIrrigationSummary
        
        ''' <summary>
        ''' Each instance pairs a calYear and landUse text with acresTotal, a Single, so the
        ''' seven-digit precision limit described for StructureDiversionsTS.amount applies here too.
        ''' </summary>
        Private calYearField As Integer
        
        Private landUseField As String
        
        Private acresTotalField As Single
        
        ''' <summary>
        ''' Plain Integer year; nothing here relates it to the calYear members of the other record
        ''' classes.
        ''' </summary>
        Public Property calYear() As Integer
            Get
                Return Me.calYearField
            End Get
            Set
                Me.calYearField = value
            End Set
        End Property
        
        Public Property landUse() As String
            Get
                Return Me.landUseField
            End Get
            Set
                Me.landUseField = value
            End Set
        End Property
        
        Public Property acresTotal() As Single
            Get
                Return Me.acresTotalField
            End Get
            Set
                Me.acresTotalField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Partial Public Class FrostDate
        
        ''' <summary>
        ''' calYear is the only year member. The month/day pairs below carry no year of their own
        ''' and are meaningful only together with it.
        ''' </summary>
        Private calYearField As Integer
        
        ''' <summary>
        ''' Each date is split into separate month and day Integers for the thresholds named 32 and
        ''' 28, each with a first and a last date. To get a Date, a caller combines the parts, for
        ''' example New Date(calYear, calMonthFirst32Frost, calDayFirst32Frost). An element missing
        ''' from the XML leaves 0 here, and that constructor throws ArgumentOutOfRangeException for
        ''' month 0 or day 0, so callers must test for 0 first.
        ''' </summary>
        Private calMonthFirst32FrostField As Integer
        
        Private calDayFirst32FrostField As Integer
        
        Private calMonthLast32FrostField As Integer
        
        Private calDayLast32FrostField As Integer
        
        ''' <summary>
        ''' The 28 group mirrors the 32 group field for field. Nothing here enforces any ordering
        ''' between the groups, or between a first and a last date.
        ''' </summary>
        Private calMonthFirst28FrostField As Integer
        
        Private calDayFirst28FrostField As Integer
        
        Private calMonthLast28FrostField As Integer
        
        Private calDayLast28FrostField As Integer
        
        ''' <summary>
        ''' Same name and type as calYear in the monthly records, but no member links a FrostDate to
        ''' any other record.
        ''' </summary>
        Public Property calYear() As Integer
            Get
                Return Me.calYearField
            End Get
            Set
                Me.calYearField = value
            End Set
        End Property
        
        Public Property calMonthFirst32Frost() As Integer
            Get
                Return Me.calMonthFirst32FrostField
            End Get
            Set
                Me.calMonthFirst32FrostField = value
            End Set
        End Property
        
        Public Property calDayFirst32Frost() As Integer
            Get
                Return Me.calDayFirst32FrostField
            End Get
            Set
                Me.calDayFirst32FrostField = value
            End Set
        End Property
        
        Public Property calMonthLast32Frost() As Integer
            Get
                Return Me.calMonthLast32FrostField
            End Get
            Set
                Me.calMonthLast32FrostField = value
            End Set
        End Property
        
        Public Property calDayLast32Frost() As Integer
            Get
                Return Me.calDayLast32FrostField
            End Get
            Set
                Me.calDayLast32FrostField = value
            End Set
        End Property
        
        Public Property calMonthFirst28Frost() As Integer
            Get
                Return Me.calMonthFirst28FrostField
            End Get
            Set
                Me.calMonthFirst28FrostField = value
            End Set
        End Property
        
        Public Property calDayFirst28Frost() As Integer
            Get
                Return Me.calDayFirst28FrostField
            End Get
            Set
                Me.calDayFirst28FrostField = value
            End Set
        End Property
        
        Public Property calMonthLast28Frost() As Integer
            Get
                Return Me.calMonthLast28FrostField
            End Get
            Set
                Me.calMonthLast28FrostField = value
            End Set
        End Property
        
        Public Property calDayLast28Frost() As Integer
            Get
                Return Me.calDayLast28FrostField
            End Get
            Set
                Me.calDayLast28FrostField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Partial Public Class MonthlyTemp
        
        ''' <summary>
        ''' calYear and calMonth place the value in time. Nothing checks that calMonth lies between
        ''' 1 and 12.
        ''' </summary>
        Private calYearField As Integer
        
        Private calMonthField As Integer
        
        ''' <summary>
        ''' meanTemp is a Decimal, so a value written as 12.3 in the XML is held exactly, unlike the
        ''' Single values elsewhere in this file.
        ''' </summary>
        Private meanTempField As Decimal
        
        ''' <summary>
        ''' measUnit is text sent alongside the value. Nothing here converts between units, so two
        ''' values can be compared directly only when their measUnit strings match.
        ''' </summary>
        Private measUnitField As String
        
        Public Property calYear() As Integer
            Get
                Return Me.calYearField
            End Get
            Set
                Me.calYearField = value
            End Set
        End Property
        
        Public Property calMonth() As Integer
            Get
                Return Me.calMonthField
            End Get
            Set
                Me.calMonthField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Decimal arithmetic on this value stays exact for sums and differences, but division, as
        ''' in averaging, can round at Decimal's 28 to 29 digit limit.
        ''' </summary>
        Public Property meanTemp() As Decimal
            Get
                Return Me.meanTempField
            End Get
            Set
                Me.meanTempField = value
            End Set
        End Property
        
        Public Property measUnit() As String
            Get
                Return Me.measUnitField
            End Get
            Set
                Me.measUnitField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Partial Public Class MonthlyPrecip
        
        ''' <summary>
        ''' Same layout as MonthlyTemp, with totalPrecip in place of meanTemp. The two classes share
        ''' no base type, so code handling both must treat them separately.
        ''' </summary>
        Private calYearField As Integer
        
        Private calMonthField As Integer
        
        ''' <summary>
        ''' Decimal read exactly as written in the XML; its unit is given only by measUnit.
        ''' </summary>
        Private totalPrecipField As Decimal
        
        Private measUnitField As String
        
        Public Property calYear() As Integer
            Get
                Return Me.calYearField
            End Get
            Set
                Me.calYearField = value
            End Set
        End Property
        
        Public Property calMonth() As Integer
            Get
                Return Me.calMonthField
            End Get
            Set
                Me.calMonthField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Summing totalPrecip over records with different measUnit text mixes units, because
        ''' nothing here checks or converts the unit.
        ''' </summary>
        Public Property totalPrecip() As Decimal
            Get
                Return Me.totalPrecipField
            End Get
            Set
                Me.totalPrecipField = value
            End Set
        End Property
        
        Public Property measUnit() As String
            Get
                Return Me.measUnitField
            End Get
            Set
                Me.measUnitField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Partial Public Class ClimateStation
        
        ''' <summary>
        ''' stationNum is an Integer while stationID is text. They are separate elements and neither
        ''' is derived from the other.
        ''' </summary>
        Private stationNumField As Integer
        
        Private stationNameField As String
        
        Private stationIDField As String
        
        ''' <summary>
        ''' div and wd are plain Integers that read as 0 when absent. The same names appear in
        ''' WaterDistrict, but no member refers from one class to the other, so any match between
        ''' them is made by comparing values.
        ''' </summary>
        Private divField As Integer
        
        Private wdField As Integer
        
        Private countyField As String
        
        Private stateField As String
        
        Private hUCField As String
        
        ''' <summary>
        ''' elev, UTM_x, UTM_y, latdecdeg and longdecdeg are all Decimals. Position is held in two
        ''' independent forms, and nothing here converts between them or checks that they agree.
        ''' </summary>
        Private elevField As Decimal
        
        Private uTM_xField As Decimal
        
        Private uTM_yField As Decimal
        
        Private latdecdegField As Decimal
        
        Private longdecdegField As Decimal
        
        ''' <summary>
        ''' Free text copied as received.
        ''' </summary>
        Private dataSourceField As String
        
        ''' <summary>
        ''' From here the class holds three parallel groups, meanTemp, precip and frost, each with
        ''' an Id, a Start, an End and a Count Integer. Nothing checks that Start &lt;= End or ties
        ''' Count to that span, and a group the service leaves out reads as 0 in all four members.
        ''' </summary>
        Private meanTempIdField As Integer
        
        Private meanTempStartField As Integer
        
        Private meanTempEndField As Integer
        
        Private meanTempCountField As Integer
        
        Private precipIdField As Integer
        
        Private precipStartField As Integer
        
        Private precipEndField As Integer
        
        Private precipCountField As Integer
        
        Private frostIdField As Integer
        
        Private frostStartField As Integer
        
        Private frostEndField As Integer
        
        Private frostCountField As Integer
        
        Public Property stationNum() As Integer
            Get
                Return Me.stationNumField
            End Get
            Set
                Me.stationNumField = value
            End Set
        End Property
        
        ''' <summary>
        ''' stationName is display text, and nothing requires it to be unique across stations.
        ''' </summary>
        Public Property stationName() As String
            Get
                Return Me.stationNameField
            End Get
            Set
                Me.stationNameField = value
            End Set
        End Property
        
        Public Property stationID() As String
            Get
                Return Me.stationIDField
            End Get
            Set
                Me.stationIDField = value
            End Set
        End Property
        
        Public Property div() As Integer
            Get
                Return Me.divField
            End Get
            Set
                Me.divField = value
            End Set
        End Property
        
        Public Property wd() As Integer
            Get
                Return Me.wdField
            End Get
            Set
                Me.wdField = value
            End Set
        End Property
        
        Public Property county() As String
            Get
                Return Me.countyField
            End Get
            Set
                Me.countyField = value
            End Set
        End Property
        
        Public Property state() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The element is named HUC after the property, while the backing field is hUCField.
        ''' Renaming the field does not change the XML, but it does change what binary serialization
        ''' writes.
        ''' </summary>
        Public Property HUC() As String
            Get
                Return Me.hUCField
            End Get
            Set
                Me.hUCField = value
            End Set
        End Property
        
        Public Property elev() As Decimal
            Get
                Return Me.elevField
            End Get
            Set
                Me.elevField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The underscore is part of the element name UTM_x, and UTM_y follows the same pattern.
        ''' </summary>
        Public Property UTM_x() As Decimal
            Get
                Return Me.uTM_xField
            End Get
            Set
                Me.uTM_xField = value
            End Set
        End Property
        
        Public Property UTM_y() As Decimal
            Get
                Return Me.uTM_yField
            End Get
            Set
                Me.uTM_yField = value
            End Set
        End Property
        
        Public Property latdecdeg() As Decimal
            Get
                Return Me.latdecdegField
            End Get
            Set
                Me.latdecdegField = value
            End Set
        End Property
        
        Public Property longdecdeg() As Decimal
            Get
                Return Me.longdecdegField
            End Get
            Set
                Me.longdecdegField = value
            End Set
        End Property
        
        Public Property dataSource() As String
            Get
                Return Me.dataSourceField
            End Get
            Set
                Me.dataSourceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer id for the temperature group. Nothing in this class fetches or holds the
        ''' MonthlyTemp records themselves.
        ''' </summary>
        Public Property meanTempId() As Integer
            Get
                Return Me.meanTempIdField
            End Get
            Set
                Me.meanTempIdField = value
            End Set
        End Property
        
        Public Property meanTempStart() As Integer
            Get
                Return Me.meanTempStartField
            End Get
            Set
                Me.meanTempStartField = value
            End Set
        End Property
        
        Public Property meanTempEnd() As Integer
            Get
                Return Me.meanTempEndField
            End Get
            Set
                Me.meanTempEndField = value
            End Set
        End Property
        
        Public Property meanTempCount() As Integer
            Get
                Return Me.meanTempCountField
            End Get
            Set
                Me.meanTempCountField = value
            End Set
        End Property
        
        Public Property precipId() As Integer
            Get
                Return Me.precipIdField
            End Get
            Set
                Me.precipIdField = value
            End Set
        End Property
        
        Public Property precipStart() As Integer
            Get
                Return Me.precipStartField
            End Get
            Set
                Me.precipStartField = value
            End Set
        End Property
        
        Public Property precipEnd() As Integer
            Get
                Return Me.precipEndField
            End Get
            Set
                Me.precipEndField = value
            End Set
        End Property
        
        Public Property precipCount() As Integer
            Get
                Return Me.precipCountField
            End Get
            Set
                Me.precipCountField = value
            End Set
        End Property
        
        Public Property frostId() As Integer
            Get
                Return Me.frostIdField
            End Get
            Set
                Me.frostIdField = value
            End Set
        End Property
        
        Public Property frostStart() As Integer
            Get
                Return Me.frostStartField
            End Get
            Set
                Me.frostStartField = value
            End Set
        End Property
        
        Public Property frostEnd() As Integer
            Get
                Return Me.frostEndField
            End Get
            Set
                Me.frostEndField = value
            End Set
        End Property
        
        Public Property frostCount() As Integer
            Get
                Return Me.frostCountField
            End Get
            Set
                Me.frostCountField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Partial Public Class [Structure]
        
        ''' <summary>
        ''' structureName and structureType are free text, and structureType is not restricted to a
        ''' set of values.
        ''' </summary>
        Private structureNameField As String
        
        Private structureTypeField As String
        
        ''' <summary>
        ''' div is an Integer while wdid is text, so a wdid value keeps any leading zeros exactly as
        ''' received, where an Integer would drop them.
        ''' </summary>
        Private divField As Integer
        
        Private wdidField As String
        
        ''' <summary>
        ''' Text member with no checks on its content.
        ''' </summary>
        Private ciuField As String
        
        ''' <summary>
        ''' As in ClimateStation, position appears both as UTM_x/UTM_y and as latdecdeg/longdecdeg
        ''' Decimals, plus the township, range and sec group below. These forms are filled
        ''' independently and are never reconciled here.
        ''' </summary>
        Private uTM_xField As Decimal
        
        Private uTM_yField As Decimal
        
        Private latdecdegField As Decimal
        
        Private longdecdegField As Decimal
        
        Private pmField As String
        
        ''' <summary>
        ''' township, range and sec each pair an Integer with text companions: township_dir and
        ''' range_dir, and township_a, range_a and sec_a. Rebuilding a combined form means
        ''' concatenating, for example township 5 followed by its township_dir text. An absent
        ''' number reads as 0, so 0 cannot be told apart from a missing value.
        ''' </summary>
        Private townshipField As Integer
        
        Private township_dirField As String
        
        Private township_aField As String
        
        Private rangeField As Integer
        
        Private range_dirField As String
        
        Private range_aField As String
        
        Private secField As Integer
        
        Private sec_aField As String
        
        ''' <summary>
        ''' qtr160, qtr40 and qtr10 are independent strings. Nothing here requires the smaller ones
        ''' to be empty when the larger ones are, or the reverse.
        ''' </summary>
        Private qtr160Field As String
        
        Private qtr40Field As String
        
        Private qtr10Field As String
        
        ''' <summary>
        ''' coordsns and coordsew are Integers with separate _dir text, and the number's sign and
        ''' the direction text are not reconciled here.
        ''' </summary>
        Private coordsnsField As Integer
        
        Private coordsns_dirField As String
        
        Private coordsewField As Integer
        
        Private coordsew_dirField As String
        
        ''' <summary>
        ''' county is text, as it is in ClimateStation and County. Matching records across these
        ''' classes is done by string comparison, so the spelling must agree exactly.
        ''' </summary>
        Private countyField As String
        
        ''' <summary>
        ''' Decimal read as written; an absent element reads as 0, which looks the same as a real
        ''' zero.
        ''' </summary>
        Private elevField As Decimal
        
        Public Property structureName() As String
            Get
                Return Me.structureNameField
            End Get
            Set
                Me.structureNameField = value
            End Set
        End Property
        
        Public Property structureType() As String
            Get
                Return Me.structureTypeField
            End Get
            Set
                Me.structureTypeField = value
            End Set
        End Property
        
        Public Property div() As Integer
            Get
                Return Me.divField
            End Get
            Set
                Me.divField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Because wdid is a String, sorting structures by it orders them as text, so a shorter
        ''' string can sort after a longer one that begins with a smaller digit.
        ''' </summary>
        Public Property wdid() As String
            Get
                Return Me.wdidField
            End Get
            Set
                Me.wdidField = value
            End Set
        End Property
        
        Public Property ciu() As String
            Get
                Return Me.ciuField
            End Get
            Set
                Me.ciuField = value
            End Set
        End Property
        
        Public Property UTM_x() As Decimal
            Get
                Return Me.uTM_xField
            End Get
            Set
                Me.uTM_xField = value
            End Set
        End Property
        
        Public Property UTM_y() As Decimal
            Get
                Return Me.uTM_yField
            End Get
            Set
                Me.uTM_yField = value
            End Set
        End Property
        
        Public Property latdecdeg() As Decimal
            Get
                Return Me.latdecdegField
            End Get
            Set
                Me.latdecdegField = value
            End Set
        End Property
        
        Public Property longdecdeg() As Decimal
            Get
                Return Me.longdecdegField
            End Get
            Set
                Me.longdecdegField = value
            End Set
        End Property
        
        Public Property pm() As String
            Get
                Return Me.pmField
            End Get
            Set
                Me.pmField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer part only; the associated direction and suffix live in township_dir and
        ''' township_a.
        ''' </summary>
        Public Property township() As Integer
            Get
                Return Me.townshipField
            End Get
            Set
                Me.townshipField = value
            End Set
        End Property
        
        Public Property township_dir() As String
            Get
                Return Me.township_dirField
            End Get
            Set
                Me.township_dirField = value
            End Set
        End Property
        
        Public Property township_a() As String
            Get
                Return Me.township_aField
            End Get
            Set
                Me.township_aField = value
            End Set
        End Property
        
        Public Property range() As Integer
            Get
                Return Me.rangeField
            End Get
            Set
                Me.rangeField = value
            End Set
        End Property
        
        Public Property range_dir() As String
            Get
                Return Me.range_dirField
            End Get
            Set
                Me.range_dirField = value
            End Set
        End Property
        
        Public Property range_a() As String
            Get
                Return Me.range_aField
            End Get
            Set
                Me.range_aField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like township and range, an absent sec reads as 0, while its text companion sec_a stays
        ''' Nothing.
        ''' </summary>
        Public Property sec() As Integer
            Get
                Return Me.secField
            End Get
            Set
                Me.secField = value
            End Set
        End Property
        
        Public Property sec_a() As String
            Get
                Return Me.sec_aField
            End Get
            Set
                Me.sec_aField = value
            End Set
        End Property
        
        Public Property qtr160() As String
            Get
                Return Me.qtr160Field
            End Get
            Set
                Me.qtr160Field = value
            End Set
        End Property
        
        Public Property qtr40() As String
            Get
                Return Me.qtr40Field
            End Get
            Set
                Me.qtr40Field = value
            End Set
        End Property
        
        Public Property qtr10() As String
            Get
                Return Me.qtr10Field
            End Get
            Set
                Me.qtr10Field = value
            End Set
        End Property
        
        Public Property coordsns() As Integer
            Get
                Return Me.coordsnsField
            End Get
            Set
                Me.coordsnsField = value
            End Set
        End Property
        
        Public Property coordsns_dir() As String
            Get
                Return Me.coordsns_dirField
            End Get
            Set
                Me.coordsns_dirField = value
            End Set
        End Property
        
        Public Property coordsew() As Integer
            Get
                Return Me.coordsewField
            End Get
            Set
                Me.coordsewField = value
            End Set
        End Property
        
        Public Property coordsew_dir() As String
            Get
                Return Me.coordsew_dirField
            End Get
            Set
                Me.coordsew_dirField = value
            End Set
        End Property
        
        Public Property county() As String
            Get
                Return Me.countyField
            End Get
            Set
                Me.countyField = value
            End Set
        End Property
        
        Public Property elev() As Decimal
            Get
                Return Me.elevField
            End Get
            Set
                Me.elevField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Partial Public Class CropKBC
        
        ''' <summary>
        ''' Both CropKBC and CropCCH carry CU_method_crop_num and cropname. No member refers from
        ''' one class to the other, so any pairing is made by comparing these values.
        ''' </summary>
        Private cU_method_crop_numField As Integer
        
        Private cropnameField As String
        
        ''' <summary>
        ''' growthCurveType is free text and cuMethodFlag an Integer. Nothing here maps the flag to
        ''' a meaning or restricts growthCurveType.
        ''' </summary>
        Private growthCurveTypeField As String
        
        Private cuMethodFlagField As Integer
        
        ''' <summary>
        ''' curveValue is an Integer while coefficient is a Single, so the coefficient keeps only
        ''' about seven significant digits.
        ''' </summary>
        Private curveValueField As Integer
        
        Private coefficientField As Single
        
        ''' <summary>
        ''' The capitalised CU_ prefix is part of the element name, while the backing field begins
        ''' with a lowercase c. Only the property spelling matters to the XML.
        ''' </summary>
        Public Property CU_method_crop_num() As Integer
            Get
                Return Me.cU_method_crop_numField
            End Get
            Set
                Me.cU_method_crop_numField = value
            End Set
        End Property
        
        Public Property cropname() As String
            Get
                Return Me.cropnameField
            End Get
            Set
                Me.cropnameField = value
            End Set
        End Property
        
        Public Property growthCurveType() As String
            Get
                Return Me.growthCurveTypeField
            End Get
            Set
                Me.growthCurveTypeField = value
            End Set
        End Property
        
        Public Property cuMethodFlag() As Integer
            Get
                Return Me.cuMethodFlagField
            End Get
            Set
                Me.cuMethodFlagField = value
            End Set
        End Property
        
        Public Property curveValue() As Integer
            Get
                Return Me.curveValueField
            End Get
            Set
                Me.curveValueField = value
            End Set
        End Property
        
        Public Property coefficient() As Single
            Get
                Return Me.coefficientField
            End Get
            Set
                Me.coefficientField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Partial Public Class County
        
        ''' <summary>
        ''' County wraps a single string, so in XML a county appears as an element with a nested
        ''' county child, not as bare text.
        ''' </summary>
        Private countyField As String
        
        Public Property county() As String
            Get
                Return Me.countyField
            End Get
            Set
                Me.countyField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Partial Public Class WaterDistrict
        
        ''' <summary>
        ''' wd and div are Integers that read as 0 when absent, and wd_name is text. ClimateStation
        ''' also has wd and div as plain Integers.
        ''' </summary>
        Private wdField As Integer
        
        Private divField As Integer
        
        Private wd_nameField As String
        
        ''' <summary>
        ''' No uniqueness check: two WaterDistrict records may carry the same wd, and nothing here
        ''' detects it.
        ''' </summary>
        Public Property wd() As Integer
            Get
                Return Me.wdField
            End Get
            Set
                Me.wdField = value
            End Set
        End Property
        
        Public Property div() As Integer
            Get
                Return Me.divField
            End Get
            Set
                Me.divField = value
            End Set
        End Property
        
        Public Property wd_name() As String
            Get
                Return Me.wd_nameField
            End Get
            Set
                Me.wd_nameField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Partial Public Class CropCCH
        
        ''' <summary>
        ''' Shares CU_method_crop_num and cropname with CropKBC. The remaining members are
        ''' independent values with no checks between them.
        ''' </summary>
        Private cU_method_crop_numField As Integer
        
        Private cropnameField As String
        
        ''' <summary>
        ''' Planting and harvest dates are split into month and day Integers with no year. Turning
        ''' them into a Date needs a year from elsewhere, for example New Date(someYear,
        ''' plantingmon, plantingday). A missing month or day reads as 0, which that constructor
        ''' rejects with ArgumentOutOfRangeException.
        ''' </summary>
        Private plantingmonField As Integer
        
        Private plantingdayField As Integer
        
        Private harvestmonField As Integer
        
        Private harvestdayField As Integer
        
        ''' <summary>
        ''' daystofullcover, lengthofseason, daystofirstcut and daysbetweencuts are whole-day
        ''' Integers. Nothing checks them against the planting and harvest dates.
        ''' </summary>
        Private daystofullcoverField As Integer
        
        Private lengthofseasonField As Integer
        
        ''' <summary>
        ''' tempearlymoisture through maxappdepth are Singles, each keeping about seven significant
        ''' digits.
        ''' </summary>
        Private tempearlymoistureField As Single
        
        Private templatemoistureField As Single
        
        Private madlevelField As Single
        
        Private initialrootField As Single
        
        Private maxrootField As Single
        
        Private availWaterHoldingCapField As Single
        
        Private maxappdepthField As Single
        
        ''' <summary>
        ''' springfrostmethod and fallfrostmethod are free text, and this class defines no list of
        ''' allowed values.
        ''' </summary>
        Private springfrostmethodField As String
        
        Private fallfrostmethodField As String
        
        Private daystofirstcutField As Integer
        
        Private daysbetweencutsField As Integer
        
        Public Property CU_method_crop_num() As Integer
            Get
                Return Me.cU_method_crop_numField
            End Get
            Set
                Me.cU_method_crop_numField = value
            End Set
        End Property
        
        Public Property cropname() As String
            Get
                Return Me.cropnameField
            End Get
            Set
                Me.cropnameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No range check: a month outside 1 to 12, or 0 from a missing element, is stored as is.
        ''' </summary>
        Public Property plantingmon() As Integer
            Get
                Return Me.plantingmonField
            End Get
            Set
                Me.plantingmonField = value
            End Set
        End Property
        
        Public Property plantingday() As Integer
            Get
                Return Me.plantingdayField
            End Get
            Set
                Me.plantingdayField = value
            End Set
        End Property
        
        Public Property harvestmon() As Integer
            Get
                Return Me.harvestmonField
            End Get
            Set
                Me.harvestmonField = value
            End Set
        End Property
        
        Public Property harvestday() As Integer
            Get
                Return Me.harvestdayField
            End Get
            Set
                Me.harvestdayField = value
            End Set
        End Property
        
        Public Property daystofullcover() As Integer
            Get
                Return Me.daystofullcoverField
            End Get
            Set
                Me.daystofullcoverField = value
            End Set
        End Property
        
        Public Property lengthofseason() As Integer
            Get
                Return Me.lengthofseasonField
            End Get
            Set
                Me.lengthofseasonField = value
            End Set
        End Property
        
        Public Property tempearlymoisture() As Single
            Get
                Return Me.tempearlymoistureField
            End Get
            Set
                Me.tempearlymoistureField = value
            End Set
        End Property
        
        Public Property templatemoisture() As Single
            Get
                Return Me.templatemoistureField
            End Get
            Set
                Me.templatemoistureField = value
            End Set
        End Property
        
        Public Property madlevel() As Single
            Get
                Return Me.madlevelField
            End Get
            Set
                Me.madlevelField = value
            End Set
        End Property
        
        Public Property initialroot() As Single
            Get
                Return Me.initialrootField
            End Get
            Set
                Me.initialrootField = value
            End Set
        End Property
        
        Public Property maxroot() As Single
            Get
                Return Me.maxrootField
            End Get
            Set
                Me.maxrootField = value
            End Set
        End Property
        
        ''' <summary>
        ''' AvailWaterHoldingCap is capitalised while its neighbours are lowercase, and the element
        ''' name follows the property exactly, so the capital A must be kept.
        ''' </summary>
        Public Property AvailWaterHoldingCap() As Single
            Get
                Return Me.availWaterHoldingCapField
            End Get
            Set
                Me.availWaterHoldingCapField = value
            End Set
        End Property
        
        Public Property maxappdepth() As Single
            Get
                Return Me.maxappdepthField
            End Get
            Set
                Me.maxappdepthField = value
            End Set
        End Property
        
        Public Property springfrostmethod() As String
            Get
                Return Me.springfrostmethodField
            End Get
            Set
                Me.springfrostmethodField = value
            End Set
        End Property
        
        Public Property fallfrostmethod() As String
            Get
                Return Me.fallfrostmethodField
            End Get
            Set
                Me.fallfrostmethodField = value
            End Set
        End Property
        
        Public Property daystofirstcut() As Integer
            Get
                Return Me.daystofirstcutField
            End Get
            Set
                Me.daystofirstcutField = value
            End Set
        End Property
        
        Public Property daysbetweencuts() As Integer
            Get
                Return Me.daysbetweencutsField
            End Get
            Set
                Me.daysbetweencutsField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.zalmenex.state.co.us/", IsNullable:=false)>  _
    Partial Public Class HbStatusHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' status is free text. Nothing here ties any status string to whether error is set.
        ''' </summary>
        Private statusField As String
        
        ''' <summary>
        ''' Uses the same Error type as Login.error, so one routine can read failures from either
        ''' place. It is Nothing when the header carries no error element.
        ''' </summary>
        Private errorField As [Error]
        
        ''' <summary>
        ''' As with HbAuthenticationHeader, this SoapHeader subclass is written as a root element.
        ''' This array keeps attributes on that element that no member claims.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' Lowercase element name status; it is read only from this header, and nothing in the
        ''' record classes refers to it.
        ''' </summary>
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        Public Property [error]() As [Error]
            Get
                Return Me.errorField
            End Get
            Set
                Me.errorField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pass-through as HbAuthenticationHeader.AnyAttr: attributes not mapped to a member
        ''' are read into this array and written back from it.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
    End Class
End Namespace
