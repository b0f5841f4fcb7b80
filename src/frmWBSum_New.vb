' Declares a form's controls and the state behind them. The controls are begin and end year combo
' boxes, a flex grid of rows with add and delete buttons, a file path box with a browse button,
' report buttons, a progress bar and file dialogs. Fixed-size arrays keep per-variable metadata
' for structure variables and time-series variables. The Object arrays that hold loaded values
' start with only two slots in each dimension, so they need a ReDim before they can hold more.
' Option Strict Off allows late-bound calls on the Object-typed values.
Option Strict Off
Option Explicit On

Imports MSDATASRC
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmWBSum_New
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        ' The base Form constructor has to run before InitializeComponent creates and places the
        ' controls.
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call, so managed components are released
        ' there and never from the finalizer path.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base Form cleanup runs in both cases, whatever the Disposing flag is.
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents EndYearList As System.Windows.Forms.ComboBox
    Public WithEvents BeginYearList As System.Windows.Forms.ComboBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents AWASButton As System.Windows.Forms.Button
    Public WithEvents STMReportButton As System.Windows.Forms.Button
    Public WithEvents TabularDataButton As System.Windows.Forms.Button
    Public WithEvents GraphButton As System.Windows.Forms.Button
    Public WithEvents SummaryButton As System.Windows.Forms.Button
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents StructureListComboBox As System.Windows.Forms.ComboBox
    Public WithEvents FieldListComboBox As System.Windows.Forms.ComboBox
    Public WithEvents AddRecordCommandButton As System.Windows.Forms.Button
    Public WithEvents DeleteRecordCommandButton As System.Windows.Forms.Button
    Public WithEvents DeleteAllRecordsCommandButton As System.Windows.Forms.Button
    ''' <summary>
    ''' The grid is an ActiveX control hosted through an Ax wrapper, so its members follow the COM
    ''' control's interface rather than a WinForms grid's.
    ''' </summary>
    Public WithEvents DataViewOptionsFlexGrid As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents BrowseCommandButton As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents CloseFormButton As System.Windows.Forms.Button
    Public WithEvents RecordNumberBox As System.Windows.Forms.TextBox
    Public WithEvents ReadDataFileHeaderRecordProgressBar As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' There are two open dialogs and one save dialog, which lets each keep its own filter and last
    ''' folder.
    ''' </summary>
    Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Public CommonDialog2Open As System.Windows.Forms.OpenFileDialog
    Public CommonDialog2Save As System.Windows.Forms.SaveFileDialog
    Public WithEvents StatusBarLabel As System.Windows.Forms.Label
    Public WithEvents RecordNumberLabel As System.Windows.Forms.Label

    Public WithEvents CCRReportButton As System.Windows.Forms.Button
#End Region

    ''' <summary>
    ''' VB array bounds are upper limits, so these sizes give 11 structure-variable slots (0 to 10),
    ''' 101 time-series slots and 81 grid-record slots.
    ''' </summary>
    Const cnstMaxNumStrVar As Integer = 10
    Const cnstMaxNumTSVar As Integer = 100
    Const cnstMaxNumDVGRec As Integer = 80

    Private FoundPumpingField As Boolean
    Private PumpingFieldIndex As Short

    Private FoundUnusedField As Boolean
    Private UnusedFieldIndex As Short

    Private SWReturnPercentage As Single
    Private NumStr As Integer
    Private NumTS As Integer
    Private NumTSA As Integer
    Private NumTSVar As Integer
    Private NumStrVar As Integer
    Private iStrIDField As Short
    Private iStrNameField As Short
    Private iYearField As Short
    Private iStructureIndexField As Short
    Private iBeginYear As Short
    Private iEndYear As Short
    Private iBeginYearOld As Short
    Private iEndYearOld As Short
    Private LastRow As Short
    Private LastCol As Short
    Private iBeginTSIndex As Integer
    Private iEndTSIndex As Integer
    Private iStrIndex As Short
    Private iColIndex As Short
    Private byteValue As Byte

    ''' <summary>
    ''' These parallel arrays share one index, so slot k of each describes the same structure
    ''' variable.
    ''' </summary>
    Private StrVarType(cnstMaxNumStrVar) As String
    Private StrVarLen(cnstMaxNumStrVar) As Integer
    Private StrVarName(cnstMaxNumStrVar) As String
    Private StrVarInReport(cnstMaxNumStrVar) As Integer
    Private StrVarReportHeader(cnstMaxNumStrVar) As String
    ''' <summary>
    ''' With a declared upper bound of 1, this starts as a 2 by 2 array, and ReDim Preserve can only
    ''' grow its last dimension.
    ''' </summary>
    Private varStructureData(1, 1) As Object

    ''' <summary>
    ''' The time-series metadata arrays are parallel in the same way, indexed 0 to cnstMaxNumTSVar.
    ''' </summary>
    Private TSVarType(cnstMaxNumTSVar) As String
    Private TSVarLen(cnstMaxNumTSVar) As Integer
    Private TSVarName(cnstMaxNumTSVar) As String
    Private TSVarInReport(cnstMaxNumTSVar) As Integer
    Private TSVarUnits(cnstMaxNumTSVar) As String
    ''' <summary>
    ''' This three-dimensional Object array starts at 2 by 2 by 2 and has to be redimensioned before
    ''' it can hold more than two entries on any axis.
    ''' </summary>
    Private varTSData(1, 1, 1) As Object
    Private iStrIndexPointer(1) As Integer

    Private varTSDataToDisplay(1, 1, 1) As Object
    Private cStrIDToDisplay(1, 1) As String
    Private cStrNameToDisplay(1, 1) As String
    Private cFieldNameToDisplay(1, 1) As String
    Private NumTSToDisplay As Integer
    Private bNonNumericField As Boolean

    ''' <summary>
    ''' These arrays are sized by cnstMaxNumDVGRec, so they hold 81 entries, indexed 0 to 80.
    ''' </summary>
    Private NumStrToDisplay(cnstMaxNumDVGRec) As Short
    Private cFldNameList(cnstMaxNumDVGRec) As String
    Private cStrNameList(cnstMaxNumDVGRec) As String
    Private NumStrFldFileTuplesToDisplayTotal As Short
    Private NumFieldsToDisplayTotal As Short
    Private NumStructuresToDisplayTotal As Short
    Private UserSelected As Boolean
    Private DirtyFlag As Boolean
    Private bShrinkYearList As Boolean
    Private NoData As Boolean
    Private FieldListCount As Short
    Private FieldListTSVarIndex(cnstMaxNumDVGRec) As Short
    Private FieldListTSVarName(cnstMaxNumDVGRec) As String

    ''' <summary>
    ''' These are per-report limits. Graph, tabular, summary and AWAS reports allow up to 100
    ''' structures, while the STM report allows 1 field and the CCR report allows 1 structure but up
    ''' to 100 fields.
    ''' </summary>
    Const MaxNumStrGraph As Integer = 100
    Const MaxNumStrTabular As Integer = 100
    Const MaxNumStrSummary As Integer = 100
    Const MaxNumStrAWAS As Integer = 100
    Const MaxNumFldSTMReport As Integer = 1
    Const MaxNumStrCCRReport As Integer = 1
    Const MaxNumFldCCRReport As Integer = 100

    ''' <summary>
    ''' These are fixed lengths for the type, name and units text of each variable. Type is 1, name
    ''' is 24, and units is 10.
    ''' </summary>
    Const ciStrVarTypeLength As Integer = 1
    Const ciStrVarNameLength As Integer = 24

    Const ciTSVarTypeLength As Integer = 1
    Const ciTSVarNameLength As Integer = 24
    Const ciTSVarUnitsLength As Integer = 10
End Class
