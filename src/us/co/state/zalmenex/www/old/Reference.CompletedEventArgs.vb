' Carries the outcome of each asynchronous web-service call to the code that handles its
' completion event. Each class has the same body and differs from the others only in its name and
' in the type its Result property casts to. Each constructor passes the error, the cancellation
' flag and the caller's state to AsyncCompletedEventArgs and keeps the raw object array. Result
' later asks the base class to rethrow any failure, then casts the array's first element. Because
' the constructors are Friend, only code in this assembly can build these objects, and handlers
' should test Error and Cancelled before reading Result, since Result throws when either is set.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace us.co.state.zalmenex.www.old

    ''' <summary>
    ''' The attributes make the debugger step over these members and make the designer open the
    ''' class as code rather than as a component surface; they do not change runtime behavior, and
    ''' the same three sit on every class below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCropBcCoeffsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Raw response values in the order they were handed in; only index 0 is ever read, so any
        ''' later elements are kept but ignored.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend keeps construction inside this assembly. The payload array and the outcome
        ''' arguments are stored independently, so an object can carry both an exception and a
        ''' filled array.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base constructor records exception, cancelled and userState, which surface as
            ' the Error, Cancelled and UserState properties a handler checks before Result.
            MyBase.New(exception, cancelled, userState)
            ' The array is stored without inspection, so a Nothing or zero-length array goes
            ' unnoticed until Result indexes it.
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CropKBC()
            Get
                ' Runs before the cast so that a failed or cancelled call surfaces as an exception
                ' rather than as a misleading payload. A non-null Error is rethrown wrapped in
                ' TargetInvocationException, and Cancelled = True raises
                ' InvalidOperationException.
                Me.RaiseExceptionIfNecessary
                ' The cast is a reference conversion: a CropKBC() at index 0 comes back as-is,
                ' Nothing comes back as Nothing, and any other type raises InvalidCastException.
                ' If results is Nothing, the index throws NullReferenceException, and a
                ' zero-length array throws IndexOutOfRangeException. For example, results =
                ' {Nothing} yields Nothing rather than an empty array, so callers should guard
                ' before looping.
                Return CType(Me.results(0),CropKBC())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same shape as the class above, but Result is typed as an array of [Structure], bracketed
    ''' because Structure is a reserved word in Visual Basic.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStructureList_WDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As [Structure]()
            Get
                ' A call whose Error is set never reaches the cast, so a handler that skips the
                ' Error check gets TargetInvocationException, with the original fault as its
                ' InnerException.
                Me.RaiseExceptionIfNecessary
                ' An empty answer is whatever sits in element 0: a zero-length array gives Length
                ' 0, while Nothing stays Nothing.
                Return CType(Me.results(0),[Structure]())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class and the three after it all return [Structure](). They are still distinct types,
    ''' so a handler declared for one cannot accept arguments of another.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStructureList_StructNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' The userState given here comes back through UserState, which lets one handler tell apart
        ''' several calls that overlap.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As [Structure]()
            Get
                Me.RaiseExceptionIfNecessary
                ' Same guard-then-cast sequence: an outcome error wins over any data present in
                ' results.
                Return CType(Me.results(0),[Structure]())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStructureList_WDIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' The cancelled flag passed here, not the contents of results, decides whether Result
        ''' throws InvalidOperationException.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As [Structure]()
            Get
                Me.RaiseExceptionIfNecessary
                ' Reading Result twice repeats the check and the cast and returns the same array
                ' reference each time, because only the constructor ever assigns results.
                Return CType(Me.results(0),[Structure]())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStructureList_WDID_rangeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Only this assignment sets the field, so its contents stay fixed for the object's
            ' life.
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As [Structure]()
            Get
                Me.RaiseExceptionIfNecessary
                ' Trace: results = {arr} with arr holding three structures, Error = Nothing and
                ' Cancelled = False; the check passes and Result returns arr with Length 3.
                Return CType(Me.results(0),[Structure]())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStructureList_CountyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As [Structure]()
            Get
                ' With Error = Nothing but Cancelled = True, this line throws
                ' InvalidOperationException even when results holds data, so data from a cancelled
                ' call cannot be reached through Result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),[Structure]())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class and the six that follow type Result as ClimateStation() rather than a structure
    ''' array; the body is otherwise unchanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStationList_WDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Receives the same four values as every constructor in this file, in the order results,
        ''' exception, cancelled, userState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ClimateStation()
            Get
                Me.RaiseExceptionIfNecessary
                ' The handler receives the very ClimateStation() array stored in results, not a
                ' copy, because a reference cast creates no new array.
                Return CType(Me.results(0),ClimateStation())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStationList_DivCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ClimateStation()
            Get
                Me.RaiseExceptionIfNecessary
                ' A non-array or differently typed value at index 0 fails here with
                ' InvalidCastException, after the error check has already passed.
                Return CType(Me.results(0),ClimateStation())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStation_IDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Result is typed as an array here too, so a single match arrives as a one-element array,
        ''' and an absent match arrives as whatever array or Nothing was stored.
        ''' </summary>
        Public ReadOnly Property Result() As ClimateStation()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ClimateStation())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStationList_LikeIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ClimateStation()
            Get
                ' Any number of matches, including zero, fits the array type; the property itself
                ' never filters or trims the elements.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ClimateStation())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStationList_HUCCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' The base class stores the exception, and RaiseExceptionIfNecessary reads it back in
        ''' every Result getter of this file.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ClimateStation()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ClimateStation())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStationList_CountyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ClimateStation()
            Get
                Me.RaiseExceptionIfNecessary
                ' Identical guard and cast to the other station classes; only the class name tells
                ' the handler which query produced the list.
                Return CType(Me.results(0),ClimateStation())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStationList_StationNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ClimateStation()
            Get
                Me.RaiseExceptionIfNecessary
                ' If a handler reads Result after checking Cancelled but not Error, a failed call
                ' still throws here rather than returning Nothing.
                Return CType(Me.results(0),ClimateStation())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStationPrecipCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Result carries MonthlyPrecip() instead of station data; the retrieval steps are the
        ''' same.
        ''' </summary>
        Public ReadOnly Property Result() As MonthlyPrecip()
            Get
                Me.RaiseExceptionIfNecessary
                ' The whole MonthlyPrecip() array is returned in one piece; no per-element checks
                ' are made, so Nothing entries inside the array pass through.
                Return CType(Me.results(0),MonthlyPrecip())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStationTempCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As MonthlyTemp()
            Get
                Me.RaiseExceptionIfNecessary
                ' Same as the precipitation case with MonthlyTemp(): element 0 must hold that
                ' array type or the cast throws.
                Return CType(Me.results(0),MonthlyTemp())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStationFrostDatesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As FrostDate()
            Get
                Me.RaiseExceptionIfNecessary
                ' A FrostDate() at index 0 is returned as-is; a zero-length array is a valid,
                ' empty answer.
                Return CType(Me.results(0),FrostDate())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class and the next three share CropIrrigationSummary() as their result type and differ
    ''' only in name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCropIrrigationSummary_WDIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CropIrrigationSummary()
            Get
                Me.RaiseExceptionIfNecessary
                ' Error is checked before Cancelled, so a call that both failed and was cancelled
                ' reports TargetInvocationException.
                Return CType(Me.results(0),CropIrrigationSummary())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCropIrrigationSummary_WDIDYearCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CropIrrigationSummary()
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast neither sorts nor groups the summaries; the order is whatever the
                ' stored array already has.
                Return CType(Me.results(0),CropIrrigationSummary())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCropIrrigationSummary_WDIDRangeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CropIrrigationSummary()
            Get
                Me.RaiseExceptionIfNecessary
                ' results(0) is read on each access; nothing is cached beyond the array the
                ' constructor stored.
                Return CType(Me.results(0),CropIrrigationSummary())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCropIrrigationSummary_WDIDYearRangeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CropIrrigationSummary()
            Get
                Me.RaiseExceptionIfNecessary
                ' Last of the four summary variants, with the same guard-then-cast steps and the
                ' same empty and Nothing cases.
                Return CType(Me.results(0),CropIrrigationSummary())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStructureDiversionsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Result is typed as StructureDiversionsTS(); a Nothing element 0 yields Nothing instead
        ''' of an exception.
        ''' </summary>
        Public ReadOnly Property Result() As StructureDiversionsTS()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),StructureDiversionsTS())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStructureMeasTypeDiversionsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As StructureDiversionsTS()
            Get
                Me.RaiseExceptionIfNecessary
                ' Shares its result type with the diversion class above, so code that consumes the
                ' array can serve both events.
                Return CType(Me.results(0),StructureDiversionsTS())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStructureMeasurementTypesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As StructureMeasurementType()
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the StructureMeasurementType() list stored at index 0 once the error and
                ' cancellation checks pass.
                Return CType(Me.results(0),StructureMeasurementType())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetErrorCodesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Result is a single ErrorCodes value rather than an array, so element 0 holds the whole
        ''' answer.
        ''' </summary>
        Public ReadOnly Property Result() As ErrorCodes
            Get
                Me.RaiseExceptionIfNecessary
                ' A value of another type at index 0 raises InvalidCastException here, as with the
                ' array classes.
                Return CType(Me.results(0),ErrorCodes)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetErrorDescriptionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Unlike the reference casts above, CType to String goes through Visual Basic's
                ' string conversion. A boxed non-string value is converted rather than rejected (a
                ' boxed Integer 42 becomes "42"), while Nothing stays Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetErrorTypeDescriptionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Same string conversion as the previous class: the text is returned only after
                ' the error and cancellation checks.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetDbVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As DbVersion
            Get
                Me.RaiseExceptionIfNecessary
                ' DbVersion is a single value; the handler gets it only when the call neither
                ' failed nor was cancelled.
                Return CType(Me.results(0),DbVersion)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class StateCuLoginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Result is a single Login value, read from element 0 like every other class in this file.
        ''' </summary>
        Public ReadOnly Property Result() As Login
            Get
                Me.RaiseExceptionIfNecessary
                ' A failed call throws before this cast, so a handler that skips the Error check
                ' cannot mistake a Nothing result for a failed login.
                Return CType(Me.results(0),Login)
            End Get
        End Property
    End Class

End Namespace
