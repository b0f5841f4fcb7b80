<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFortranLog
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Dim components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Text1 As System.Windows.Forms.TextBox
  Public WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuViewBar1 As System.Windows.Forms.ToolStripSeparator
  Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuOutputFileInfo As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
  'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFortranLog))
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
    Me.Text1 = New System.Windows.Forms.TextBox
    Me.MainMenu1 = New System.Windows.Forms.MenuStrip
    Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuViewBar1 = New System.Windows.Forms.ToolStripSeparator
    Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuOutputFileInfo = New System.Windows.Forms.ToolStripMenuItem
    Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
    Me.MainMenu1.SuspendLayout()
    Me.SuspendLayout()
    '
    'Text1
    '
    Me.Text1.AcceptsReturn = True
    Me.Text1.BackColor = System.Drawing.SystemColors.Window
    Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.Text1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Text1.Location = New System.Drawing.Point(8, 16)
    Me.Text1.MaxLength = 0
    Me.Text1.Multiline = True
    Me.Text1.Name = "Text1"
    Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Text1.ScrollBars = System.Windows.Forms.ScrollBars.Both
    Me.Text1.Size = New System.Drawing.Size(376, 264)
    Me.Text1.TabIndex = 0
    Me.Text1.WordWrap = False
    '
    'MainMenu1
    '
    Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuHelp})
    Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
    Me.MainMenu1.Name = "MainMenu1"
    Me.MainMenu1.Size = New System.Drawing.Size(400, 24)
    Me.MainMenu1.TabIndex = 1
    '
    'mnuFile
    '
    Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrint, Me.mnuViewBar1, Me.mnuExit})
    Me.mnuFile.Name = "mnuFile"
    Me.mnuFile.Size = New System.Drawing.Size(35, 20)
    Me.mnuFile.Text = "&File"
    '
    'mnuPrint
    '
    Me.mnuPrint.Name = "mnuPrint"
    Me.mnuPrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
    Me.mnuPrint.Size = New System.Drawing.Size(145, 22)
    Me.mnuPrint.Text = "&Print"
    '
    'mnuViewBar1
    '
    Me.mnuViewBar1.Name = "mnuViewBar1"
    Me.mnuViewBar1.Size = New System.Drawing.Size(142, 6)
    '
    'mnuExit
    '
    Me.mnuExit.Name = "mnuExit"
    Me.mnuExit.Size = New System.Drawing.Size(145, 22)
    Me.mnuExit.Text = "E&xit"
    '
    'mnuHelp
    '
    Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOutputFileInfo})
    Me.mnuHelp.Name = "mnuHelp"
    Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
    Me.mnuHelp.Text = "&Help"
    '
    'mnuOutputFileInfo
    '
    Me.mnuOutputFileInfo.Name = "mnuOutputFileInfo"
    Me.mnuOutputFileInfo.Size = New System.Drawing.Size(161, 22)
    Me.mnuOutputFileInfo.Text = "Output File Info"
    '
    'PrintForm1
    '
    Me.PrintForm1.DocumentName = "document"
    Me.PrintForm1.Form = Me
    Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
    Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
    Me.PrintForm1.PrintFileName = Nothing
    '
    'frmFortranLog
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.ClientSize = New System.Drawing.Size(400, 300)
    Me.Controls.Add(Me.Text1)
    Me.Controls.Add(Me.MainMenu1)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Location = New System.Drawing.Point(9, 55)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmFortranLog"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Text = "StateCU - Fortran Log File"
    Me.MainMenu1.ResumeLayout(False)
    Me.MainMenu1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
#End Region 
End Class
