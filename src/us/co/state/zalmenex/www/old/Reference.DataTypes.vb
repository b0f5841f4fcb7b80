' Defines the data classes that carry SOAP headers, call results and asynchronous completion data
' between this client and a remote XML web service. Two classes derive from SoapHeader.
' HbAuthenticationHeader carries a user number and a session ID, and HbStatusHeader carries a
' status string and an Error. The record classes (login, errors, stations, structures, crops,
' climate series, counties, districts) hold only private fields behind get/set properties, and
' XmlSerializer fills them by matching each public property name to an element in the service's
' XML namespace. The four CompletedEventArgs classes keep the object array from an asynchronous
' call and cast its first item to a typed array each time Result is read.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace us.co.state.zalmenex.www.old
    
    ''' <summary>
    ''' Header block attached to outgoing calls. Deriving from SoapHeader lets a proxy member of
    ''' this type be bound to web methods through the SoapHeader attribute. XmlRoot with IsNullable
    ''' false means a Nothing instance is left out rather than written as an xsi:nil element. The
    ''' header is matched by element name and namespace, so the namespace on XmlType and XmlRoot
    ''' must equal the one the service expects.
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
        ''' Backing store for UserNum. Because it is an Integer with no Specified companion, it
        ''' starts at 0 and is always serialized, so a header whose UserNum was never set still
        ''' sends a user number of 0.
        ''' </summary>
        Private userNumField As Integer
        
        ''' <summary>
        ''' Backing store for SessionID. It stays Nothing until it is assigned, and XmlSerializer
        ''' omits a Nothing string element instead of sending an empty one.
        ''' </summary>
        Private sessionIDField As String
        
        ''' <summary>
        ''' Keeps any attributes on the header element that match no property. A later serialization
        ''' of the same instance writes them out again.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' The property name becomes the XML element name, not the field name. Renaming UserNum or
        ''' changing its case therefore changes the wire format and breaks matching with the
        ''' service.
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
        ''' Typed as String, while Login.sessionId is a Guid, so a value taken from a Login result
        ''' needs ToString before it can be stored here. The text is passed through with no format
        ''' check.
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
        ''' XmlAnyAttribute makes the serializer collect every attribute it cannot map to a member
        ''' into this array, so unknown attributes are kept rather than silently dropped.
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
    ''' Result shape for a login call: a session ID, a user number, a duration and an Error. The
    ''' numeric members default to 0 when their elements are absent, so a 0 cannot be told apart
    ''' from a missing value. Check the error property before relying on the others.
    ''' SerializableAttribute also allows runtime serialization of instances, and
    ''' DebuggerStepThrough makes the debugger step over these accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class Login
        
        ''' <summary>
        ''' Stored as System.Guid, so XmlSerializer parses the element text as a GUID. Text in any
        ''' other form makes deserialization fail with an InvalidOperationException instead of
        ''' leaving the field unset.
        ''' </summary>
        Private sessionIdField As System.Guid

        Private userNumField As Integer

        ''' <summary>
        ''' A Double with no unit in this code. The number is kept as received, and nothing here
        ''' turns it into a TimeSpan or an expiry time.
        ''' </summary>
        Private sessionDurationField As Double

        ''' <summary>
        ''' Nested Error object. It stays Nothing when the response has no error element, so callers
        ''' must test for Nothing before reading its members.
        ''' </summary>
        Private errorField As [Error]

        ''' <summary>
        ''' The lower-case property names in this class are the element names on the wire. Matching
        ''' is case-sensitive, so sessionId here and SessionID on the authentication header are
        ''' different XML names.
        ''' </summary>
        Public Property sessionId() As System.Guid
            Get
                Return Me.sessionIdField
            End Get
            Set(ByVal value As System.Guid)
                Me.sessionIdField = value
            End Set
        End Property

        ''' <summary>
        ''' Integer like HbAuthenticationHeader.UserNum, so this value can be copied into that
        ''' header without conversion.
        ''' </summary>
        Public Property userNum() As Integer
            Get
                Return Me.userNumField
            End Get
            Set(ByVal value As Integer)
                Me.userNumField = value
            End Set
        End Property

        Public Property sessionDuration() As Double
            Get
                Return Me.sessionDurationField
            End Get
            Set(ByVal value As Double)
                Me.sessionDurationField = value
            End Set
        End Property

        ''' <summary>
        ''' The brackets escape the VB keyword Error. The member still serializes as an element
        ''' named error, and its type is the Error class below, not the runtime's error object.
        ''' </summary>
        Public Property [error]() As [Error]
            Get
                Return Me.errorField
            End Get
            Set(ByVal value As [Error])
                Me.errorField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Error details shared by Login and HbStatusHeader: three free-text strings and one integer
    ''' code, all stored as received. Nothing here maps errorCode to a name. ErrorCodes below uses
    ''' the same Integer type for its values, so a code can be compared against a populated
    ''' ErrorCodes instance directly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class [Error]
        
        Private errorMessageField As String
        
        Private errorTypeField As String
        
        ''' <summary>
        ''' The only non-string member, so it reads 0 rather than Nothing when its element is
        ''' missing. A 0 here does not by itself show that the service sent a code.
        ''' </summary>
        Private errorCodeField As Integer
        
        Private exceptionDescriptionField As String

        ''' <summary>
        ''' Any of the string members can be Nothing on its own. The presence of one says nothing
        ''' about the others.
        ''' </summary>
        Public Property errorMessage() As String
            Get
                Return Me.errorMessageField
            End Get
            Set(ByVal value As String)
                Me.errorMessageField = value
            End Set
        End Property

        Public Property errorType() As String
            Get
                Return Me.errorTypeField
            End Get
            Set(ByVal value As String)
                Me.errorTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' No code values are fixed in this file. Compare against an ErrorCodes instance filled
        ''' from a response rather than against literal numbers written into the caller.
        ''' </summary>
        Public Property errorCode() As Integer
            Get
                Return Me.errorCodeField
            End Get
            Set(ByVal value As Integer)
                Me.errorCodeField = value
            End Set
        End Property

        ''' <summary>
        ''' Kept apart from errorMessage. Both are free text, so display code should allow for
        ''' either one being Nothing or both being set.
        ''' </summary>
        Public Property exceptionDescription() As String
            Get
                Return Me.exceptionDescriptionField
            End Get
            Set(ByVal value As String)
                Me.exceptionDescriptionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Wraps one integer version number. XmlSerializer ignores elements it cannot match, so a
    ''' namespace mismatch yields an object whose versionId stays 0 rather than raising an error.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class DbVersion

        ''' <summary>
        ''' The class's only value. It is 0 both when the element is absent and when the service
        ''' sends 0.
        ''' </summary>
        Private versionIdField As Integer

        Public Property versionId() As Integer
            Get
                Return Me.versionIdField
            End Get
            Set(ByVal value As Integer)
                Me.versionIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Sixteen integer slots that receive the service's numeric error codes through
    ''' deserialization, like any other result. Nothing assigns them in this code, so an instance
    ''' created locally with New reports 0 for every code. It must not be used for comparisons until
    ''' it has been filled from a response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class ErrorCodes
        
        ''' <summary>
        ''' Each field here backs the property of the same name with a capital first letter. Only
        ''' the property names reach the XML, so the fields can be renamed without affecting the
        ''' wire format.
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
        ''' AuthenticationErrors, SearchErrors and SoapErrors are plain integers like the rest.
        ''' Nothing in this class groups the individual codes under them or relates one value to
        ''' another.
        ''' </summary>
        Private authenticationErrorsField As Integer
        
        Private searchErrorsField As Integer
        
        Private soapErrorsField As Integer

        ''' <summary>
        ''' The capitalised property names are the exact element names the serializer expects.
        ''' Changing their case leaves the matching value at 0 after deserialization.
        ''' </summary>
        Public Property WebServiceException() As Integer
            Get
                Return Me.webServiceExceptionField
            End Get
            Set(ByVal value As Integer)
                Me.webServiceExceptionField = value
            End Set
        End Property

        ''' <summary>
        ''' AuthHeaderMissing and AuthHeaderIncomplete are separate slots, so code checking for
        ''' header problems has to compare an Error.errorCode against both.
        ''' </summary>
        Public Property AuthHeaderMissing() As Integer
            Get
                Return Me.authHeaderMissingField
            End Get
            Set(ByVal value As Integer)
                Me.authHeaderMissingField = value
            End Set
        End Property

        Public Property AuthHeaderIncomplete() As Integer
            Get
                Return Me.authHeaderIncompleteField
            End Get
            Set(ByVal value As Integer)
                Me.authHeaderIncompleteField = value
            End Set
        End Property

        Public Property AuthErrorGeneral() As Integer
            Get
                Return Me.authErrorGeneralField
            End Get
            Set(ByVal value As Integer)
                Me.authErrorGeneralField = value
            End Set
        End Property

        Public Property AuthSessionCorrupt() As Integer
            Get
                Return Me.authSessionCorruptField
            End Get
            Set(ByVal value As Integer)
                Me.authSessionCorruptField = value
            End Set
        End Property

        Public Property AuthUserIDInvalid() As Integer
            Get
                Return Me.authUserIDInvalidField
            End Get
            Set(ByVal value As Integer)
                Me.authUserIDInvalidField = value
            End Set
        End Property

        ''' <summary>
        ''' Several session-related codes (corrupt, invalid, invalid for user, expired) are kept as
        ''' distinct slots. Collapsing them in caller code requires listing each one explicitly.
        ''' </summary>
        Public Property AuthSessionInvalid() As Integer
            Get
                Return Me.authSessionInvalidField
            End Get
            Set(ByVal value As Integer)
                Me.authSessionInvalidField = value
            End Set
        End Property

        Public Property AuthUserInvalidForSession() As Integer
            Get
                Return Me.authUserInvalidForSessionField
            End Get
            Set(ByVal value As Integer)
                Me.authUserInvalidForSessionField = value
            End Set
        End Property

        Public Property AuthSessionExpired() As Integer
            Get
                Return Me.authSessionExpiredField
            End Get
            Set(ByVal value As Integer)
                Me.authSessionExpiredField = value
            End Set
        End Property

        Public Property AuthFailed() As Integer
            Get
                Return Me.authFailedField
            End Get
            Set(ByVal value As Integer)
                Me.authFailedField = value
            End Set
        End Property

        ''' <summary>
        ''' SearchTooBroad, ParameterFormatInvalid and ParameterMissing are not auth codes but sit
        ''' in the same flat list. Their order in the class has no effect on their values.
        ''' </summary>
        Public Property SearchTooBroad() As Integer
            Get
                Return Me.searchTooBroadField
            End Get
            Set(ByVal value As Integer)
                Me.searchTooBroadField = value
            End Set
        End Property

        Public Property ParameterFormatInvalid() As Integer
            Get
                Return Me.parameterFormatInvalidField
            End Get
            Set(ByVal value As Integer)
                Me.parameterFormatInvalidField = value
            End Set
        End Property

        Public Property ParameterMissing() As Integer
            Get
                Return Me.parameterMissingField
            End Get
            Set(ByVal value As Integer)
                Me.parameterMissingField = value
            End Set
        End Property

        Public Property AuthenticationErrors() As Integer
            Get
                Return Me.authenticationErrorsField
            End Get
            Set(ByVal value As Integer)
                Me.authenticationErrorsField = value
            End Set
        End Property

        Public Property SearchErrors() As Integer
            Get
                Return Me.searchErrorsField
            End Get
            Set(ByVal value As Integer)
                Me.searchErrorsField = value
            End Set
        End Property

        Public Property SoapErrors() As Integer
            Get
                Return Me.soapErrorsField
            End Get
            Set(ByVal value As Integer)
                Me.soapErrorsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes one measurement series: a number, type and quality strings, a time step, a start
    ''' and end year, an identifier, a value count and a source. Each member is stored
    ''' independently, and nothing checks that startYear is not after endYear or that
    ''' measurementCount agrees with the span.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class StructureMeasurementType
        
        ''' <summary>
        ''' Integer key for the series as sent by the service. It is 0 when absent and is not
        ''' generated or checked here.
        ''' </summary>
        Private measurementNumField As Integer
        
        Private measurementTypeField As String
        
        Private qualityField As String
        
        Private typeField As String
        
        Private timeStepField As String
        
        Private startYearField As Integer
        
        Private endYearField As Integer
        
        Private identifierField As String
        
        Private measurementCountField As Integer
        
        Private sourceField As String

        Public Property measurementNum() As Integer
            Get
                Return Me.measurementNumField
            End Get
            Set(ByVal value As Integer)
                Me.measurementNumField = value
            End Set
        End Property

        Public Property measurementType() As String
            Get
                Return Me.measurementTypeField
            End Get
            Set(ByVal value As String)
                Me.measurementTypeField = value
            End Set
        End Property

        Public Property quality() As String
            Get
                Return Me.qualityField
            End Get
            Set(ByVal value As String)
                Me.qualityField = value
            End Set
        End Property

        ''' <summary>
        ''' The brackets escape the keyword Type. The XML element is named type, and it is a
        ''' separate member from measurementType, so neither fills the other.
        ''' </summary>
        Public Property [type]() As String
            Get
                Return Me.typeField
            End Get
            Set(ByVal value As String)
                Me.typeField = value
            End Set
        End Property

        Public Property timeStep() As String
            Get
                Return Me.timeStepField
            End Get
            Set(ByVal value As String)
                Me.timeStepField = value
            End Set
        End Property

        ''' <summary>
        ''' Plain integer years with no DateTime conversion. A missing element gives year 0, which
        ''' DateTime cannot represent, so check for 0 before building dates from startYear or
        ''' endYear.
        ''' </summary>
        Public Property startYear() As Integer
            Get
                Return Me.startYearField
            End Get
            Set(ByVal value As Integer)
                Me.startYearField = value
            End Set
        End Property

        Public Property endYear() As Integer
            Get
                Return Me.endYearField
            End Get
            Set(ByVal value As Integer)
                Me.endYearField = value
            End Set
        End Property

        Public Property identifier() As String
            Get
                Return Me.identifierField
            End Get
            Set(ByVal value As String)
                Me.identifierField = value
            End Set
        End Property

        ''' <summary>
        ''' Reported by the service, not computed from the years. For startYear 1990 and endYear
        ''' 1999 the inclusive span is 1999 - 1990 + 1 = 10 years, and this count is stored
        ''' separately and need not equal it.
        ''' </summary>
        Public Property measurementCount() As Integer
            Get
                Return Me.measurementCountField
            End Get
            Set(ByVal value As Integer)
                Me.measurementCountField = value
            End Set
        End Property

        ''' <summary>
        ''' Source is free text. Like quality and identifier, it is passed through unchanged, with
        ''' no lookup or validation here.
        ''' </summary>
        Public Property source() As String
            Get
                Return Me.sourceField
            End Get
            Set(ByVal value As String)
                Me.sourceField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One time-series point holding an amount with two month and year pairs, irrMonth/irrYear and
    ''' calMonth/calYear. Both pairs come from the service, and no code here converts one into the
    ''' other, so setting one pair leaves the other unchanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class StructureDiversionsTS
        
        ''' <summary>
        ''' Month numbers are stored as sent. Nothing limits them to 1 to 12, and a missing element
        ''' leaves 0.
        ''' </summary>
        Private irrMonthField As Integer
        
        Private irrYearField As Integer
        
        Private calMonthField As Integer
        
        Private calYearField As Integer
        
        ''' <summary>
        ''' Single keeps about seven significant digits, so large amounts are rounded when
        ''' deserialized. For example, 12345678.9 is stored as 12345679.
        ''' </summary>
        Private amountField As Single

        Public Property irrMonth() As Integer
            Get
                Return Me.irrMonthField
            End Get
            Set(ByVal value As Integer)
                Me.irrMonthField = value
            End Set
        End Property

        Public Property irrYear() As Integer
            Get
                Return Me.irrYearField
            End Get
            Set(ByVal value As Integer)
                Me.irrYearField = value
            End Set
        End Property

        Public Property calMonth() As Integer
            Get
                Return Me.calMonthField
            End Get
            Set(ByVal value As Integer)
                Me.calMonthField = value
            End Set
        End Property

        Public Property calYear() As Integer
            Get
                Return Me.calYearField
            End Get
            Set(ByVal value As Integer)
                Me.calYearField = value
            End Set
        End Property

        Public Property amount() As Single
            Get
                Return Me.amountField
            End Get
            Set(ByVal value As Single)
                Me.amountField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One row per calendar year and land use, with a total acreage. Nothing here sums rows, so
    ''' totals across land uses must be added by the caller. As a Single, acresTotal has the same
    ''' seven-digit precision limit.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class CropIrrigationSummary
        
        Private calYearField As Integer
        
        ''' <summary>
        ''' Land use is matched only as a string. Grouping rows by it depends on exact text,
        ''' including case and spacing.
        ''' </summary>
        Private landUseField As String
        
        Private acresTotalField As Single

        Public Property calYear() As Integer
            Get
                Return Me.calYearField
            End Get
            Set(ByVal value As Integer)
                Me.calYearField = value
            End Set
        End Property

        Public Property landUse() As String
            Get
                Return Me.landUseField
            End Get
            Set(ByVal value As String)
                Me.landUseField = value
            End Set
        End Property

        Public Property acresTotal() As Single
            Get
                Return Me.acresTotalField
            End Get
            Set(ByVal value As Single)
                Me.acresTotalField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds, for one calendar year, four frost events as separate month and day integers (first
    ''' and last, each named with 32 and with 28) rather than as dates. To get a DateTime the caller
    ''' combines calYear with a month and day pair. A missing element leaves 0, and New
    ''' DateTime(2000, 0, 0) throws ArgumentOutOfRangeException, so test for 0 first.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class FrostDate
        
        ''' <summary>
        ''' The only year in the record. All eight month and day fields are read against it.
        ''' </summary>
        Private calYearField As Integer
        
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
            Set(ByVal value As Integer)
                Me.calYearField = value
            End Set
        End Property

        ''' <summary>
        ''' Month as sent. Nothing enforces 1 to 12 or pairs it with a valid day, so a day of 31 in
        ''' a 30-day month is only caught when a DateTime is built from it.
        ''' </summary>
        Public Property calMonthFirst32Frost() As Integer
            Get
                Return Me.calMonthFirst32FrostField
            End Get
            Set(ByVal value As Integer)
                Me.calMonthFirst32FrostField = value
            End Set
        End Property

        Public Property calDayFirst32Frost() As Integer
            Get
                Return Me.calDayFirst32FrostField
            End Get
            Set(ByVal value As Integer)
                Me.calDayFirst32FrostField = value
            End Set
        End Property

        Public Property calMonthLast32Frost() As Integer
            Get
                Return Me.calMonthLast32FrostField
            End Get
            Set(ByVal value As Integer)
                Me.calMonthLast32FrostField = value
            End Set
        End Property

        Public Property calDayLast32Frost() As Integer
            Get
                Return Me.calDayLast32FrostField
            End Get
            Set(ByVal value As Integer)
                Me.calDayLast32FrostField = value
            End Set
        End Property

        ''' <summary>
        ''' The 28-named fields mirror the 32-named ones but are filled independently. One set can
        ''' be present while the other stays at 0.
        ''' </summary>
        Public Property calMonthFirst28Frost() As Integer
            Get
                Return Me.calMonthFirst28FrostField
            End Get
            Set(ByVal value As Integer)
                Me.calMonthFirst28FrostField = value
            End Set
        End Property

        Public Property calDayFirst28Frost() As Integer
            Get
                Return Me.calDayFirst28FrostField
            End Get
            Set(ByVal value As Integer)
                Me.calDayFirst28FrostField = value
            End Set
        End Property

        Public Property calMonthLast28Frost() As Integer
            Get
                Return Me.calMonthLast28FrostField
            End Get
            Set(ByVal value As Integer)
                Me.calMonthLast28FrostField = value
            End Set
        End Property

        Public Property calDayLast28Frost() As Integer
            Get
                Return Me.calDayLast28FrostField
            End Get
            Set(ByVal value As Integer)
                Me.calDayLast28FrostField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One monthly value for a calendar year and month. meanTemp is a Decimal, so the received
    ''' digits are kept exactly in base 10. measUnit names the unit as a string, and no conversion
    ''' happens here, so values with different measUnit must not be averaged or compared directly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class MonthlyTemp
        
        Private calYearField As Integer
        
        Private calMonthField As Integer
        
        ''' <summary>
        ''' Decimal avoids the binary rounding of Single and Double. For example, 0.1 is stored
        ''' exactly, and sums of monthly values stay exact until converted.
        ''' </summary>
        Private meanTempField As Decimal
        
        Private measUnitField As String

        Public Property calYear() As Integer
            Get
                Return Me.calYearField
            End Get
            Set(ByVal value As Integer)
                Me.calYearField = value
            End Set
        End Property

        Public Property calMonth() As Integer
            Get
                Return Me.calMonthField
            End Get
            Set(ByVal value As Integer)
                Me.calMonthField = value
            End Set
        End Property

        Public Property meanTemp() As Decimal
            Get
                Return Me.meanTempField
            End Get
            Set(ByVal value As Decimal)
                Me.meanTempField = value
            End Set
        End Property

        Public Property measUnit() As String
            Get
                Return Me.measUnitField
            End Get
            Set(ByVal value As String)
                Me.measUnitField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Shares calYear, calMonth and measUnit with MonthlyTemp but is a separate type with no common
    ''' base class. Code handling both must treat them separately or copy fields across.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class MonthlyPrecip
        
        Private calYearField As Integer
        
        Private calMonthField As Integer
        
        ''' <summary>
        ''' Decimal total for the month. Adding twelve months gives an exact Decimal sum, provided
        ''' all rows carry the same measUnit.
        ''' </summary>
        Private totalPrecipField As Decimal
        
        Private measUnitField As String

        Public Property calYear() As Integer
            Get
                Return Me.calYearField
            End Get
            Set(ByVal value As Integer)
                Me.calYearField = value
            End Set
        End Property

        Public Property calMonth() As Integer
            Get
                Return Me.calMonthField
            End Get
            Set(ByVal value As Integer)
                Me.calMonthField = value
            End Set
        End Property

        Public Property totalPrecip() As Decimal
            Get
                Return Me.totalPrecipField
            End Get
            Set(ByVal value As Decimal)
                Me.totalPrecipField = value
            End Set
        End Property

        Public Property measUnit() As String
            Get
                Return Me.measUnitField
            End Get
            Set(ByVal value As String)
                Me.measUnitField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes one station: identity, administrative and location fields, then three groups of
    ''' four integers (id, start, end, count) for the mean temperature, precipitation and frost
    ''' series. The groups are independent, so a station can report a frost range whose span or
    ''' count differs from its precipitation range. Any group can be all zeros when its elements are
    ''' missing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class ClimateStation
        
        ''' <summary>
        ''' Integer station number, distinct from the string stationID. The two are not derived from
        ''' each other here.
        ''' </summary>
        Private stationNumField As Integer
        
        Private stationNameField As String
        
        Private stationIDField As String
        
        ''' <summary>
        ''' Integer, as on WaterDistrict and Structure, so values can be compared across those
        ''' classes without conversion.
        ''' </summary>
        Private divField As Integer
        
        Private wdField As Integer
        
        Private countyField As String
        
        Private stateField As String
        
        ''' <summary>
        ''' Held as a String, not a number, so any leading zeros in the value survive the round
        ''' trip.
        ''' </summary>
        Private hUCField As String
        
        ''' <summary>
        ''' Decimal with no unit stated in this code. Structure.elev uses the same type.
        ''' </summary>
        Private elevField As Decimal
        
        ''' <summary>
        ''' The field name starts in lower case while the property is UTM_x. Only the property name
        ''' reaches the XML, so the field can be renamed freely but the property cannot.
        ''' </summary>
        Private uTM_xField As Decimal
        
        Private uTM_yField As Decimal
        
        ''' <summary>
        ''' Decimal keeps the received digits exactly. Nothing here checks a range or converts
        ''' between these values and the UTM pair.
        ''' </summary>
        Private latdecdegField As Decimal
        
        Private longdecdegField As Decimal
        
        ''' <summary>
        ''' Free text, passed through unchanged.
        ''' </summary>
        Private dataSourceField As String
        
        ''' <summary>
        ''' First of the four integers for the mean temperature series. The precip and frost groups
        ''' below follow the same id, start, end and count layout.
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
            Set(ByVal value As Integer)
                Me.stationNumField = value
            End Set
        End Property

        Public Property stationName() As String
            Get
                Return Me.stationNameField
            End Get
            Set(ByVal value As String)
                Me.stationNameField = value
            End Set
        End Property

        Public Property stationID() As String
            Get
                Return Me.stationIDField
            End Get
            Set(ByVal value As String)
                Me.stationIDField = value
            End Set
        End Property

        Public Property div() As Integer
            Get
                Return Me.divField
            End Get
            Set(ByVal value As Integer)
                Me.divField = value
            End Set
        End Property

        Public Property wd() As Integer
            Get
                Return Me.wdField
            End Get
            Set(ByVal value As Integer)
                Me.wdField = value
            End Set
        End Property

        Public Property county() As String
            Get
                Return Me.countyField
            End Get
            Set(ByVal value As String)
                Me.countyField = value
            End Set
        End Property

        Public Property state() As String
            Get
                Return Me.stateField
            End Get
            Set(ByVal value As String)
                Me.stateField = value
            End Set
        End Property

        Public Property HUC() As String
            Get
                Return Me.hUCField
            End Get
            Set(ByVal value As String)
                Me.hUCField = value
            End Set
        End Property

        Public Property elev() As Decimal
            Get
                Return Me.elevField
            End Get
            Set(ByVal value As Decimal)
                Me.elevField = value
            End Set
        End Property

        Public Property UTM_x() As Decimal
            Get
                Return Me.uTM_xField
            End Get
            Set(ByVal value As Decimal)
                Me.uTM_xField = value
            End Set
        End Property

        Public Property UTM_y() As Decimal
            Get
                Return Me.uTM_yField
            End Get
            Set(ByVal value As Decimal)
                Me.uTM_yField = value
            End Set
        End Property

        Public Property latdecdeg() As Decimal
            Get
                Return Me.latdecdegField
            End Get
            Set(ByVal value As Decimal)
                Me.latdecdegField = value
            End Set
        End Property

        Public Property longdecdeg() As Decimal
            Get
                Return Me.longdecdegField
            End Get
            Set(ByVal value As Decimal)
                Me.longdecdegField = value
            End Set
        End Property

        Public Property dataSource() As String
            Get
                Return Me.dataSourceField
            End Get
            Set(ByVal value As String)
                Me.dataSourceField = value
            End Set
        End Property

        Public Property meanTempId() As Integer
            Get
                Return Me.meanTempIdField
            End Get
            Set(ByVal value As Integer)
                Me.meanTempIdField = value
            End Set
        End Property

        ''' <summary>
        ''' Start and end are plain integers with no ordering check, and both are 0 when absent.
        ''' Compute a span only after checking both: start 1971 and end 2000 give 2000 - 1971 + 1 =
        ''' 30 years inclusive.
        ''' </summary>
        Public Property meanTempStart() As Integer
            Get
                Return Me.meanTempStartField
            End Get
            Set(ByVal value As Integer)
                Me.meanTempStartField = value
            End Set
        End Property

        Public Property meanTempEnd() As Integer
            Get
                Return Me.meanTempEndField
            End Get
            Set(ByVal value As Integer)
                Me.meanTempEndField = value
            End Set
        End Property

        ''' <summary>
        ''' Reported separately from the year range and not derived from it, so it can differ from
        ''' the span computed from start and end.
        ''' </summary>
        Public Property meanTempCount() As Integer
            Get
                Return Me.meanTempCountField
            End Get
            Set(ByVal value As Integer)
                Me.meanTempCountField = value
            End Set
        End Property

        Public Property precipId() As Integer
            Get
                Return Me.precipIdField
            End Get
            Set(ByVal value As Integer)
                Me.precipIdField = value
            End Set
        End Property

        Public Property precipStart() As Integer
            Get
                Return Me.precipStartField
            End Get
            Set(ByVal value As Integer)
                Me.precipStartField = value
            End Set
        End Property

        Public Property precipEnd() As Integer
            Get
                Return Me.precipEndField
            End Get
            Set(ByVal value As Integer)
                Me.precipEndField = value
            End Set
        End Property

        Public Property precipCount() As Integer
            Get
                Return Me.precipCountField
            End Get
            Set(ByVal value As Integer)
                Me.precipCountField = value
            End Set
        End Property

        ''' <summary>
        ''' The frost group carries the same four-part layout. FrostDate rows hold the values
        ''' themselves, while this group only describes their range and count.
        ''' </summary>
        Public Property frostId() As Integer
            Get
                Return Me.frostIdField
            End Get
            Set(ByVal value As Integer)
                Me.frostIdField = value
            End Set
        End Property

        Public Property frostStart() As Integer
            Get
                Return Me.frostStartField
            End Get
            Set(ByVal value As Integer)
                Me.frostStartField = value
            End Set
        End Property

        Public Property frostEnd() As Integer
            Get
                Return Me.frostEndField
            End Get
            Set(ByVal value As Integer)
                Me.frostEndField = value
            End Set
        End Property

        Public Property frostCount() As Integer
            Get
                Return Me.frostCountField
            End Get
            Set(ByVal value As Integer)
                Me.frostCountField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The brackets escape the VB keyword Structure, and the XML type keeps the plain name. Holds
    ''' names and identifiers, map coordinates, and a location split into numbered parts, each
    ''' followed by separate direction or suffix strings. All parts are stored independently, with
    ''' no cross-checks.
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
        ''' A String rather than a number, so its text, including any leading zeros, is kept
        ''' unchanged. Unlike the Integer wd on ClimateStation, it cannot be compared numerically
        ''' without parsing.
        ''' </summary>
        Private wdidField As String
        
        Private ciuField As String
        
        Private uTM_xField As Decimal
        
        Private uTM_yField As Decimal
        
        Private latdecdegField As Decimal
        
        Private longdecdegField As Decimal
        
        Private pmField As String
        
        ''' <summary>
        ''' Numeric part only. The direction sits in township_dir and a further string in
        ''' township_a, so a full textual form has to be rebuilt from all three.
        ''' </summary>
        Private townshipField As Integer
        
        Private township_dirField As String
        
        Private township_aField As String
        
        ''' <summary>
        ''' Same number-plus-strings split as township, using range_dir and range_a.
        ''' </summary>
        Private rangeField As Integer
        
        Private range_dirField As String
        
        Private range_aField As String
        
        ''' <summary>
        ''' Integer section paired with the string sec_a. A missing element leaves 0.
        ''' </summary>
        Private secField As Integer
        
        Private sec_aField As String
        
        ''' <summary>
        ''' qtr160, qtr40 and qtr10 are three strings held independently. Nothing checks that they
        ''' agree with one another or with sec.
        ''' </summary>
        Private qtr160Field As String
        
        Private qtr40Field As String
        
        Private qtr10Field As String
        
        ''' <summary>
        ''' The integer and its direction string in coordsns_dir are separate members, so they must
        ''' be read together. The same holds for coordsew and coordsew_dir.
        ''' </summary>
        Private coordsnsField As Integer
        
        Private coordsns_dirField As String
        
        Private coordsewField As Integer
        
        Private coordsew_dirField As String
        
        Private countyField As String
        
        ''' <summary>
        ''' Decimal like ClimateStation.elev, and 0 when absent, which cannot be told apart from a
        ''' real value of 0.
        ''' </summary>
        Private elevField As Decimal

        Public Property structureName() As String
            Get
                Return Me.structureNameField
            End Get
            Set(ByVal value As String)
                Me.structureNameField = value
            End Set
        End Property

        Public Property structureType() As String
            Get
                Return Me.structureTypeField
            End Get
            Set(ByVal value As String)
                Me.structureTypeField = value
            End Set
        End Property

        Public Property div() As Integer
            Get
                Return Me.divField
            End Get
            Set(ByVal value As Integer)
                Me.divField = value
            End Set
        End Property

        Public Property wdid() As String
            Get
                Return Me.wdidField
            End Get
            Set(ByVal value As String)
                Me.wdidField = value
            End Set
        End Property

        Public Property ciu() As String
            Get
                Return Me.ciuField
            End Get
            Set(ByVal value As String)
                Me.ciuField = value
            End Set
        End Property

        Public Property UTM_x() As Decimal
            Get
                Return Me.uTM_xField
            End Get
            Set(ByVal value As Decimal)
                Me.uTM_xField = value
            End Set
        End Property

        Public Property UTM_y() As Decimal
            Get
                Return Me.uTM_yField
            End Get
            Set(ByVal value As Decimal)
                Me.uTM_yField = value
            End Set
        End Property

        Public Property latdecdeg() As Decimal
            Get
                Return Me.latdecdegField
            End Get
            Set(ByVal value As Decimal)
                Me.latdecdegField = value
            End Set
        End Property

        Public Property longdecdeg() As Decimal
            Get
                Return Me.longdecdegField
            End Get
            Set(ByVal value As Decimal)
                Me.longdecdegField = value
            End Set
        End Property

        Public Property pm() As String
            Get
                Return Me.pmField
            End Get
            Set(ByVal value As String)
                Me.pmField = value
            End Set
        End Property

        Public Property township() As Integer
            Get
                Return Me.townshipField
            End Get
            Set(ByVal value As Integer)
                Me.townshipField = value
            End Set
        End Property

        Public Property township_dir() As String
            Get
                Return Me.township_dirField
            End Get
            Set(ByVal value As String)
                Me.township_dirField = value
            End Set
        End Property

        Public Property township_a() As String
            Get
                Return Me.township_aField
            End Get
            Set(ByVal value As String)
                Me.township_aField = value
            End Set
        End Property

        Public Property range() As Integer
            Get
                Return Me.rangeField
            End Get
            Set(ByVal value As Integer)
                Me.rangeField = value
            End Set
        End Property

        Public Property range_dir() As String
            Get
                Return Me.range_dirField
            End Get
            Set(ByVal value As String)
                Me.range_dirField = value
            End Set
        End Property

        Public Property range_a() As String
            Get
                Return Me.range_aField
            End Get
            Set(ByVal value As String)
                Me.range_aField = value
            End Set
        End Property

        Public Property sec() As Integer
            Get
                Return Me.secField
            End Get
            Set(ByVal value As Integer)
                Me.secField = value
            End Set
        End Property

        Public Property sec_a() As String
            Get
                Return Me.sec_aField
            End Get
            Set(ByVal value As String)
                Me.sec_aField = value
            End Set
        End Property

        Public Property qtr160() As String
            Get
                Return Me.qtr160Field
            End Get
            Set(ByVal value As String)
                Me.qtr160Field = value
            End Set
        End Property

        Public Property qtr40() As String
            Get
                Return Me.qtr40Field
            End Get
            Set(ByVal value As String)
                Me.qtr40Field = value
            End Set
        End Property

        Public Property qtr10() As String
            Get
                Return Me.qtr10Field
            End Get
            Set(ByVal value As String)
                Me.qtr10Field = value
            End Set
        End Property

        Public Property coordsns() As Integer
            Get
                Return Me.coordsnsField
            End Get
            Set(ByVal value As Integer)
                Me.coordsnsField = value
            End Set
        End Property

        Public Property coordsns_dir() As String
            Get
                Return Me.coordsns_dirField
            End Get
            Set(ByVal value As String)
                Me.coordsns_dirField = value
            End Set
        End Property

        Public Property coordsew() As Integer
            Get
                Return Me.coordsewField
            End Get
            Set(ByVal value As Integer)
                Me.coordsewField = value
            End Set
        End Property

        Public Property coordsew_dir() As String
            Get
                Return Me.coordsew_dirField
            End Get
            Set(ByVal value As String)
                Me.coordsew_dirField = value
            End Set
        End Property

        Public Property county() As String
            Get
                Return Me.countyField
            End Get
            Set(ByVal value As String)
                Me.countyField = value
            End Set
        End Property

        Public Property elev() As Decimal
            Get
                Return Me.elevField
            End Get
            Set(ByVal value As Decimal)
                Me.elevField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One coefficient row for a crop: a crop number and name, a growth-curve type, an integer
    ''' method flag, an integer curve position and a Single coefficient. Several rows can share a
    ''' crop number, and nothing here groups or sorts them by curveValue, so callers that need a
    ''' sequence must order the rows themselves.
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
        
        ''' <summary>
        ''' An Integer whose values are not defined in this code. Pass it through unchanged rather
        ''' than interpreting it.
        ''' </summary>
        Private cuMethodFlagField As Integer
        
        Private curveValueField As Integer
        
        Private coefficientField As Single

        ''' <summary>
        ''' This mixed-case name is the exact element name. CropCCH has a property with the same
        ''' name and type, so rows from the two classes can be joined on it.
        ''' </summary>
        Public Property CU_method_crop_num() As Integer
            Get
                Return Me.cU_method_crop_numField
            End Get
            Set(ByVal value As Integer)
                Me.cU_method_crop_numField = value
            End Set
        End Property

        Public Property cropname() As String
            Get
                Return Me.cropnameField
            End Get
            Set(ByVal value As String)
                Me.cropnameField = value
            End Set
        End Property

        Public Property growthCurveType() As String
            Get
                Return Me.growthCurveTypeField
            End Get
            Set(ByVal value As String)
                Me.growthCurveTypeField = value
            End Set
        End Property

        Public Property cuMethodFlag() As Integer
            Get
                Return Me.cuMethodFlagField
            End Get
            Set(ByVal value As Integer)
                Me.cuMethodFlagField = value
            End Set
        End Property

        Public Property curveValue() As Integer
            Get
                Return Me.curveValueField
            End Get
            Set(ByVal value As Integer)
                Me.curveValueField = value
            End Set
        End Property

        Public Property coefficient() As Single
            Get
                Return Me.coefficientField
            End Get
            Set(ByVal value As Single)
                Me.coefficientField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Wraps one county name string. GetNorrevoCountiesCompletedEventArgs returns an array of
    ''' these.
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
            Set(ByVal value As String)
                Me.countyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One district with two integers and a name. GetWaterDistrictsCompletedEventArgs returns an
    ''' array of these.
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

        ''' <summary>
        ''' The property names wd and div match those on ClimateStation, with the same Integer type.
        ''' </summary>
        Public Property wd() As Integer
            Get
                Return Me.wdField
            End Get
            Set(ByVal value As Integer)
                Me.wdField = value
            End Set
        End Property

        Public Property div() As Integer
            Get
                Return Me.divField
            End Get
            Set(ByVal value As Integer)
                Me.divField = value
            End Set
        End Property

        Public Property wd_name() As String
            Get
                Return Me.wd_nameField
            End Get
            Set(ByVal value As String)
                Me.wd_nameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Per-crop parameters: planting and harvest month and day, day counts, moisture and root
    ''' values as Single, two frost method names as strings, and cutting intervals. Dates are split
    ''' into month and day integers with no year, so any DateTime needs a chosen year, and a missing
    ''' element leaves 0. Both the GetCropsAll and GetCropsAllFree completion args return arrays of
    ''' this type.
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
            ''' Month and day are separate, with no validity check. 2 and 30 would both be accepted
            ''' here and fail only when turned into a DateTime.
            ''' </summary>
            Private plantingmonField As Integer

            Private plantingdayField As Integer

            Private harvestmonField As Integer

            Private harvestdayField As Integer

            ''' <summary>
            ''' Day counts are plain integers, and any date arithmetic is left to the caller. For
            ''' planting on April 15, adding 60 days gives June 14 (15 days to April 30, 31 to May
            ''' 31, 14 more).
            ''' </summary>
            Private daystofullcoverField As Integer

            Private lengthofseasonField As Integer

            ''' <summary>
            ''' Single values whose units are not stated here. They are stored as received, with
            ''' about seven significant digits.
            ''' </summary>
            Private tempearlymoistureField As Single

            Private templatemoistureField As Single

            Private madlevelField As Single

            Private initialrootField As Single

            Private maxrootField As Single

            Private availWaterHoldingCapField As Single

            Private maxappdepthField As Single

            ''' <summary>
            ''' The method names are kept as strings. Nothing here maps them to behaviour, so
            ''' callers must compare the exact text.
            ''' </summary>
            Private springfrostmethodField As String

            Private fallfrostmethodField As String

            ''' <summary>
            ''' The two cutting counts are stored independently. With daystofirstcut 40 and
            ''' daysbetweencuts 35, a third cut falls 40 + 2 × 35 = 110 days after the same starting
            ''' point, computed only by the caller.
            ''' </summary>
            Private daystofirstcutField As Integer

            Private daysbetweencutsField As Integer

            Public Property CU_method_crop_num() As Integer
                Get
                    Return Me.cU_method_crop_numField
                End Get
                Set(ByVal value As Integer)
                    Me.cU_method_crop_numField = value
                End Set
            End Property

            Public Property cropname() As String
                Get
                    Return Me.cropnameField
                End Get
                Set(ByVal value As String)
                    Me.cropnameField = value
                End Set
            End Property

            Public Property plantingmon() As Integer
                Get
                    Return Me.plantingmonField
                End Get
                Set(ByVal value As Integer)
                    Me.plantingmonField = value
                End Set
            End Property

            Public Property plantingday() As Integer
                Get
                    Return Me.plantingdayField
                End Get
                Set(ByVal value As Integer)
                    Me.plantingdayField = value
                End Set
            End Property

            Public Property harvestmon() As Integer
                Get
                    Return Me.harvestmonField
                End Get
                Set(ByVal value As Integer)
                    Me.harvestmonField = value
                End Set
            End Property

            Public Property harvestday() As Integer
                Get
                    Return Me.harvestdayField
                End Get
                Set(ByVal value As Integer)
                    Me.harvestdayField = value
                End Set
            End Property

            Public Property daystofullcover() As Integer
                Get
                    Return Me.daystofullcoverField
                End Get
                Set(ByVal value As Integer)
                    Me.daystofullcoverField = value
                End Set
            End Property

            Public Property lengthofseason() As Integer
                Get
                    Return Me.lengthofseasonField
                End Get
                Set(ByVal value As Integer)
                    Me.lengthofseasonField = value
                End Set
            End Property

            Public Property tempearlymoisture() As Single
                Get
                    Return Me.tempearlymoistureField
                End Get
                Set(ByVal value As Single)
                    Me.tempearlymoistureField = value
                End Set
            End Property

            Public Property templatemoisture() As Single
                Get
                    Return Me.templatemoistureField
                End Get
                Set(ByVal value As Single)
                    Me.templatemoistureField = value
                End Set
            End Property

            Public Property madlevel() As Single
                Get
                    Return Me.madlevelField
                End Get
                Set(ByVal value As Single)
                    Me.madlevelField = value
                End Set
            End Property

            Public Property initialroot() As Single
                Get
                    Return Me.initialrootField
                End Get
                Set(ByVal value As Single)
                    Me.initialrootField = value
                End Set
            End Property

            Public Property maxroot() As Single
                Get
                    Return Me.maxrootField
                End Get
                Set(ByVal value As Single)
                    Me.maxrootField = value
                End Set
            End Property

            Public Property AvailWaterHoldingCap() As Single
                Get
                    Return Me.availWaterHoldingCapField
                End Get
                Set(ByVal value As Single)
                    Me.availWaterHoldingCapField = value
                End Set
            End Property

            Public Property maxappdepth() As Single
                Get
                    Return Me.maxappdepthField
                End Get
                Set(ByVal value As Single)
                    Me.maxappdepthField = value
                End Set
            End Property

            Public Property springfrostmethod() As String
                Get
                    Return Me.springfrostmethodField
                End Get
                Set(ByVal value As String)
                    Me.springfrostmethodField = value
                End Set
            End Property

            Public Property fallfrostmethod() As String
                Get
                    Return Me.fallfrostmethodField
                End Get
                Set(ByVal value As String)
                    Me.fallfrostmethodField = value
                End Set
            End Property

            Public Property daystofirstcut() As Integer
                Get
                    Return Me.daystofirstcutField
                End Get
                Set(ByVal value As Integer)
                    Me.daystofirstcutField = value
                End Set
            End Property

            Public Property daysbetweencuts() As Integer
                Get
                    Return Me.daysbetweencutsField
                End Get
                Set(ByVal value As Integer)
                    Me.daysbetweencutsField = value
                End Set
            End Property
        End Class

    ''' <summary>
    ''' Header block read back from a service response. As a SoapHeader it carries a status string
    ''' and an Error. The IsNullable false and any-attribute rules of the authentication header
    ''' apply here too.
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
        ''' Free-text status with no values defined in this code. Compare it exactly as the service
        ''' sends it, and allow for Nothing when the element is absent.
        ''' </summary>
        Private statusField As String
        
        ''' <summary>
        ''' Same Error type as on Login. It is Nothing when the header carries no error element, so
        ''' test before reading its members.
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
        ''' Collects attributes on the status element that match no property, as on the
        ''' authentication header.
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
    ''' Completion data for the asynchronous crops call, passed to its completed event. The base
    ''' class holds the exception, the cancellation flag and the user state, and this class adds the
    ''' raw results array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCropsAllCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Object array from the asynchronous invoke. Only index 0 is read. The constructor keeps
        ''' the reference itself, so later changes to the array show through Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can create instances. The exception, cancelled
        ''' flag and user state go to the base class before results is stored.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Each read first calls RaiseExceptionIfNecessary, which throws a
        ''' TargetInvocationException wrapping the stored exception if one is set, or an
        ''' InvalidOperationException if the call was cancelled. After that, results(0) is cast to
        ''' CropCCH(). A Nothing element gives Nothing, an empty array throws
        ''' IndexOutOfRangeException, and an element of another type throws InvalidCastException.
        ''' </summary>
        Public ReadOnly Property Result() As CropCCH()
            Get
                ' Must stay before the cast, so that a failed or cancelled call reports its own
                ' exception rather than whatever indexing or casting incomplete results would
                ' throw.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CropCCH())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern as the crops args, with the first result cast to WaterDistrict(). A mismatch
    ''' between the array type placed in results(0) and WaterDistrict() shows up only when Result is
    ''' read, not when the event is raised.
    ''' </summary>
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
        
        Public ReadOnly Property Result() As WaterDistrict()
            Get
                Me.RaiseExceptionIfNecessary
                ' Cast of the first element only. Any further items in results are ignored.
                Return CType(Me.results(0),WaterDistrict())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern, with the first result cast to County(). The state check runs on every read of
    ''' Result, not just the first.
    ''' </summary>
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
        
        Public ReadOnly Property Result() As County()
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing first element passes the cast and returns Nothing, so handlers should
                ' check the array before looping over it.
                Return CType(Me.results(0),County())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Returns the same CropCCH() type as the GetCropsAll args but is a separate class. A handler
    ''' written for one completed event does not match the other's event signature.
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
                ' Same cast as in GetCropsAllCompletedEventArgs. Both can yield CropCCH arrays
                ' with identical shape, so nothing in the returned data shows which call produced
                ' them.
                Return CType(Me.results(0),CropCCH())
            End Get
        End Property
    End Class

End Namespace
