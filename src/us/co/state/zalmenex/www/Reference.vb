' Client proxy that calls a set of SOAP operations over HTTP by handing each call to the
' SoapHttpClientProtocol base class, which serializes arguments, posts them to Url and
' deserializes the reply. Every operation has three parts. A blocking function returns results(0)
' from Invoke. A pair of Async overloads starts InvokeAsync with a cached SendOrPostCallback. A
' private handler turns the InvokeCompletedEventArgs into that operation's Completed event. Most
' operations send the instance-wide authentication header and pick up the status header from the
' reply. Url and UseDefaultCredentials share a flag that decides whether default credentials
' survive a move from a localhost endpoint to a remote one.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace us.co.state.zalmenex.www
    
    ''' <summary>
    ''' The binding name and namespace given here are repeated as request and response namespace in
    ''' each method attribute below. DebuggerStepThrough makes the debugger step over these members,
    ''' so stopping inside one needs an explicit breakpoint. DesignerCategory "code" makes the
    ''' designer open the class as code rather than as a component surface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="StateCUSoap", [Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class StateCU
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Backing store for the outgoing authentication header. Methods whose attribute list
        ''' carries a SoapHeaderAttribute naming HbAuthenticationHeaderValue have it read through
        ''' that property by name at call time. Renaming the property without also changing those
        ''' attribute strings breaks the lookup.
        ''' </summary>
        Private hbAuthenticationHeaderValueField As HbAuthenticationHeader
        
        ''' <summary>
        ''' Backing store for the header the service returns on calls that declare
        ''' HbStatusHeaderValue with direction Out. It is one field per instance. A later call
        ''' declaring the same header can replace what an earlier call left here, so read it right
        ''' after the call whose status matters.
        ''' </summary>
        Private hbStatusHeaderValueField As HbStatusHeader
        
        ''' <summary>
        ''' Completion delegates, one per operation, each pointing at the matching private
        ''' On...OperationCompleted handler. Each stays Nothing until its operation is first started
        ''' asynchronously. It is then created once and handed to every later InvokeAsync of that
        ''' operation.
        ''' </summary>
        Private GetCropsAllOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWaterDistrictsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetNorrevoCountiesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCropsAllFreeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCropBcCoeffsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStructureList_WDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStructureList_StructNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStructureList_WDIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStructureList_WDID_rangeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStructureList_CountyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStationList_WDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStationList_DivOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStation_IDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStationList_LikeIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStationList_HUCOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStationList_CountyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStationList_StationNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStationPrecipOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStationTempOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStationFrostDatesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCropIrrigationSummary_WDIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCropIrrigationSummary_WDIDYearOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCropIrrigationSummary_WDIDRangeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCropIrrigationSummary_WDIDYearRangeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStructureDiversionsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStructureMeasTypeDiversionsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStructureMeasurementTypesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetErrorCodesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetErrorDescriptionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetErrorTypeDescriptionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDbVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private StateCuLoginOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True when the credential mode counts as chosen: set by a caller through
        ''' UseDefaultCredentials, or fixed at construction for a non-local endpoint. False only
        ''' when the constructor switched default credentials on because Url pointed at a localhost
        ''' port of 1024 or more. The Url setter reads it before turning default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Takes the endpoint from application settings, then picks the credential mode from that
        ''' endpoint. A localhost endpoint on a high port gets default credentials, with the flag
        ''' left false so a later move to a remote Url can undo them. Any other endpoint keeps the
        ''' base default and is marked as chosen.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowing Url setter below, not straight to the base property. That
            ' setter's reset branch can only fire when the base Url already held is a localhost
            ' address.
            Me.Url = My.MySettings.Default.statecui_us_co_state_zalmenex_www_StateCU
            ' Example: host localhost with port 8080 gives True here. The same host with no port
            ' uses the scheme default, 80 for http, which is below 1024 and gives False.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' The shadowing UseDefaultCredentials setter also sets the flag to True as a side
                ' effect. That is why the next line has to come after this one.
                Me.UseDefaultCredentials = true
                ' Resets the flag to False so the choice above counts as automatic. With the two
                ' lines swapped, the flag would stay True and a later switch to a remote Url would
                ' keep sending default credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' With the flag True, the Url setter's reset branch can never fire for this
                ' instance. No code after construction sets the flag back to False.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Set this before calling any operation whose attribute list names it. The base class
        ''' reads the property at the moment each such call is made, so a value assigned between two
        ''' calls affects only the second.
        ''' </summary>
        Public Property HbAuthenticationHeaderValue() As HbAuthenticationHeader
            Get
                Return Me.hbAuthenticationHeaderValueField
            End Get
            Set
                Me.hbAuthenticationHeaderValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Read this after a header-bearing call to see what the service sent back. Assigning it
        ''' has no effect on requests, because every attribute naming it uses direction Out.
        ''' </summary>
        Public Property HbStatusHeaderValue() As HbStatusHeader
            Get
                Return Me.hbStatusHeaderValueField
            End Get
            Set
                Me.hbStatusHeaderValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Declared Shadows rather than Overrides. Code that holds this object through a base-class
        ''' reference sets the base Url directly and skips the credential check below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are turned off only when all three hold: the current
                ' endpoint is localhost on port 1024 or more, the flag shows they were switched on
                ' automatically, and the new endpoint is not local. Example: localhost port 8080
                ' to a remote host on 443 with the flag False resets them. Localhost 8080 to
                ' localhost 9000 keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property so the flag stays False. Assigning through
                    ' Me.UseDefaultCredentials would mark the choice as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The endpoint is stored only after the test because the test must see the old
                ' endpoint still held in MyBase.Url. A malformed new value can make
                ' IsLocalFileSystemWebService throw before this line runs, leaving the old Url in
                ' place.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, even of the value already held, marks credentials as chosen. From then
        ''' on no Url change turns them off.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by the matching private handler once the async call ends. Handlers get this proxy
        ''' as sender and an args object built from the call's results, error, cancel flag and user
        ''' state. Under the event-based async pattern the callback is posted to the synchronization
        ''' context that was current when the call started, such as a UI thread.
        ''' </summary>
        Public Event GetCropsAllCompleted As GetCropsAllCompletedEventHandler
        
        Public Event GetWaterDistrictsCompleted As GetWaterDistrictsCompletedEventHandler
        
        Public Event GetNorrevoCountiesCompleted As GetNorrevoCountiesCompletedEventHandler
        
        Public Event GetCropsAllFreeCompleted As GetCropsAllFreeCompletedEventHandler
        
        Public Event GetCropBcCoeffsCompleted As GetCropBcCoeffsCompletedEventHandler
        
        Public Event GetStructureList_WDCompleted As GetStructureList_WDCompletedEventHandler
        
        Public Event GetStructureList_StructNameCompleted As GetStructureList_StructNameCompletedEventHandler
        
        Public Event GetStructureList_WDIDCompleted As GetStructureList_WDIDCompletedEventHandler
        
        Public Event GetStructureList_WDID_rangeCompleted As GetStructureList_WDID_rangeCompletedEventHandler
        
        Public Event GetStructureList_CountyCompleted As GetStructureList_CountyCompletedEventHandler
        
        Public Event GetStationList_WDCompleted As GetStationList_WDCompletedEventHandler
        
        Public Event GetStationList_DivCompleted As GetStationList_DivCompletedEventHandler
        
        Public Event GetStation_IDCompleted As GetStation_IDCompletedEventHandler
        
        Public Event GetStationList_LikeIDCompleted As GetStationList_LikeIDCompletedEventHandler
        
        Public Event GetStationList_HUCCompleted As GetStationList_HUCCompletedEventHandler
        
        Public Event GetStationList_CountyCompleted As GetStationList_CountyCompletedEventHandler
        
        Public Event GetStationList_StationNameCompleted As GetStationList_StationNameCompletedEventHandler
        
        Public Event GetStationPrecipCompleted As GetStationPrecipCompletedEventHandler
        
        Public Event GetStationTempCompleted As GetStationTempCompletedEventHandler
        
        Public Event GetStationFrostDatesCompleted As GetStationFrostDatesCompletedEventHandler
        
        Public Event GetCropIrrigationSummary_WDIDCompleted As GetCropIrrigationSummary_WDIDCompletedEventHandler
        
        Public Event GetCropIrrigationSummary_WDIDYearCompleted As GetCropIrrigationSummary_WDIDYearCompletedEventHandler
        
        Public Event GetCropIrrigationSummary_WDIDRangeCompleted As GetCropIrrigationSummary_WDIDRangeCompletedEventHandler
        
        Public Event GetCropIrrigationSummary_WDIDYearRangeCompleted As GetCropIrrigationSummary_WDIDYearRangeCompletedEventHandler
        
        Public Event GetStructureDiversionsCompleted As GetStructureDiversionsCompletedEventHandler
        
        Public Event GetStructureMeasTypeDiversionsCompleted As GetStructureMeasTypeDiversionsCompletedEventHandler
        
        Public Event GetStructureMeasurementTypesCompleted As GetStructureMeasurementTypesCompletedEventHandler
        
        Public Event GetErrorCodesCompleted As GetErrorCodesCompletedEventHandler
        
        Public Event GetErrorDescriptionCompleted As GetErrorDescriptionCompletedEventHandler
        
        Public Event GetErrorTypeDescriptionCompleted As GetErrorTypeDescriptionCompletedEventHandler
        
        Public Event GetDbVersionCompleted As GetDbVersionCompletedEventHandler
        
        Public Event StateCuLoginCompleted As StateCuLoginCompletedEventHandler
        
        ''' <summary>
        ''' Takes no arguments, sends the authentication header and collects the status header.
        ''' Invoke blocks until the reply arrives and raises SoapException when the service answers
        ''' with a fault. Network failures surface as exceptions from the HTTP layer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetCropsAll", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCropsAll() As CropCCH()
            ' New Object(-1) {} is an empty array, matching the empty parameter list. Invoke finds
            ' this method's SOAP attributes through the name string, so the string has to stay
            ' equal to the function's own name.
            Dim results() As Object = Me.Invoke("GetCropsAll", New Object(-1) {})
            ' Element 0 of the returned array holds the deserialized return value. The cast yields
            ' Nothing when that element is Nothing.
            Return CType(results(0),CropCCH())
        End Function
        
        ''' <summary>
        ''' Passes Nothing as user state. A call started this way cannot be picked out by
        ''' CancelAsync with a token of its own.
        ''' </summary>
        Public Overloads Sub GetCropsAllAsync()
            Me.GetCropsAllAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetCropsAllAsync(ByVal userState As Object)
            ' The delegate is built on the first async GetCropsAll and kept. Every later call
            ' reuses it instead of allocating a new one.
            If (Me.GetCropsAllOperationCompleted Is Nothing) Then
                Me.GetCropsAllOperationCompleted = AddressOf Me.OnGetCropsAllOperationCompleted
            End If
            ' Returns at once without waiting for the reply. The outcome reaches
            ' OnGetCropsAllOperationCompleted with userState carried through unchanged, which lets
            ' a caller with several calls in flight tell the replies apart.
            Me.InvokeAsync("GetCropsAll", New Object(-1) {}, Me.GetCropsAllOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' arg is the InvokeCompletedEventArgs the base class built for this call. It is typed
        ''' Object only to fit the SendOrPostCallback signature.
        ''' </summary>
        Private Sub OnGetCropsAllOperationCompleted(ByVal arg As Object)
            ' GetCropsAllCompletedEvent is the hidden backing field VB creates for the event. With
            ' no subscriber, the cast and the args allocation are skipped and the reply is
            ' discarded.
            If (Not (Me.GetCropsAllCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed along rather than thrown here. A failed or
                ' canceled call therefore reaches the handler as data, not as an exception on the
                ' completion path.
                RaiseEvent GetCropsAllCompleted(Me, New GetCropsAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as GetCropsAll, returning WaterDistrict(). No RequestElementName is given, so
        ''' the request wrapper element takes the function's name, and renaming the function changes
        ''' what is sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetWaterDistricts", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWaterDistricts() As WaterDistrict()
            ' The name string and the function name must change together. Otherwise Invoke cannot
            ' find the method and fails before any request is sent.
            Dim results() As Object = Me.Invoke("GetWaterDistricts", New Object(-1) {})
            Return CType(results(0),WaterDistrict())
        End Function
        
        Public Overloads Sub GetWaterDistrictsAsync()
            Me.GetWaterDistrictsAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetWaterDistrictsAsync(ByVal userState As Object)
            ' Nothing-check and assignment are not synchronized. Two threads starting the first
            ' call at once may each create a delegate, and both point at the same handler.
            If (Me.GetWaterDistrictsOperationCompleted Is Nothing) Then
                Me.GetWaterDistrictsOperationCompleted = AddressOf Me.OnGetWaterDistrictsOperationCompleted
            End If
            ' Arguments go in the same empty-array form as the blocking call. The sync and async
            ' paths share one set of SOAP attributes through the method name.
            Me.InvokeAsync("GetWaterDistricts", New Object(-1) {}, Me.GetWaterDistrictsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWaterDistrictsOperationCompleted(ByVal arg As Object)
            ' Same subscriber test as the other handlers: no handler attached means the result is
            ' dropped without further work.
            If (Not (Me.GetWaterDistrictsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetWaterDistrictsCompleted(Me, New GetWaterDistrictsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Parameterless lookup returning County(), with both headers attached. Its four members
        ''' follow the same pattern as GetCropsAll, so changes made there apply here in the same
        ''' way.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetNorrevoCounties", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNorrevoCounties() As County()
            ' Returns once the whole reply has been read and deserialized. Nothing is cached
            ' between calls, so each call is a round trip.
            Dim results() As Object = Me.Invoke("GetNorrevoCounties", New Object(-1) {})
            Return CType(results(0),County())
        End Function
        
        Public Overloads Sub GetNorrevoCountiesAsync()
            Me.GetNorrevoCountiesAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetNorrevoCountiesAsync(ByVal userState As Object)
            ' The delegate field for this operation is separate from the others. A first call here
            ' allocates it even if other operations already have theirs.
            If (Me.GetNorrevoCountiesOperationCompleted Is Nothing) Then
                Me.GetNorrevoCountiesOperationCompleted = AddressOf Me.OnGetNorrevoCountiesOperationCompleted
            End If
            Me.InvokeAsync("GetNorrevoCounties", New Object(-1) {}, Me.GetNorrevoCountiesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetNorrevoCountiesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetNorrevoCountiesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetNorrevoCountiesCompleted(Me, New GetNorrevoCountiesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute list carries no SoapHeaderAttribute. The call neither sends
        ''' HbAuthenticationHeaderValue nor touches HbStatusHeaderValue, so it works with the header
        ''' left unset. It returns the same CropCCH() type as GetCropsAll.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetCropsAllFree", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCropsAllFree() As CropCCH()
            ' Invoked by its own name like the header-bearing calls. Only the attributes differ,
            ' not the calling code.
            Dim results() As Object = Me.Invoke("GetCropsAllFree", New Object(-1) {})
            Return CType(results(0),CropCCH())
        End Function
        
        Public Overloads Sub GetCropsAllFreeAsync()
            Me.GetCropsAllFreeAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetCropsAllFreeAsync(ByVal userState As Object)
            ' Async use follows the same lazy delegate pattern. Since no headers are declared, the
            ' status header property keeps whatever an earlier call left in it.
            If (Me.GetCropsAllFreeOperationCompleted Is Nothing) Then
                Me.GetCropsAllFreeOperationCompleted = AddressOf Me.OnGetCropsAllFreeOperationCompleted
            End If
            Me.InvokeAsync("GetCropsAllFree", New Object(-1) {}, Me.GetCropsAllFreeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCropsAllFreeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCropsAllFreeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCropsAllFreeCompleted(Me, New GetCropsAllFreeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns CropKBC(), with both headers declared. No arguments are sent, so the empty
        ''' wrapper element is the whole request body.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetCropBcCoeffs", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCropBcCoeffs() As CropKBC()
            ' Cast to the declared array type. A reply of another shape would fail earlier, during
            ' deserialization inside Invoke.
            Dim results() As Object = Me.Invoke("GetCropBcCoeffs", New Object(-1) {})
            Return CType(results(0),CropKBC())
        End Function
        
        Public Overloads Sub GetCropBcCoeffsAsync()
            Me.GetCropBcCoeffsAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetCropBcCoeffsAsync(ByVal userState As Object)
            If (Me.GetCropBcCoeffsOperationCompleted Is Nothing) Then
                Me.GetCropBcCoeffsOperationCompleted = AddressOf Me.OnGetCropBcCoeffsOperationCompleted
            End If
            Me.InvokeAsync("GetCropBcCoeffs", New Object(-1) {}, Me.GetCropBcCoeffsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCropBcCoeffsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCropBcCoeffsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCropBcCoeffsCompleted(Me, New GetCropBcCoeffsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' First operation that takes an argument. Under Wrapped, Literal style each parameter
        ''' becomes a child element named after the parameter, here wd, so renaming the parameter
        ''' changes the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureList_WD", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStructureList_WD(ByVal wd As Integer) As [Structure]()
            ' The base class pairs values with parameters by position. The array order must match
            ' the parameter order of the function above.
            Dim results() As Object = Me.Invoke("GetStructureList_WD", New Object() {wd})
            Return CType(results(0),[Structure]())
        End Function
        
        ''' <summary>
        ''' Forwards wd together with a Nothing user state to the full overload.
        ''' </summary>
        Public Overloads Sub GetStructureList_WDAsync(ByVal wd As Integer)
            Me.GetStructureList_WDAsync(wd, Nothing)
        End Sub
        
        Public Overloads Sub GetStructureList_WDAsync(ByVal wd As Integer, ByVal userState As Object)
            If (Me.GetStructureList_WDOperationCompleted Is Nothing) Then
                Me.GetStructureList_WDOperationCompleted = AddressOf Me.OnGetStructureList_WDOperationCompleted
            End If
            ' Carries the same one-element argument array as the blocking call, so both paths
            ' produce identical requests.
            Me.InvokeAsync("GetStructureList_WD", New Object() {wd}, Me.GetStructureList_WDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStructureList_WDOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStructureList_WDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStructureList_WDCompleted(Me, New GetStructureList_WDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four arguments sent in the order Div, WD, StructureName, MatchStyle. Element names keep
        ''' the parameters' exact capitalization and XML names are case-sensitive, so Div and WD
        ''' must not be recased. The client applies no check to MatchStyle's integer value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureList_StructName", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStructureList_StructName(ByVal Div As Integer, ByVal WD As Integer, ByVal StructureName As String, ByVal MatchStyle As Integer) As [Structure]()
            ' Values are boxed into the array in declaration order. Reordering the parameters
            ' without reordering this array would send values under the wrong element names.
            Dim results() As Object = Me.Invoke("GetStructureList_StructName", New Object() {Div, WD, StructureName, MatchStyle})
            Return CType(results(0),[Structure]())
        End Function
        
        Public Overloads Sub GetStructureList_StructNameAsync(ByVal Div As Integer, ByVal WD As Integer, ByVal StructureName As String, ByVal MatchStyle As Integer)
            Me.GetStructureList_StructNameAsync(Div, WD, StructureName, MatchStyle, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState goes last, after the four service arguments. It is never sent to the service;
        ''' it only comes back in the completion args.
        ''' </summary>
        Public Overloads Sub GetStructureList_StructNameAsync(ByVal Div As Integer, ByVal WD As Integer, ByVal StructureName As String, ByVal MatchStyle As Integer, ByVal userState As Object)
            If (Me.GetStructureList_StructNameOperationCompleted Is Nothing) Then
                Me.GetStructureList_StructNameOperationCompleted = AddressOf Me.OnGetStructureList_StructNameOperationCompleted
            End If
            ' The async path repeats the four-element array in the same order as the blocking
            ' call.
            Me.InvokeAsync("GetStructureList_StructName", New Object() {Div, WD, StructureName, MatchStyle}, Me.GetStructureList_StructNameOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStructureList_StructNameOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStructureList_StructNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStructureList_StructNameCompleted(Me, New GetStructureList_StructNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' wdidStart is sent as a string exactly as given. The client neither pads nor trims it, so
        ''' its format is whatever the caller passes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureList_WDID", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStructureList_WDID(ByVal wdidStart As String) As [Structure]()
            ' A Nothing string is still placed in the array. How it is serialized is left to the
            ' base class.
            Dim results() As Object = Me.Invoke("GetStructureList_WDID", New Object() {wdidStart})
            Return CType(results(0),[Structure]())
        End Function
        
        Public Overloads Sub GetStructureList_WDIDAsync(ByVal wdidStart As String)
            Me.GetStructureList_WDIDAsync(wdidStart, Nothing)
        End Sub
        
        Public Overloads Sub GetStructureList_WDIDAsync(ByVal wdidStart As String, ByVal userState As Object)
            If (Me.GetStructureList_WDIDOperationCompleted Is Nothing) Then
                Me.GetStructureList_WDIDOperationCompleted = AddressOf Me.OnGetStructureList_WDIDOperationCompleted
            End If
            Me.InvokeAsync("GetStructureList_WDID", New Object() {wdidStart}, Me.GetStructureList_WDIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStructureList_WDIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStructureList_WDIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStructureList_WDIDCompleted(Me, New GetStructureList_WDIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends two strings, wdidStart then wdidEnd. The client does not compare them, so a start
        ''' after the end is passed through for the service to handle.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureList_WDID_range", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStructureList_WDID_range(ByVal wdidStart As String, ByVal wdidEnd As String) As [Structure]()
            ' Position 0 is the start and position 1 the end, matching the parameter list.
            Dim results() As Object = Me.Invoke("GetStructureList_WDID_range", New Object() {wdidStart, wdidEnd})
            Return CType(results(0),[Structure]())
        End Function
        
        Public Overloads Sub GetStructureList_WDID_rangeAsync(ByVal wdidStart As String, ByVal wdidEnd As String)
            Me.GetStructureList_WDID_rangeAsync(wdidStart, wdidEnd, Nothing)
        End Sub
        
        Public Overloads Sub GetStructureList_WDID_rangeAsync(ByVal wdidStart As String, ByVal wdidEnd As String, ByVal userState As Object)
            If (Me.GetStructureList_WDID_rangeOperationCompleted Is Nothing) Then
                Me.GetStructureList_WDID_rangeOperationCompleted = AddressOf Me.OnGetStructureList_WDID_rangeOperationCompleted
            End If
            Me.InvokeAsync("GetStructureList_WDID_range", New Object() {wdidStart, wdidEnd}, Me.GetStructureList_WDID_rangeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStructureList_WDID_rangeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStructureList_WDID_rangeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStructureList_WDID_rangeCompleted(Me, New GetStructureList_WDID_rangeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the county as a string and returns [Structure](). The brackets let the type name
        ''' Structure, a VB keyword, be used as an identifier.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureList_County", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStructureList_County(ByVal county As String) As [Structure]()
            ' Single-element argument array, with the same positional rule as the other
            ' one-argument calls.
            Dim results() As Object = Me.Invoke("GetStructureList_County", New Object() {county})
            Return CType(results(0),[Structure]())
        End Function
        
        Public Overloads Sub GetStructureList_CountyAsync(ByVal county As String)
            Me.GetStructureList_CountyAsync(county, Nothing)
        End Sub
        
        Public Overloads Sub GetStructureList_CountyAsync(ByVal county As String, ByVal userState As Object)
            If (Me.GetStructureList_CountyOperationCompleted Is Nothing) Then
                Me.GetStructureList_CountyOperationCompleted = AddressOf Me.OnGetStructureList_CountyOperationCompleted
            End If
            Me.InvokeAsync("GetStructureList_County", New Object() {county}, Me.GetStructureList_CountyOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStructureList_CountyOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStructureList_CountyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStructureList_CountyCompleted(Me, New GetStructureList_CountyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns ClimateStation() and takes an integer named wd, like the structure lookup of the
        ''' same suffix. The two differ only in operation name and result type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationList_WD", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStationList_WD(ByVal wd As Integer) As ClimateStation()
            ' The integer goes into the array boxed as Object. The serializer writes it back out
            ' as an integer element.
            Dim results() As Object = Me.Invoke("GetStationList_WD", New Object() {wd})
            Return CType(results(0),ClimateStation())
        End Function
        
        Public Overloads Sub GetStationList_WDAsync(ByVal wd As Integer)
            Me.GetStationList_WDAsync(wd, Nothing)
        End Sub
        
        Public Overloads Sub GetStationList_WDAsync(ByVal wd As Integer, ByVal userState As Object)
            If (Me.GetStationList_WDOperationCompleted Is Nothing) Then
                Me.GetStationList_WDOperationCompleted = AddressOf Me.OnGetStationList_WDOperationCompleted
            End If
            Me.InvokeAsync("GetStationList_WD", New Object() {wd}, Me.GetStationList_WDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStationList_WDOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStationList_WDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStationList_WDCompleted(Me, New GetStationList_WDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameter is named wdiv, so the request element is wdiv even though the operation's
        ''' name ends in Div. Renaming it to match the operation would change the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationList_Div", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStationList_Div(ByVal wdiv As Integer) As ClimateStation()
            ' Sends only wdiv; no other filter is part of this call.
            Dim results() As Object = Me.Invoke("GetStationList_Div", New Object() {wdiv})
            Return CType(results(0),ClimateStation())
        End Function
        
        Public Overloads Sub GetStationList_DivAsync(ByVal wdiv As Integer)
            Me.GetStationList_DivAsync(wdiv, Nothing)
        End Sub
        
        Public Overloads Sub GetStationList_DivAsync(ByVal wdiv As Integer, ByVal userState As Object)
            If (Me.GetStationList_DivOperationCompleted Is Nothing) Then
                Me.GetStationList_DivOperationCompleted = AddressOf Me.OnGetStationList_DivOperationCompleted
            End If
            Me.InvokeAsync("GetStationList_Div", New Object() {wdiv}, Me.GetStationList_DivOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStationList_DivOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStationList_DivCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStationList_DivCompleted(Me, New GetStationList_DivCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Looks up by stationId yet is declared to return an array, so callers read element 0 and
        ''' should allow for an empty or Nothing result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStation_ID", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStation_ID(ByVal stationId As String) As ClimateStation()
            ' The id is passed as a string unchanged, so any leading zeros or letters survive.
            Dim results() As Object = Me.Invoke("GetStation_ID", New Object() {stationId})
            Return CType(results(0),ClimateStation())
        End Function
        
        Public Overloads Sub GetStation_IDAsync(ByVal stationId As String)
            Me.GetStation_IDAsync(stationId, Nothing)
        End Sub
        
        Public Overloads Sub GetStation_IDAsync(ByVal stationId As String, ByVal userState As Object)
            If (Me.GetStation_IDOperationCompleted Is Nothing) Then
                Me.GetStation_IDOperationCompleted = AddressOf Me.OnGetStation_IDOperationCompleted
            End If
            Me.InvokeAsync("GetStation_ID", New Object() {stationId}, Me.GetStation_IDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStation_IDOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStation_IDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStation_IDCompleted(Me, New GetStation_IDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' stationIdPartial is sent as a plain string. The client adds no wildcard characters, so
        ''' any matching rule is decided by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationList_LikeID", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStationList_LikeID(ByVal stationIdPartial As String) As ClimateStation()
            ' Same one-string array as GetStation_ID; only the operation name differs.
            Dim results() As Object = Me.Invoke("GetStationList_LikeID", New Object() {stationIdPartial})
            Return CType(results(0),ClimateStation())
        End Function
        
        Public Overloads Sub GetStationList_LikeIDAsync(ByVal stationIdPartial As String)
            Me.GetStationList_LikeIDAsync(stationIdPartial, Nothing)
        End Sub
        
        Public Overloads Sub GetStationList_LikeIDAsync(ByVal stationIdPartial As String, ByVal userState As Object)
            If (Me.GetStationList_LikeIDOperationCompleted Is Nothing) Then
                Me.GetStationList_LikeIDOperationCompleted = AddressOf Me.OnGetStationList_LikeIDOperationCompleted
            End If
            Me.InvokeAsync("GetStationList_LikeID", New Object() {stationIdPartial}, Me.GetStationList_LikeIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStationList_LikeIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStationList_LikeIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStationList_LikeIDCompleted(Me, New GetStationList_LikeIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' huc is typed String rather than Integer, so leading zeros are kept when it is sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationList_HUC", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStationList_HUC(ByVal huc As String) As ClimateStation()
            ' The result type is ClimateStation(), shared by all station lookups, so one handler
            ' type can process any of them.
            Dim results() As Object = Me.Invoke("GetStationList_HUC", New Object() {huc})
            Return CType(results(0),ClimateStation())
        End Function
        
        Public Overloads Sub GetStationList_HUCAsync(ByVal huc As String)
            Me.GetStationList_HUCAsync(huc, Nothing)
        End Sub
        
        Public Overloads Sub GetStationList_HUCAsync(ByVal huc As String, ByVal userState As Object)
            If (Me.GetStationList_HUCOperationCompleted Is Nothing) Then
                Me.GetStationList_HUCOperationCompleted = AddressOf Me.OnGetStationList_HUCOperationCompleted
            End If
            Me.InvokeAsync("GetStationList_HUC", New Object() {huc}, Me.GetStationList_HUCOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStationList_HUCOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStationList_HUCCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStationList_HUCCompleted(Me, New GetStationList_HUCCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Station lookup by county string. It mirrors GetStructureList_County but returns
        ''' ClimateStation() instead of [Structure]().
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationList_County", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStationList_County(ByVal county As String) As ClimateStation()
            ' Each county call is a separate request; nothing is shared with the structure lookup.
            Dim results() As Object = Me.Invoke("GetStationList_County", New Object() {county})
            Return CType(results(0),ClimateStation())
        End Function
        
        Public Overloads Sub GetStationList_CountyAsync(ByVal county As String)
            Me.GetStationList_CountyAsync(county, Nothing)
        End Sub
        
        Public Overloads Sub GetStationList_CountyAsync(ByVal county As String, ByVal userState As Object)
            If (Me.GetStationList_CountyOperationCompleted Is Nothing) Then
                Me.GetStationList_CountyOperationCompleted = AddressOf Me.OnGetStationList_CountyOperationCompleted
            End If
            Me.InvokeAsync("GetStationList_County", New Object() {county}, Me.GetStationList_CountyOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStationList_CountyOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStationList_CountyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStationList_CountyCompleted(Me, New GetStationList_CountyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same four-argument order as GetStructureList_StructName, with StationName in third
        ''' place. Both use MatchStyle as a plain integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationList_StationName", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStationList_StationName(ByVal Div As Integer, ByVal WD As Integer, ByVal StationName As String, ByVal MatchStyle As Integer) As ClimateStation()
            ' Argument positions 0 to 3 correspond to Div, WD, StationName, MatchStyle.
            Dim results() As Object = Me.Invoke("GetStationList_StationName", New Object() {Div, WD, StationName, MatchStyle})
            Return CType(results(0),ClimateStation())
        End Function
        
        Public Overloads Sub GetStationList_StationNameAsync(ByVal Div As Integer, ByVal WD As Integer, ByVal StationName As String, ByVal MatchStyle As Integer)
            Me.GetStationList_StationNameAsync(Div, WD, StationName, MatchStyle, Nothing)
        End Sub
        
        Public Overloads Sub GetStationList_StationNameAsync(ByVal Div As Integer, ByVal WD As Integer, ByVal StationName As String, ByVal MatchStyle As Integer, ByVal userState As Object)
            If (Me.GetStationList_StationNameOperationCompleted Is Nothing) Then
                Me.GetStationList_StationNameOperationCompleted = AddressOf Me.OnGetStationList_StationNameOperationCompleted
            End If
            Me.InvokeAsync("GetStationList_StationName", New Object() {Div, WD, StationName, MatchStyle}, Me.GetStationList_StationNameOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStationList_StationNameOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStationList_StationNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStationList_StationNameCompleted(Me, New GetStationList_StationNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three integers in order precipId, calYearStart, calYearEnd, returning MonthlyPrecip().
        ''' The client does no range check, so start 1990 and end 2000 go out as two separate
        ''' integer elements. Start 2000 with end 1990 goes out just as given.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationPrecip", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStationPrecip(ByVal precipId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer) As MonthlyPrecip()
            ' The year range is sent as two separate values rather than a computed count.
            Dim results() As Object = Me.Invoke("GetStationPrecip", New Object() {precipId, calYearStart, calYearEnd})
            Return CType(results(0),MonthlyPrecip())
        End Function
        
        Public Overloads Sub GetStationPrecipAsync(ByVal precipId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer)
            Me.GetStationPrecipAsync(precipId, calYearStart, calYearEnd, Nothing)
        End Sub
        
        Public Overloads Sub GetStationPrecipAsync(ByVal precipId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer, ByVal userState As Object)
            If (Me.GetStationPrecipOperationCompleted Is Nothing) Then
                Me.GetStationPrecipOperationCompleted = AddressOf Me.OnGetStationPrecipOperationCompleted
            End If
            Me.InvokeAsync("GetStationPrecip", New Object() {precipId, calYearStart, calYearEnd}, Me.GetStationPrecipOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStationPrecipOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStationPrecipCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStationPrecipCompleted(Me, New GetStationPrecipCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same three-integer layout as GetStationPrecip, with meanTempId in first place, returning
        ''' MonthlyTemp().
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationTemp", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStationTemp(ByVal meanTempId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer) As MonthlyTemp()
            ' The id comes first, then the year bounds. Swapping them in the array would still
            ' compile but send wrong values.
            Dim results() As Object = Me.Invoke("GetStationTemp", New Object() {meanTempId, calYearStart, calYearEnd})
            Return CType(results(0),MonthlyTemp())
        End Function
        
        Public Overloads Sub GetStationTempAsync(ByVal meanTempId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer)
            Me.GetStationTempAsync(meanTempId, calYearStart, calYearEnd, Nothing)
        End Sub
        
        Public Overloads Sub GetStationTempAsync(ByVal meanTempId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer, ByVal userState As Object)
            If (Me.GetStationTempOperationCompleted Is Nothing) Then
                Me.GetStationTempOperationCompleted = AddressOf Me.OnGetStationTempOperationCompleted
            End If
            Me.InvokeAsync("GetStationTemp", New Object() {meanTempId, calYearStart, calYearEnd}, Me.GetStationTempOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStationTempOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStationTempCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStationTempCompleted(Me, New GetStationTempCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same layout again, with frostDatesId first, returning FrostDate().
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationFrostDates", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStationFrostDates(ByVal frostDatesId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer) As FrostDate()
            ' Three integers in parameter order, boxed into one array.
            Dim results() As Object = Me.Invoke("GetStationFrostDates", New Object() {frostDatesId, calYearStart, calYearEnd})
            Return CType(results(0),FrostDate())
        End Function
        
        Public Overloads Sub GetStationFrostDatesAsync(ByVal frostDatesId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer)
            Me.GetStationFrostDatesAsync(frostDatesId, calYearStart, calYearEnd, Nothing)
        End Sub
        
        Public Overloads Sub GetStationFrostDatesAsync(ByVal frostDatesId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer, ByVal userState As Object)
            If (Me.GetStationFrostDatesOperationCompleted Is Nothing) Then
                Me.GetStationFrostDatesOperationCompleted = AddressOf Me.OnGetStationFrostDatesOperationCompleted
            End If
            Me.InvokeAsync("GetStationFrostDates", New Object() {frostDatesId, calYearStart, calYearEnd}, Me.GetStationFrostDatesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStationFrostDatesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStationFrostDatesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStationFrostDatesCompleted(Me, New GetStationFrostDatesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The wire operation differs from the proxy name. RequestElementName and
        ''' ResponseElementName make the request and reply use the _Recent elements. The
        ''' XmlArrayAttribute on the return type names the result element inside the reply, which is
        ''' needed because it no longer follows from the function name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetCropIrrigationSummary_Recent", RequestElementName:="GetCropIrrigationSummary_Recent", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseElementName:="GetCropIrrigationSummary_RecentResponse", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCropIrrigationSummary_WDID(ByVal wdid As String) As <System.Xml.Serialization.XmlArrayAttribute("GetCropIrrigationSummary_RecentResult")> CropIrrigationSummary()
            ' Invoke takes the proxy's own method name, not the wire name, and finds the attribute
            ' above through it. Passing the wire name here would fail to find a matching method.
            Dim results() As Object = Me.Invoke("GetCropIrrigationSummary_WDID", New Object() {wdid})
            Return CType(results(0),CropIrrigationSummary())
        End Function
        
        Public Overloads Sub GetCropIrrigationSummary_WDIDAsync(ByVal wdid As String)
            Me.GetCropIrrigationSummary_WDIDAsync(wdid, Nothing)
        End Sub
        
        Public Overloads Sub GetCropIrrigationSummary_WDIDAsync(ByVal wdid As String, ByVal userState As Object)
            If (Me.GetCropIrrigationSummary_WDIDOperationCompleted Is Nothing) Then
                Me.GetCropIrrigationSummary_WDIDOperationCompleted = AddressOf Me.OnGetCropIrrigationSummary_WDIDOperationCompleted
            End If
            ' The async path also passes the proxy name. The renamed elements come from the same
            ' attribute for both paths.
            Me.InvokeAsync("GetCropIrrigationSummary_WDID", New Object() {wdid}, Me.GetCropIrrigationSummary_WDIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCropIrrigationSummary_WDIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCropIrrigationSummary_WDIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCropIrrigationSummary_WDIDCompleted(Me, New GetCropIrrigationSummary_WDIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Maps to the wire operation GetCropIrrigationSummary_Year and sends wdid, then calYear.
        ''' The result array element is named by the XmlArrayAttribute to match that wire name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetCropIrrigationSummary_Year", RequestElementName:="GetCropIrrigationSummary_Year", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseElementName:="GetCropIrrigationSummary_YearResponse", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCropIrrigationSummary_WDIDYear(ByVal wdid As String, ByVal calYear As Integer) As <System.Xml.Serialization.XmlArrayAttribute("GetCropIrrigationSummary_YearResult")> CropIrrigationSummary()
            ' String then integer, in the order of the parameters.
            Dim results() As Object = Me.Invoke("GetCropIrrigationSummary_WDIDYear", New Object() {wdid, calYear})
            Return CType(results(0),CropIrrigationSummary())
        End Function
        
        Public Overloads Sub GetCropIrrigationSummary_WDIDYearAsync(ByVal wdid As String, ByVal calYear As Integer)
            Me.GetCropIrrigationSummary_WDIDYearAsync(wdid, calYear, Nothing)
        End Sub
        
        Public Overloads Sub GetCropIrrigationSummary_WDIDYearAsync(ByVal wdid As String, ByVal calYear As Integer, ByVal userState As Object)
            If (Me.GetCropIrrigationSummary_WDIDYearOperationCompleted Is Nothing) Then
                Me.GetCropIrrigationSummary_WDIDYearOperationCompleted = AddressOf Me.OnGetCropIrrigationSummary_WDIDYearOperationCompleted
            End If
            Me.InvokeAsync("GetCropIrrigationSummary_WDIDYear", New Object() {wdid, calYear}, Me.GetCropIrrigationSummary_WDIDYearOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCropIrrigationSummary_WDIDYearOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCropIrrigationSummary_WDIDYearCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCropIrrigationSummary_WDIDYearCompleted(Me, New GetCropIrrigationSummary_WDIDYearCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Maps to the _RecentRange wire operation. numberOfYears is sent as a plain integer and
        ''' the client does not check it for zero or negative values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetCropIrrigationSummary_RecentRange", RequestElementName:="GetCropIrrigationSummary_RecentRange", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseElementName:="GetCropIrrigationSummary_RecentRangeResponse", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCropIrrigationSummary_WDIDRange(ByVal wdid As String, ByVal numberOfYears As Integer) As <System.Xml.Serialization.XmlArrayAttribute("GetCropIrrigationSummary_RecentRangeResult")> CropIrrigationSummary()
            ' wdid is at position 0 and numberOfYears at position 1.
            Dim results() As Object = Me.Invoke("GetCropIrrigationSummary_WDIDRange", New Object() {wdid, numberOfYears})
            Return CType(results(0),CropIrrigationSummary())
        End Function
        
        Public Overloads Sub GetCropIrrigationSummary_WDIDRangeAsync(ByVal wdid As String, ByVal numberOfYears As Integer)
            Me.GetCropIrrigationSummary_WDIDRangeAsync(wdid, numberOfYears, Nothing)
        End Sub
        
        Public Overloads Sub GetCropIrrigationSummary_WDIDRangeAsync(ByVal wdid As String, ByVal numberOfYears As Integer, ByVal userState As Object)
            If (Me.GetCropIrrigationSummary_WDIDRangeOperationCompleted Is Nothing) Then
                Me.GetCropIrrigationSummary_WDIDRangeOperationCompleted = AddressOf Me.OnGetCropIrrigationSummary_WDIDRangeOperationCompleted
            End If
            Me.InvokeAsync("GetCropIrrigationSummary_WDIDRange", New Object() {wdid, numberOfYears}, Me.GetCropIrrigationSummary_WDIDRangeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCropIrrigationSummary_WDIDRangeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCropIrrigationSummary_WDIDRangeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCropIrrigationSummary_WDIDRangeCompleted(Me, New GetCropIrrigationSummary_WDIDRangeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Maps to the _YearRange wire operation and sends wdid, calYear and numberOfYears. With
        ''' calYear 2010 and numberOfYears 5, the values 2010 and 5 go out unchanged; how they
        ''' combine into a span is up to the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetCropIrrigationSummary_YearRange", RequestElementName:="GetCropIrrigationSummary_YearRange", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseElementName:="GetCropIrrigationSummary_YearRangeResponse", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCropIrrigationSummary_WDIDYearRange(ByVal wdid As String, ByVal calYear As Integer, ByVal numberOfYears As Integer) As <System.Xml.Serialization.XmlArrayAttribute("GetCropIrrigationSummary_YearRangeResult")> CropIrrigationSummary()
            ' Three values in parameter order. The proxy name, not the wire name, is passed so the
            ' attribute above is found.
            Dim results() As Object = Me.Invoke("GetCropIrrigationSummary_WDIDYearRange", New Object() {wdid, calYear, numberOfYears})
            Return CType(results(0),CropIrrigationSummary())
        End Function
        
        Public Overloads Sub GetCropIrrigationSummary_WDIDYearRangeAsync(ByVal wdid As String, ByVal calYear As Integer, ByVal numberOfYears As Integer)
            Me.GetCropIrrigationSummary_WDIDYearRangeAsync(wdid, calYear, numberOfYears, Nothing)
        End Sub
        
        Public Overloads Sub GetCropIrrigationSummary_WDIDYearRangeAsync(ByVal wdid As String, ByVal calYear As Integer, ByVal numberOfYears As Integer, ByVal userState As Object)
            If (Me.GetCropIrrigationSummary_WDIDYearRangeOperationCompleted Is Nothing) Then
                Me.GetCropIrrigationSummary_WDIDYearRangeOperationCompleted = AddressOf Me.OnGetCropIrrigationSummary_WDIDYearRangeOperationCompleted
            End If
            Me.InvokeAsync("GetCropIrrigationSummary_WDIDYearRange", New Object() {wdid, calYear, numberOfYears}, Me.GetCropIrrigationSummary_WDIDYearRangeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCropIrrigationSummary_WDIDYearRangeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCropIrrigationSummary_WDIDYearRangeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCropIrrigationSummary_WDIDYearRangeCompleted(Me, New GetCropIrrigationSummary_WDIDYearRangeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Keeps the default wire names and returns StructureDiversionsTS() for one wdid string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureDiversions", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStructureDiversions(ByVal wdid As String) As StructureDiversionsTS()
            ' One-element array holding the wdid unchanged.
            Dim results() As Object = Me.Invoke("GetStructureDiversions", New Object() {wdid})
            Return CType(results(0),StructureDiversionsTS())
        End Function
        
        Public Overloads Sub GetStructureDiversionsAsync(ByVal wdid As String)
            Me.GetStructureDiversionsAsync(wdid, Nothing)
        End Sub
        
        Public Overloads Sub GetStructureDiversionsAsync(ByVal wdid As String, ByVal userState As Object)
            If (Me.GetStructureDiversionsOperationCompleted Is Nothing) Then
                Me.GetStructureDiversionsOperationCompleted = AddressOf Me.OnGetStructureDiversionsOperationCompleted
            End If
            Me.InvokeAsync("GetStructureDiversions", New Object() {wdid}, Me.GetStructureDiversionsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStructureDiversionsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStructureDiversionsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStructureDiversionsCompleted(Me, New GetStructureDiversionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The proxy name ends in MeasTypeDiversions, but the request, the reply and the result
        ''' element all use the GetStructureMeasurementDiversions names set in the attribute. It
        ''' sends measurementNumber, an integer, then measurementType, a string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureMeasurementDiversions", RequestElementName:="GetStructureMeasurementDiversions", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseElementName:="GetStructureMeasurementDiversionsResponse", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStructureMeasTypeDiversions(ByVal measurementNumber As Integer, ByVal measurementType As String) As <System.Xml.Serialization.XmlArrayAttribute("GetStructureMeasurementDiversionsResult")> StructureDiversionsTS()
            ' Integer first, string second. The array must keep the parameter order even though
            ' the types differ.
            Dim results() As Object = Me.Invoke("GetStructureMeasTypeDiversions", New Object() {measurementNumber, measurementType})
            Return CType(results(0),StructureDiversionsTS())
        End Function
        
        Public Overloads Sub GetStructureMeasTypeDiversionsAsync(ByVal measurementNumber As Integer, ByVal measurementType As String)
            Me.GetStructureMeasTypeDiversionsAsync(measurementNumber, measurementType, Nothing)
        End Sub
        
        Public Overloads Sub GetStructureMeasTypeDiversionsAsync(ByVal measurementNumber As Integer, ByVal measurementType As String, ByVal userState As Object)
            If (Me.GetStructureMeasTypeDiversionsOperationCompleted Is Nothing) Then
                Me.GetStructureMeasTypeDiversionsOperationCompleted = AddressOf Me.OnGetStructureMeasTypeDiversionsOperationCompleted
            End If
            ' The async path also uses the proxy name. Its completion handler is the MeasType one,
            ' not a handler named after the wire operation.
            Me.InvokeAsync("GetStructureMeasTypeDiversions", New Object() {measurementNumber, measurementType}, Me.GetStructureMeasTypeDiversionsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStructureMeasTypeDiversionsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStructureMeasTypeDiversionsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStructureMeasTypeDiversionsCompleted(Me, New GetStructureMeasTypeDiversionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns StructureMeasurementType() for a wdid. Its result can supply values for
        ''' GetStructureMeasTypeDiversions, though this class does not link the two calls.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureMeasurementTypes", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStructureMeasurementTypes(ByVal wdid As String) As StructureMeasurementType()
            ' Sends the wdid string as its single argument.
            Dim results() As Object = Me.Invoke("GetStructureMeasurementTypes", New Object() {wdid})
            Return CType(results(0),StructureMeasurementType())
        End Function
        
        Public Overloads Sub GetStructureMeasurementTypesAsync(ByVal wdid As String)
            Me.GetStructureMeasurementTypesAsync(wdid, Nothing)
        End Sub
        
        Public Overloads Sub GetStructureMeasurementTypesAsync(ByVal wdid As String, ByVal userState As Object)
            If (Me.GetStructureMeasurementTypesOperationCompleted Is Nothing) Then
                Me.GetStructureMeasurementTypesOperationCompleted = AddressOf Me.OnGetStructureMeasurementTypesOperationCompleted
            End If
            Me.InvokeAsync("GetStructureMeasurementTypes", New Object() {wdid}, Me.GetStructureMeasurementTypesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStructureMeasurementTypesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStructureMeasurementTypesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStructureMeasurementTypesCompleted(Me, New GetStructureMeasurementTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Like GetCropsAllFree, this call declares no headers, so it can run before any
        ''' authentication header is set. It returns a single ErrorCodes object, not an array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetErrorCodes", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetErrorCodes() As ErrorCodes
            Dim results() As Object = Me.Invoke("GetErrorCodes", New Object(-1) {})
            ' The cast is to a single object type. A Nothing reply element gives Nothing rather
            ' than an empty array.
            Return CType(results(0),ErrorCodes)
        End Function
        
        Public Overloads Sub GetErrorCodesAsync()
            Me.GetErrorCodesAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetErrorCodesAsync(ByVal userState As Object)
            If (Me.GetErrorCodesOperationCompleted Is Nothing) Then
                Me.GetErrorCodesOperationCompleted = AddressOf Me.OnGetErrorCodesOperationCompleted
            End If
            Me.InvokeAsync("GetErrorCodes", New Object(-1) {}, Me.GetErrorCodesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetErrorCodesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetErrorCodesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetErrorCodesCompleted(Me, New GetErrorCodesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' No headers declared. It sends an integer ErrorCode and returns a String, which may be
        ''' Nothing when the reply element is empty.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetErrorDescription", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetErrorDescription(ByVal ErrorCode As Integer) As String
            Dim results() As Object = Me.Invoke("GetErrorDescription", New Object() {ErrorCode})
            ' The cast to String converts element 0 of the results.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetErrorDescriptionAsync(ByVal ErrorCode As Integer)
            Me.GetErrorDescriptionAsync(ErrorCode, Nothing)
        End Sub
        
        Public Overloads Sub GetErrorDescriptionAsync(ByVal ErrorCode As Integer, ByVal userState As Object)
            If (Me.GetErrorDescriptionOperationCompleted Is Nothing) Then
                Me.GetErrorDescriptionOperationCompleted = AddressOf Me.OnGetErrorDescriptionOperationCompleted
            End If
            Me.InvokeAsync("GetErrorDescription", New Object() {ErrorCode}, Me.GetErrorDescriptionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetErrorDescriptionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetErrorDescriptionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetErrorDescriptionCompleted(Me, New GetErrorDescriptionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern as GetErrorDescription, for ErrorTypeCode, again without headers.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetErrorTypeDescription", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetErrorTypeDescription(ByVal ErrorTypeCode As Integer) As String
            Dim results() As Object = Me.Invoke("GetErrorTypeDescription", New Object() {ErrorTypeCode})
            ' Returns the string from element 0 of the results unchanged.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetErrorTypeDescriptionAsync(ByVal ErrorTypeCode As Integer)
            Me.GetErrorTypeDescriptionAsync(ErrorTypeCode, Nothing)
        End Sub
        
        Public Overloads Sub GetErrorTypeDescriptionAsync(ByVal ErrorTypeCode As Integer, ByVal userState As Object)
            If (Me.GetErrorTypeDescriptionOperationCompleted Is Nothing) Then
                Me.GetErrorTypeDescriptionOperationCompleted = AddressOf Me.OnGetErrorTypeDescriptionOperationCompleted
            End If
            Me.InvokeAsync("GetErrorTypeDescription", New Object() {ErrorTypeCode}, Me.GetErrorTypeDescriptionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetErrorTypeDescriptionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetErrorTypeDescriptionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetErrorTypeDescriptionCompleted(Me, New GetErrorTypeDescriptionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no arguments but still declares both headers, so it sends the authentication
        ''' header and may update the status header. It returns a single DbVersion object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetDbVersion", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDbVersion() As DbVersion
            ' Empty argument array, as for the other parameterless operations.
            Dim results() As Object = Me.Invoke("GetDbVersion", New Object(-1) {})
            Return CType(results(0),DbVersion)
        End Function
        
        Public Overloads Sub GetDbVersionAsync()
            Me.GetDbVersionAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetDbVersionAsync(ByVal userState As Object)
            If (Me.GetDbVersionOperationCompleted Is Nothing) Then
                Me.GetDbVersionOperationCompleted = AddressOf Me.OnGetDbVersionOperationCompleted
            End If
            Me.InvokeAsync("GetDbVersion", New Object(-1) {}, Me.GetDbVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDbVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDbVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDbVersionCompleted(Me, New GetDbVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Declares no headers, so it can be called before HbAuthenticationHeaderValue is set.
        ''' UserName and UserPassword go out as ordinary elements of the SOAP body. The returned
        ''' Login is handed back to the caller and nothing in this class copies any part of it into
        ''' the header property.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/StateCuLogin", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function StateCuLogin(ByVal UserName As String, ByVal UserPassword As String) As Login
            ' Name first, password second, following the parameter order.
            Dim results() As Object = Me.Invoke("StateCuLogin", New Object() {UserName, UserPassword})
            Return CType(results(0),Login)
        End Function
        
        Public Overloads Sub StateCuLoginAsync(ByVal UserName As String, ByVal UserPassword As String)
            Me.StateCuLoginAsync(UserName, UserPassword, Nothing)
        End Sub
        
        ''' <summary>
        ''' The async login returns the Login through StateCuLoginCompleted. userState, which is
        ''' never sent, can tie that event back to the request.
        ''' </summary>
        Public Overloads Sub StateCuLoginAsync(ByVal UserName As String, ByVal UserPassword As String, ByVal userState As Object)
            If (Me.StateCuLoginOperationCompleted Is Nothing) Then
                Me.StateCuLoginOperationCompleted = AddressOf Me.OnStateCuLoginOperationCompleted
            End If
            ' The credentials are placed in the request array like any other arguments.
            Me.InvokeAsync("StateCuLogin", New Object() {UserName, UserPassword}, Me.StateCuLoginOperationCompleted, userState)
        End Sub
        
        Private Sub OnStateCuLoginOperationCompleted(ByVal arg As Object)
            If (Not (Me.StateCuLoginCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent StateCuLoginCompleted(Me, New StateCuLoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Public entry point that forwards to the base class's cancellation. It cancels the
        ''' pending async call started with the same userState object. A call started with a Nothing
        ''' user state can only be targeted by passing Nothing.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL points at localhost on a port of 1024 or more. Both the
        ''' constructor and the Url setter rely on it. Despite the function's name, it inspects only
        ''' the host and port.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' An absent URL counts as not local, so the callers treat an unset endpoint like a
            ' remote one.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException for a relative or malformed string.
            ' Such a value propagates out of the constructor or the Url setter instead of
            ' returning False.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
