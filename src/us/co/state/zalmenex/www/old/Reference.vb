' Wraps a remote SOAP service in one client class. Each remote operation gets a blocking function,
' two asynchronous starters and a private completion callback that turns the framework's result
' into a typed event. Every call goes through the inherited Invoke or InvokeAsync, which serialize
' the argument array, send it to the address in Url and deserialize the reply; element 0 of the
' reply becomes the return value. Two header properties hold state shared by all operations: the
' authentication header is written into each request of the operations tagged for it, and the
' status header is filled in from those replies. The constructor and the shadowed Url and
' UseDefaultCredentials properties share one flag, so default credentials switched on by the
' constructor for a local address are dropped again when the address moves off it, unless a caller
' set them explicitly.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace us.co.state.zalmenex.www.old
    
    ''' <summary>
    ''' Ties the class to the service binding named in the attribute, so the SOAP actions and
    ''' request namespaces on the methods below must agree with that binding. DebuggerStepThrough
    ''' makes the debugger step over these members instead of into them. The designer category of
    ''' code makes visual designers treat the class as plain code rather than a component with a
    ''' design surface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="StateCUSoap", [Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class StateCU
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Backing store for the outgoing authentication header. The framework finds it through the
        ''' member name given in each SoapHeaderAttribute and reads it when a tagged call is
        ''' serialized, so it has to be set before such a call. One instance is shared by every
        ''' tagged operation on this client.
        ''' </summary>
        Private hbAuthenticationHeaderValueField As HbAuthenticationHeader
        
        ''' <summary>
        ''' Backing store for the status header that comes back with replies. Its header attributes
        ''' use the Out direction, so the framework writes it after a tagged call returns. It
        ''' therefore reflects only the latest such reply, and tagged asynchronous calls pending
        ''' together on one instance replace each other's value in completion order.
        ''' </summary>
        Private hbStatusHeaderValueField As HbStatusHeader
        
        ''' <summary>
        ''' One cached completion delegate per operation, each starting as Nothing. The matching
        ''' Async overload creates it on first use and reuses it afterwards, so every asynchronous
        ''' call of that operation reports through the same private handler and never through
        ''' another operation's handler.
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
        
        ''' <summary>
        ''' The login operation's completion delegate follows the same lazy pattern as the others,
        ''' even though the login call itself sends and reads no SOAP headers.
        ''' </summary>
        Private StateCuLoginOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether default credentials were chosen through this class's property (True) or
        ''' only by the constructor's local-address rule (False). The Url setter reads it to decide
        ''' whether it may turn default credentials off again. Outside the constructor it only ever
        ''' becomes True, so once True it stays True for the life of the instance.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base protocol constructor must run first so that the inherited Url and
            ' credential state exist before the lines below assign them.
            MyBase.New
            ' Reads the endpoint from the application settings and assigns it through the shadowed
            ' Url setter, so the credential check in that setter also runs during construction.
            Me.Url = Global.statecui.My.MySettings.Default.statecui_us_co_state_zalmenex_www_old_StateCU
            ' Local here means a host of localhost, in any letter case, on port 1024 or above. A
            ' settings value that is not an absolute URI makes the Uri constructor inside the
            ' check throw, and the client cannot be created.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed property, which as a side effect sets the
                ' explicit flag to True. The next line must follow it to undo that mark.
                Me.UseDefaultCredentials = true
                ' Clearing the flag records the choice as automatic, so a later change of Url to a
                ' non-local address can switch default credentials back off. If these two lines
                ' were swapped, the flag would stay True and the credentials would stay on
                ' permanently.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local address the current setting is marked as explicit. Since nothing
                ' but the constructor ever clears the flag, the Url setter's switch-off rule can
                ' never fire for this instance, even if the address later moves to localhost and
                ' away again.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Exposes the authentication header under the exact name that each tagged operation's
        ''' SoapHeaderAttribute names. Renaming this property without changing those attribute
        ''' strings breaks header binding for every tagged call at once.
        ''' </summary>
        Public Property HbAuthenticationHeaderValue() As HbAuthenticationHeader
            Get
                Return Me.hbAuthenticationHeaderValueField
            End Get
            Set
                ' Stores the reference as given. The same object then goes out with every tagged
                ' request until it is replaced, so changing its contents between calls changes
                ' what the next request carries.
                Me.hbAuthenticationHeaderValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Exposes the status header under the name the Out-direction attributes refer to. Read it
        ''' after a tagged call finishes, because the framework assigns it from the reply.
        ''' </summary>
        Public Property HbStatusHeaderValue() As HbStatusHeader
            Get
                Return Me.hbStatusHeaderValueField
            End Get
            Set
                ' A caller may assign it, but the next tagged reply is written over it, since
                ' those attributes declare it only as an incoming header.
                Me.hbStatusHeaderValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base Url so that changing the endpoint can also adjust credentials. Code
        ''' that holds this object typed as the base protocol class reaches the base property
        ''' directly and bypasses that adjustment.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are switched off only when all three conditions hold: the
                ' current address is local, the credentials were turned on automatically, and the
                ' new address is not local. Example: with the flag False, moving from localhost on
                ' 8080 to a remote host turns them off, while moving from localhost on 8080 to
                ' localhost on 9090 leaves them on. The old address must be tested before the base
                ' property is overwritten below.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False. Going
                    ' through Me.UseDefaultCredentials would instead record this automatic change
                    ' as a caller's choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Assigned last, after the check above has read the previous address. The new
                ' value is parsed only when the first two conditions hold, so in other cases it is
                ' stored without any Uri parsing here.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that every assignment through this class is recorded as an
        ''' explicit choice. Assignments made through a base-typed reference skip that recording.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Set on every assignment, even one that writes the value already held. After any
                ' use of this setter, the Url setter never switches credentials off again.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event GetCropsAllCompleted As GetCropsAllCompletedEventHandler
        
        '''<remarks/>
        Public Event GetWaterDistrictsCompleted As GetWaterDistrictsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetNorrevoCountiesCompleted As GetNorrevoCountiesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCropsAllFreeCompleted As GetCropsAllFreeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCropBcCoeffsCompleted As GetCropBcCoeffsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStructureList_WDCompleted As GetStructureList_WDCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStructureList_StructNameCompleted As GetStructureList_StructNameCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStructureList_WDIDCompleted As GetStructureList_WDIDCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStructureList_WDID_rangeCompleted As GetStructureList_WDID_rangeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStructureList_CountyCompleted As GetStructureList_CountyCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStationList_WDCompleted As GetStationList_WDCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStationList_DivCompleted As GetStationList_DivCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStation_IDCompleted As GetStation_IDCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStationList_LikeIDCompleted As GetStationList_LikeIDCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStationList_HUCCompleted As GetStationList_HUCCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStationList_CountyCompleted As GetStationList_CountyCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStationList_StationNameCompleted As GetStationList_StationNameCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStationPrecipCompleted As GetStationPrecipCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStationTempCompleted As GetStationTempCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStationFrostDatesCompleted As GetStationFrostDatesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCropIrrigationSummary_WDIDCompleted As GetCropIrrigationSummary_WDIDCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCropIrrigationSummary_WDIDYearCompleted As GetCropIrrigationSummary_WDIDYearCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCropIrrigationSummary_WDIDRangeCompleted As GetCropIrrigationSummary_WDIDRangeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCropIrrigationSummary_WDIDYearRangeCompleted As GetCropIrrigationSummary_WDIDYearRangeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStructureDiversionsCompleted As GetStructureDiversionsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStructureMeasTypeDiversionsCompleted As GetStructureMeasTypeDiversionsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStructureMeasurementTypesCompleted As GetStructureMeasurementTypesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetErrorCodesCompleted As GetErrorCodesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetErrorDescriptionCompleted As GetErrorDescriptionCompletedEventHandler
        
        '''<remarks/>
        Public Event GetErrorTypeDescriptionCompleted As GetErrorTypeDescriptionCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDbVersionCompleted As GetDbVersionCompletedEventHandler
        
        '''<remarks/>
        Public Event StateCuLoginCompleted As StateCuLoginCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetCropsAll", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCropsAll() As CropCCH()
            ' Invoke finds this method's SOAP metadata by the name string, so the string must
            ' match the function name exactly. New Object(-1) {} is an array with zero elements,
            ' so the request wrapper has no parameter children. The call blocks until the reply
            ' arrives, and a SOAP fault from the server comes out of Invoke as an exception.
            ' Because this operation carries the authentication header attribute, the current
            ' HbAuthenticationHeaderValue goes out with the request.
            Dim results() As Object = Me.Invoke("GetCropsAll", New Object(-1) {})
            ' Element 0 of the results holds the deserialized return value. CType throws
            ' InvalidCastException if that value is not a CropCCH array, and a Nothing value
            ' passes through as Nothing, so callers must allow for a missing array.
            Return CType(results(0),CropCCH())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCropsAllAsync()
            ' Forwards with a user state of Nothing, so the completion event's UserState is
            ' Nothing and the call cannot be matched to a particular CancelAsync argument.
            Me.GetCropsAllAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCropsAllAsync(ByVal userState As Object)
            ' Binds the handler only on the first asynchronous call of this operation. Later calls
            ' reuse the stored delegate, so several pending calls all complete through the one
            ' handler and are told apart by their userState.
            If (Me.GetCropsAllOperationCompleted Is Nothing) Then
                Me.GetCropsAllOperationCompleted = AddressOf Me.OnGetCropsAllOperationCompleted
            End If
            ' InvokeAsync returns at once. The framework captures the caller's synchronization
            ' context at this point and posts the stored delegate back through it when the reply
            ' is in, so a call started on a UI thread raises its event on that thread. userState
            ' travels with the call unchanged.
            Me.InvokeAsync("GetCropsAll", New Object(-1) {}, Me.GetCropsAllOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the framework's InvokeCompletedEventArgs as a plain Object, because
        ''' SendOrPostCallback takes one Object argument.
        ''' </summary>
        Private Sub OnGetCropsAllOperationCompleted(ByVal arg As Object)
            ' GetCropsAllCompletedEvent is the hidden backing field that VB creates for the event.
            ' When no handler is attached, the reply, including any error, is dropped without
            ' notice and no event arguments are built.
            If (Not (Me.GetCropsAllCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes on the framework's results array, the exception if the call failed (a
                ' SOAP fault included), the cancellation flag and the caller's userState, in that
                ' order. When Error is set or Cancelled is True, the results array does not hold a
                ' usable reply.
                RaiseEvent GetCropsAllCompleted(Me, New GetCropsAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetWaterDistricts", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWaterDistricts() As WaterDistrict()
            ' Like the crop list call, this takes no parameters, sends the authentication header
            ' and reads the status header back. A failure raises the same kind of exception from
            ' Invoke, and no partial list is returned.
            Dim results() As Object = Me.Invoke("GetWaterDistricts", New Object(-1) {})
            ' The cast must name the same array type as the function's declared return type,
            ' because Invoke picks the deserialization type from that declaration and not from
            ' this line.
            Return CType(results(0),WaterDistrict())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetWaterDistrictsAsync()
            Me.GetWaterDistrictsAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetWaterDistrictsAsync(ByVal userState As Object)
            ' This operation has its own delegate field, so its completions never reach another
            ' operation's handler, even when several different calls are pending on one instance.
            If (Me.GetWaterDistrictsOperationCompleted Is Nothing) Then
                Me.GetWaterDistrictsOperationCompleted = AddressOf Me.OnGetWaterDistrictsOperationCompleted
            End If
            Me.InvokeAsync("GetWaterDistricts", New Object(-1) {}, Me.GetWaterDistrictsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWaterDistrictsOperationCompleted(ByVal arg As Object)
            ' The test reads the backing field once. A handler removed on another thread after the
            ' test can still be called once by the RaiseEvent below.
            If (Not (Me.GetWaterDistrictsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args wrap the WaterDistrict reply. Its handler receives this client as
                ' sender, so one handler attached to several clients can still tell them apart.
                RaiseEvent GetWaterDistrictsCompleted(Me, New GetWaterDistrictsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetNorrevoCounties", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNorrevoCounties() As County()
            ' Takes no parameters. The operation name string given to Invoke doubles as the key
            ' for this method's metadata, so it has to change whenever the function name does.
            Dim results() As Object = Me.Invoke("GetNorrevoCounties", New Object(-1) {})
            ' Converts the first reply element to a County array. An empty reply array arrives
            ' here with zero entries, not as an error.
            Return CType(results(0),County())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetNorrevoCountiesAsync()
            Me.GetNorrevoCountiesAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetNorrevoCountiesAsync(ByVal userState As Object)
            If (Me.GetNorrevoCountiesOperationCompleted Is Nothing) Then
                Me.GetNorrevoCountiesOperationCompleted = AddressOf Me.OnGetNorrevoCountiesOperationCompleted
            End If
            ' An empty argument array is built on every call, matching the blocking version, so
            ' both forms send the same empty request wrapper.
            Me.InvokeAsync("GetNorrevoCounties", New Object(-1) {}, Me.GetNorrevoCountiesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetNorrevoCountiesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetNorrevoCountiesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetNorrevoCountiesCompleted(Me, New GetNorrevoCountiesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetCropsAllFree", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCropsAllFree() As CropCCH()
            ' Unlike GetCropsAll, this operation has no SoapHeaderAttribute, so neither header is
            ' sent or read. It works while HbAuthenticationHeaderValue is still Nothing, and it
            ' leaves HbStatusHeaderValue holding whatever the last tagged call put there.
            Dim results() As Object = Me.Invoke("GetCropsAllFree", New Object(-1) {})
            Return CType(results(0),CropCCH())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCropsAllFreeAsync()
            Me.GetCropsAllFreeAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCropsAllFreeAsync(ByVal userState As Object)
            If (Me.GetCropsAllFreeOperationCompleted Is Nothing) Then
                Me.GetCropsAllFreeOperationCompleted = AddressOf Me.OnGetCropsAllFreeOperationCompleted
            End If
            ' Because this operation sends no headers, its asynchronous form does not depend on
            ' the authentication header either, and it can run alongside tagged calls without
            ' touching the shared status header.
            Me.InvokeAsync("GetCropsAllFree", New Object(-1) {}, Me.GetCropsAllFreeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCropsAllFreeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCropsAllFreeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCropsAllFreeCompleted(Me, New GetCropsAllFreeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetCropBcCoeffs", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCropBcCoeffs() As CropKBC()
            ' Returns CropKBC records rather than CropCCH, and it carries both headers, so unlike
            ' the free crop list it needs the authentication header to be in place.
            Dim results() As Object = Me.Invoke("GetCropBcCoeffs", New Object(-1) {})
            Return CType(results(0),CropKBC())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCropBcCoeffsAsync()
            Me.GetCropBcCoeffsAsync(Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureList_WD", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStructureList_WD(ByVal wd As Integer) As [Structure]()
            ' The single Integer is boxed into the argument array. In the wrapped literal style it
            ' is written as a child element named after the parameter, wd, so renaming the
            ' parameter changes the request the server receives.
            Dim results() As Object = Me.Invoke("GetStructureList_WD", New Object() {wd})
            Return CType(results(0),[Structure]())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStructureList_WDAsync(ByVal wd As Integer)
            Me.GetStructureList_WDAsync(wd, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetStructureList_WDAsync(ByVal wd As Integer, ByVal userState As Object)
            If (Me.GetStructureList_WDOperationCompleted Is Nothing) Then
                Me.GetStructureList_WDOperationCompleted = AddressOf Me.OnGetStructureList_WDOperationCompleted
            End If
            ' The argument array is built when the call starts, so the value sent is the one
            ' passed in, whatever the caller does with its own variable afterwards.
            Me.InvokeAsync("GetStructureList_WD", New Object() {wd}, Me.GetStructureList_WDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStructureList_WDOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStructureList_WDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStructureList_WDCompleted(Me, New GetStructureList_WDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureList_StructName", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStructureList_StructName(ByVal Div As Integer, ByVal WD As Integer, ByVal StructureName As String, ByVal MatchStyle As Integer) As [Structure]()
            ' The array order Div, WD, StructureName, MatchStyle must match the function's
            ' parameter order, because the framework pairs array entries with parameters by
            ' position. The client does no range or empty check on any of the four values; they
            ' reach the server as given.
            Dim results() As Object = Me.Invoke("GetStructureList_StructName", New Object() {Div, WD, StructureName, MatchStyle})
            Return CType(results(0),[Structure]())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStructureList_StructNameAsync(ByVal Div As Integer, ByVal WD As Integer, ByVal StructureName As String, ByVal MatchStyle As Integer)
            ' Forwards all four search values unchanged and only adds a Nothing user state, so
            ' both async forms send an identical request.
            Me.GetStructureList_StructNameAsync(Div, WD, StructureName, MatchStyle, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetStructureList_StructNameAsync(ByVal Div As Integer, ByVal WD As Integer, ByVal StructureName As String, ByVal MatchStyle As Integer, ByVal userState As Object)
            If (Me.GetStructureList_StructNameOperationCompleted Is Nothing) Then
                Me.GetStructureList_StructNameOperationCompleted = AddressOf Me.OnGetStructureList_StructNameOperationCompleted
            End If
            ' Builds the same four-element array, in the same order, as the blocking call. When a
            ' parameter is added, both arrays and both parameter lists have to change together.
            Me.InvokeAsync("GetStructureList_StructName", New Object() {Div, WD, StructureName, MatchStyle}, Me.GetStructureList_StructNameOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStructureList_StructNameOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStructureList_StructNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStructureList_StructNameCompleted(Me, New GetStructureList_StructNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureList_WDID", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStructureList_WDID(ByVal wdidStart As String) As [Structure]()
            ' wdidStart travels as a String, so leading zeros and other formatting survive exactly
            ' as the caller typed them. No trimming or format check happens on the client.
            Dim results() As Object = Me.Invoke("GetStructureList_WDID", New Object() {wdidStart})
            Return CType(results(0),[Structure]())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStructureList_WDIDAsync(ByVal wdidStart As String)
            Me.GetStructureList_WDIDAsync(wdidStart, Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureList_WDID_range", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStructureList_WDID_range(ByVal wdidStart As String, ByVal wdidEnd As String) As [Structure]()
            ' Sends the start identifier and then the end identifier. The client does not compare
            ' them, so a start that sorts after the end still goes to the server unchanged.
            Dim results() As Object = Me.Invoke("GetStructureList_WDID_range", New Object() {wdidStart, wdidEnd})
            Return CType(results(0),[Structure]())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStructureList_WDID_rangeAsync(ByVal wdidStart As String, ByVal wdidEnd As String)
            Me.GetStructureList_WDID_rangeAsync(wdidStart, wdidEnd, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetStructureList_WDID_rangeAsync(ByVal wdidStart As String, ByVal wdidEnd As String, ByVal userState As Object)
            If (Me.GetStructureList_WDID_rangeOperationCompleted Is Nothing) Then
                Me.GetStructureList_WDID_rangeOperationCompleted = AddressOf Me.OnGetStructureList_WDID_rangeOperationCompleted
            End If
            ' The start and end strings keep their positions in the asynchronous array too;
            ' swapping them here alone would send a different range than the blocking call.
            Me.InvokeAsync("GetStructureList_WDID_range", New Object() {wdidStart, wdidEnd}, Me.GetStructureList_WDID_rangeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStructureList_WDID_rangeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStructureList_WDID_rangeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStructureList_WDID_rangeCompleted(Me, New GetStructureList_WDID_rangeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureList_County", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStructureList_County(ByVal county As String) As [Structure]()
            ' The county text is passed without case or whitespace changes. GetStationList_County
            ' uses the same parameter name, but the two are separate operations with their own
            ' delegates and events.
            Dim results() As Object = Me.Invoke("GetStructureList_County", New Object() {county})
            Return CType(results(0),[Structure]())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStructureList_CountyAsync(ByVal county As String)
            Me.GetStructureList_CountyAsync(county, Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationList_WD", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStationList_WD(ByVal wd As Integer) As ClimateStation()
            ' Looks up ClimateStation records by an integer district value. Its reply type matches
            ' the other station lookups, but each lookup raises its own completion event.
            Dim results() As Object = Me.Invoke("GetStationList_WD", New Object() {wd})
            Return CType(results(0),ClimateStation())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStationList_WDAsync(ByVal wd As Integer)
            Me.GetStationList_WDAsync(wd, Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationList_Div", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStationList_Div(ByVal wdiv As Integer) As ClimateStation()
            ' The parameter is named wdiv, and that name, not the Div in the function name, is
            ' what the server sees as the element name in the request.
            Dim results() As Object = Me.Invoke("GetStationList_Div", New Object() {wdiv})
            Return CType(results(0),ClimateStation())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStationList_DivAsync(ByVal wdiv As Integer)
            Me.GetStationList_DivAsync(wdiv, Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStation_ID", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStation_ID(ByVal stationId As String) As ClimateStation()
            ' Although it is named for a single station, the reply is still cast to an array, so a
            ' caller must cope with zero, one or several entries.
            Dim results() As Object = Me.Invoke("GetStation_ID", New Object() {stationId})
            Return CType(results(0),ClimateStation())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStation_IDAsync(ByVal stationId As String)
            Me.GetStation_IDAsync(stationId, Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationList_LikeID", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStationList_LikeID(ByVal stationIdPartial As String) As ClimateStation()
            ' stationIdPartial is sent verbatim. The client adds no wildcard or pattern
            ' characters, so any partial matching happens on the server.
            Dim results() As Object = Me.Invoke("GetStationList_LikeID", New Object() {stationIdPartial})
            Return CType(results(0),ClimateStation())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStationList_LikeIDAsync(ByVal stationIdPartial As String)
            Me.GetStationList_LikeIDAsync(stationIdPartial, Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationList_HUC", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStationList_HUC(ByVal huc As String) As ClimateStation()
            ' The code goes out as text and is never parsed as a number, so its digits reach the
            ' server exactly as passed.
            Dim results() As Object = Me.Invoke("GetStationList_HUC", New Object() {huc})
            Return CType(results(0),ClimateStation())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStationList_HUCAsync(ByVal huc As String)
            Me.GetStationList_HUCAsync(huc, Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationList_County", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStationList_County(ByVal county As String) As ClimateStation()
            ' Shares the county parameter name with the structure lookup but returns
            ' ClimateStation records and reports through its own delegate and event.
            Dim results() As Object = Me.Invoke("GetStationList_County", New Object() {county})
            Return CType(results(0),ClimateStation())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStationList_CountyAsync(ByVal county As String)
            Me.GetStationList_CountyAsync(county, Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationList_StationName", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStationList_StationName(ByVal Div As Integer, ByVal WD As Integer, ByVal StationName As String, ByVal MatchStyle As Integer) As ClimateStation()
            ' Mirrors the structure name search: the same four parameters in the same order, the
            ' same positional pairing with the argument array, and a ClimateStation array instead
            ' of structures.
            Dim results() As Object = Me.Invoke("GetStationList_StationName", New Object() {Div, WD, StationName, MatchStyle})
            Return CType(results(0),ClimateStation())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStationList_StationNameAsync(ByVal Div As Integer, ByVal WD As Integer, ByVal StationName As String, ByVal MatchStyle As Integer)
            Me.GetStationList_StationNameAsync(Div, WD, StationName, MatchStyle, Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationPrecip", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStationPrecip(ByVal precipId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer) As MonthlyPrecip()
            ' Three integers go out in the order station identifier, start year, end year. The
            ' client does not check that the start comes before the end or that either year is in
            ' any range.
            Dim results() As Object = Me.Invoke("GetStationPrecip", New Object() {precipId, calYearStart, calYearEnd})
            Return CType(results(0),MonthlyPrecip())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStationPrecipAsync(ByVal precipId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer)
            Me.GetStationPrecipAsync(precipId, calYearStart, calYearEnd, Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationTemp", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStationTemp(ByVal meanTempId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer) As MonthlyTemp()
            ' Same argument layout as the precipitation call, but the first value is the mean
            ' temperature identifier and the reply is deserialized as MonthlyTemp records.
            Dim results() As Object = Me.Invoke("GetStationTemp", New Object() {meanTempId, calYearStart, calYearEnd})
            Return CType(results(0),MonthlyTemp())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStationTempAsync(ByVal meanTempId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer)
            Me.GetStationTempAsync(meanTempId, calYearStart, calYearEnd, Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationFrostDates", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStationFrostDates(ByVal frostDatesId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer) As FrostDate()
            ' The third member of the monthly station family. It takes the frost date identifier
            ' plus a year pair and returns FrostDate records, so a wrong identifier kind is not
            ' caught on the client.
            Dim results() As Object = Me.Invoke("GetStationFrostDates", New Object() {frostDatesId, calYearStart, calYearEnd})
            Return CType(results(0),FrostDate())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStationFrostDatesAsync(ByVal frostDatesId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer)
            Me.GetStationFrostDatesAsync(frostDatesId, calYearStart, calYearEnd, Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetCropIrrigationSummary_Recent", RequestElementName:="GetCropIrrigationSummary_Recent", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseElementName:="GetCropIrrigationSummary_RecentResponse", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCropIrrigationSummary_WDID(ByVal wdid As String) As <System.Xml.Serialization.XmlArrayAttribute("GetCropIrrigationSummary_RecentResult")> CropIrrigationSummary()
            ' The function name differs from the wire name. The SoapDocumentMethod attribute sends
            ' the request element GetCropIrrigationSummary_Recent, and the XmlArray attribute
            ' reads the array from GetCropIrrigationSummary_RecentResult. The string given to
            ' Invoke is the function name used to find that metadata, not the wire name, so it
            ' must stay GetCropIrrigationSummary_WDID.
            Dim results() As Object = Me.Invoke("GetCropIrrigationSummary_WDID", New Object() {wdid})
            Return CType(results(0),CropIrrigationSummary())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCropIrrigationSummary_WDIDAsync(ByVal wdid As String)
            Me.GetCropIrrigationSummary_WDIDAsync(wdid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCropIrrigationSummary_WDIDAsync(ByVal wdid As String, ByVal userState As Object)
            If (Me.GetCropIrrigationSummary_WDIDOperationCompleted Is Nothing) Then
                Me.GetCropIrrigationSummary_WDIDOperationCompleted = AddressOf Me.OnGetCropIrrigationSummary_WDIDOperationCompleted
            End If
            ' The asynchronous form uses the same function-name string, so it picks up the same
            ' remapped request and response element names as the blocking call.
            Me.InvokeAsync("GetCropIrrigationSummary_WDID", New Object() {wdid}, Me.GetCropIrrigationSummary_WDIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCropIrrigationSummary_WDIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCropIrrigationSummary_WDIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCropIrrigationSummary_WDIDCompleted(Me, New GetCropIrrigationSummary_WDIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetCropIrrigationSummary_Year", RequestElementName:="GetCropIrrigationSummary_Year", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseElementName:="GetCropIrrigationSummary_YearResponse", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCropIrrigationSummary_WDIDYear(ByVal wdid As String, ByVal calYear As Integer) As <System.Xml.Serialization.XmlArrayAttribute("GetCropIrrigationSummary_YearResult")> CropIrrigationSummary()
            ' Sends wdid and then calYear under the wire element GetCropIrrigationSummary_Year,
            ' and reads the reply array from the YearResult element named on the return type.
            Dim results() As Object = Me.Invoke("GetCropIrrigationSummary_WDIDYear", New Object() {wdid, calYear})
            Return CType(results(0),CropIrrigationSummary())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCropIrrigationSummary_WDIDYearAsync(ByVal wdid As String, ByVal calYear As Integer)
            Me.GetCropIrrigationSummary_WDIDYearAsync(wdid, calYear, Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetCropIrrigationSummary_RecentRange", RequestElementName:="GetCropIrrigationSummary_RecentRange", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseElementName:="GetCropIrrigationSummary_RecentRangeResponse", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCropIrrigationSummary_WDIDRange(ByVal wdid As String, ByVal numberOfYears As Integer) As <System.Xml.Serialization.XmlArrayAttribute("GetCropIrrigationSummary_RecentRangeResult")> CropIrrigationSummary()
            ' numberOfYears is passed as given. Zero or negative values are not rejected here, and
            ' the wire request goes out as GetCropIrrigationSummary_RecentRange.
            Dim results() As Object = Me.Invoke("GetCropIrrigationSummary_WDIDRange", New Object() {wdid, numberOfYears})
            Return CType(results(0),CropIrrigationSummary())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCropIrrigationSummary_WDIDRangeAsync(ByVal wdid As String, ByVal numberOfYears As Integer)
            Me.GetCropIrrigationSummary_WDIDRangeAsync(wdid, numberOfYears, Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetCropIrrigationSummary_YearRange", RequestElementName:="GetCropIrrigationSummary_YearRange", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseElementName:="GetCropIrrigationSummary_YearRangeResponse", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCropIrrigationSummary_WDIDYearRange(ByVal wdid As String, ByVal calYear As Integer, ByVal numberOfYears As Integer) As <System.Xml.Serialization.XmlArrayAttribute("GetCropIrrigationSummary_YearRangeResult")> CropIrrigationSummary()
            ' Combines the two previous forms: wdid, calYear and numberOfYears in that order, sent
            ' as GetCropIrrigationSummary_YearRange. All three element names come from the
            ' parameter names.
            Dim results() As Object = Me.Invoke("GetCropIrrigationSummary_WDIDYearRange", New Object() {wdid, calYear, numberOfYears})
            Return CType(results(0),CropIrrigationSummary())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCropIrrigationSummary_WDIDYearRangeAsync(ByVal wdid As String, ByVal calYear As Integer, ByVal numberOfYears As Integer)
            Me.GetCropIrrigationSummary_WDIDYearRangeAsync(wdid, calYear, numberOfYears, Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureDiversions", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStructureDiversions(ByVal wdid As String) As StructureDiversionsTS()
            ' Sends a single structure identifier and casts the reply to StructureDiversionsTS
            ' records; request and response element names follow the function name here.
            Dim results() As Object = Me.Invoke("GetStructureDiversions", New Object() {wdid})
            Return CType(results(0),StructureDiversionsTS())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStructureDiversionsAsync(ByVal wdid As String)
            Me.GetStructureDiversionsAsync(wdid, Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureMeasurementDiversions", RequestElementName:="GetStructureMeasurementDiversions", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseElementName:="GetStructureMeasurementDiversionsResponse", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStructureMeasTypeDiversions(ByVal measurementNumber As Integer, ByVal measurementType As String) As <System.Xml.Serialization.XmlArrayAttribute("GetStructureMeasurementDiversionsResult")> StructureDiversionsTS()
            ' Another remapped operation: the function name says MeasType, but the request goes
            ' out as GetStructureMeasurementDiversions and the array is read from
            ' GetStructureMeasurementDiversionsResult. The Integer measurement number comes before
            ' the String measurement type in the argument array.
            Dim results() As Object = Me.Invoke("GetStructureMeasTypeDiversions", New Object() {measurementNumber, measurementType})
            Return CType(results(0),StructureDiversionsTS())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStructureMeasTypeDiversionsAsync(ByVal measurementNumber As Integer, ByVal measurementType As String)
            Me.GetStructureMeasTypeDiversionsAsync(measurementNumber, measurementType, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetStructureMeasTypeDiversionsAsync(ByVal measurementNumber As Integer, ByVal measurementType As String, ByVal userState As Object)
            If (Me.GetStructureMeasTypeDiversionsOperationCompleted Is Nothing) Then
                Me.GetStructureMeasTypeDiversionsOperationCompleted = AddressOf Me.OnGetStructureMeasTypeDiversionsOperationCompleted
            End If
            ' The asynchronous array keeps the Integer-then-String order, which the framework
            ' needs in order to pair each value with its declared parameter type.
            Me.InvokeAsync("GetStructureMeasTypeDiversions", New Object() {measurementNumber, measurementType}, Me.GetStructureMeasTypeDiversionsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStructureMeasTypeDiversionsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStructureMeasTypeDiversionsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStructureMeasTypeDiversionsCompleted(Me, New GetStructureMeasTypeDiversionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureMeasurementTypes", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStructureMeasurementTypes(ByVal wdid As String) As StructureMeasurementType()
            ' Returns StructureMeasurementType records for one structure identifier. Their
            ' contents are not used anywhere in this class.
            Dim results() As Object = Me.Invoke("GetStructureMeasurementTypes", New Object() {wdid})
            Return CType(results(0),StructureMeasurementType())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStructureMeasurementTypesAsync(ByVal wdid As String)
            Me.GetStructureMeasurementTypesAsync(wdid, Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetErrorCodes", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetErrorCodes() As ErrorCodes
            ' Takes no parameters and sends no headers. The reply is a single ErrorCodes object,
            ' not an array, so a Nothing reply means no object came back rather than an empty
            ' list.
            Dim results() As Object = Me.Invoke("GetErrorCodes", New Object(-1) {})
            Return CType(results(0),ErrorCodes)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetErrorCodesAsync()
            Me.GetErrorCodesAsync(Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetErrorDescription", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetErrorDescription(ByVal ErrorCode As Integer) As String
            ' Has no header attributes, so it can be called without setting the authentication
            ' header. The reply is a String, and CType leaves a Nothing reply as Nothing rather
            ' than turning it into an empty string.
            Dim results() As Object = Me.Invoke("GetErrorDescription", New Object() {ErrorCode})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetErrorDescriptionAsync(ByVal ErrorCode As Integer)
            Me.GetErrorDescriptionAsync(ErrorCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetErrorDescriptionAsync(ByVal ErrorCode As Integer, ByVal userState As Object)
            If (Me.GetErrorDescriptionOperationCompleted Is Nothing) Then
                Me.GetErrorDescriptionOperationCompleted = AddressOf Me.OnGetErrorDescriptionOperationCompleted
            End If
            ' The error code is boxed into a one-element array. As with the blocking form, the
            ' status header is not touched when this completes.
            Me.InvokeAsync("GetErrorDescription", New Object() {ErrorCode}, Me.GetErrorDescriptionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetErrorDescriptionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetErrorDescriptionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetErrorDescriptionCompleted(Me, New GetErrorDescriptionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetErrorTypeDescription", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetErrorTypeDescription(ByVal ErrorTypeCode As Integer) As String
            ' The type-code counterpart of GetErrorDescription: one Integer in, one String out,
            ' with no headers in either direction.
            Dim results() As Object = Me.Invoke("GetErrorTypeDescription", New Object() {ErrorTypeCode})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetErrorTypeDescriptionAsync(ByVal ErrorTypeCode As Integer)
            Me.GetErrorTypeDescriptionAsync(ErrorTypeCode, Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetDbVersion", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDbVersion() As DbVersion
            ' Returns a single DbVersion object and, unlike the error lookups, carries both
            ' headers, so it needs the authentication header and updates the status header.
            Dim results() As Object = Me.Invoke("GetDbVersion", New Object(-1) {})
            Return CType(results(0),DbVersion)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetDbVersionAsync()
            Me.GetDbVersionAsync(Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/StateCuLogin", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function StateCuLogin(ByVal UserName As String, ByVal UserPassword As String) As Login
            ' UserName and UserPassword go into the SOAP body as ordinary parameters, not into a
            ' header. This operation has no header attributes, so it can run before
            ' HbAuthenticationHeaderValue is set and does not update HbStatusHeaderValue.
            Dim results() As Object = Me.Invoke("StateCuLogin", New Object() {UserName, UserPassword})
            ' The reply is a single Login object. Nothing in this class copies any part of it into
            ' the authentication header; that is left to the caller.
            Return CType(results(0),Login)
        End Function
        
        '''<remarks/>
        Public Overloads Sub StateCuLoginAsync(ByVal UserName As String, ByVal UserPassword As String)
            Me.StateCuLoginAsync(UserName, UserPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub StateCuLoginAsync(ByVal UserName As String, ByVal UserPassword As String, ByVal userState As Object)
            If (Me.StateCuLoginOperationCompleted Is Nothing) Then
                Me.StateCuLoginOperationCompleted = AddressOf Me.OnStateCuLoginOperationCompleted
            End If
            ' The name and password are placed in the argument array in that order, the same
            ' positions the blocking call uses.
            Me.InvokeAsync("StateCuLogin", New Object() {UserName, UserPassword}, Me.StateCuLoginOperationCompleted, userState)
        End Sub
        
        Private Sub OnStateCuLoginOperationCompleted(ByVal arg As Object)
            If (Not (Me.StateCuLoginCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent StateCuLoginCompleted(Me, New StateCuLoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' The base CancelAsync is protected, and this public shadow exposes it to callers. A
            ' pending call whose userState matches the argument ends with Cancelled set in its
            ' completion arguments.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an address counts as a local service. The constructor and the Url setter
        ''' both use the answer to choose whether default credentials are switched on or may be
        ''' switched off.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Is compares references, so this returns False only for Nothing or for the
            ' String.Empty instance itself; every other string goes on to the Uri parse below.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Requires an absolute URI. A relative or malformed string throws UriFormatException,
            ' and the exception passes up to the constructor or the Url setter that asked.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both tests must pass: a port of 1024 or higher, and a host equal to localhost
            ' ignoring case. For example, localhost on 8080 gives True and LOCALHOST on 1024 gives
            ' True. Localhost on 80, or with no port written for HTTP (which Uri reports as 80),
            ' gives False, and so does a numeric loopback address, because its host text is not
            ' localhost.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Any address that fails either test counts as not local, including a remote host on a
            ' high port and localhost on a port below 1024.
            Return false
        End Function
    End Class
    
End Namespace
