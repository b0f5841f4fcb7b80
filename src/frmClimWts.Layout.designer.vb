Partial Class frmClimWts
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClimWts))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.txtLat = New System.Windows.Forms.TextBox
		Me.txtElev = New System.Windows.Forms.TextBox
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.Check5 = New System.Windows.Forms.CheckBox
		Me.Check4 = New System.Windows.Forms.CheckBox
		Me.Check3 = New System.Windows.Forms.CheckBox
		Me.Check2 = New System.Windows.Forms.CheckBox
		Me.Check1 = New System.Windows.Forms.CheckBox
		Me.txtOroTmpAdj1 = New System.Windows.Forms.TextBox
		Me.txtOroTmpAdj2 = New System.Windows.Forms.TextBox
		Me.txtOroTmpAdj3 = New System.Windows.Forms.TextBox
		Me.txtOroTmpAdj4 = New System.Windows.Forms.TextBox
		Me.txtOroTmpAdj5 = New System.Windows.Forms.TextBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.txtOroPptAdj1 = New System.Windows.Forms.TextBox
		Me.txtOroPptAdj2 = New System.Windows.Forms.TextBox
		Me.txtOroPptAdj3 = New System.Windows.Forms.TextBox
		Me.txtOroPptAdj4 = New System.Windows.Forms.TextBox
		Me.txtOroPptAdj5 = New System.Windows.Forms.TextBox
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.txtName = New System.Windows.Forms.TextBox
		Me.txtID = New System.Windows.Forms.TextBox
		Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog
		Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog
		Me.CommonDialog1Font = New System.Windows.Forms.FontDialog
		Me.CommonDialog1Color = New System.Windows.Forms.ColorDialog
		Me.CommonDialog1Print = New System.Windows.Forms.PrintDialog
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.txtPptWt1 = New System.Windows.Forms.TextBox
		Me.txtPptWt2 = New System.Windows.Forms.TextBox
		Me.txtPptWt3 = New System.Windows.Forms.TextBox
		Me.txtPptWt4 = New System.Windows.Forms.TextBox
		Me.txtPptWt5 = New System.Windows.Forms.TextBox
		Me.txtTmpWt2 = New System.Windows.Forms.TextBox
		Me.txtTmpWt3 = New System.Windows.Forms.TextBox
		Me.txtTmpWt4 = New System.Windows.Forms.TextBox
		Me.txtTmpWt5 = New System.Windows.Forms.TextBox
		Me.txtTmpWt1 = New System.Windows.Forms.TextBox
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.Combo1 = New System.Windows.Forms.ComboBox
		Me.Combo2 = New System.Windows.Forms.ComboBox
		Me.Combo3 = New System.Windows.Forms.ComboBox
		Me.Combo4 = New System.Windows.Forms.ComboBox
		Me.Combo5 = New System.Windows.Forms.ComboBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
		Me.mnuFileName = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuViewBar1 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuInputFileInfo = New System.Windows.Forms.ToolStripMenuItem()
		Me.OroAdjHelp = New System.Windows.Forms.ToolStripMenuItem()
		Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.Label8 = New System.Windows.Forms.Label
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.MainMenu1.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'txtLat
		'
		Me.txtLat.AcceptsReturn = True
		Me.txtLat.BackColor = System.Drawing.SystemColors.Window
		Me.txtLat.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLat.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtLat.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLat.Location = New System.Drawing.Point(408, 44)
		Me.txtLat.MaxLength = 12
		Me.txtLat.Name = "txtLat"
		Me.txtLat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLat.Size = New System.Drawing.Size(81, 20)
		Me.txtLat.TabIndex = 3
		'
		'txtElev
		'
		Me.txtElev.AcceptsReturn = True
		Me.txtElev.BackColor = System.Drawing.SystemColors.Window
		Me.txtElev.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtElev.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtElev.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtElev.Location = New System.Drawing.Point(408, 68)
		Me.txtElev.MaxLength = 24
		Me.txtElev.Name = "txtElev"
		Me.txtElev.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtElev.Size = New System.Drawing.Size(81, 20)
		Me.txtElev.TabIndex = 4
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.Check5)
		Me.Frame2.Controls.Add(Me.Check4)
		Me.Frame2.Controls.Add(Me.Check3)
		Me.Frame2.Controls.Add(Me.Check2)
		Me.Frame2.Controls.Add(Me.Check1)
		Me.Frame2.Controls.Add(Me.txtOroTmpAdj1)
		Me.Frame2.Controls.Add(Me.txtOroTmpAdj2)
		Me.Frame2.Controls.Add(Me.txtOroTmpAdj3)
		Me.Frame2.Controls.Add(Me.txtOroTmpAdj4)
		Me.Frame2.Controls.Add(Me.txtOroTmpAdj5)
		Me.Frame2.Controls.Add(Me.Label7)
		Me.Frame2.Controls.Add(Me.Label14)
		Me.Frame2.Controls.Add(Me.Label11)
		Me.Frame2.Controls.Add(Me.Label10)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(369, 102)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(146, 254)
		Me.Frame2.TabIndex = 37
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Orographic Adjustment"
		'
		'Check5
		'
		Me.Check5.BackColor = System.Drawing.SystemColors.Control
		Me.Check5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Check5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check5.Location = New System.Drawing.Point(10, 144)
		Me.Check5.Name = "Check5"
		Me.Check5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check5.Size = New System.Drawing.Size(25, 25)
		Me.Check5.TabIndex = 32
		Me.Check5.UseVisualStyleBackColor = False
		'
		'Check4
		'
		Me.Check4.BackColor = System.Drawing.SystemColors.Control
		Me.Check4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Check4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.Location = New System.Drawing.Point(10, 120)
		Me.Check4.Name = "Check4"
		Me.Check4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check4.Size = New System.Drawing.Size(25, 25)
		Me.Check4.TabIndex = 26
		Me.Check4.UseVisualStyleBackColor = False
		'
		'Check3
		'
		Me.Check3.BackColor = System.Drawing.SystemColors.Control
		Me.Check3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Check3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check3.Location = New System.Drawing.Point(10, 96)
		Me.Check3.Name = "Check3"
		Me.Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check3.Size = New System.Drawing.Size(25, 25)
		Me.Check3.TabIndex = 20
		Me.Check3.UseVisualStyleBackColor = False
		'
		'Check2
		'
		Me.Check2.BackColor = System.Drawing.SystemColors.Control
		Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.Location = New System.Drawing.Point(10, 72)
		Me.Check2.Name = "Check2"
		Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check2.Size = New System.Drawing.Size(25, 25)
		Me.Check2.TabIndex = 14
		Me.Check2.UseVisualStyleBackColor = False
		'
		'Check1
		'
		Me.Check1.BackColor = System.Drawing.SystemColors.Control
		Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.Location = New System.Drawing.Point(10, 48)
		Me.Check1.Name = "Check1"
		Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check1.Size = New System.Drawing.Size(25, 25)
		Me.Check1.TabIndex = 8
		Me.Check1.UseVisualStyleBackColor = False
		'
		'txtOroTmpAdj1
		'
		Me.txtOroTmpAdj1.AcceptsReturn = True
		Me.txtOroTmpAdj1.BackColor = System.Drawing.SystemColors.Window
		Me.txtOroTmpAdj1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOroTmpAdj1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtOroTmpAdj1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOroTmpAdj1.Location = New System.Drawing.Point(54, 48)
		Me.txtOroTmpAdj1.MaxLength = 5
		Me.txtOroTmpAdj1.Name = "txtOroTmpAdj1"
		Me.txtOroTmpAdj1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOroTmpAdj1.Size = New System.Drawing.Size(44, 20)
		Me.txtOroTmpAdj1.TabIndex = 9
		'
		'txtOroTmpAdj2
		'
		Me.txtOroTmpAdj2.AcceptsReturn = True
		Me.txtOroTmpAdj2.BackColor = System.Drawing.SystemColors.Window
		Me.txtOroTmpAdj2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOroTmpAdj2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtOroTmpAdj2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOroTmpAdj2.Location = New System.Drawing.Point(54, 72)
		Me.txtOroTmpAdj2.MaxLength = 5
		Me.txtOroTmpAdj2.Name = "txtOroTmpAdj2"
		Me.txtOroTmpAdj2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOroTmpAdj2.Size = New System.Drawing.Size(44, 20)
		Me.txtOroTmpAdj2.TabIndex = 15
		'
		'txtOroTmpAdj3
		'
		Me.txtOroTmpAdj3.AcceptsReturn = True
		Me.txtOroTmpAdj3.BackColor = System.Drawing.SystemColors.Window
		Me.txtOroTmpAdj3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOroTmpAdj3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtOroTmpAdj3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOroTmpAdj3.Location = New System.Drawing.Point(54, 96)
		Me.txtOroTmpAdj3.MaxLength = 5
		Me.txtOroTmpAdj3.Name = "txtOroTmpAdj3"
		Me.txtOroTmpAdj3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOroTmpAdj3.Size = New System.Drawing.Size(44, 20)
		Me.txtOroTmpAdj3.TabIndex = 21
		'
		'txtOroTmpAdj4
		'
		Me.txtOroTmpAdj4.AcceptsReturn = True
		Me.txtOroTmpAdj4.BackColor = System.Drawing.SystemColors.Window
		Me.txtOroTmpAdj4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOroTmpAdj4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtOroTmpAdj4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOroTmpAdj4.Location = New System.Drawing.Point(54, 120)
		Me.txtOroTmpAdj4.MaxLength = 5
		Me.txtOroTmpAdj4.Name = "txtOroTmpAdj4"
		Me.txtOroTmpAdj4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOroTmpAdj4.Size = New System.Drawing.Size(44, 20)
		Me.txtOroTmpAdj4.TabIndex = 27
		'
		'txtOroTmpAdj5
		'
		Me.txtOroTmpAdj5.AcceptsReturn = True
		Me.txtOroTmpAdj5.BackColor = System.Drawing.SystemColors.Window
		Me.txtOroTmpAdj5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOroTmpAdj5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtOroTmpAdj5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOroTmpAdj5.Location = New System.Drawing.Point(54, 144)
		Me.txtOroTmpAdj5.MaxLength = 5
		Me.txtOroTmpAdj5.Name = "txtOroTmpAdj5"
		Me.txtOroTmpAdj5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOroTmpAdj5.Size = New System.Drawing.Size(44, 20)
		Me.txtOroTmpAdj5.TabIndex = 33
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(8, 16)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(28, 31)
		Me.Label7.TabIndex = 46
		Me.Label7.Text = "On / Off"
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(8, 175)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(129, 75)
		Me.Label14.TabIndex = 44
		Me.Label14.Text = "Temperature (deg F) decrease per 1000' of elevation increase.  Use 0.0 for no adj" & _
	"ustment and 3.6 for standard adj."
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(40, 32)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(97, 13)
		Me.Label11.TabIndex = 41
		Me.Label11.Text = "deg F / 1000'"
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(40, 16)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(97, 18)
		Me.Label10.TabIndex = 40
		Me.Label10.Text = "Temperature Adj."
		'
		'txtOroPptAdj1
		'
		Me.txtOroPptAdj1.AcceptsReturn = True
		Me.txtOroPptAdj1.BackColor = System.Drawing.SystemColors.Window
		Me.txtOroPptAdj1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOroPptAdj1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtOroPptAdj1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOroPptAdj1.Location = New System.Drawing.Point(38, 48)
		Me.txtOroPptAdj1.MaxLength = 5
		Me.txtOroPptAdj1.Name = "txtOroPptAdj1"
		Me.txtOroPptAdj1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOroPptAdj1.Size = New System.Drawing.Size(44, 20)
		Me.txtOroPptAdj1.TabIndex = 10
		'
		'txtOroPptAdj2
		'
		Me.txtOroPptAdj2.AcceptsReturn = True
		Me.txtOroPptAdj2.BackColor = System.Drawing.SystemColors.Window
		Me.txtOroPptAdj2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOroPptAdj2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtOroPptAdj2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOroPptAdj2.Location = New System.Drawing.Point(38, 72)
		Me.txtOroPptAdj2.MaxLength = 5
		Me.txtOroPptAdj2.Name = "txtOroPptAdj2"
		Me.txtOroPptAdj2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOroPptAdj2.Size = New System.Drawing.Size(44, 20)
		Me.txtOroPptAdj2.TabIndex = 16
		'
		'txtOroPptAdj3
		'
		Me.txtOroPptAdj3.AcceptsReturn = True
		Me.txtOroPptAdj3.BackColor = System.Drawing.SystemColors.Window
		Me.txtOroPptAdj3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOroPptAdj3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtOroPptAdj3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOroPptAdj3.Location = New System.Drawing.Point(38, 96)
		Me.txtOroPptAdj3.MaxLength = 5
		Me.txtOroPptAdj3.Name = "txtOroPptAdj3"
		Me.txtOroPptAdj3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOroPptAdj3.Size = New System.Drawing.Size(44, 20)
		Me.txtOroPptAdj3.TabIndex = 22
		'
		'txtOroPptAdj4
		'
		Me.txtOroPptAdj4.AcceptsReturn = True
		Me.txtOroPptAdj4.BackColor = System.Drawing.SystemColors.Window
		Me.txtOroPptAdj4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOroPptAdj4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtOroPptAdj4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOroPptAdj4.Location = New System.Drawing.Point(38, 120)
		Me.txtOroPptAdj4.MaxLength = 5
		Me.txtOroPptAdj4.Name = "txtOroPptAdj4"
		Me.txtOroPptAdj4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOroPptAdj4.Size = New System.Drawing.Size(44, 20)
		Me.txtOroPptAdj4.TabIndex = 28
		'
		'txtOroPptAdj5
		'
		Me.txtOroPptAdj5.AcceptsReturn = True
		Me.txtOroPptAdj5.BackColor = System.Drawing.SystemColors.Window
		Me.txtOroPptAdj5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOroPptAdj5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtOroPptAdj5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOroPptAdj5.Location = New System.Drawing.Point(38, 144)
		Me.txtOroPptAdj5.MaxLength = 5
		Me.txtOroPptAdj5.Name = "txtOroPptAdj5"
		Me.txtOroPptAdj5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOroPptAdj5.Size = New System.Drawing.Size(44, 20)
		Me.txtOroPptAdj5.TabIndex = 34
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(35, 32)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(67, 13)
		Me.Label13.TabIndex = 43
		Me.Label13.Text = "(fraction)"
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(21, 16)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(108, 16)
		Me.Label12.TabIndex = 42
		Me.Label12.Text = "Precipitation factor"
		'
		'txtName
		'
		Me.txtName.AcceptsReturn = True
		Me.txtName.BackColor = System.Drawing.SystemColors.Window
		Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtName.Location = New System.Drawing.Point(88, 68)
		Me.txtName.MaxLength = 24
		Me.txtName.Name = "txtName"
		Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtName.Size = New System.Drawing.Size(221, 20)
		Me.txtName.TabIndex = 2
		'
		'txtID
		'
		Me.txtID.AcceptsReturn = True
		Me.txtID.BackColor = System.Drawing.SystemColors.Window
		Me.txtID.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtID.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtID.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtID.Location = New System.Drawing.Point(88, 44)
		Me.txtID.MaxLength = 12
		Me.txtID.Name = "txtID"
		Me.txtID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtID.Size = New System.Drawing.Size(81, 20)
		Me.txtID.TabIndex = 1
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.txtPptWt1)
		Me.Frame1.Controls.Add(Me.txtPptWt2)
		Me.Frame1.Controls.Add(Me.txtPptWt3)
		Me.Frame1.Controls.Add(Me.txtPptWt4)
		Me.Frame1.Controls.Add(Me.txtPptWt5)
		Me.Frame1.Controls.Add(Me.txtTmpWt2)
		Me.Frame1.Controls.Add(Me.txtTmpWt3)
		Me.Frame1.Controls.Add(Me.txtTmpWt4)
		Me.Frame1.Controls.Add(Me.txtTmpWt5)
		Me.Frame1.Controls.Add(Me.txtTmpWt1)
		Me.Frame1.Controls.Add(Me.Label6)
		Me.Frame1.Controls.Add(Me.Label15)
		Me.Frame1.Controls.Add(Me.Label5)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(208, 102)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(155, 254)
		Me.Frame1.TabIndex = 36
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Station Data Weighting"
		'
		'txtPptWt1
		'
		Me.txtPptWt1.AcceptsReturn = True
		Me.txtPptWt1.BackColor = System.Drawing.SystemColors.Window
		Me.txtPptWt1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPptWt1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPptWt1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPptWt1.Location = New System.Drawing.Point(89, 48)
		Me.txtPptWt1.MaxLength = 5
		Me.txtPptWt1.Name = "txtPptWt1"
		Me.txtPptWt1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPptWt1.Size = New System.Drawing.Size(44, 20)
		Me.txtPptWt1.TabIndex = 7
		'
		'txtPptWt2
		'
		Me.txtPptWt2.AcceptsReturn = True
		Me.txtPptWt2.BackColor = System.Drawing.SystemColors.Window
		Me.txtPptWt2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPptWt2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPptWt2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPptWt2.Location = New System.Drawing.Point(89, 72)
		Me.txtPptWt2.MaxLength = 5
		Me.txtPptWt2.Name = "txtPptWt2"
		Me.txtPptWt2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPptWt2.Size = New System.Drawing.Size(44, 20)
		Me.txtPptWt2.TabIndex = 13
		'
		'txtPptWt3
		'
		Me.txtPptWt3.AcceptsReturn = True
		Me.txtPptWt3.BackColor = System.Drawing.SystemColors.Window
		Me.txtPptWt3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPptWt3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPptWt3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPptWt3.Location = New System.Drawing.Point(89, 96)
		Me.txtPptWt3.MaxLength = 5
		Me.txtPptWt3.Name = "txtPptWt3"
		Me.txtPptWt3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPptWt3.Size = New System.Drawing.Size(44, 20)
		Me.txtPptWt3.TabIndex = 19
		'
		'txtPptWt4
		'
		Me.txtPptWt4.AcceptsReturn = True
		Me.txtPptWt4.BackColor = System.Drawing.SystemColors.Window
		Me.txtPptWt4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPptWt4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPptWt4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPptWt4.Location = New System.Drawing.Point(89, 120)
		Me.txtPptWt4.MaxLength = 5
		Me.txtPptWt4.Name = "txtPptWt4"
		Me.txtPptWt4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPptWt4.Size = New System.Drawing.Size(44, 20)
		Me.txtPptWt4.TabIndex = 25
		'
		'txtPptWt5
		'
		Me.txtPptWt5.AcceptsReturn = True
		Me.txtPptWt5.BackColor = System.Drawing.SystemColors.Window
		Me.txtPptWt5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPptWt5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPptWt5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPptWt5.Location = New System.Drawing.Point(89, 144)
		Me.txtPptWt5.MaxLength = 5
		Me.txtPptWt5.Name = "txtPptWt5"
		Me.txtPptWt5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPptWt5.Size = New System.Drawing.Size(44, 20)
		Me.txtPptWt5.TabIndex = 31
		'
		'txtTmpWt2
		'
		Me.txtTmpWt2.AcceptsReturn = True
		Me.txtTmpWt2.BackColor = System.Drawing.SystemColors.Window
		Me.txtTmpWt2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTmpWt2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTmpWt2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTmpWt2.Location = New System.Drawing.Point(21, 72)
		Me.txtTmpWt2.MaxLength = 5
		Me.txtTmpWt2.Name = "txtTmpWt2"
		Me.txtTmpWt2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTmpWt2.Size = New System.Drawing.Size(44, 20)
		Me.txtTmpWt2.TabIndex = 12
		'
		'txtTmpWt3
		'
		Me.txtTmpWt3.AcceptsReturn = True
		Me.txtTmpWt3.BackColor = System.Drawing.SystemColors.Window
		Me.txtTmpWt3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTmpWt3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTmpWt3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTmpWt3.Location = New System.Drawing.Point(21, 96)
		Me.txtTmpWt3.MaxLength = 5
		Me.txtTmpWt3.Name = "txtTmpWt3"
		Me.txtTmpWt3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTmpWt3.Size = New System.Drawing.Size(44, 20)
		Me.txtTmpWt3.TabIndex = 18
		'
		'txtTmpWt4
		'
		Me.txtTmpWt4.AcceptsReturn = True
		Me.txtTmpWt4.BackColor = System.Drawing.SystemColors.Window
		Me.txtTmpWt4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTmpWt4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTmpWt4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTmpWt4.Location = New System.Drawing.Point(21, 120)
		Me.txtTmpWt4.MaxLength = 5
		Me.txtTmpWt4.Name = "txtTmpWt4"
		Me.txtTmpWt4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTmpWt4.Size = New System.Drawing.Size(44, 20)
		Me.txtTmpWt4.TabIndex = 24
		'
		'txtTmpWt5
		'
		Me.txtTmpWt5.AcceptsReturn = True
		Me.txtTmpWt5.BackColor = System.Drawing.SystemColors.Window
		Me.txtTmpWt5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTmpWt5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTmpWt5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTmpWt5.Location = New System.Drawing.Point(21, 144)
		Me.txtTmpWt5.MaxLength = 5
		Me.txtTmpWt5.Name = "txtTmpWt5"
		Me.txtTmpWt5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTmpWt5.Size = New System.Drawing.Size(44, 20)
		Me.txtTmpWt5.TabIndex = 30
		'
		'txtTmpWt1
		'
		Me.txtTmpWt1.AcceptsReturn = True
		Me.txtTmpWt1.BackColor = System.Drawing.SystemColors.Window
		Me.txtTmpWt1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTmpWt1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTmpWt1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTmpWt1.Location = New System.Drawing.Point(21, 48)
		Me.txtTmpWt1.MaxLength = 5
		Me.txtTmpWt1.Name = "txtTmpWt1"
		Me.txtTmpWt1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTmpWt1.Size = New System.Drawing.Size(44, 20)
		Me.txtTmpWt1.TabIndex = 6
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(72, 26)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(77, 19)
		Me.Label6.TabIndex = 39
		Me.Label6.Text = "Precipitation"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(8, 175)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(141, 75)
		Me.Label15.TabIndex = 45
		Me.Label15.Text = "Fractions between 0 and 1.  Columns should sum to 1."
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(3, 16)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(72, 31)
		Me.Label5.TabIndex = 38
		Me.Label5.Text = "Temperature / Other"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.Combo1)
		Me.Frame3.Controls.Add(Me.Combo2)
		Me.Frame3.Controls.Add(Me.Combo3)
		Me.Frame3.Controls.Add(Me.Combo4)
		Me.Frame3.Controls.Add(Me.Combo5)
		Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(8, 102)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(193, 254)
		Me.Frame3.TabIndex = 47
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Climate Station ID/Name"
		'
		'Combo1
		'
		Me.Combo1.BackColor = System.Drawing.SystemColors.Window
		Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.Location = New System.Drawing.Point(8, 50)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo1.Size = New System.Drawing.Size(180, 22)
		Me.Combo1.TabIndex = 5
		'
		'Combo2
		'
		Me.Combo2.BackColor = System.Drawing.SystemColors.Window
		Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo2.Location = New System.Drawing.Point(8, 74)
		Me.Combo2.Name = "Combo2"
		Me.Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo2.Size = New System.Drawing.Size(180, 22)
		Me.Combo2.TabIndex = 11
		'
		'Combo3
		'
		Me.Combo3.BackColor = System.Drawing.SystemColors.Window
		Me.Combo3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo3.Location = New System.Drawing.Point(8, 98)
		Me.Combo3.Name = "Combo3"
		Me.Combo3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo3.Size = New System.Drawing.Size(180, 22)
		Me.Combo3.TabIndex = 17
		'
		'Combo4
		'
		Me.Combo4.BackColor = System.Drawing.SystemColors.Window
		Me.Combo4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo4.Location = New System.Drawing.Point(8, 122)
		Me.Combo4.Name = "Combo4"
		Me.Combo4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo4.Size = New System.Drawing.Size(180, 22)
		Me.Combo4.TabIndex = 23
		'
		'Combo5
		'
		Me.Combo5.BackColor = System.Drawing.SystemColors.Window
		Me.Combo5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo5.Location = New System.Drawing.Point(8, 146)
		Me.Combo5.Name = "Combo5"
		Me.Combo5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo5.Size = New System.Drawing.Size(180, 22)
		Me.Combo5.TabIndex = 29
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(336, 44)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(69, 13)
		Me.Label2.TabIndex = 49
		Me.Label2.Text = "Latitude:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(336, 68)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(69, 13)
		Me.Label1.TabIndex = 48
		Me.Label1.Text = "Elevation:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(8, 68)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(77, 13)
		Me.Label4.TabIndex = 35
		Me.Label4.Text = "Structure name:"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 44)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(77, 13)
		Me.Label3.TabIndex = 0
		Me.Label3.Text = "Structure ID:"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileName, Me.mnuHelp})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(679, 24)
		Me.MainMenu1.TabIndex = 50
		'
		'mnuFileName
		'
		Me.mnuFileName.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave, Me.mnuSaveAs, Me.mnuViewBar1, Me.mnuExit})
		Me.mnuFileName.Name = "mnuFileName"
		Me.mnuFileName.Size = New System.Drawing.Size(35, 20)
		Me.mnuFileName.Text = "&File"
		'
		'mnuSave
		'
		Me.mnuSave.Name = "mnuSave"
		Me.mnuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
		Me.mnuSave.Size = New System.Drawing.Size(147, 22)
		Me.mnuSave.Text = "&Save"
		'
		'mnuSaveAs
		'
		Me.mnuSaveAs.Name = "mnuSaveAs"
		Me.mnuSaveAs.Size = New System.Drawing.Size(147, 22)
		Me.mnuSaveAs.Text = "&Save &As ..."
		'
		'mnuViewBar1
		'
		Me.mnuViewBar1.Name = "mnuViewBar1"
		Me.mnuViewBar1.Size = New System.Drawing.Size(144, 6)
		'
		'mnuExit
		'
		Me.mnuExit.Name = "mnuExit"
		Me.mnuExit.Size = New System.Drawing.Size(147, 22)
		Me.mnuExit.Text = "E&xit"
		'
		'mnuHelp
		'
		Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInputFileInfo, Me.OroAdjHelp})
		Me.mnuHelp.Name = "mnuHelp"
		Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
		Me.mnuHelp.Text = "&Help"
		'
		'mnuInputFileInfo
		'
		Me.mnuInputFileInfo.Name = "mnuInputFileInfo"
		Me.mnuInputFileInfo.Size = New System.Drawing.Size(201, 22)
		Me.mnuInputFileInfo.Text = "&Current Input File"
		'
		'OroAdjHelp
		'
		Me.OroAdjHelp.Name = "OroAdjHelp"
		Me.OroAdjHelp.Size = New System.Drawing.Size(201, 22)
		Me.OroAdjHelp.Text = "Orographic Adjustments"
		'
		'PrintForm1
		'
		Me.PrintForm1.DocumentName = "document"
		Me.PrintForm1.Form = Me
		Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
		Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
		Me.PrintForm1.PrintFileName = Nothing
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.txtOroPptAdj1)
		Me.GroupBox1.Controls.Add(Me.Label12)
		Me.GroupBox1.Controls.Add(Me.Label13)
		Me.GroupBox1.Controls.Add(Me.txtOroPptAdj5)
		Me.GroupBox1.Controls.Add(Me.txtOroPptAdj4)
		Me.GroupBox1.Controls.Add(Me.txtOroPptAdj3)
		Me.GroupBox1.Controls.Add(Me.txtOroPptAdj2)
		Me.GroupBox1.Controls.Add(Me.Label8)
		Me.GroupBox1.Location = New System.Drawing.Point(521, 102)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(150, 254)
		Me.GroupBox1.TabIndex = 51
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Orographic Adjustment"
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(9, 175)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(129, 75)
		Me.Label8.TabIndex = 44
		Me.Label8.Text = "Precipitation values will be multiplied by the above factor.  Use 1.0  for no adj" & _
	"ustment."
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'frmClimWts
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(679, 369)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.txtLat)
		Me.Controls.Add(Me.txtElev)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.txtName)
		Me.Controls.Add(Me.txtID)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 41)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmClimWts"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "StateCU - Climate Station Assignments"
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
