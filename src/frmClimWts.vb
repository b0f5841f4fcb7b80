' Declares a Windows Forms dialog with txtLat, txtElev, five check boxes, the txtOroPptAdj1-5 and
' txtOroTmpAdj1-2 text boxes, file, font, color and print dialogs, and a PrintForm. The
' constructor runs the base Form constructor and then InitializeComponent, and Dispose releases
' the components container before the base form.
Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmClimWts
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Components are released only on an explicit Dispose; on the finalizer path (False) other
		' managed objects may already be gone.
		If Disposing Then
			' Guards against components never having been assigned.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Runs in both cases so the base form always releases its own resources.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Declared without WithEvents, so no Handles clause can bind to ToolTip1 or the dialogs below.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents txtLat As System.Windows.Forms.TextBox
	Public WithEvents txtElev As System.Windows.Forms.TextBox
    Public WithEvents Check5 As System.Windows.Forms.CheckBox
    Public WithEvents Check4 As System.Windows.Forms.CheckBox
    Public WithEvents Check3 As System.Windows.Forms.CheckBox
    Public WithEvents Check2 As System.Windows.Forms.CheckBox
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents txtOroPptAdj1 As System.Windows.Forms.TextBox
	Public WithEvents txtOroPptAdj2 As System.Windows.Forms.TextBox
	Public WithEvents txtOroPptAdj3 As System.Windows.Forms.TextBox
	Public WithEvents txtOroPptAdj4 As System.Windows.Forms.TextBox
	Public WithEvents txtOroPptAdj5 As System.Windows.Forms.TextBox
	Public WithEvents txtOroTmpAdj1 As System.Windows.Forms.TextBox
	Public WithEvents txtOroTmpAdj2 As System.Windows.Forms.TextBox
	Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
	Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
	Public CommonDialog1Font As System.Windows.Forms.FontDialog
	Public CommonDialog1Color As System.Windows.Forms.ColorDialog
	Public CommonDialog1Print As System.Windows.Forms.PrintDialog
	Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
#End Region 
	Dim CurrentStrIndex As Short
	Dim Combo4ListIndex As Short
	Dim Combo2ListIndex As Short
	Dim Combo1ListIndex As Short
    Dim Combo3ListIndex As Short
    Dim Combo5ListIndex As Short
	Dim TempStrLoc1 As String
	Dim TempStrLoc2 As String
    ''' <summary>
    ''' VB runs field initializers after MyBase.New and before InitializeComponent, so this is
    ''' already False while controls are being built.
    ''' </summary>
    Dim ok_to_validate As Boolean = False
End Class
