' Defines the data shapes that XmlSerializer reads and writes for SOAP messages exchanged with a
' web service. There are two SoapHeader subclasses for the message header and a set of plain
' classes for body content. Every class is private backing fields behind public read/write
' properties with no logic, so an object's state is exactly what the serializer or a caller last
' assigned. Login holds a session identifier, user number, session length and an optional Error;
' HbAuthenticationHeader holds a user number and session ID; HbStatusHeader can carry a status and
' an Error in the header. Each type is bound to one XML namespace by its XmlType attribute, and
' each property name becomes its element name, so renaming, retyping or recasing a property
' changes the XML that is read and written.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace us.co.state.zalmenex.www
    
    ''' <summary>
    ''' Because it inherits SoapHeader, an instance is serialized into the SOAP Header element
    ''' rather than the Body. XmlRoot gives that element its namespace, since a header is written as
    ''' a root element of its own. The Serializable, DebuggerStepThrough and DesignerCategory
    ''' attributes on this and every class allow runtime serialization, make the debugger step over
    ''' the accessors and keep designers in code view. None of them changes the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.zalmenex.state.co.us/", IsNullable:=false)>  _
    Public Class HbAuthenticationHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' Integer, so a header read without a UserNum element leaves this at 0, and a real 0
        ''' cannot be told apart from an absent value.
        ''' </summary>
        Private userNumField As Integer
        
        ''' <summary>
        ''' Kept as a String although Login.sessionId is a Guid, so moving a value from one to the
        ''' other needs a conversion. Guid.ToString gives the 36-character form: 32 hex digits plus
        ''' 4 hyphens.
        ''' </summary>
        Private sessionIDField As String
        
        ''' <summary>
        ''' Collects attributes on the header element that no other member binds, so they survive a
        ''' read and are written back instead of being dropped. Nothing means there were none.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' Serialized as the UserNum element. The capital U differs from Login.userNum, and XML
        ''' names are case-sensitive, so neither class reads the other's element.
        ''' </summary>
        Public Property UserNum() As Integer
            Get
                Return Me.userNumField
            End Get
            Set
                ' No range check: negative numbers are stored as given.
                Me.userNumField = value
            End Set
        End Property
        
        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set
                ' No format check: any string is stored, and Nothing produces no SessionID element
                ' on output.
                Me.sessionIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlAnyAttribute routes every unmatched attribute into this array during deserialization
        ''' and writes each array entry back as an attribute on output.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                ' Returns the stored array itself, not a copy, so changes the caller makes to its
                ' entries show up in this header.
                Return Me.anyAttrField
            End Get
            Set
                ' Keeps a reference to the caller's array without copying it; later edits to that
                ' array change what this header serializes.
                Me.anyAttrField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Result record holding a session identifier, the user number it belongs to, the session
    ''' length and an error slot. It is not a header, so it travels as ordinary serialized content,
    ''' with element names taken from its lowercase property names.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class Login
        
        ''' <summary>
        ''' A Guid element must parse as GUID text. Malformed text makes XmlSerializer fail the
        ''' whole read with an InvalidOperationException rather than leave this field unset.
        ''' </summary>
        Private sessionIdField As System.Guid
        
        Private userNumField As Integer
        
        ''' <summary>
        ''' Double with no unit stated in this code; an absent element reads as 0.
        ''' </summary>
        Private sessionDurationField As Double
        
        ''' <summary>
        ''' Reference type, so it stays Nothing when the message has no error element, and the
        ''' serializer then writes no element for it. Test for Nothing before reading its members.
        ''' </summary>
        Private errorField As [Error]
        
        Public Property sessionId() As System.Guid
            Get
                Return Me.sessionIdField
            End Get
            Set
                ' Stored without validation; the setter accepts any Guid value.
                Me.sessionIdField = value
            End Set
        End Property
        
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
                ' No check for negative or NaN durations. Double.NaN is written as the text NaN
                ' and read back the same way.
                Me.sessionDurationField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Brackets escape the VB keyword Error. The XML element name is the plain lowercase word
        ''' error.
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
    
    ''' <summary>
    ''' Error description used by both Login and HbStatusHeader, so the same error shape can arrive
    ''' in body content or in a header. Its strings are Nothing when their elements are missing, and
    ''' errorCode is 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class [Error]
        
        ''' <summary>
        ''' errorMessage and exceptionDescription are separate strings; any combination of them may
        ''' be set, and nothing here fills one from the other.
        ''' </summary>
        Private errorMessageField As String
        
        ''' <summary>
        ''' Free text, unrelated in this code to the integer errorCode.
        ''' </summary>
        Private errorTypeField As String
        
        ''' <summary>
        ''' Integer, like every ErrorCodes property, so a caller can compare errorCode directly
        ''' against one of them. Nothing here performs that comparison.
        ''' </summary>
        Private errorCodeField As Integer
        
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
        
        Public Property errorCode() As Integer
            Get
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returned as stored; long exception text is not truncated by this class.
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
    
    ''' <summary>
    ''' Single-integer wrapper; content without a versionId element yields 0, which cannot be told
    ''' apart from a real 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class DbVersion
        
        Private versionIdField As Integer
        
        ''' <summary>
        ''' The class has no Equals override, so comparing two DbVersion objects with Is tests
        ''' references; compare versionId values instead.
        ''' </summary>
        Public Property versionId() As Integer
            Get
                Return Me.versionIdField
            End Get
            Set
                Me.versionIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Sixteen integer code values, each a read/write property with no initializer, so every one is
    ''' 0 until assigned or deserialized. The class defines no constants: the numbers come from
    ''' whatever populates an instance. Nothing prevents two properties from holding the same value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class ErrorCodes
        
        ''' <summary>
        ''' Backing fields start in lower case, but the properties start with capitals, and the
        ''' element names follow the property casing exactly.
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
        
        Private searchTooBroadField As Integer
        
        Private parameterFormatInvalidField As Integer
        
        Private parameterMissingField As Integer
        
        ''' <summary>
        ''' AuthenticationErrors, SearchErrors and SoapErrors are plain integers like the others. No
        ''' code here groups the more specific properties under them or derives one from another.
        ''' </summary>
        Private authenticationErrorsField As Integer
        
        Private searchErrorsField As Integer
        
        Private soapErrorsField As Integer
        
        ''' <summary>
        ''' Renaming any of these properties changes the element it binds to; an unmatched element
        ''' is skipped and the property stays 0.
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
        
        ''' <summary>
        ''' Same Integer shape as the authentication codes; the class gives no ordering or ranges
        ''' among its values.
        ''' </summary>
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
    
    ''' <summary>
    ''' Describes one measurement series: a numeric key, several text descriptors, a year span, a
    ''' measurement count and a source. startYear, endYear and measurementCount are independent
    ''' integers, so startYear 1990, endYear 1999 and measurementCount 500 are accepted exactly as
    ''' given. Nothing checks that the start precedes the end or that the count fits the span.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class StructureMeasurementType
        
        ''' <summary>
        ''' Integer key held only as data here; nothing enforces uniqueness across instances.
        ''' </summary>
        Private measurementNumField As Integer
        
        Private measurementTypeField As String
        
        Private qualityField As String
        
        Private typeField As String
        
        Private timeStepField As String
        
        Private startYearField As Integer
        
        Private endYearField As Integer
        
        ''' <summary>
        ''' identifier is a String separate from the Integer measurementNum, and this code does not
        ''' relate the two.
        ''' </summary>
        Private identifierField As String
        
        Private measurementCountField As Integer
        
        ''' <summary>
        ''' Free text; Nothing when the element is absent.
        ''' </summary>
        Private sourceField As String
        
        Public Property measurementNum() As Integer
            Get
                Return Me.measurementNumField
            End Get
            Set
                Me.measurementNumField = value
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' Brackets let the property be named type, which VB reserves; the element name is the
        ''' plain word type.
        ''' </summary>
        Public Property [type]() As String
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
        
        ''' <summary>
        ''' A 0 here can mean an absent element, because Integer cannot be Nothing.
        ''' </summary>
        Public Property startYear() As Integer
            Get
                Return Me.startYearField
            End Get
            Set
                Me.startYearField = value
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' Not computed from the year span; it holds whatever value was serialized or assigned.
        ''' </summary>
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
    
    ''' <summary>
    ''' One time-series row with two month/year pairs and an amount. Each pair is stored as separate
    ''' Integers with no date validation, so month 0 or 13 is accepted as given.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class StructureDiversionsTS
        
        Private irrMonthField As Integer
        
        Private irrYearField As Integer
        
        Private calMonthField As Integer
        
        Private calYearField As Integer
        
        ''' <summary>
        ''' Single keeps about seven significant digits. For example, 16777217 cannot be represented
        ''' and is stored as 16777216, so large totals lose their last digits.
        ''' </summary>
        Private amountField As Single
        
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
        
        ''' <summary>
        ''' Returned as stored; no rounding or unit conversion happens here.
        ''' </summary>
        Public Property amount() As Single
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One row pairing a calendar year and a land-use label with an acreage. Nothing here rejects
    ''' two rows with the same calYear and landUse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class CropIrrigationSummary
        
        Private calYearField As Integer
        
        Private landUseField As String
        
        ''' <summary>
        ''' Single, like StructureDiversionsTS.amount, so it has the same precision limit.
        ''' </summary>
        Private acresTotalField As Single
        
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
    
    ''' <summary>
    ''' Nine integers: a year plus first and last month/day pairs for a 32 group and a 28 group.
    ''' Month and day are separate properties rather than a DateTime, so a missing element reads as
    ''' month 0 or day 0, which no calendar date has.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class FrostDate
        
        Private calYearField As Integer
        
        ''' <summary>
        ''' A date of 10 September in this pair arrives as calMonthFirst32Frost 9 and
        ''' calDayFirst32Frost 10. Rebuilding it with New DateTime(calYear, 9, 10) works, but month
        ''' 0 makes that constructor throw ArgumentOutOfRangeException, so check for 0 first.
        ''' </summary>
        Private calMonthFirst32FrostField As Integer
        
        Private calDayFirst32FrostField As Integer
        
        Private calMonthLast32FrostField As Integer
        
        Private calDayLast32FrostField As Integer
        
        ''' <summary>
        ''' The 28 group repeats the 32 group's layout; the two groups are independent, and no
        ''' ordering between their dates is checked.
        ''' </summary>
        Private calMonthFirst28FrostField As Integer
        
        Private calDayFirst28FrostField As Integer
        
        Private calMonthLast28FrostField As Integer
        
        Private calDayLast28FrostField As Integer
        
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
    
    ''' <summary>
    ''' One monthly mean value with its unit carried beside it as text, so the number alone does not
    ''' say which unit applies. Compare measUnit before combining values from different instances.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class MonthlyTemp
        
        Private calYearField As Integer
        
        Private calMonthField As Integer
        
        ''' <summary>
        ''' Decimal keeps the digits exactly as written in the XML; 12.3 stays exactly 12.3, unlike
        ''' the Single fields elsewhere.
        ''' </summary>
        Private meanTempField As Decimal
        
        ''' <summary>
        ''' Nothing when the element is absent; no default unit is assumed.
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
    
    ''' <summary>
    ''' Same layout as MonthlyTemp, with totalPrecip in place of meanTemp. The two are separate
    ''' types with no shared base, so code handling both needs separate paths.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class MonthlyPrecip
        
        Private calYearField As Integer
        
        Private calMonthField As Integer
        
        ''' <summary>
        ''' Decimal, so monthly totals add without binary rounding error; 0.1 plus 0.2 gives exactly
        ''' 0.3.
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
    
    ''' <summary>
    ''' Station descriptor with identity, location and three availability groups: meanTemp, precip
    ''' and frost, each with an Id, Start, End and Count. The groups share names with MonthlyTemp,
    ''' MonthlyPrecip and FrostDate, but no member links a station to those records.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class ClimateStation
        
        ''' <summary>
        ''' stationNum is an Integer and stationID a String. Both are kept, and neither is derived
        ''' from the other here.
        ''' </summary>
        Private stationNumField As Integer
        
        Private stationNameField As String
        
        Private stationIDField As String
        
        Private divField As Integer
        
        Private wdField As Integer
        
        Private countyField As String
        
        Private stateField As String
        
        ''' <summary>
        ''' The field is hUCField, but the property, and so the element, is HUC in capitals.
        ''' </summary>
        Private hUCField As String
        
        Private elevField As Decimal
        
        ''' <summary>
        ''' Location is given twice, as UTM_x/UTM_y and as latdecdeg/longdecdeg, all Decimal.
        ''' Nothing keeps the two pairs consistent, so setting one does not update the other.
        ''' </summary>
        Private uTM_xField As Decimal
        
        Private uTM_yField As Decimal
        
        Private latdecdegField As Decimal
        
        Private longdecdegField As Decimal
        
        Private dataSourceField As String
        
        ''' <summary>
        ''' Each group of four integers defaults to 0 when absent, so a station without a series
        ''' shows 0 for Id, Start, End and Count alike.
        ''' </summary>
        Private meanTempIdField As Integer
        
        Private meanTempStartField As Integer
        
        Private meanTempEndField As Integer
        
        Private meanTempCountField As Integer
        
        ''' <summary>
        ''' The precip group has the same shape as meanTemp; its values are independent, and no
        ''' count is checked against its span.
        ''' </summary>
        Private precipIdField As Integer
        
        Private precipStartField As Integer
        
        Private precipEndField As Integer
        
        Private precipCountField As Integer
        
        ''' <summary>
        ''' The frost group has the same shape again; frostStart and frostEnd are plain integers
        ''' with no check that one precedes the other.
        ''' </summary>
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
        
        Public Property HUC() As String
            Get
                Return Me.hUCField
            End Get
            Set
                Me.hUCField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Decimal elevation with no unit stated in this code.
        ''' </summary>
        Public Property elev() As Decimal
            Get
                Return Me.elevField
            End Get
            Set
                Me.elevField = value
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
        
        Public Property dataSource() As String
            Get
                Return Me.dataSourceField
            End Get
            Set
                Me.dataSourceField = value
            End Set
        End Property
        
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
    
    ''' <summary>
    ''' Brackets are needed because Structure is a VB keyword; the type still maps to XML under the
    ''' name Structure. It holds names and codes, two coordinate forms, a township/range/section
    ''' description split into number, direction and suffix parts, three quarter strings, two
    ''' integer offsets with direction strings, a county and an elevation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class [Structure]
        
        Private structureNameField As String
        
        Private structureTypeField As String
        
        Private divField As Integer
        
        ''' <summary>
        ''' wdid is a String, not an Integer, so any leading zeros in the value survive a round
        ''' trip.
        ''' </summary>
        Private wdidField As String
        
        Private ciuField As String
        
        Private uTM_xField As Decimal
        
        Private uTM_yField As Decimal
        
        Private latdecdegField As Decimal
        
        Private longdecdegField As Decimal
        
        Private pmField As String
        
        ''' <summary>
        ''' township, range and sec hold only the numeric part; the matching _dir and _a strings
        ''' hold the rest. Rebuilding a full description means joining all of them, and a Nothing
        ''' string must be handled when the element was absent.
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
        ''' The three quarter fields are independent Strings; missing ones come back as Nothing, and
        ''' no ordering among them is checked.
        ''' </summary>
        Private qtr160Field As String
        
        Private qtr40Field As String
        
        Private qtr10Field As String
        
        ''' <summary>
        ''' coordsns and coordsew are Integers paired with their _dir Strings. A 0 with a Nothing
        ''' direction means both elements were absent.
        ''' </summary>
        Private coordsnsField As Integer
        
        Private coordsns_dirField As String
        
        Private coordsewField As Integer
        
        Private coordsew_dirField As String
        
        Private countyField As String
        
        ''' <summary>
        ''' Same name and Decimal type as ClimateStation.elev, but the two classes share no base
        ''' type, so code cannot treat them alike without its own adapter.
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
    
    ''' <summary>
    ''' Holds one coefficient entry: a crop key and name, a growth-curve type as text, an integer
    ''' flag, an integer curveValue and a Single coefficient. Each instance holds one
    ''' curveValue/coefficient pair, so a curve of several points needs several instances.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class CropKBC
        
        ''' <summary>
        ''' The field is cU_method_crop_numField, but the property and element start with capital
        ''' CU; the same name and casing appear on CropCCH.
        ''' </summary>
        Private cU_method_crop_numField As Integer
        
        Private cropnameField As String
        
        Private growthCurveTypeField As String
        
        ''' <summary>
        ''' cuMethodFlag is an Integer, not a Boolean, so values other than 0 and 1 are stored
        ''' unchanged.
        ''' </summary>
        Private cuMethodFlagField As Integer
        
        Private curveValueField As Integer
        
        ''' <summary>
        ''' Single precision, like the other Single fields, so coefficients beyond about seven
        ''' significant digits are rounded.
        ''' </summary>
        Private coefficientField As Single
        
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
    
    ''' <summary>
    ''' Wraps one county name so that each item serializes as an element with a county child rather
    ''' than as bare text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class County
        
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
    
    ''' <summary>
    ''' Holds wd, div and wd_name. The same wd and div integers appear on ClimateStation, and div
    ''' appears on Structure; matching them up is left to the caller.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class WaterDistrict
        
        Private wdField As Integer
        
        Private divField As Integer
        
        Private wd_nameField As String
        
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
    
    ''' <summary>
    ''' One crop's parameter row: planting and harvest month/day integers, day counts, Single
    ''' parameters, two frost-method strings and cutting intervals. As in FrostDate, dates are split
    ''' into month and day integers with no check, so a harvest date before the planting date is
    ''' accepted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class CropCCH
        
        Private cU_method_crop_numField As Integer
        
        Private cropnameField As String
        
        ''' <summary>
        ''' Month 0 or day 0 here means the element was absent. Check for 0 before building a
        ''' DateTime from the pair.
        ''' </summary>
        Private plantingmonField As Integer
        
        Private plantingdayField As Integer
        
        Private harvestmonField As Integer
        
        Private harvestdayField As Integer
        
        ''' <summary>
        ''' daystofullcover, lengthofseason, daystofirstcut and daysbetweencuts are independent
        ''' Integers. Nothing checks, for example, that daystofullcover 60 fits inside
        ''' lengthofseason 150.
        ''' </summary>
        Private daystofullcoverField As Integer
        
        Private lengthofseasonField As Integer
        
        ''' <summary>
        ''' These Single values are stored without range checks; negative numbers are accepted.
        ''' </summary>
        Private tempearlymoistureField As Single
        
        Private templatemoistureField As Single
        
        Private madlevelField As Single
        
        Private initialrootField As Single
        
        Private maxrootField As Single
        
        ''' <summary>
        ''' The property is AvailWaterHoldingCap with a capital A, unlike its lowercase neighbours,
        ''' and the element name must match that casing.
        ''' </summary>
        Private availWaterHoldingCapField As Single
        
        Private maxappdepthField As Single
        
        ''' <summary>
        ''' The frost methods are free-form Strings, not an enumeration, so any text is accepted;
        ''' Nothing means the element was absent.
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
    
    ''' <summary>
    ''' Second SoapHeader type, carrying a status string and an optional Error in the header, plus
    ''' unmatched attributes kept as in HbAuthenticationHeader. Both status and error are
    ''' references, so either can be Nothing; check both before use.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.zalmenex.state.co.us/", IsNullable:=false)>  _
    Public Class HbStatusHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' Free text; this code attaches no fixed set of status values.
        ''' </summary>
        Private statusField As String
        
        Private errorField As [Error]
        
        ''' <summary>
        ''' Kept per instance, like the attribute array in HbAuthenticationHeader, and returned and
        ''' stored by reference in the same way.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same bracketed keyword and Error type as Login's error property, so one handler for
        ''' Error can serve both the header and the body.
        ''' </summary>
        Public Property [error]() As [Error]
            Get
                Return Me.errorField
            End Get
            Set
                Me.errorField = value
            End Set
        End Property
        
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
