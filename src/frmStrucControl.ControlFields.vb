' Holds the controls of the frmStrucControl form as fields, declared in a partial class so that
' the form's other parts can create, place and handle them. Each field is declared WithEvents, so
' methods of this class can handle the control's events through Handles clauses. The controls are
' an ActiveX tab strip, three panels named as tab frames, group boxes, radio buttons, check boxes,
' combo and text boxes, buttons and labels. Four fields use the VB6 compatibility control-array
' types.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class frmStrucControl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The tab strip is an ActiveX control reached through the AxComctlLib interop wrapper, not a
    ''' native Windows Forms TabControl, so its events and properties come from that wrapper.
    ''' </summary>
    Public WithEvents TabStrip1 As AxComctlLib.AxTabStrip
    Public WithEvents FourWBCheck As System.Windows.Forms.CheckBox
    Public WithEvents FourWBCombo As System.Windows.Forms.ComboBox
    Public WithEvents Option1 As System.Windows.Forms.RadioButton
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
    Public WithEvents Option3 As System.Windows.Forms.RadioButton
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents optionDetailInpSum As System.Windows.Forms.RadioButton
    Public WithEvents optionBasicInpSum As System.Windows.Forms.RadioButton
    Public WithEvents _Frame6_1 As System.Windows.Forms.GroupBox
    Public WithEvents _fraTab_2 As System.Windows.Forms.Panel
    Public WithEvents CUCalcOption1 As System.Windows.Forms.RadioButton
    Public WithEvents CUCalcOption5 As System.Windows.Forms.RadioButton
    Public WithEvents CUCalcMethods As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These three parameter text boxes store text only, so any numeric parameter read from them
    ''' must be parsed before use.
    ''' </summary>
    Public WithEvents EffPrecParam3TextBox As System.Windows.Forms.TextBox
    Public WithEvents EffPrecParam2TextBox As System.Windows.Forms.TextBox
    Public WithEvents EffPrecParam1TextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The six effective-precipitation options are numbered 0 to 5 but declared out of order; field
    ''' declaration order has no effect on display or tab order.
    ''' </summary>
    Public WithEvents EffPrecOption5 As System.Windows.Forms.RadioButton
    Public WithEvents EffPrecOption2 As System.Windows.Forms.RadioButton
    Public WithEvents EffPrecOption3 As System.Windows.Forms.RadioButton
    Public WithEvents EffPrecOption4 As System.Windows.Forms.RadioButton
    Public WithEvents EffPrecOption1 As System.Windows.Forms.RadioButton
    Public WithEvents EffPrecOption0 As System.Windows.Forms.RadioButton
    Public WithEvents EffPrecParamLabel As System.Windows.Forms.Label
    Public WithEvents EffPrecipMethods As System.Windows.Forms.GroupBox
    Public WithEvents chkSM As System.Windows.Forms.CheckBox
    Public WithEvents optionGWNo As System.Windows.Forms.RadioButton
    Public WithEvents optionGWYes As System.Windows.Forms.RadioButton
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents cmdEditSM As System.Windows.Forms.Button
    Public WithEvents optionWatRtNo As System.Windows.Forms.RadioButton
    Public WithEvents optionWatRtYes As System.Windows.Forms.RadioButton
    Public WithEvents _Frame3_0 As System.Windows.Forms.GroupBox
    Public WithEvents optionWatSupYes As System.Windows.Forms.RadioButton
    Public WithEvents optionWatSupNo As System.Windows.Forms.RadioButton
    Public WithEvents _Frame1_0 As System.Windows.Forms.GroupBox
    Public WithEvents cmdDailyProcessingSwitch As System.Windows.Forms.Button
    Public WithEvents lblGW As System.Windows.Forms.Label
    Public WithEvents lblWatRt As System.Windows.Forms.Label
    Public WithEvents lblWaterSupply As System.Windows.Forms.Label
    Public WithEvents _fraTab_1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The begin and end year boxes hold text, so any comparison of the two years needs both values
    ''' parsed as numbers first.
    ''' </summary>
    Public WithEvents txtInpBegYr As System.Windows.Forms.TextBox
    Public WithEvents txtInpEndYr As System.Windows.Forms.TextBox
    Public WithEvents txtComment1 As System.Windows.Forms.TextBox
    Public WithEvents txtComment2 As System.Windows.Forms.TextBox
    Public WithEvents txtComment3 As System.Windows.Forms.TextBox
    Public WithEvents _Label4_1 As System.Windows.Forms.Label
    Public WithEvents Labe6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents _fraTab_0 As System.Windows.Forms.Panel
    ''' <summary>
    ''' GroupBoxArray, like LabelArray below, comes from the VB6 compatibility library and groups
    ''' controls of one type under a single name, each reached by an index.
    ''' </summary>
    Public WithEvents Frame1 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents Frame3 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents Frame6 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents Label4 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

End Class
