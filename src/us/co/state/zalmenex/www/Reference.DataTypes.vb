' Defines the message shapes a SOAP client exchanges with a web service: an authentication header
' sent with requests, a status header and Login result read from replies, an Error record, and
' plain records for structures, diversion time series, crop parameters, climate stations, frost
' dates, monthly readings, counties and water districts. XmlSerializer turns each public property
' into an XML element of the same name in one shared namespace, so renaming a property changes the
' element it reads and writes. Four event-argument classes hand arrays from asynchronous calls to
' completion handlers, throwing the stored failure before any result is read. None of the data
' types check or relate their values.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace us.co.state.zalmenex.www

    ''' <summary>
    ''' Request header carrying the caller's user number and session. Deriving from SoapHeader lets
    ''' a proxy method attach it through SoapHeaderAttribute. XmlRoot with IsNullable false means
    ''' the header is always written as an ordinary element and never with an xsi:nil marker.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.zalmenex.state.co.us/", IsNullable:=false)>  _
    Public Class HbAuthenticationHeader
        Inherits System.Web.Services.Protocols.SoapHeader

        ''' <summary>
        ''' Integer, so an absent UserNum element leaves 0; a receiver cannot tell a 0 that was sent
        ''' from one that was omitted.
        ''' </summary>
        Private userNumField As Integer

        ''' <summary>
        ''' Text form of the session; Login.sessionId is a Guid, so filling this from a Login result
        ''' needs a conversion such as ToString because the types differ.
        ''' </summary>
        Private sessionIDField As String

        ''' <summary>
        ''' The setter stores the array reference itself, so later changes to that array by whoever
        ''' set it show up in the header when it is next written.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute

        ''' <summary>
        ''' Plain get and set with no range check; zero or negative numbers are stored and sent
        ''' exactly as given.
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
        ''' Nothing leaves the element out when the header is written, because XmlSerializer omits
        ''' null strings on members that are not marked nillable.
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
        ''' XmlAnyAttribute routes every attribute on the header element that matches no property
        ''' into this array on read and writes each one back on output, so unknown attributes
        ''' survive a read-then-write round trip instead of being dropped; Nothing means no extra
        ''' attributes are written.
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
    ''' Reply body of a login call: a session Guid, a user number, a session length and an Error
    ''' slot. Because sessionId, userNum and sessionDuration are value types, a reply that omits
    ''' them still yields populated-looking defaults, so the error member is the only part of this
    ''' type that can signal a failure.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class Login

        ''' <summary>
        ''' A Guid is read from its hyphenated text form; malformed text in a reply makes
        ''' deserialization throw rather than produce a partly filled object.
        ''' </summary>
        Private sessionIdField As System.Guid

        Private userNumField As Integer

        ''' <summary>
        ''' Units are not fixed by this type; the number is kept exactly as parsed from the reply.
        ''' </summary>
        Private sessionDurationField As Double

        ''' <summary>
        ''' Same Error type as HbStatusHeader.error, so any member added to or renamed in Error
        ''' changes both the Login body and the status header on the wire.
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
        ''' Brackets escape the Error keyword so the property is named error; the XML element keeps
        ''' that exact lower-case name.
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
    ''' Failure details as a message, a type name in text, a numeric code and a description.
    ''' Brackets let the class use the reserved word Error while the XML type name stays Error.
    ''' errorCode defaults to 0 when its element is absent, so a missing code cannot be told apart
    ''' from a real 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class [Error]

        ''' <summary>
        ''' The four members are independent; nothing requires a message or description to be
        ''' present when a code is, or the other way round.
        ''' </summary>
        Private errorMessageField As String

        Private errorTypeField As String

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
        ''' Free text kept separate from errorMessage; either one may be Nothing when its element is
        ''' missing from the reply.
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
    ''' Wraps one Integer so it can travel as its own typed element; an absent versionId reads as 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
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
    ''' Sixteen Integer properties, each a named code number. The type holds no constants: every
    ''' value is whatever a reply carried or a caller set, and any code missing from the reply reads
    ''' as 0, so two missing codes compare equal to each other and to a genuine 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class ErrorCodes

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
        ''' These last three sit beside the individual codes as further plain Integers; this type
        ''' does not relate them to the codes above, so no grouping or range follows from the code
        ''' here.
        ''' </summary>
        Private authenticationErrorsField As Integer

        Private searchErrorsField As Integer

        Private soapErrorsField As Integer

        ''' <summary>
        ''' Property names in this class start with a capital letter, unlike most other types here,
        ''' and XML element names are case-sensitive, so a reply must use exactly these spellings to
        ''' fill them.
        ''' </summary>
        Public Property WebServiceException() As Integer
            Get
                Return Me.webServiceExceptionField
            End Get
            Set
                Me.webServiceExceptionField = value
            End Set
        End Property

        ''' <summary>
        ''' A freshly constructed instance has every property at 0 until deserialization or a setter
        ''' fills it, so comparing Error.errorCode against an unfilled instance matches any code of
        ''' 0.
        ''' </summary>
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
    ''' One measurement series of a structure: a number, type and quality labels, a time step, a
    ''' year span, an identifier, a count and a source. startYear, endYear and measurementCount are
    ''' independent Integers with no check that start precedes end or that the count fits the span;
    ''' start 2010, end 2000 and count 500 are stored as given.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class StructureMeasurementType

        Private measurementNumField As Integer

        Private measurementTypeField As String

        Private qualityField As String

        Private typeField As String

        Private timeStepField As String

        ''' <summary>
        ''' Defaults to 0 when omitted, so a missing start year looks the same as year 0 to any span
        ''' calculation.
        ''' </summary>
        Private startYearField As Integer

        Private endYearField As Integer

        Private identifierField As String

        Private measurementCountField As Integer

        Private sourceField As String

        ''' <summary>
        ''' measurementNum is numeric while identifier is text; neither is derived from the other in
        ''' this type.
        ''' </summary>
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
    ''' One time-series point: an amount tagged with both an irr month and year and a calendar month
    ''' and year. The two pairs are stored side by side and nothing here derives one from the other,
    ''' so a consumer can read either directly but cannot rely on them agreeing when values are set
    ''' by hand.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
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
        ''' Single keeps about seven significant digits: 16777217 stored here becomes 16777216, and
        ''' 0.1 is held only approximately, so sums over many points drift slightly.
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
    ''' Acreage for one land use in one calendar year. Rows with the same calYear and landUse are
    ''' not merged by this type, so any total across rows is left to the caller.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class CropIrrigationSummary

        Private calYearField As Integer

        Private landUseField As String

        ''' <summary>
        ''' Same Single precision limit as diversion amounts: above 16777216 whole units are lost,
        ''' so very large totals round to the nearest representable value.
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
    ''' Per calendar year, four month/day pairs named First32, Last32, First28 and Last28. Month and
    ''' day are separate Integers, so no date check applies: month 2 with day 30 is stored as is,
    ''' and 0 appears for any element missing from the reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class FrostDate

        Private calYearField As Integer

        ''' <summary>
        ''' Each month field pairs with the day field after it; building a date needs calYear too,
        ''' for example New DateTime(calYear, month, day), which throws ArgumentOutOfRangeException
        ''' when a missing month reads as 0.
        ''' </summary>
        Private calMonthFirst32FrostField As Integer

        Private calDayFirst32FrostField As Integer

        Private calMonthLast32FrostField As Integer

        Private calDayLast32FrostField As Integer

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
    ''' One month's mean temperature with its unit as text. The number carries no unit of its own
    ''' and nothing here converts between units, so measUnit must be read together with meanTemp.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class MonthlyTemp

        Private calYearField As Integer

        Private calMonthField As Integer

        Private meanTempField As Decimal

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
        ''' Decimal keeps decimal fractions exact, so a value written as 12.3 reads back as exactly
        ''' 12.3 rather than a nearby binary value.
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

    ''' <summary>
    ''' Same shape as MonthlyTemp but holding a monthly total; calYear and calMonth are not
    ''' range-checked, so month 13 or 0 is stored unchanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class MonthlyPrecip

        Private calYearField As Integer

        Private calMonthField As Integer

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
        ''' Decimal addition stays exact for these values: twelve months of 0.1 sum to exactly 1.2,
        ''' where Single would not.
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

    ''' <summary>
    ''' Describes a station: names and IDs, the administrative numbers div and wd, location in
    ''' several forms, a data source, then three series blocks (meanTemp, precip, frost) each given
    ''' by Id, Start, End and Count. Each block is four independent Integers; Count is not computed
    ''' from Start and End, so Start 1990, End 1999 and Count 50 are kept unchanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class ClimateStation

        Private stationNumField As Integer

        Private stationNameField As String

        Private stationIDField As String

        Private divField As Integer

        Private wdField As Integer

        Private countyField As String

        Private stateField As String

        ''' <summary>
        ''' Held as text, which keeps any leading zeros that an Integer would drop.
        ''' </summary>
        Private hUCField As String

        Private elevField As Decimal

        ''' <summary>
        ''' UTM and decimal-degree coordinates are stored separately and nothing recomputes one pair
        ''' from the other, so updating only one pair leaves the two inconsistent.
        ''' </summary>
        Private uTM_xField As Decimal

        Private uTM_yField As Decimal

        Private latdecdegField As Decimal

        Private longdecdegField As Decimal

        Private dataSourceField As String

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

        ''' <summary>
        ''' stationNum is numeric and stationID is text; they are separate values and neither is
        ''' derived from the other here.
        ''' </summary>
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

        ''' <summary>
        ''' The element is named HUC after the property; the backing field's spelling hUCField has
        ''' no effect on serialization, which uses only public members.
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
    ''' Describes a structure by name, type, div, wdid, ciu, coordinates, a group of location fields
    ''' (pm, township, range, sec, the qtr fields and coordsns/coordsew with their directions),
    ''' county and elevation. Brackets escape the Structure keyword while the XML type name stays
    ''' Structure.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class [Structure]

        Private structureNameField As String

        Private structureTypeField As String

        Private divField As Integer

        ''' <summary>
        ''' Kept as String, so a value such as "0100501" keeps its leading zero, which an Integer
        ''' would turn into 100501.
        ''' </summary>
        Private wdidField As String

        Private ciuField As String

        Private uTM_xField As Decimal

        Private uTM_yField As Decimal

        Private latdecdegField As Decimal

        Private longdecdegField As Decimal

        Private pmField As String

        ''' <summary>
        ''' Each numbered part (township, range, sec, coordsns, coordsew) is an Integer with
        ''' companion String fields such as _dir or _a; the number and its companions are set
        ''' independently and never combined or checked against each other here.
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
        ''' The three qtr fields are independent strings; none is checked against another or against
        ''' sec.
        ''' </summary>
        Private qtr160Field As String

        Private qtr40Field As String

        Private qtr10Field As String

        Private coordsnsField As Integer

        Private coordsns_dirField As String

        Private coordsewField As Integer

        Private coordsew_dirField As String

        Private countyField As String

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
    ''' One coefficient row: crop number and name, a growth curve type, an Integer method flag, an
    ''' Integer curveValue and a Single coefficient. Rows sharing CU_method_crop_num and
    ''' growthCurveType are not grouped or ordered by this type, so a caller needing a whole curve
    ''' must sort by curveValue itself.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class CropKBC

        Private cU_method_crop_numField As Integer

        Private cropnameField As String

        Private growthCurveTypeField As String

        Private cuMethodFlagField As Integer

        Private curveValueField As Integer

        Private coefficientField As Single

        ''' <summary>
        ''' The property name, not the field cU_method_crop_numField, sets the element name, so the
        ''' element is CU_method_crop_num with upper-case CU.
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

    ''' <summary>
    ''' Single-string wrapper; arrays of it come back through
    ''' GetNorrevoCountiesCompletedEventArgs.Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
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
    ''' District number wd, its div and wd_name; GetWaterDistrictsCompletedEventArgs.Result returns
    ''' an array of these. wd and div are separate Integers and nothing here checks that a district
    ''' belongs to the division given.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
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
    ''' Crop parameters keyed by CU_method_crop_num and cropname: planting and harvest month/day,
    ''' day counts, moisture and root values, frost method text and cutting intervals. Both
    ''' GetCropsAll and GetCropsAllFree results are arrays of this type, so a member added here
    ''' appears in both.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class CropCCH

        Private cU_method_crop_numField As Integer

        Private cropnameField As String

        ''' <summary>
        ''' Planting and harvest are month/day Integer pairs with no year and no validation; harvest
        ''' month 4 after planting month 10 is stored as given.
        ''' </summary>
        Private plantingmonField As Integer

        Private plantingdayField As Integer

        Private harvestmonField As Integer

        Private harvestdayField As Integer

        ''' <summary>
        ''' Day counts are Integers independent of the planting and harvest dates; lengthofseason is
        ''' not derived from them here.
        ''' </summary>
        Private daystofullcoverField As Integer

        Private lengthofseasonField As Integer

        Private tempearlymoistureField As Single

        Private templatemoistureField As Single

        Private madlevelField As Single

        Private initialrootField As Single

        Private maxrootField As Single

        Private availWaterHoldingCapField As Single

        Private maxappdepthField As Single

        ''' <summary>
        ''' Frost methods are free text; this type enforces no set of allowed values.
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

        ''' <summary>
        ''' Capitalised property name, so the element is AvailWaterHoldingCap even though the field
        ''' starts in lower case.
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

    ''' <summary>
    ''' Reply header reporting a status string and an optional Error. Like HbAuthenticationHeader it
    ''' derives from SoapHeader, is written as a non-nillable root element, and keeps unmatched
    ''' attributes in AnyAttr.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.zalmenex.state.co.us/", IsNullable:=false)>  _
    Public Class HbStatusHeader
        Inherits System.Web.Services.Protocols.SoapHeader

        ''' <summary>
        ''' Free text with no fixed set of values in this type; Nothing when the element is absent.
        ''' </summary>
        Private statusField As String

        ''' <summary>
        ''' Nothing when the reply has no error element, so reading error.errorCode without a check
        ''' throws NullReferenceException.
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
    ''' Carries the outcome of an asynchronous GetCropsAll call to its completion handler. It is
    ''' built from the results array, any exception, the cancelled flag and the caller's userState;
    ''' the Friend constructor keeps construction inside the assembly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCropsAllCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Object array whose first slot holds the call's return value; other slots are never read
        ''' here.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Hands exception, cancelled and userState to AsyncCompletedEventArgs, which exposes them
        ''' as Error, Cancelled and UserState; only the array is kept by this class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CropCCH()
            Get
                ' Runs before results is touched: when Error is set it throws
                ' TargetInvocationException with Error inside, otherwise when the call was
                ' cancelled it throws InvalidOperationException, so handlers must check Error and
                ' Cancelled first or catch.
                Me.RaiseExceptionIfNecessary
                ' CType on the Object slot: Nothing yields Nothing, an object of another type
                ' throws InvalidCastException, and a Nothing or empty results array fails on the
                ' index.
                Return CType(Me.results(0),CropCCH())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetWaterDistrictsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Same pattern as GetCropsAllCompletedEventArgs.Result, except the first slot must hold a
        ''' WaterDistrict array or the cast throws.
        ''' </summary>
        Public ReadOnly Property Result() As WaterDistrict()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),WaterDistrict())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetNorrevoCountiesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Returns the County array from the first slot once the failure check passes.
        ''' </summary>
        Public ReadOnly Property Result() As County()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),County())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Shares CropCCH() as its result type with GetCropsAllCompletedEventArgs but is a separate
    ''' class, so handlers for the two calls take different argument types and cannot be swapped.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCropsAllFreeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CropCCH()
            Get
                Me.RaiseExceptionIfNecessary
                ' A zero-length CropCCH array passes through unchanged, so an empty reply and a
                ' populated one differ only in Length.
                Return CType(Me.results(0),CropCCH())
            End Get
        End Property
    End Class
End Namespace
