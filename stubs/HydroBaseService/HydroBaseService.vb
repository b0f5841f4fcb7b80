' Stand-in for the HydroBase web service (hbwebservice/statecu.asmx, namespace
' http://www.zalmenex.state.co.us/) that the program's wizard and data preview forms call through the
' SOAP proxy in src/us/co/state/zalmenex/www; the real service cannot be reached from here. This
' console program answers the 23 operations that the program calls, in SOAP 1.1 document/literal
' wrapped form, on http://127.0.0.1:<port>/ (port 8089 or the first argument), filtering the made-up
' data in hydrobase-data.xml beside it (or the file named by the second argument).
' Start: mono HydroBaseService.exe [port] [datafile]
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml

Module HydroBaseService

    Private Const ns As String = "http://www.zalmenex.state.co.us/"
    Private Const soapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly inv As CultureInfo = CultureInfo.InvariantCulture

    ''' <summary>
    ''' The fields of each data class as name:type (no type = string), in the proxy's declared order.
    ''' Element names are these names, case and all.
    ''' </summary>
    Private ReadOnly fieldList As New Dictionary(Of String, String) From {
        {"Login", "sessionId:guid userNum:int sessionDuration:double"},
        {"WaterDistrict", "wd:int div:int wd_name"},
        {"County", "county"},
        {"ClimateStation", "stationNum:int stationName stationID div:int wd:int county state HUC elev:decimal " &
            "UTM_x:decimal UTM_y:decimal latdecdeg:decimal longdecdeg:decimal dataSource meanTempId:int meanTempStart:int " &
            "meanTempEnd:int meanTempCount:int precipId:int precipStart:int precipEnd:int precipCount:int frostId:int " &
            "frostStart:int frostEnd:int frostCount:int"},
        {"Structure", "structureName structureType div:int wdid ciu UTM_x:decimal UTM_y:decimal latdecdeg:decimal " &
            "longdecdeg:decimal pm township:int township_dir township_a range:int range_dir range_a sec:int sec_a qtr160 " &
            "qtr40 qtr10 coordsns:int coordsns_dir coordsew:int coordsew_dir county elev:decimal"},
        {"MonthlyPrecip", "calYear:int calMonth:int totalPrecip:decimal measUnit"},
        {"MonthlyTemp", "calYear:int calMonth:int meanTemp:decimal measUnit"},
        {"FrostDate", "calYear:int calMonthFirst32Frost:int calDayFirst32Frost:int calMonthLast32Frost:int " &
            "calDayLast32Frost:int calMonthFirst28Frost:int calDayFirst28Frost:int calMonthLast28Frost:int calDayLast28Frost:int"},
        {"CropIrrigationSummary", "calYear:int landUse acresTotal:float"},
        {"StructureDiversionsTS", "irrMonth:int irrYear:int calMonth:int calYear:int amount:float"},
        {"StructureMeasurementType", "measurementNum:int measurementType quality type timeStep startYear:int endYear:int " &
            "identifier measurementCount:int source"},
        {"CropCCH", "CU_method_crop_num:int cropname plantingmon:int plantingday:int harvestmon:int harvestday:int " &
            "daystofullcover:int lengthofseason:int tempearlymoisture:float templatemoisture:float madlevel:float " &
            "initialroot:float maxroot:float AvailWaterHoldingCap:float maxappdepth:float springfrostmethod " &
            "fallfrostmethod daystofirstcut:int daysbetweencuts:int"},
        {"CropKBC", "CU_method_crop_num:int cropname growthCurveType cuMethodFlag:int curveValue:int coefficient:float"}}

    ''' <summary>
    ''' One record of the data file or of an answer: its class, its field texts (plus link keys such
    ''' as id or wdid that are not sent) and, for a series, its values by year.
    ''' </summary>
    Private Class Rec
        Public Kind As String
        Public Values As New Dictionary(Of String, String)
        Public Years As New SortedDictionary(Of Integer, String())

        Public Sub New(ByVal kind As String)
            Me.Kind = kind
        End Sub

        Default Public Property Item(ByVal name As String) As String
            Get
                Dim v As String = Nothing
                If Values.TryGetValue(name, v) Then Return v
                Return ""
            End Get
            Set(ByVal value As String)
                Values(name) = Normalize(Kind, name, value)
            End Set
        End Property
    End Class

    Private ReadOnly data As New Dictionary(Of String, List(Of Rec))
    Private ReadOnly userNums As New Dictionary(Of String, Integer)

    Sub Main(ByVal args() As String)
        Dim port As Integer = 8089
        If args.Length > 0 Then port = Integer.Parse(args(0), inv)
        Dim dataFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "hydrobase-data.xml")
        If args.Length > 1 Then dataFile = args(1)
        LoadData(dataFile)

        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("HydroBase stand-in serving " & dataFile & " at http://127.0.0.1:" & port & "/hbwebservice/statecu.asmx")
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context)
            Catch ex As Exception
                Console.WriteLine("  connection error: " & ex.Message)
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' The type of a field of a class; "" for a name that is no field of it (a link key).
    ''' </summary>
    Private Function FieldType(ByVal kind As String, ByVal name As String) As String
        Dim list As String = Nothing
        If Not fieldList.TryGetValue(kind, list) Then Return ""
        For Each f As String In list.Split(" "c)
            Dim parts() As String = f.Split(":"c)
            If parts(0) = name Then Return If(parts.Length > 1, parts(1), "string")
        Next
        Return ""
    End Function

    ''' <summary>
    ''' A field's text in the form the client's XmlSerializer reads, checked against the field's
    ''' type: plain integers, fixed-point decimals with ".", float/double in XML form.
    ''' </summary>
    Private Function Normalize(ByVal kind As String, ByVal name As String, ByVal text As String) As String
        Select Case FieldType(kind, name)
            Case "int" : Return Integer.Parse(text.Trim, NumberStyles.Integer, inv).ToString(inv)
            Case "decimal" : Return Decimal.Parse(text.Trim, NumberStyles.Float, inv).ToString(inv)
            Case "float" : Return XmlConvert.ToString(Single.Parse(text.Trim, NumberStyles.Float, inv))
            Case "double" : Return XmlConvert.ToString(Double.Parse(text.Trim, NumberStyles.Float, inv))
            Case "guid" : Return New Guid(text.Trim).ToString()
            Case Else : Return text
        End Select
    End Function

    Private Function Table(ByVal kind As String) As List(Of Rec)
        If Not data.ContainsKey(kind) Then data(kind) = New List(Of Rec)
        Return data(kind)
    End Function

    Private Function Find(ByVal kind As String, ByVal key As String, ByVal value As String) As Rec
        For Each r As Rec In Table(kind)
            If String.Equals(r(key), value, StringComparison.OrdinalIgnoreCase) Then Return r
        Next
        Return Nothing
    End Function

    Private Sub LoadData(ByVal fileName As String)
        Dim doc As New XmlDocument
        doc.Load(fileName)
        For Each e As XmlElement In doc.DocumentElement.SelectNodes("*")
            Dim r As New Rec(e.LocalName)
            For Each a As XmlAttribute In e.Attributes
                r(a.Name) = a.Value
            Next
            For Each y As XmlElement In e.SelectNodes("year")
                r.Years(Integer.Parse(y.GetAttribute("y"), inv)) = y.InnerText.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            Next
            Table(e.LocalName).Add(r)
        Next
        ' A station's and a measurement's first and last years and record counts are those of the
        ' series they name.
        For Each st As Rec In Table("ClimateStation")
            SetSpan(st, "precip", Find("MonthlyPrecip", "id", st("precipId")), "MonthlyPrecip")
            SetSpan(st, "meanTemp", Find("MonthlyTemp", "id", st("meanTempId")), "MonthlyTemp")
            SetSpan(st, "frost", Find("FrostDate", "id", st("frostId")), "FrostDate")
        Next
        For Each m As Rec In Table("StructureMeasurementType")
            Dim records As List(Of Rec) = Expand(m, "StructureDiversionsTS", 0, 0)
            If records.Count = 0 Then Continue For
            m("startYear") = records(0)("calYear")
            m("endYear") = records(records.Count - 1)("calYear")
            m("measurementCount") = records.Count
        Next
        Console.WriteLine("Loaded " & Table("WaterDistrict").Count & " districts, " & Table("County").Count & " counties, " &
                          Table("ClimateStation").Count & " climate stations, " & Table("Structure").Count & " structures, " &
                          Table("StructureMeasurementType").Count & " diversion measurements, " & Table("CropCCH").Count & " crops.")
    End Sub

    Private Sub SetSpan(ByVal st As Rec, ByVal prefix As String, ByVal series As Rec, ByVal kind As String)
        If series Is Nothing Then Return
        Dim records As List(Of Rec) = Expand(series, kind, 0, 0)
        If records.Count = 0 Then Return
        st(prefix & "Start") = records(0)("calYear")
        st(prefix & "End") = records(records.Count - 1)("calYear")
        st(prefix & "Count") = records.Count
    End Sub

    ''' <summary>
    ''' The records of a series within firstYear..lastYear (0 = no bound): for FrostDate one per
    ''' year with its eight dates, otherwise one per month that has a value ("M" = missing).
    ''' Diversions also get the irrigation year, November to October, named by the year it ends.
    ''' </summary>
    Private Function Expand(ByVal series As Rec, ByVal kind As String, ByVal firstYear As Integer, ByVal lastYear As Integer) As List(Of Rec)
        Dim result As New List(Of Rec)
        Dim fields() As String = fieldList(kind).Split(" "c)
        For Each y As KeyValuePair(Of Integer, String()) In series.Years
            If (firstYear <> 0 AndAlso y.Key < firstYear) OrElse (lastYear <> 0 AndAlso y.Key > lastYear) Then Continue For
            If kind = "FrostDate" Then
                Dim r As New Rec(kind)
                r("calYear") = y.Key
                For i As Integer = 1 To 8
                    r(fields(i).Split(":"c)(0)) = y.Value(i - 1)
                Next
                result.Add(r)
                Continue For
            End If
            For month As Integer = 1 To 12
                If y.Value(month - 1) = "M" Then Continue For
                Dim r As New Rec(kind)
                r("calYear") = y.Key
                r("calMonth") = month
                Select Case kind
                    Case "MonthlyPrecip"
                        r("totalPrecip") = y.Value(month - 1)
                        r("measUnit") = series("measUnit")
                    Case "MonthlyTemp"
                        r("meanTemp") = y.Value(month - 1)
                        r("measUnit") = series("measUnit")
                    Case "StructureDiversionsTS"
                        r("irrMonth") = (month + 1) Mod 12 + 1
                        r("irrYear") = If(month >= 11, y.Key + 1, y.Key)
                        r("amount") = y.Value(month - 1)
                End Select
                result.Add(r)
            Next
        Next
        Return result
    End Function

    Private Function Arg(ByVal request As XmlElement, ByVal name As String) As String
        For Each child As XmlNode In request.ChildNodes
            If child.LocalName = name Then Return child.InnerText
        Next
        Return Nothing
    End Function

    Private Function IntArg(ByVal request As XmlElement, ByVal name As String) As Integer
        Dim text As String = Arg(request, name)
        If text Is Nothing Then Return 0
        Return Integer.Parse(text.Trim, inv)
    End Function

    Private Function Same(ByVal a As String, ByVal b As String) As Boolean
        Return String.Equals(Trim(a), Trim(b), StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' A name search: blank or "*" matches all, otherwise the name must contain the text ("*" is a
    ''' wildcard and dropped). The program always sends MatchStyle 3, taken as "contains".
    ''' </summary>
    Private Function NameMatches(ByVal name As String, ByVal text As String) As Boolean
        text = Trim(Replace(text & "", "*", ""))
        Return text = "" OrElse name.IndexOf(text, StringComparison.OrdinalIgnoreCase) >= 0
    End Function

    ''' <summary>
    ''' The water district of a structure: the first two digits of its 7-digit WDID.
    ''' </summary>
    Private Function WdOf(ByVal s As Rec) As Integer
        Return CInt(Val(Left(s("wdid"), 2)))
    End Function

    Private Function Filter(ByVal kind As String, ByVal test As Func(Of Rec, Boolean)) As List(Of Rec)
        Return Table(kind).FindAll(Function(r) test(r))
    End Function

    Private Function SeriesRecords(ByVal seriesKind As String, ByVal id As Integer, ByVal request As XmlElement) As List(Of Rec)
        Dim series As Rec = Find(seriesKind, "id", id.ToString(inv))
        If series Is Nothing Then Return New List(Of Rec)
        Return Expand(series, seriesKind, IntArg(request, "calYearStart"), IntArg(request, "calYearEnd"))
    End Function

    ''' <summary>
    ''' The records answering one operation; Nothing for an operation this service does not offer.
    ''' </summary>
    Private Function Records(ByVal op As String, ByVal request As XmlElement) As List(Of Rec)
        Select Case op
            Case "StateCuLogin"
                ' Any user is let in; each user name keeps the number it got first.
                Dim user As String = Arg(request, "UserName") & ""
                If Not userNums.ContainsKey(user) Then userNums(user) = userNums.Count + 1
                Dim login As New Rec("Login")
                login("sessionId") = Guid.NewGuid().ToString()
                login("userNum") = userNums(user)
                login("sessionDuration") = 60
                Return New List(Of Rec) From {login}
            Case "GetCropsAll" : Return Table("CropCCH")
            Case "GetCropBcCoeffs"
                ' One record per point of each crop's coefficient curve.
                Dim result As New List(Of Rec)
                For Each c As Rec In Table("CropKBC")
                    Dim xy() As String = c("curve").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    For i As Integer = 0 To xy.Length - 2 Step 2
                        Dim r As New Rec("CropKBC")
                        For Each f As String In {"CU_method_crop_num", "cropname", "growthCurveType", "cuMethodFlag"}
                            r(f) = c(f)
                        Next
                        r("curveValue") = xy(i)
                        r("coefficient") = xy(i + 1)
                        result.Add(r)
                    Next
                Next
                Return result
            Case "GetWaterDistricts" : Return Table("WaterDistrict")
            Case "GetNorrevoCounties" : Return Table("County")
            Case "GetStructureList_WD"
                Dim wd As Integer = IntArg(request, "wd")
                Return Filter("Structure", Function(s) WdOf(s) = wd)
            Case "GetStructureList_StructName"
                Dim div As Integer = IntArg(request, "Div"), wd As Integer = IntArg(request, "WD")
                Dim text As String = Arg(request, "StructureName")
                Return Filter("Structure", Function(s) (div = 0 OrElse s("div") = div.ToString(inv)) AndAlso
                                                      (wd = 0 OrElse WdOf(s) = wd) AndAlso NameMatches(s("structureName"), text))
            Case "GetStructureList_WDID"
                Dim start As String = Trim(Arg(request, "wdidStart") & "")
                Return Filter("Structure", Function(s) s("wdid").StartsWith(start, StringComparison.Ordinal))
            Case "GetStructureList_County"
                Dim county As String = Arg(request, "county")
                Return Filter("Structure", Function(s) Same(s("county"), county))
            Case "GetStationList_WD"
                Dim wd As String = IntArg(request, "wd").ToString(inv)
                Return Filter("ClimateStation", Function(s) s("wd") = wd)
            Case "GetStationList_Div"
                Dim div As String = IntArg(request, "wdiv").ToString(inv)
                Return Filter("ClimateStation", Function(s) s("div") = div)
            Case "GetStation_ID"
                Dim id As String = Arg(request, "stationId")
                Return Filter("ClimateStation", Function(s) Same(s("stationID"), id))
            Case "GetStationList_LikeID"
                Dim text As String = Arg(request, "stationIdPartial")
                Return Filter("ClimateStation", Function(s) NameMatches(s("stationID"), text))
            Case "GetStationList_County"
                Dim county As String = Arg(request, "county")
                Return Filter("ClimateStation", Function(s) Same(s("county"), county))
            Case "GetStationList_StationName"
                Dim div As Integer = IntArg(request, "Div"), wd As Integer = IntArg(request, "WD")
                Dim text As String = Arg(request, "StationName")
                Return Filter("ClimateStation", Function(s) (div = 0 OrElse s("div") = div.ToString(inv)) AndAlso
                                                           (wd = 0 OrElse s("wd") = wd.ToString(inv)) AndAlso NameMatches(s("stationName"), text))
            Case "GetStationPrecip" : Return SeriesRecords("MonthlyPrecip", IntArg(request, "precipId"), request)
            Case "GetStationTemp" : Return SeriesRecords("MonthlyTemp", IntArg(request, "meanTempId"), request)
            Case "GetStationFrostDates" : Return SeriesRecords("FrostDate", IntArg(request, "frostDatesId"), request)
            Case "GetCropIrrigationSummary_Recent"
                ' Every year on record for the structure; the program takes the latest from it.
                Dim wdid As String = Arg(request, "wdid")
                Return Filter("CropIrrigationSummary", Function(c) Same(c("wdid"), wdid))
            Case "GetCropIrrigationSummary_Year"
                Dim wdid As String = Arg(request, "wdid"), year As String = IntArg(request, "calYear").ToString(inv)
                Return Filter("CropIrrigationSummary", Function(c) Same(c("wdid"), wdid) AndAlso c("calYear") = year)
            Case "GetStructureDiversions"
                ' The structure's total diversions (its DivTotal measurement).
                Dim wdid As String = Arg(request, "wdid")
                Dim result As New List(Of Rec)
                For Each m As Rec In Filter("StructureMeasurementType", Function(t) Same(t("wdid"), wdid) AndAlso Same(t("measurementType"), "DivTotal"))
                    result.AddRange(Expand(m, "StructureDiversionsTS", 0, 0))
                Next
                Return result
            Case "GetStructureMeasurementDiversions"
                Dim num As String = IntArg(request, "measurementNumber").ToString(inv)
                Dim type As String = Arg(request, "measurementType")
                Dim result As New List(Of Rec)
                For Each m As Rec In Filter("StructureMeasurementType", Function(t) t("measurementNum") = num AndAlso Same(t("measurementType"), type))
                    result.AddRange(Expand(m, "StructureDiversionsTS", 0, 0))
                Next
                Return result
            Case "GetStructureMeasurementTypes"
                Dim wdid As String = Arg(request, "wdid")
                Return Filter("StructureMeasurementType", Function(t) Same(t("wdid"), wdid))
            Case Else
                Return Nothing
        End Select
    End Function

    Private Sub WriteFields(ByVal w As XmlWriter, ByVal r As Rec)
        For Each f As String In fieldList(r.Kind).Split(" "c)
            Dim name As String = f.Split(":"c)(0)
            If r.Values.ContainsKey(name) Then w.WriteElementString(name, ns, r.Values(name))
        Next
    End Sub

    ''' <summary>
    ''' Reads the request envelope, and sends back &lt;op&gt;Response/&lt;op&gt;Result holding the
    ''' records (one element per record, named after its class; Login's fields directly), or a SOAP
    ''' fault with HTTP 500.
    ''' </summary>
    Private Sub Answer(ByVal context As HttpListenerContext)
        Dim op As String = "(none)"
        Dim status As Integer = 200
        Dim body As New MemoryStream
        Dim settings As New XmlWriterSettings With {.Encoding = New UTF8Encoding(False)}
        Try
            Dim doc As New XmlDocument
            doc.Load(context.Request.InputStream)
            Dim nsm As New XmlNamespaceManager(doc.NameTable)
            nsm.AddNamespace("soap", soapNs)
            ' The operation is taken from the name of the body's first child element, and the
            ' SOAPAction header is never read. An ASP.NET .asmx service routes requests by
            ' SOAPAction by default.
            Dim request As XmlElement = doc.SelectSingleNode("/soap:Envelope/soap:Body/*", nsm)
            ' Only the SOAP 1.1 envelope namespace is recognised here, so a SOAP 1.2 request gets
            ' a client fault. An ASP.NET .asmx service accepts SOAP 1.2 as well by default.
            If request Is Nothing Then Throw New ArgumentException("No SOAP 1.1 body element in the request.")
            op = request.LocalName
            Dim found As List(Of Rec) = Records(op, request)
            If found Is Nothing Then Throw New NotSupportedException("Unknown operation: " & op)
            Dim shown As New List(Of String)
            For Each child As XmlNode In request.ChildNodes
                shown.Add(child.LocalName & "=" & child.InnerText)
            Next
            Console.WriteLine(op & "(" & String.Join(", ", shown) & ") -> " & found.Count)
            Using w As XmlWriter = XmlWriter.Create(body, settings)
                StartEnvelope(w)
                w.WriteStartElement(op & "Response", ns)
                w.WriteStartElement(op & "Result", ns)
                If op = "StateCuLogin" Then
                    WriteFields(w, found(0))
                Else
                    For Each r As Rec In found
                        w.WriteStartElement(r.Kind, ns)
                        WriteFields(w, r)
                        w.WriteEndElement()
                    Next
                End If
                w.WriteEndDocument()
            End Using
        Catch ex As Exception
            Console.WriteLine(op & ": fault: " & ex.Message)
            status = 500
            body = New MemoryStream
            Using w As XmlWriter = XmlWriter.Create(body, settings)
                StartEnvelope(w)
                w.WriteStartElement("soap", "Fault", soapNs)
                w.WriteElementString("faultcode", "", If(TypeOf ex Is NotSupportedException OrElse TypeOf ex Is XmlException OrElse TypeOf ex Is FormatException OrElse TypeOf ex Is ArgumentException, "soap:Client", "soap:Server"))
                w.WriteElementString("faultstring", "", ex.Message)
                w.WriteEndDocument()
            End Using
        End Try
        Dim bytes() As Byte = body.ToArray()
        context.Response.StatusCode = status
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.ContentLength64 = bytes.Length
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
        context.Response.Close()
    End Sub

    Private Sub StartEnvelope(ByVal w As XmlWriter)
        w.WriteStartDocument()
        w.WriteStartElement("soap", "Envelope", soapNs)
        w.WriteAttributeString("xmlns", "xsi", Nothing, "http://www.w3.org/2001/XMLSchema-instance")
        w.WriteAttributeString("xmlns", "xsd", Nothing, "http://www.w3.org/2001/XMLSchema")
        w.WriteStartElement("soap", "Body", soapNs)
    End Sub

End Module
