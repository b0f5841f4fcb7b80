' Declares the callback delegate types that handle the completion of asynchronous calls to a web
' service, one for each remote operation. Each delegate takes the sender as Object and an
' event-args type named after its operation plus CompletedEventArgs. The same set of delegate
' names is declared twice: once in us.co.state.zalmenex.www and once in its nested old namespace.
' Because they live in different namespaces, the two sets are separate types even though their
' names and shapes match. A handler therefore has to be built from the delegate and args type of
' the same namespace as the event it is attached to. The file holds no state or logic, and with
' Option Strict Off it allows late binding and implicit narrowing conversions.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace us.co.state.zalmenex.www
    
    ''' <summary>
    ''' Every delegate below follows this shape: an Object sender and one operation-specific args
    ''' type. Because the args type differs per operation, a handler's second parameter must match
    ''' the exact operation whose event it is attached to. For example, a Sub taking
    ''' GetCropsAllCompletedEventArgs cannot be wired to GetNorrevoCountiesCompletedEventHandler
    ''' without a signature mismatch. The GeneratedCodeAttribute only tags the declaration as
    ''' produced by System.Web.Services tooling; it has no effect on behavior when the code runs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetNorrevoCountiesCompletedEventHandler(ByVal sender As Object, ByVal e As GetNorrevoCountiesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetCropBcCoeffsCompletedEventHandler(ByVal sender As Object, ByVal e As GetCropBcCoeffsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetCropIrrigationSummary_WDIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetCropIrrigationSummary_WDIDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetCropIrrigationSummary_WDIDRangeCompletedEventHandler(ByVal sender As Object, ByVal e As GetCropIrrigationSummary_WDIDRangeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetCropIrrigationSummary_WDIDYearCompletedEventHandler(ByVal sender As Object, ByVal e As GetCropIrrigationSummary_WDIDYearCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetCropIrrigationSummary_WDIDYearRangeCompletedEventHandler(ByVal sender As Object, ByVal e As GetCropIrrigationSummary_WDIDYearRangeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetCropsAllCompletedEventHandler(ByVal sender As Object, ByVal e As GetCropsAllCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetCropsAllFreeCompletedEventHandler(ByVal sender As Object, ByVal e As GetCropsAllFreeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetDbVersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetDbVersionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetErrorCodesCompletedEventHandler(ByVal sender As Object, ByVal e As GetErrorCodesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetErrorDescriptionCompletedEventHandler(ByVal sender As Object, ByVal e As GetErrorDescriptionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetErrorTypeDescriptionCompletedEventHandler(ByVal sender As Object, ByVal e As GetErrorTypeDescriptionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStationFrostDatesCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationFrostDatesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStationList_CountyCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationList_CountyCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStationList_DivCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationList_DivCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStationList_HUCCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationList_HUCCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStationList_LikeIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationList_LikeIDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStationList_StationNameCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationList_StationNameCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStationList_WDCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationList_WDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStationPrecipCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationPrecipCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStationTempCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationTempCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStation_IDCompletedEventHandler(ByVal sender As Object, ByVal e As GetStation_IDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStructureDiversionsCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureDiversionsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStructureList_CountyCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureList_CountyCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStructureList_StructNameCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureList_StructNameCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStructureList_WDCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureList_WDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStructureList_WDIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureList_WDIDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStructureList_WDID_rangeCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureList_WDID_rangeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStructureMeasTypeDiversionsCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureMeasTypeDiversionsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStructureMeasurementTypesCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureMeasurementTypesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetWaterDistrictsCompletedEventHandler(ByVal sender As Object, ByVal e As GetWaterDistrictsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub StateCuLoginCompletedEventHandler(ByVal sender As Object, ByVal e As StateCuLoginCompletedEventArgs)
    
End Namespace

Namespace us.co.state.zalmenex.www.old
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetNorrevoCountiesCompletedEventHandler(ByVal sender As Object, ByVal e As GetNorrevoCountiesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetCropBcCoeffsCompletedEventHandler(ByVal sender As Object, ByVal e As GetCropBcCoeffsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetCropIrrigationSummary_WDIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetCropIrrigationSummary_WDIDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetCropIrrigationSummary_WDIDRangeCompletedEventHandler(ByVal sender As Object, ByVal e As GetCropIrrigationSummary_WDIDRangeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetCropIrrigationSummary_WDIDYearCompletedEventHandler(ByVal sender As Object, ByVal e As GetCropIrrigationSummary_WDIDYearCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetCropIrrigationSummary_WDIDYearRangeCompletedEventHandler(ByVal sender As Object, ByVal e As GetCropIrrigationSummary_WDIDYearRangeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetCropsAllCompletedEventHandler(ByVal sender As Object, ByVal e As GetCropsAllCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetCropsAllFreeCompletedEventHandler(ByVal sender As Object, ByVal e As GetCropsAllFreeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetDbVersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetDbVersionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetErrorCodesCompletedEventHandler(ByVal sender As Object, ByVal e As GetErrorCodesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetErrorDescriptionCompletedEventHandler(ByVal sender As Object, ByVal e As GetErrorDescriptionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetErrorTypeDescriptionCompletedEventHandler(ByVal sender As Object, ByVal e As GetErrorTypeDescriptionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStationFrostDatesCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationFrostDatesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStationList_CountyCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationList_CountyCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStationList_DivCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationList_DivCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStationList_HUCCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationList_HUCCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStationList_LikeIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationList_LikeIDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStationList_StationNameCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationList_StationNameCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStationList_WDCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationList_WDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStationPrecipCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationPrecipCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStationTempCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationTempCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStation_IDCompletedEventHandler(ByVal sender As Object, ByVal e As GetStation_IDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStructureDiversionsCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureDiversionsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStructureList_CountyCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureList_CountyCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStructureList_StructNameCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureList_StructNameCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStructureList_WDCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureList_WDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStructureList_WDIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureList_WDIDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStructureList_WDID_rangeCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureList_WDID_rangeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStructureMeasTypeDiversionsCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureMeasTypeDiversionsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetStructureMeasurementTypesCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureMeasurementTypesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetWaterDistrictsCompletedEventHandler(ByVal sender As Object, ByVal e As GetWaterDistrictsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub StateCuLoginCompletedEventHandler(ByVal sender As Object, ByVal e As StateCuLoginCompletedEventArgs)
    
End Namespace
