' Defines the XML data contracts exchanged with a SOAP web service: two header classes derived
' from SoapHeader, and plain record classes for login results, errors, error codes, structures,
' measurement series, diversions, irrigation summaries, frost dates, monthly climate values,
' climate stations, crops, counties and water districts. Each class is a set of public read/write
' properties backed by private fields and holds no logic, so XmlSerializer fills them from
' incoming XML by property name and writes them back the same way, all under one shared XML
' namespace. The classes link only where Login and HbStatusHeader each hold an Error; no other
' class nests another. Because every accessor just stores or returns its field, no range, ordering
' or consistency rule is enforced anywhere here, and any checks belong to the code that reads
' these objects. Option Strict Off lets narrowing conversions, such as a Double or String into an
' Integer, compile without an explicit cast.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace us.co.state.zalmenex.www.hbwebservice.statecu
    
    ''' <summary>
    ''' Header sent alongside requests. Because it inherits SoapHeader, it travels in the envelope's
    ''' Header block rather than the body, and it also gains SoapHeader members such as
    ''' MustUnderstand and Actor. Only this class and HbStatusHeader carry XmlRoot, which lets them
    ''' be written as elements of their own; IsNullable false means that root element is not marked
    ''' nillable. The record classes rely on XmlType alone.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.zalmenex.state.co.us/", IsNullable:=false)>  _
    Public Class HbAuthenticationHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' User number as an Integer value type, so it is always written out. An unset header
        ''' therefore still sends 0 rather than leaving the element out, and a receiver cannot tell
        ''' an unset number from a real 0.
        ''' </summary>
        Private userNumField As Integer
        
        ''' <summary>
        ''' Kept as a String, unlike Login.sessionId, which is a Guid, so copying a login result
        ''' into this header needs a conversion such as sessionId.ToString(). A Nothing value leaves
        ''' the SessionID element out of the XML entirely.
        ''' </summary>
        Private sessionIDField As String
        
        ''' <summary>
        ''' Backing array for AnyAttr. It stays Nothing until the serializer meets attributes on the
        ''' header element that no property claims.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' Serialized as element UserNum. XML names are case-sensitive, so this is a different
        ''' element from Login's userNum, even though VB treats the two spellings as the same
        ''' identifier.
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
        ''' No XmlElement attribute pins the element name, so it comes straight from the property
        ''' name. Renaming SessionID, or any other property in this file, changes the element it
        ''' reads and writes on the wire.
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
        ''' With XmlAnyAttribute, the serializer gathers attributes on the header element that match
        ''' no property into this array when reading, and writes them back out again. Extra
        ''' attributes therefore survive a round trip instead of being dropped.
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
    
    ''' <summary>
    ''' Record named Login that pairs a Guid session identifier and a user number with a duration
    ''' and an Error. Its first two values correspond to the two data properties of
    ''' HbAuthenticationHeader. The Serializable attribute, present on every class here, also allows
    ''' runtime serialization, which works on the private fields. Renaming a backing field therefore
    ''' breaks streams serialized before the rename, even though the XML shape stays the same.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class Login
        
        ''' <summary>
        ''' A Guid value type, so it is always serialized, in its 36-character hyphenated text form.
        ''' A missing element on reading leaves the field at its default.
        ''' </summary>
        Private sessionIdField As System.Guid
        
        Private userNumField As Integer
        
        ''' <summary>
        ''' Duration as a Double, with no unit recorded in this class. Under Option Strict Off,
        ''' assigning it to an Integer compiles and rounds half to even, so 2.5 becomes 2 and 3.5
        ''' becomes 4. Round explicitly when a whole number is needed.
        ''' </summary>
        Private sessionDurationField As Double
        
        ''' <summary>
        ''' Nothing in this class creates an Error, so this stays Nothing unless the XML carries an
        ''' error element. Check for Nothing before reading its members.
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
        ''' The brackets escape the VB keyword Error. The XML element is still named error, and its
        ''' type is the bracketed Error class below.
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
    ''' Error record made of a message, a type, a numeric code and an exception description, reached
    ''' from Login and HbStatusHeader through their error properties. The class name is bracketed
    ''' because Error is a VB keyword, and code that names the type must bracket it the same way
    ''' wherever the keyword reading would otherwise apply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class [Error]
        
        ''' <summary>
        ''' Free-form message text. It is Nothing when the element is absent, and the serializer
        ''' then leaves it out again on output.
        ''' </summary>
        Private errorMessageField As String
        
        ''' <summary>
        ''' The error category is kept as a String, not an enumeration, so any value in the XML is
        ''' accepted. Comparisons must match its exact text, including case.
        ''' </summary>
        Private errorTypeField As String
        
        ''' <summary>
        ''' An Integer, the same type as every ErrorCodes property, so the two can be compared
        ''' directly. 0 is also the value left behind when no code element arrives, so a code of 0
        ''' is ambiguous.
        ''' </summary>
        Private errorCodeField As Integer
        
        ''' <summary>
        ''' Exception text. Like the other strings in this class, it has no length limit or format
        ''' rule.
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
        
        Public Property errorCode() As Integer
            Get
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = value
            End Set
        End Property
        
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
    ''' Single-value record holding a version number as an Integer. A response without the element
    ''' yields 0, so do not treat 0 as a real version without checking.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class DbVersion
        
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
    
    ''' <summary>
    ''' Sixteen Integer properties, named after error situations such as header, session, user,
    ''' search and parameter problems, plus AuthenticationErrors, SearchErrors and SoapErrors. No
    ''' values are assigned here: each field starts at 0 and gets its number only from deserialized
    ''' XML. Until an instance is filled, an Error whose errorCode is 0 matches every one of these
    ''' properties.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class ErrorCodes
        
        ''' <summary>
        ''' These are private mutable fields, not constants. A caller that builds or edits its own
        ''' instance can change any of them, and two instances can hold different numbers for the
        ''' same name.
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
        ''' These three sit beside the specific codes, but this class defines no relation between
        ''' them and the others. Any grouping or range among the numbers would have to come from the
        ''' values received.
        ''' </summary>
        Private authenticationErrorsField As Integer
        
        Private searchErrorsField As Integer
        
        Private soapErrorsField As Integer
        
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
    ''' One measurement series for a structure: number, type, quality, time step, year span,
    ''' identifier, record count and source. Nothing cross-checks these values, so startYear may
    ''' exceed endYear and measurementCount need not agree with the span.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class StructureMeasurementType
        
        ''' <summary>
        ''' Integer key for the series. Like every value-type property in this file, it is written
        ''' out even when it was never set.
        ''' </summary>
        Private measurementNumField As Integer
        
        Private measurementTypeField As String
        
        Private qualityField As String
        
        Private typeField As String
        
        Private timeStepField As String
        
        ''' <summary>
        ''' Paired with endYear. If endYear is 9 above startYear, the span covers 10 years, or 120
        ''' months, but measurementCount is stored rather than derived, so it can differ from either
        ''' figure.
        ''' </summary>
        Private startYearField As Integer
        
        Private endYearField As Integer
        
        ''' <summary>
        ''' A text identifier, held alongside the Integer measurementNum. The class does not link
        ''' the two.
        ''' </summary>
        Private identifierField As String
        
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
        ''' type sits next to measurementType. Both are free strings, and this class does not say
        ''' how they differ.
        ''' </summary>
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Time step as text, with no list of allowed values. Code that switches on it must compare
        ''' strings exactly.
        ''' </summary>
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
    
    ''' <summary>
    ''' One row of a diversion time series: an amount tagged with two month-year pairs, the irr pair
    ''' and the cal pair. The pairs are stored independently, with no conversion between them, so
    ''' setting one never updates the other and any relation between them comes only from the data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class StructureDiversionsTS
        
        ''' <summary>
        ''' The irr month and year are separate Integers rather than a Date, so combinations such as
        ''' month 13 are accepted as given.
        ''' </summary>
        Private irrMonthField As Integer
        
        Private irrYearField As Integer
        
        ''' <summary>
        ''' Calendar month and year for the same amount. Sorting rows by calYear then calMonth can
        ''' give a different order from sorting by irrYear then irrMonth wherever the two pairs are
        ''' offset.
        ''' </summary>
        Private calMonthField As Integer
        
        Private calYearField As Integer
        
        ''' <summary>
        ''' amount is a Single, which keeps about seven significant digits: 1234567.89 is stored as
        ''' 1234567.875. Summing many rows in Single adds further rounding, so accumulate in Double
        ''' or Decimal when totals must be exact.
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
    ''' Acre total for one calendar year and land use. landUse is free text, so totals under
    ''' different spellings of the same land use stay separate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class CropIrrigationSummary
        
        Private calYearField As Integer
        
        Private landUseField As String
        
        ''' <summary>
        ''' A Single, so as with diversion amounts, values beyond about seven significant digits are
        ''' rounded, and a Single sum of many summaries can drift from a Decimal sum of the same
        ''' values.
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
    ''' Frost dates for one calendar year as four month-day pairs: a first and a last in the 32
    ''' group, and the same in the 28 group. Months and days are separate Integers with no date
    ''' check, so a pair such as month 2, day 30 is stored as given and fails only when a caller
    ''' builds a DateTime from it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class FrostDate
        
        Private calYearField As Integer
        
        ''' <summary>
        ''' This field and calDayFirst32Frost together form one date. Turning them into a DateTime
        ''' also needs calYear, as in New DateTime(calYear, calMonthFirst32Frost,
        ''' calDayFirst32Frost), which throws ArgumentOutOfRangeException for a 0 left by a missing
        ''' element.
        ''' </summary>
        Private calMonthFirst32FrostField As Integer
        
        Private calDayFirst32FrostField As Integer
        
        ''' <summary>
        ''' No order between the first and last dates is enforced, so a day count computed between
        ''' them can come out negative.
        ''' </summary>
        Private calMonthLast32FrostField As Integer
        
        Private calDayLast32FrostField As Integer
        
        ''' <summary>
        ''' The 28 fields repeat the 32 layout one for one, so code written for one group works for
        ''' the other by swapping property names.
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
    ''' Monthly mean temperature for one year and month, with its unit held as text beside the
    ''' number. No conversion happens here, so the number is meaningful only together with measUnit.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class MonthlyTemp
        
        Private calYearField As Integer
        
        Private calMonthField As Integer
        
        ''' <summary>
        ''' A Decimal keeps the value exactly as written in the XML. For example, 12.35 stays 12.35,
        ''' where a Single would hold about 12.3500004, so equality checks and Decimal averages pick
        ''' up no binary rounding.
        ''' </summary>
        Private meanTempField As Decimal
        
        ''' <summary>
        ''' The unit is never normalized. Averaging rows that carry different measUnit values gives
        ''' a meaningless result.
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
    ''' Monthly precipitation total, laid out like MonthlyTemp with totalPrecip in place of
    ''' meanTemp.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class MonthlyPrecip
        
        Private calYearField As Integer
        
        Private calMonthField As Integer
        
        ''' <summary>
        ''' A Decimal, so adding 0.1 twelve times gives exactly 1.2. Monthly totals summed in
        ''' Decimal equal the exact sum of the written values.
        ''' </summary>
        Private totalPrecipField As Decimal
        
        ''' <summary>
        ''' Unit text for totalPrecip. Rows must share a unit before they are summed, and nothing
        ''' here checks that they do.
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
    ''' Climate station record. It holds identity (number, name, ID), location (div, wd, county,
    ''' state, HUC, elevation, and UTM and decimal-degree coordinates), a data source, and three
    ''' blocks of Id, Start, End and Count, one each for mean temperature, precipitation and frost.
    ''' The blocks are stored values, not computed from any series, so they can disagree with the
    ''' MonthlyTemp, MonthlyPrecip or FrostDate rows a caller holds.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class ClimateStation
        
        ''' <summary>
        ''' Integer station number, kept beside the String stationID. The class links neither to the
        ''' other.
        ''' </summary>
        Private stationNumField As Integer
        
        Private stationNameField As String
        
        Private stationIDField As String
        
        ''' <summary>
        ''' div and wd have the same names and Integer types as in WaterDistrict, so the two records
        ''' can be compared field by field.
        ''' </summary>
        Private divField As Integer
        
        Private wdField As Integer
        
        Private countyField As String
        
        Private stateField As String
        
        ''' <summary>
        ''' Kept as a String, so any leading zeros in the value survive where an Integer would drop
        ''' them. The element is named HUC, after the property, not after its field.
        ''' </summary>
        Private hUCField As String
        
        ''' <summary>
        ''' A Decimal, like the coordinates below, so values round-trip through XML without binary
        ''' rounding.
        ''' </summary>
        Private elevField As Decimal
        
        ''' <summary>
        ''' UTM_x/UTM_y and latdecdeg/longdecdeg are two independent coordinate pairs. Nothing
        ''' converts between them, so updating one pair leaves the other unchanged.
        ''' </summary>
        Private uTM_xField As Decimal
        
        Private uTM_yField As Decimal
        
        Private latdecdegField As Decimal
        
        Private longdecdegField As Decimal
        
        Private dataSourceField As String
        
        ''' <summary>
        ''' The meanTemp block is an Id plus Start, End and Count, all Integers. If Start and End
        ''' hold years, values 50 apart cover 51 years, or 612 months, yet meanTempCount is stored
        ''' separately and can be lower when months are missing.
        ''' </summary>
        Private meanTempIdField As Integer
        
        Private meanTempStartField As Integer
        
        Private meanTempEndField As Integer
        
        Private meanTempCountField As Integer
        
        ''' <summary>
        ''' Same four-field shape as the meanTemp block. precipId is a separate value from
        ''' meanTempId.
        ''' </summary>
        Private precipIdField As Integer
        
        Private precipStartField As Integer
        
        Private precipEndField As Integer
        
        Private precipCountField As Integer
        
        ''' <summary>
        ''' The frost block again has Id, Start, End and Count. All twelve block fields default to 0
        ''' when their elements are absent, so a Count of 0 cannot tell "no data" apart from "no
        ''' element".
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
    ''' Structure record: name, type, div, wdid, ciu, two coordinate pairs, a legal-description set
    ''' (pm, township, range, section, quarter fields, and coordsns and coordsew with their
    ''' directions), county and elevation. The class name is bracketed because Structure is a VB
    ''' keyword. Each numeric part of the legal description is split from its direction or suffix
    ''' text, so rebuilding the full description means joining several properties.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class [Structure]
        
        Private structureNameField As String
        
        Private structureTypeField As String
        
        Private divField As Integer
        
        ''' <summary>
        ''' wdid is a String while div is an Integer. Keeping wdid as text preserves leading zeros,
        ''' so compare it as a string: an implicit conversion to Integer compiles under Option
        ''' Strict Off and silently drops them.
        ''' </summary>
        Private wdidField As String
        
        ''' <summary>
        ''' ciu is free text, with no fixed set of values in this class.
        ''' </summary>
        Private ciuField As String
        
        ''' <summary>
        ''' The UTM and decimal-degree pairs are both Decimal and are not kept in step with each
        ''' other.
        ''' </summary>
        Private uTM_xField As Decimal
        
        Private uTM_yField As Decimal
        
        Private latdecdegField As Decimal
        
        Private longdecdegField As Decimal
        
        ''' <summary>
        ''' pm is plain text that heads the legal-description fields below it.
        ''' </summary>
        Private pmField As String
        
        ''' <summary>
        ''' township is an Integer, with township_dir and township_a held as separate strings. The
        ''' Integer alone drops whatever those two strings add.
        ''' </summary>
        Private townshipField As Integer
        
        Private township_dirField As String
        
        Private township_aField As String
        
        ''' <summary>
        ''' range is split the same way as township: an Integer plus the range_dir and range_a
        ''' strings.
        ''' </summary>
        Private rangeField As Integer
        
        Private range_dirField As String
        
        Private range_aField As String
        
        ''' <summary>
        ''' sec pairs an Integer with sec_a text but has no direction field, unlike township and
        ''' range.
        ''' </summary>
        Private secField As Integer
        
        Private sec_aField As String
        
        ''' <summary>
        ''' qtr160, qtr40 and qtr10 are plain Strings. Nothing here checks their content or their
        ''' consistency with each other.
        ''' </summary>
        Private qtr160Field As String
        
        Private qtr40Field As String
        
        Private qtr10Field As String
        
        ''' <summary>
        ''' coordsns and coordsew are Integers, each with a _dir string. No sign convention is
        ''' applied to the numbers, so direction is carried only by the _dir text.
        ''' </summary>
        Private coordsnsField As Integer
        
        Private coordsns_dirField As String
        
        Private coordsewField As Integer
        
        Private coordsew_dirField As String
        
        ''' <summary>
        ''' County name as a String, the same form the County class holds, so the two can be
        ''' compared as text. No case rule is applied.
        ''' </summary>
        Private countyField As String
        
        ''' <summary>
        ''' A Decimal, the same type as ClimateStation.elev.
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
    ''' One coefficient row for a crop: crop number, crop name, growth curve type, method flag,
    ''' curve value and coefficient. Several rows can share CU_method_crop_num and growthCurveType
    ''' while differing in curveValue. This class holds a single row, so grouping or ordering such
    ''' rows is up to the caller.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class CropKBC
        
        ''' <summary>
        ''' The property starts with a capital CU while its field starts with cU. The element name
        ''' follows the property, so the XML uses CU_method_crop_num.
        ''' </summary>
        Private cU_method_crop_numField As Integer
        
        Private cropnameField As String
        
        Private growthCurveTypeField As String
        
        ''' <summary>
        ''' An Integer flag with no values defined in this class; its meaning must come from the
        ''' data.
        ''' </summary>
        Private cuMethodFlagField As Integer
        
        ''' <summary>
        ''' curveValue is an Integer, so lookups keyed on it need exact matches. coefficient is a
        ''' Single, which keeps about seven significant digits.
        ''' </summary>
        Private curveValueField As Integer
        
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
    ''' Single-string record for a county name. An absent element leaves county as Nothing, and it
    ''' is then omitted when written back out.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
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
    ''' Water district record with Integer wd and div and a wd_name string. ClimateStation uses the
    ''' same names and types for div and wd, and [Structure] has a div as well.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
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
    ''' Crop parameter record: crop number and name, planting and harvest month-day pairs,
    ''' daystofullcover and lengthofseason, a set of Single values (moisture, madlevel, root,
    ''' water-holding and application-depth), spring and fall frost method names, and cutting
    ''' intervals. Nothing here checks that harvest follows planting or that the values fall in any
    ''' range.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class CropCCH
        
        Private cU_method_crop_numField As Integer
        
        Private cropnameField As String
        
        ''' <summary>
        ''' plantingmon with plantingday, and harvestmon with harvestday, each form a month-day pair
        ''' with no year. Building a DateTime needs a year from elsewhere, as in New DateTime(year,
        ''' plantingmon, plantingday), which throws for a 0 left by a missing element.
        ''' </summary>
        Private plantingmonField As Integer
        
        Private plantingdayField As Integer
        
        Private harvestmonField As Integer
        
        Private harvestdayField As Integer
        
        ''' <summary>
        ''' Integer day counts stored as given. The class does not check that daystofullcover fits
        ''' within lengthofseason.
        ''' </summary>
        Private daystofullcoverField As Integer
        
        Private lengthofseasonField As Integer
        
        ''' <summary>
        ''' A Single, like the madlevel, root, water-holding and application-depth fields that
        ''' follow. Each keeps about seven significant digits and no exact decimal fractions: 0.1 is
        ''' held as about 0.100000001.
        ''' </summary>
        Private tempearlymoistureField As Single
        
        Private templatemoistureField As Single
        
        Private madlevelField As Single
        
        Private initialrootField As Single
        
        Private maxrootField As Single
        
        Private availWaterHoldingCapField As Single
        
        Private maxappdepthField As Single
        
        ''' <summary>
        ''' springfrostmethod and fallfrostmethod are free text. Code that picks a calculation from
        ''' them must compare exact strings, and Nothing means the element was absent.
        ''' </summary>
        Private springfrostmethodField As String
        
        Private fallfrostmethodField As String
        
        ''' <summary>
        ''' Integer day counts. 0 is both the default for a missing element and a possible real
        ''' value, so the two cases cannot be told apart here.
        ''' </summary>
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
    ''' Status header. It inherits SoapHeader and carries a status string and an Error, plus AnyAttr
    ''' for unclaimed attributes. It uses the same XmlRoot and namespace settings as
    ''' HbAuthenticationHeader, so both serialize as header elements in one shared namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.zalmenex.state.co.us/", IsNullable:=false)>  _
    Public Class HbStatusHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' Free-text status. Nothing here ties it to whether error is set, so check both.
        ''' </summary>
        Private statusField As String
        
        ''' <summary>
        ''' The same Error type as Login.error. It is Nothing when the header carries no error
        ''' element.
        ''' </summary>
        Private errorField As [Error]
        
        Private anyAttrField() As System.Xml.XmlAttribute
        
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
        ''' Same XmlAnyAttribute handling as in HbAuthenticationHeader: attributes on this header
        ''' element that no property claims are collected here and written back on output.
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
