' Declares the controls of a Windows Forms dialog: radio buttons and check boxes in group boxes,
' labels, a tooltip, a save-file dialog and a print component. The constructor runs
' InitializeComponent before other code can touch these fields, and Dispose releases the
' components container before the base form cleans up.
Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmStrucControl
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Only an explicit Dispose call passes True; on the finalizer path other managed objects
		' may already be gone, so the container is left alone.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base form is disposed in both cases, so its own window and controls are always
		' released.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
	''' <summary>
	''' WithEvents lets event handlers attach to these controls through Handles clauses.
	''' </summary>
	Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
  Friend WithEvents FillOptionsGroupBox As System.Windows.Forms.GroupBox
  Friend WithEvents FillAggrStrRadioButton As System.Windows.Forms.RadioButton
  Friend WithEvents FillNoneRadioButton As System.Windows.Forms.RadioButton
  Friend WithEvents FillAllRadioButton As System.Windows.Forms.RadioButton
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents Check2 As System.Windows.Forms.CheckBox
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents SubIrrCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents Drain1RadioButton As System.Windows.Forms.RadioButton
  Friend WithEvents lblDrain As System.Windows.Forms.Label
  Friend WithEvents Drain2RadioButton As System.Windows.Forms.RadioButton
  Friend WithEvents FillClimDiv0RadioButton As System.Windows.Forms.RadioButton
  Friend WithEvents FillClimOnlyRadioButton As System.Windows.Forms.RadioButton
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents FillDiv0RadioButton As System.Windows.Forms.RadioButton
#End Region
  Dim Initializing As Boolean
End Class
