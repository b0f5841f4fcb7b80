Partial Class frmStrucControl
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStrucControl))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.TabStrip1 = New AxComctlLib.AxTabStrip()
		Me._fraTab_2 = New System.Windows.Forms.Panel()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.SubIrrCheckBox = New System.Windows.Forms.CheckBox()
		Me.Combo5 = New System.Windows.Forms.ComboBox()
		Me.Combo4 = New System.Windows.Forms.ComboBox()
		Me.Combo3 = New System.Windows.Forms.ComboBox()
		Me.Combo2 = New System.Windows.Forms.ComboBox()
		Me.Combo1 = New System.Windows.Forms.ComboBox()
		Me.FillOptionsGroupBox = New System.Windows.Forms.GroupBox()
		Me.FillAllRadioButton = New System.Windows.Forms.RadioButton()
		Me.FillClimOnlyRadioButton = New System.Windows.Forms.RadioButton()
		Me.FillDiv0RadioButton = New System.Windows.Forms.RadioButton()
		Me.FillAggrStrRadioButton = New System.Windows.Forms.RadioButton()
		Me.FillNoneRadioButton = New System.Windows.Forms.RadioButton()
		Me.FillClimDiv0RadioButton = New System.Windows.Forms.RadioButton()
		Me.Frame7 = New System.Windows.Forms.GroupBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Check2 = New System.Windows.Forms.CheckBox()
		Me.FourWBCheck = New System.Windows.Forms.CheckBox()
		Me.FourWBCombo = New System.Windows.Forms.ComboBox()
		Me.Option1 = New System.Windows.Forms.RadioButton()
		Me.Option2 = New System.Windows.Forms.RadioButton()
		Me.Option3 = New System.Windows.Forms.RadioButton()
		Me.Label3 = New System.Windows.Forms.Label()
		Me._Frame6_1 = New System.Windows.Forms.GroupBox()
		Me.optionDetailInpSum = New System.Windows.Forms.RadioButton()
		Me.optionBasicInpSum = New System.Windows.Forms.RadioButton()
		Me._fraTab_1 = New System.Windows.Forms.Panel()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.Drain2RadioButton = New System.Windows.Forms.RadioButton()
		Me.Drain0RadioButton = New System.Windows.Forms.RadioButton()
		Me.Drain1RadioButton = New System.Windows.Forms.RadioButton()
		Me.lblDrain = New System.Windows.Forms.Label()
		Me.CUCalcMethods = New System.Windows.Forms.GroupBox()
		Me.CUCalcOption1 = New System.Windows.Forms.RadioButton()
		Me.CUCalcOption5 = New System.Windows.Forms.RadioButton()
		Me.EffPrecipMethods = New System.Windows.Forms.GroupBox()
		Me.EffPrecParam3TextBox = New System.Windows.Forms.TextBox()
		Me.EffPrecParam2TextBox = New System.Windows.Forms.TextBox()
		Me.EffPrecParam1TextBox = New System.Windows.Forms.TextBox()
		Me.EffPrecOption5 = New System.Windows.Forms.RadioButton()
		Me.EffPrecOption2 = New System.Windows.Forms.RadioButton()
		Me.EffPrecOption3 = New System.Windows.Forms.RadioButton()
		Me.EffPrecOption4 = New System.Windows.Forms.RadioButton()
		Me.EffPrecOption1 = New System.Windows.Forms.RadioButton()
		Me.EffPrecOption0 = New System.Windows.Forms.RadioButton()
		Me.EffPrecParamLabel = New System.Windows.Forms.Label()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.optionGWNo = New System.Windows.Forms.RadioButton()
		Me.optionGWYes = New System.Windows.Forms.RadioButton()
		Me.chkSM = New System.Windows.Forms.CheckBox()
		Me.cmdEditSM = New System.Windows.Forms.Button()
		Me._Frame3_0 = New System.Windows.Forms.GroupBox()
		Me.optionWatRtNo = New System.Windows.Forms.RadioButton()
		Me.optionWatRtYes = New System.Windows.Forms.RadioButton()
		Me._Frame1_0 = New System.Windows.Forms.GroupBox()
		Me.optionWatSupYes = New System.Windows.Forms.RadioButton()
		Me.optionWatSupNo = New System.Windows.Forms.RadioButton()
		Me.cmdDailyProcessingSwitch = New System.Windows.Forms.Button()
		Me.lblGW = New System.Windows.Forms.Label()
		Me.lblWatRt = New System.Windows.Forms.Label()
		Me.lblWaterSupply = New System.Windows.Forms.Label()
		Me._fraTab_0 = New System.Windows.Forms.Panel()
		Me.txtInpBegYr = New System.Windows.Forms.TextBox()
		Me.txtInpEndYr = New System.Windows.Forms.TextBox()
		Me.txtComment1 = New System.Windows.Forms.TextBox()
		Me.txtComment2 = New System.Windows.Forms.TextBox()
		Me.txtComment3 = New System.Windows.Forms.TextBox()
		Me._Label4_1 = New System.Windows.Forms.Label()
		Me.Labe6 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog()
		Me.Frame1 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
		Me.Frame3 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
		Me.Frame6 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
		Me.Label4 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.fraTab = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
		Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuInputFileInfo = New System.Windows.Forms.ToolStripMenuItem()
		Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
		CType(Me.TabStrip1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._fraTab_2.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.FillOptionsGroupBox.SuspendLayout()
		Me.Frame7.SuspendLayout()
		Me._Frame6_1.SuspendLayout()
		Me._fraTab_1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.CUCalcMethods.SuspendLayout()
		Me.EffPrecipMethods.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me._Frame3_0.SuspendLayout()
		Me._Frame1_0.SuspendLayout()
		Me._fraTab_0.SuspendLayout()
		CType(Me.Frame1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Frame3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Frame6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fraTab, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MainMenu1.SuspendLayout()
		Me.SuspendLayout()
		'
		'TabStrip1
		'
		Me.TabStrip1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TabStrip1.Location = New System.Drawing.Point(8, 31)
		Me.TabStrip1.Name = "TabStrip1"
		Me.TabStrip1.OcxState = CType(resources.GetObject("TabStrip1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.TabStrip1.Size = New System.Drawing.Size(562, 45)
		Me.TabStrip1.TabIndex = 47
		'
		'_fraTab_2
		'
		Me._fraTab_2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._fraTab_2.BackColor = System.Drawing.SystemColors.Control
		Me._fraTab_2.Controls.Add(Me.GroupBox1)
		Me._fraTab_2.Controls.Add(Me.FillOptionsGroupBox)
		Me._fraTab_2.Controls.Add(Me.Frame7)
		Me._fraTab_2.Controls.Add(Me._Frame6_1)
		Me._fraTab_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._fraTab_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraTab_2.ForeColor = System.Drawing.SystemColors.ControlText
		fraTab.SetIndex(Me._fraTab_2, CType(2, Short))
		Me._fraTab_2.Location = New System.Drawing.Point(14, 529)
		Me._fraTab_2.Name = "_fraTab_2"
		Me._fraTab_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraTab_2.Size = New System.Drawing.Size(545, 245)
		Me._fraTab_2.TabIndex = 35
		Me._fraTab_2.Text = "Output Options"
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.Label6)
		Me.GroupBox1.Controls.Add(Me.SubIrrCheckBox)
		Me.GroupBox1.Controls.Add(Me.Combo5)
		Me.GroupBox1.Controls.Add(Me.Combo4)
		Me.GroupBox1.Controls.Add(Me.Combo3)
		Me.GroupBox1.Controls.Add(Me.Combo2)
		Me.GroupBox1.Controls.Add(Me.Combo1)
		Me.GroupBox1.Location = New System.Drawing.Point(326, 67)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(206, 175)
		Me.GroupBox1.TabIndex = 42
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "SubIrrigation Option"
		'
		'Label6
		'
		Me.Label6.Location = New System.Drawing.Point(39, 21)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(143, 30)
		Me.Label6.TabIndex = 67
		Me.Label6.Text = "Allow sub-irrigation of up to 5 crop types:"
		'
		'SubIrrCheckBox
		'
		Me.SubIrrCheckBox.AutoSize = True
		Me.SubIrrCheckBox.Location = New System.Drawing.Point(18, 22)
		Me.SubIrrCheckBox.Name = "SubIrrCheckBox"
		Me.SubIrrCheckBox.Size = New System.Drawing.Size(15, 14)
		Me.SubIrrCheckBox.TabIndex = 66
		Me.SubIrrCheckBox.UseVisualStyleBackColor = True
		'
		'Combo5
		'
		Me.Combo5.BackColor = System.Drawing.SystemColors.Window
		Me.Combo5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo5.Location = New System.Drawing.Point(29, 138)
		Me.Combo5.Name = "Combo5"
		Me.Combo5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo5.Size = New System.Drawing.Size(153, 22)
		Me.Combo5.TabIndex = 65
		'
		'Combo4
		'
		Me.Combo4.BackColor = System.Drawing.SystemColors.Window
		Me.Combo4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo4.Location = New System.Drawing.Point(29, 116)
		Me.Combo4.Name = "Combo4"
		Me.Combo4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo4.Size = New System.Drawing.Size(153, 22)
		Me.Combo4.TabIndex = 64
		'
		'Combo3
		'
		Me.Combo3.BackColor = System.Drawing.SystemColors.Window
		Me.Combo3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo3.Location = New System.Drawing.Point(29, 95)
		Me.Combo3.Name = "Combo3"
		Me.Combo3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo3.Size = New System.Drawing.Size(153, 22)
		Me.Combo3.TabIndex = 63
		'
		'Combo2
		'
		Me.Combo2.BackColor = System.Drawing.SystemColors.Window
		Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo2.Location = New System.Drawing.Point(29, 74)
		Me.Combo2.Name = "Combo2"
		Me.Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo2.Size = New System.Drawing.Size(153, 22)
		Me.Combo2.TabIndex = 62
		'
		'Combo1
		'
		Me.Combo1.BackColor = System.Drawing.SystemColors.Window
		Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.Location = New System.Drawing.Point(29, 52)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo1.Size = New System.Drawing.Size(153, 22)
		Me.Combo1.TabIndex = 61
		'
		'FillOptionsGroupBox
		'
		Me.FillOptionsGroupBox.BackColor = System.Drawing.SystemColors.Control
		Me.FillOptionsGroupBox.Controls.Add(Me.FillAllRadioButton)
		Me.FillOptionsGroupBox.Controls.Add(Me.FillClimOnlyRadioButton)
		Me.FillOptionsGroupBox.Controls.Add(Me.FillDiv0RadioButton)
		Me.FillOptionsGroupBox.Controls.Add(Me.FillAggrStrRadioButton)
		Me.FillOptionsGroupBox.Controls.Add(Me.FillNoneRadioButton)
		Me.FillOptionsGroupBox.Controls.Add(Me.FillClimDiv0RadioButton)
		Me.FillOptionsGroupBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FillOptionsGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FillOptionsGroupBox.Location = New System.Drawing.Point(149, 5)
		Me.FillOptionsGroupBox.Name = "FillOptionsGroupBox"
		Me.FillOptionsGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FillOptionsGroupBox.Size = New System.Drawing.Size(384, 56)
		Me.FillOptionsGroupBox.TabIndex = 41
		Me.FillOptionsGroupBox.TabStop = False
		'
		'FillAllRadioButton
		'
		Me.FillAllRadioButton.BackColor = System.Drawing.SystemColors.Control
		Me.FillAllRadioButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.FillAllRadioButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FillAllRadioButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FillAllRadioButton.Location = New System.Drawing.Point(177, 6)
		Me.FillAllRadioButton.Name = "FillAllRadioButton"
		Me.FillAllRadioButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FillAllRadioButton.Size = New System.Drawing.Size(204, 15)
		Me.FillAllRadioButton.TabIndex = 38
		Me.FillAllRadioButton.TabStop = True
		Me.FillAllRadioButton.Text = "Fill clim w/ hist avg && div w/ hist avg"
		Me.FillAllRadioButton.UseVisualStyleBackColor = False
		'
		'FillClimOnlyRadioButton
		'
		Me.FillClimOnlyRadioButton.BackColor = System.Drawing.SystemColors.Control
		Me.FillClimOnlyRadioButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.FillClimOnlyRadioButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FillClimOnlyRadioButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FillClimOnlyRadioButton.Location = New System.Drawing.Point(177, 38)
		Me.FillClimOnlyRadioButton.Name = "FillClimOnlyRadioButton"
		Me.FillClimOnlyRadioButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FillClimOnlyRadioButton.Size = New System.Drawing.Size(204, 15)
		Me.FillClimOnlyRadioButton.TabIndex = 38
		Me.FillClimOnlyRadioButton.TabStop = True
		Me.FillClimOnlyRadioButton.Text = "Fill clim w/ hist avg && do not fill div"
		Me.FillClimOnlyRadioButton.UseVisualStyleBackColor = False
		'
		'FillDiv0RadioButton
		'
		Me.FillDiv0RadioButton.BackColor = System.Drawing.SystemColors.Control
		Me.FillDiv0RadioButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.FillDiv0RadioButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FillDiv0RadioButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FillDiv0RadioButton.Location = New System.Drawing.Point(6, 38)
		Me.FillDiv0RadioButton.Name = "FillDiv0RadioButton"
		Me.FillDiv0RadioButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FillDiv0RadioButton.Size = New System.Drawing.Size(163, 15)
		Me.FillDiv0RadioButton.TabIndex = 38
		Me.FillDiv0RadioButton.TabStop = True
		Me.FillDiv0RadioButton.Text = "Fill div w/ 0; do not fill clim"
		Me.FillDiv0RadioButton.UseVisualStyleBackColor = False
		'
		'FillAggrStrRadioButton
		'
		Me.FillAggrStrRadioButton.BackColor = System.Drawing.SystemColors.Control
		Me.FillAggrStrRadioButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.FillAggrStrRadioButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FillAggrStrRadioButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FillAggrStrRadioButton.Location = New System.Drawing.Point(6, 22)
		Me.FillAggrStrRadioButton.Name = "FillAggrStrRadioButton"
		Me.FillAggrStrRadioButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FillAggrStrRadioButton.Size = New System.Drawing.Size(167, 15)
		Me.FillAggrStrRadioButton.TabIndex = 38
		Me.FillAggrStrRadioButton.TabStop = True
		Me.FillAggrStrRadioButton.Text = "Fill div w/avg shrt; no fill clim"
		Me.FillAggrStrRadioButton.UseVisualStyleBackColor = False
		'
		'FillNoneRadioButton
		'
		Me.FillNoneRadioButton.BackColor = System.Drawing.SystemColors.Control
		Me.FillNoneRadioButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.FillNoneRadioButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FillNoneRadioButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FillNoneRadioButton.Location = New System.Drawing.Point(6, 6)
		Me.FillNoneRadioButton.Name = "FillNoneRadioButton"
		Me.FillNoneRadioButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FillNoneRadioButton.Size = New System.Drawing.Size(163, 15)
		Me.FillNoneRadioButton.TabIndex = 37
		Me.FillNoneRadioButton.TabStop = True
		Me.FillNoneRadioButton.Text = "No time series data filling"
		Me.FillNoneRadioButton.UseVisualStyleBackColor = False
		'
		'FillClimDiv0RadioButton
		'
		Me.FillClimDiv0RadioButton.BackColor = System.Drawing.SystemColors.Control
		Me.FillClimDiv0RadioButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.FillClimDiv0RadioButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FillClimDiv0RadioButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FillClimDiv0RadioButton.Location = New System.Drawing.Point(177, 22)
		Me.FillClimDiv0RadioButton.Name = "FillClimDiv0RadioButton"
		Me.FillClimDiv0RadioButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FillClimDiv0RadioButton.Size = New System.Drawing.Size(204, 15)
		Me.FillClimDiv0RadioButton.TabIndex = 38
		Me.FillClimDiv0RadioButton.TabStop = True
		Me.FillClimDiv0RadioButton.Text = "Fill clim w/ hist avg && div w/ 0"
		Me.FillClimDiv0RadioButton.UseVisualStyleBackColor = False
		'
		'Frame7
		'
		Me.Frame7.BackColor = System.Drawing.SystemColors.Control
		Me.Frame7.Controls.Add(Me.Label5)
		Me.Frame7.Controls.Add(Me.Check2)
		Me.Frame7.Controls.Add(Me.FourWBCheck)
		Me.Frame7.Controls.Add(Me.FourWBCombo)
		Me.Frame7.Controls.Add(Me.Option1)
		Me.Frame7.Controls.Add(Me.Option2)
		Me.Frame7.Controls.Add(Me.Option3)
		Me.Frame7.Controls.Add(Me.Label3)
		Me.Frame7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame7.Location = New System.Drawing.Point(4, 67)
		Me.Frame7.Name = "Frame7"
		Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame7.Size = New System.Drawing.Size(306, 175)
		Me.Frame7.TabIndex = 40
		Me.Frame7.TabStop = False
		Me.Frame7.Text = "Model Output Data Options"
		'
		'Label5
		'
		Me.Label5.Location = New System.Drawing.Point(24, 143)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(250, 30)
		Me.Label5.TabIndex = 77
		Me.Label5.Text = "StateMod formatted file of Irrigation Water Requirement (*.ddc)"
		'
		'Check2
		'
		Me.Check2.AutoSize = True
		Me.Check2.BackColor = System.Drawing.SystemColors.Control
		Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.Location = New System.Drawing.Point(7, 146)
		Me.Check2.Name = "Check2"
		Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check2.Size = New System.Drawing.Size(15, 14)
		Me.Check2.TabIndex = 76
		Me.Check2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
		Me.Check2.UseVisualStyleBackColor = False
		'
		'FourWBCheck
		'
		Me.FourWBCheck.BackColor = System.Drawing.SystemColors.Control
		Me.FourWBCheck.Cursor = System.Windows.Forms.Cursors.Default
		Me.FourWBCheck.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FourWBCheck.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FourWBCheck.Location = New System.Drawing.Point(27, 79)
		Me.FourWBCheck.Name = "FourWBCheck"
		Me.FourWBCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FourWBCheck.Size = New System.Drawing.Size(17, 17)
		Me.FourWBCheck.TabIndex = 75
		Me.FourWBCheck.UseVisualStyleBackColor = False
		'
		'FourWBCombo
		'
		Me.FourWBCombo.BackColor = System.Drawing.SystemColors.Window
		Me.FourWBCombo.Cursor = System.Windows.Forms.Cursors.Default
		Me.FourWBCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.FourWBCombo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FourWBCombo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FourWBCombo.Location = New System.Drawing.Point(59, 111)
		Me.FourWBCombo.Name = "FourWBCombo"
		Me.FourWBCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FourWBCombo.Size = New System.Drawing.Size(204, 22)
		Me.FourWBCombo.TabIndex = 73
		'
		'Option1
		'
		Me.Option1.AutoSize = True
		Me.Option1.BackColor = System.Drawing.SystemColors.Control
		Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.Location = New System.Drawing.Point(8, 15)
		Me.Option1.Name = "Option1"
		Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option1.Size = New System.Drawing.Size(161, 18)
		Me.Option1.TabIndex = 43
		Me.Option1.TabStop = True
		Me.Option1.Text = "1: 'By structure' IWR and CU"
		Me.Option1.UseVisualStyleBackColor = False
		'
		'Option2
		'
		Me.Option2.AutoSize = True
		Me.Option2.BackColor = System.Drawing.SystemColors.Control
		Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.Location = New System.Drawing.Point(8, 35)
		Me.Option2.Name = "Option2"
		Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option2.Size = New System.Drawing.Size(224, 18)
		Me.Option2.TabIndex = 42
		Me.Option2.TabStop = True
		Me.Option2.Text = "2: Option 1 plus a summary water budget"
		Me.Option2.UseVisualStyleBackColor = False
		'
		'Option3
		'
		Me.Option3.AutoSize = True
		Me.Option3.BackColor = System.Drawing.SystemColors.Control
		Me.Option3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Option3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option3.Location = New System.Drawing.Point(8, 55)
		Me.Option3.Name = "Option3"
		Me.Option3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option3.Size = New System.Drawing.Size(283, 18)
		Me.Option3.TabIndex = 41
		Me.Option3.TabStop = True
		Me.Option3.Text = "3: Option 2 plus a detailed 'by structure' water budget"
		Me.Option3.UseVisualStyleBackColor = False
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(59, 79)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(226, 29)
		Me.Label3.TabIndex = 72
		Me.Label3.Text = "Add a detailed water budget report by land category (*.4WB) for the following str" & _
		"ucture:"
		'
		'_Frame6_1
		'
		Me._Frame6_1.BackColor = System.Drawing.SystemColors.Control
		Me._Frame6_1.Controls.Add(Me.optionDetailInpSum)
		Me._Frame6_1.Controls.Add(Me.optionBasicInpSum)
		Me._Frame6_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Frame6_1.ForeColor = System.Drawing.SystemColors.ControlText
		Frame6.SetIndex(Me._Frame6_1, CType(1, Short))
		Me._Frame6_1.Location = New System.Drawing.Point(6, 5)
		Me._Frame6_1.Name = "_Frame6_1"
		Me._Frame6_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame6_1.Size = New System.Drawing.Size(137, 56)
		Me._Frame6_1.TabIndex = 36
		Me._Frame6_1.TabStop = False
		Me._Frame6_1.Text = "Summary of Input Data"
		'
		'optionDetailInpSum
		'
		Me.optionDetailInpSum.BackColor = System.Drawing.SystemColors.Control
		Me.optionDetailInpSum.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionDetailInpSum.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optionDetailInpSum.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionDetailInpSum.Location = New System.Drawing.Point(8, 32)
		Me.optionDetailInpSum.Name = "optionDetailInpSum"
		Me.optionDetailInpSum.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionDetailInpSum.Size = New System.Drawing.Size(70, 18)
		Me.optionDetailInpSum.TabIndex = 38
		Me.optionDetailInpSum.TabStop = True
		Me.optionDetailInpSum.Text = "Detailed"
		Me.optionDetailInpSum.UseVisualStyleBackColor = False
		'
		'optionBasicInpSum
		'
		Me.optionBasicInpSum.BackColor = System.Drawing.SystemColors.Control
		Me.optionBasicInpSum.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionBasicInpSum.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optionBasicInpSum.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionBasicInpSum.Location = New System.Drawing.Point(8, 14)
		Me.optionBasicInpSum.Name = "optionBasicInpSum"
		Me.optionBasicInpSum.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionBasicInpSum.Size = New System.Drawing.Size(70, 18)
		Me.optionBasicInpSum.TabIndex = 37
		Me.optionBasicInpSum.TabStop = True
		Me.optionBasicInpSum.Text = "Basic"
		Me.optionBasicInpSum.UseVisualStyleBackColor = False
		'
		'_fraTab_1
		'
		Me._fraTab_1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._fraTab_1.BackColor = System.Drawing.SystemColors.Control
		Me._fraTab_1.Controls.Add(Me.Label8)
		Me._fraTab_1.Controls.Add(Me.GroupBox2)
		Me._fraTab_1.Controls.Add(Me.lblDrain)
		Me._fraTab_1.Controls.Add(Me.CUCalcMethods)
		Me._fraTab_1.Controls.Add(Me.EffPrecipMethods)
		Me._fraTab_1.Controls.Add(Me.Frame2)
		Me._fraTab_1.Controls.Add(Me.chkSM)
		Me._fraTab_1.Controls.Add(Me.cmdEditSM)
		Me._fraTab_1.Controls.Add(Me._Frame3_0)
		Me._fraTab_1.Controls.Add(Me._Frame1_0)
		Me._fraTab_1.Controls.Add(Me.cmdDailyProcessingSwitch)
		Me._fraTab_1.Controls.Add(Me.lblGW)
		Me._fraTab_1.Controls.Add(Me.lblWatRt)
		Me._fraTab_1.Controls.Add(Me.lblWaterSupply)
		Me._fraTab_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._fraTab_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraTab_1.ForeColor = System.Drawing.SystemColors.ControlText
		fraTab.SetIndex(Me._fraTab_1, CType(1, Short))
		Me._fraTab_1.Location = New System.Drawing.Point(14, 294)
		Me._fraTab_1.Name = "_fraTab_1"
		Me._fraTab_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraTab_1.Size = New System.Drawing.Size(545, 229)
		Me._fraTab_1.TabIndex = 16
		Me._fraTab_1.Text = "Analysis Options"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Location = New System.Drawing.Point(124, 207)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(149, 14)
		Me.Label8.TabIndex = 71
		Me.Label8.Text = "* - used in special cases only"
		'
		'GroupBox2
		'
		Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox2.Controls.Add(Me.Drain2RadioButton)
		Me.GroupBox2.Controls.Add(Me.Drain0RadioButton)
		Me.GroupBox2.Controls.Add(Me.Drain1RadioButton)
		Me.GroupBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox2.Location = New System.Drawing.Point(110, 152)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox2.Size = New System.Drawing.Size(171, 52)
		Me.GroupBox2.TabIndex = 69
		Me.GroupBox2.TabStop = False
		'
		'Drain2RadioButton
		'
		Me.Drain2RadioButton.BackColor = System.Drawing.SystemColors.Control
		Me.Drain2RadioButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.Drain2RadioButton.Enabled = False
		Me.Drain2RadioButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Drain2RadioButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Drain2RadioButton.Location = New System.Drawing.Point(10, 28)
		Me.Drain2RadioButton.Name = "Drain2RadioButton"
		Me.Drain2RadioButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Drain2RadioButton.Size = New System.Drawing.Size(155, 21)
		Me.Drain2RadioButton.TabIndex = 27
		Me.Drain2RadioButton.Text = "*Yes - allow neg values"
		Me.Drain2RadioButton.UseVisualStyleBackColor = False
		'
		'Drain0RadioButton
		'
		Me.Drain0RadioButton.BackColor = System.Drawing.SystemColors.Control
		Me.Drain0RadioButton.Checked = True
		Me.Drain0RadioButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.Drain0RadioButton.Enabled = False
		Me.Drain0RadioButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Drain0RadioButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Drain0RadioButton.Location = New System.Drawing.Point(65, 7)
		Me.Drain0RadioButton.Name = "Drain0RadioButton"
		Me.Drain0RadioButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Drain0RadioButton.Size = New System.Drawing.Size(45, 21)
		Me.Drain0RadioButton.TabIndex = 27
		Me.Drain0RadioButton.TabStop = True
		Me.Drain0RadioButton.Text = "No"
		Me.Drain0RadioButton.UseVisualStyleBackColor = False
		'
		'Drain1RadioButton
		'
		Me.Drain1RadioButton.BackColor = System.Drawing.SystemColors.Control
		Me.Drain1RadioButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.Drain1RadioButton.Enabled = False
		Me.Drain1RadioButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Drain1RadioButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Drain1RadioButton.Location = New System.Drawing.Point(10, 7)
		Me.Drain1RadioButton.Name = "Drain1RadioButton"
		Me.Drain1RadioButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Drain1RadioButton.Size = New System.Drawing.Size(45, 21)
		Me.Drain1RadioButton.TabIndex = 26
		Me.Drain1RadioButton.Text = "Yes"
		Me.Drain1RadioButton.UseVisualStyleBackColor = False
		'
		'lblDrain
		'
		Me.lblDrain.BackColor = System.Drawing.SystemColors.Control
		Me.lblDrain.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDrain.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDrain.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDrain.Location = New System.Drawing.Point(10, 162)
		Me.lblDrain.Name = "lblDrain"
		Me.lblDrain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDrain.Size = New System.Drawing.Size(100, 39)
		Me.lblDrain.TabIndex = 70
		Me.lblDrain.Text = "TAILWATER/ DRAIN SUPPLY:"
		'
		'CUCalcMethods
		'
		Me.CUCalcMethods.BackColor = System.Drawing.SystemColors.Control
		Me.CUCalcMethods.Controls.Add(Me.CUCalcOption1)
		Me.CUCalcMethods.Controls.Add(Me.CUCalcOption5)
		Me.CUCalcMethods.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CUCalcMethods.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CUCalcMethods.Location = New System.Drawing.Point(6, 3)
		Me.CUCalcMethods.Name = "CUCalcMethods"
		Me.CUCalcMethods.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CUCalcMethods.Size = New System.Drawing.Size(275, 73)
		Me.CUCalcMethods.TabIndex = 68
		Me.CUCalcMethods.TabStop = False
		Me.CUCalcMethods.Text = "CU Method Time Step"
		'
		'CUCalcOption1
		'
		Me.CUCalcOption1.BackColor = System.Drawing.SystemColors.Control
		Me.CUCalcOption1.Cursor = System.Windows.Forms.Cursors.Default
		Me.CUCalcOption1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CUCalcOption1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CUCalcOption1.Location = New System.Drawing.Point(9, 24)
		Me.CUCalcOption1.Name = "CUCalcOption1"
		Me.CUCalcOption1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CUCalcOption1.Size = New System.Drawing.Size(240, 17)
		Me.CUCalcOption1.TabIndex = 70
		Me.CUCalcOption1.TabStop = True
		Me.CUCalcOption1.Text = "Monthly (BC, mod BC, Pochop)"
		Me.CUCalcOption1.UseVisualStyleBackColor = False
		'
		'CUCalcOption5
		'
		Me.CUCalcOption5.BackColor = System.Drawing.SystemColors.Control
		Me.CUCalcOption5.Cursor = System.Windows.Forms.Cursors.Default
		Me.CUCalcOption5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CUCalcOption5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CUCalcOption5.Location = New System.Drawing.Point(9, 43)
		Me.CUCalcOption5.Name = "CUCalcOption5"
		Me.CUCalcOption5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CUCalcOption5.Size = New System.Drawing.Size(240, 17)
		Me.CUCalcOption5.TabIndex = 69
		Me.CUCalcOption5.TabStop = True
		Me.CUCalcOption5.Text = "Daily (ASCE Penman-Monteith)"
		Me.CUCalcOption5.UseVisualStyleBackColor = False
		'
		'EffPrecipMethods
		'
		Me.EffPrecipMethods.BackColor = System.Drawing.SystemColors.Control
		Me.EffPrecipMethods.Controls.Add(Me.EffPrecParam3TextBox)
		Me.EffPrecipMethods.Controls.Add(Me.EffPrecParam2TextBox)
		Me.EffPrecipMethods.Controls.Add(Me.EffPrecParam1TextBox)
		Me.EffPrecipMethods.Controls.Add(Me.EffPrecOption5)
		Me.EffPrecipMethods.Controls.Add(Me.EffPrecOption2)
		Me.EffPrecipMethods.Controls.Add(Me.EffPrecOption3)
		Me.EffPrecipMethods.Controls.Add(Me.EffPrecOption4)
		Me.EffPrecipMethods.Controls.Add(Me.EffPrecOption1)
		Me.EffPrecipMethods.Controls.Add(Me.EffPrecOption0)
		Me.EffPrecipMethods.Controls.Add(Me.EffPrecParamLabel)
		Me.EffPrecipMethods.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EffPrecipMethods.ForeColor = System.Drawing.SystemColors.ControlText
		Me.EffPrecipMethods.Location = New System.Drawing.Point(284, 3)
		Me.EffPrecipMethods.Name = "EffPrecipMethods"
		Me.EffPrecipMethods.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EffPrecipMethods.Size = New System.Drawing.Size(249, 153)
		Me.EffPrecipMethods.TabIndex = 61
		Me.EffPrecipMethods.TabStop = False
		Me.EffPrecipMethods.Text = "Effective Precip Methods"
		'
		'EffPrecParam3TextBox
		'
		Me.EffPrecParam3TextBox.AcceptsReturn = True
		Me.EffPrecParam3TextBox.BackColor = System.Drawing.SystemColors.Window
		Me.EffPrecParam3TextBox.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.EffPrecParam3TextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EffPrecParam3TextBox.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EffPrecParam3TextBox.Location = New System.Drawing.Point(206, 128)
		Me.EffPrecParam3TextBox.MaxLength = 0
		Me.EffPrecParam3TextBox.Name = "EffPrecParam3TextBox"
		Me.EffPrecParam3TextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EffPrecParam3TextBox.Size = New System.Drawing.Size(34, 20)
		Me.EffPrecParam3TextBox.TabIndex = 78
		Me.EffPrecParam3TextBox.Text = "txtInpBegYr"
		Me.EffPrecParam3TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'EffPrecParam2TextBox
		'
		Me.EffPrecParam2TextBox.AcceptsReturn = True
		Me.EffPrecParam2TextBox.BackColor = System.Drawing.SystemColors.Window
		Me.EffPrecParam2TextBox.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.EffPrecParam2TextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EffPrecParam2TextBox.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EffPrecParam2TextBox.Location = New System.Drawing.Point(172, 128)
		Me.EffPrecParam2TextBox.MaxLength = 0
		Me.EffPrecParam2TextBox.Name = "EffPrecParam2TextBox"
		Me.EffPrecParam2TextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EffPrecParam2TextBox.Size = New System.Drawing.Size(34, 20)
		Me.EffPrecParam2TextBox.TabIndex = 77
		Me.EffPrecParam2TextBox.Text = "txtInpBegYr"
		Me.EffPrecParam2TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'EffPrecParam1TextBox
		'
		Me.EffPrecParam1TextBox.AcceptsReturn = True
		Me.EffPrecParam1TextBox.BackColor = System.Drawing.SystemColors.Window
		Me.EffPrecParam1TextBox.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.EffPrecParam1TextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EffPrecParam1TextBox.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EffPrecParam1TextBox.Location = New System.Drawing.Point(137, 128)
		Me.EffPrecParam1TextBox.MaxLength = 0
		Me.EffPrecParam1TextBox.Name = "EffPrecParam1TextBox"
		Me.EffPrecParam1TextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EffPrecParam1TextBox.Size = New System.Drawing.Size(34, 20)
		Me.EffPrecParam1TextBox.TabIndex = 76
		Me.EffPrecParam1TextBox.Text = "txtInpBegYr"
		Me.EffPrecParam1TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'EffPrecOption5
		'
		Me.EffPrecOption5.BackColor = System.Drawing.SystemColors.Control
		Me.EffPrecOption5.Cursor = System.Windows.Forms.Cursors.Default
		Me.EffPrecOption5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EffPrecOption5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.EffPrecOption5.Location = New System.Drawing.Point(16, 104)
		Me.EffPrecOption5.Name = "EffPrecOption5"
		Me.EffPrecOption5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EffPrecOption5.Size = New System.Drawing.Size(217, 17)
		Me.EffPrecOption5.TabIndex = 67
		Me.EffPrecOption5.TabStop = True
		Me.EffPrecOption5.Text = "SCS NEH4 method (daily)"
		Me.EffPrecOption5.UseVisualStyleBackColor = False
		'
		'EffPrecOption2
		'
		Me.EffPrecOption2.BackColor = System.Drawing.SystemColors.Control
		Me.EffPrecOption2.Cursor = System.Windows.Forms.Cursors.Default
		Me.EffPrecOption2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EffPrecOption2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.EffPrecOption2.Location = New System.Drawing.Point(16, 56)
		Me.EffPrecOption2.Name = "EffPrecOption2"
		Me.EffPrecOption2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EffPrecOption2.Size = New System.Drawing.Size(217, 17)
		Me.EffPrecOption2.TabIndex = 66
		Me.EffPrecOption2.TabStop = True
		Me.EffPrecOption2.Text = "USBR method (monthly)"
		Me.EffPrecOption2.UseVisualStyleBackColor = False
		'
		'EffPrecOption3
		'
		Me.EffPrecOption3.BackColor = System.Drawing.SystemColors.Control
		Me.EffPrecOption3.Cursor = System.Windows.Forms.Cursors.Default
		Me.EffPrecOption3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EffPrecOption3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.EffPrecOption3.Location = New System.Drawing.Point(16, 72)
		Me.EffPrecOption3.Name = "EffPrecOption3"
		Me.EffPrecOption3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EffPrecOption3.Size = New System.Drawing.Size(217, 17)
		Me.EffPrecOption3.TabIndex = 65
		Me.EffPrecOption3.TabStop = True
		Me.EffPrecOption3.Text = "Max total inches per day (daily)"
		Me.EffPrecOption3.UseVisualStyleBackColor = False
		'
		'EffPrecOption4
		'
		Me.EffPrecOption4.BackColor = System.Drawing.SystemColors.Control
		Me.EffPrecOption4.Cursor = System.Windows.Forms.Cursors.Default
		Me.EffPrecOption4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EffPrecOption4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.EffPrecOption4.Location = New System.Drawing.Point(16, 88)
		Me.EffPrecOption4.Name = "EffPrecOption4"
		Me.EffPrecOption4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EffPrecOption4.Size = New System.Drawing.Size(217, 17)
		Me.EffPrecOption4.TabIndex = 64
		Me.EffPrecOption4.TabStop = True
		Me.EffPrecOption4.Text = "Fraction of total precip (daily)"
		Me.EffPrecOption4.UseVisualStyleBackColor = False
		'
		'EffPrecOption1
		'
		Me.EffPrecOption1.BackColor = System.Drawing.SystemColors.Control
		Me.EffPrecOption1.Cursor = System.Windows.Forms.Cursors.Default
		Me.EffPrecOption1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EffPrecOption1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.EffPrecOption1.Location = New System.Drawing.Point(16, 40)
		Me.EffPrecOption1.Name = "EffPrecOption1"
		Me.EffPrecOption1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EffPrecOption1.Size = New System.Drawing.Size(217, 17)
		Me.EffPrecOption1.TabIndex = 63
		Me.EffPrecOption1.TabStop = True
		Me.EffPrecOption1.Text = "SCS TR-21 method (monthly)"
		Me.EffPrecOption1.UseVisualStyleBackColor = False
		'
		'EffPrecOption0
		'
		Me.EffPrecOption0.BackColor = System.Drawing.SystemColors.Control
		Me.EffPrecOption0.Cursor = System.Windows.Forms.Cursors.Default
		Me.EffPrecOption0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EffPrecOption0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.EffPrecOption0.Location = New System.Drawing.Point(16, 24)
		Me.EffPrecOption0.Name = "EffPrecOption0"
		Me.EffPrecOption0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EffPrecOption0.Size = New System.Drawing.Size(217, 17)
		Me.EffPrecOption0.TabIndex = 62
		Me.EffPrecOption0.TabStop = True
		Me.EffPrecOption0.Text = "None"
		Me.EffPrecOption0.UseVisualStyleBackColor = False
		'
		'EffPrecParamLabel
		'
		Me.EffPrecParamLabel.BackColor = System.Drawing.SystemColors.Control
		Me.EffPrecParamLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.EffPrecParamLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EffPrecParamLabel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.EffPrecParamLabel.Location = New System.Drawing.Point(16, 132)
		Me.EffPrecParamLabel.Name = "EffPrecParamLabel"
		Me.EffPrecParamLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EffPrecParamLabel.Size = New System.Drawing.Size(117, 17)
		Me.EffPrecParamLabel.TabIndex = 79
		Me.EffPrecParamLabel.Text = "Eff Prec Param:"
		Me.EffPrecParamLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.optionGWNo)
		Me.Frame2.Controls.Add(Me.optionGWYes)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(110, 127)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(120, 25)
		Me.Frame2.TabIndex = 25
		Me.Frame2.TabStop = False
		'
		'optionGWNo
		'
		Me.optionGWNo.BackColor = System.Drawing.SystemColors.Control
		Me.optionGWNo.Checked = True
		Me.optionGWNo.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionGWNo.Enabled = False
		Me.optionGWNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optionGWNo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionGWNo.Location = New System.Drawing.Point(65, 7)
		Me.optionGWNo.Name = "optionGWNo"
		Me.optionGWNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionGWNo.Size = New System.Drawing.Size(45, 15)
		Me.optionGWNo.TabIndex = 27
		Me.optionGWNo.TabStop = True
		Me.optionGWNo.Text = "No"
		Me.optionGWNo.UseVisualStyleBackColor = False
		'
		'optionGWYes
		'
		Me.optionGWYes.BackColor = System.Drawing.SystemColors.Control
		Me.optionGWYes.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionGWYes.Enabled = False
		Me.optionGWYes.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optionGWYes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionGWYes.Location = New System.Drawing.Point(10, 7)
		Me.optionGWYes.Name = "optionGWYes"
		Me.optionGWYes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionGWYes.Size = New System.Drawing.Size(45, 15)
		Me.optionGWYes.TabIndex = 26
		Me.optionGWYes.TabStop = True
		Me.optionGWYes.Text = "Yes"
		Me.optionGWYes.UseVisualStyleBackColor = False
		'
		'chkSM
		'
		Me.chkSM.BackColor = System.Drawing.SystemColors.Control
		Me.chkSM.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSM.Enabled = False
		Me.chkSM.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSM.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSM.Location = New System.Drawing.Point(303, 165)
		Me.chkSM.Name = "chkSM"
		Me.chkSM.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSM.Size = New System.Drawing.Size(92, 18)
		Me.chkSM.TabIndex = 48
		Me.chkSM.Text = "Soil Moisture"
		Me.chkSM.UseVisualStyleBackColor = False
		'
		'cmdEditSM
		'
		Me.cmdEditSM.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEditSM.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEditSM.Enabled = False
		Me.cmdEditSM.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdEditSM.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEditSM.Location = New System.Drawing.Point(405, 162)
		Me.cmdEditSM.Name = "cmdEditSM"
		Me.cmdEditSM.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEditSM.Size = New System.Drawing.Size(119, 22)
		Me.cmdEditSM.TabIndex = 24
		Me.cmdEditSM.Text = "Soil Moisture Options"
		Me.cmdEditSM.UseVisualStyleBackColor = False
		'
		'_Frame3_0
		'
		Me._Frame3_0.BackColor = System.Drawing.SystemColors.Control
		Me._Frame3_0.Controls.Add(Me.optionWatRtNo)
		Me._Frame3_0.Controls.Add(Me.optionWatRtYes)
		Me._Frame3_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Frame3_0.ForeColor = System.Drawing.SystemColors.ControlText
		Frame3.SetIndex(Me._Frame3_0, CType(0, Short))
		Me._Frame3_0.Location = New System.Drawing.Point(110, 102)
		Me._Frame3_0.Name = "_Frame3_0"
		Me._Frame3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame3_0.Size = New System.Drawing.Size(120, 25)
		Me._Frame3_0.TabIndex = 21
		Me._Frame3_0.TabStop = False
		'
		'optionWatRtNo
		'
		Me.optionWatRtNo.BackColor = System.Drawing.SystemColors.Control
		Me.optionWatRtNo.Checked = True
		Me.optionWatRtNo.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionWatRtNo.Enabled = False
		Me.optionWatRtNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optionWatRtNo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionWatRtNo.Location = New System.Drawing.Point(65, 7)
		Me.optionWatRtNo.Name = "optionWatRtNo"
		Me.optionWatRtNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionWatRtNo.Size = New System.Drawing.Size(45, 15)
		Me.optionWatRtNo.TabIndex = 23
		Me.optionWatRtNo.TabStop = True
		Me.optionWatRtNo.Text = "No"
		Me.optionWatRtNo.UseVisualStyleBackColor = False
		'
		'optionWatRtYes
		'
		Me.optionWatRtYes.BackColor = System.Drawing.SystemColors.Control
		Me.optionWatRtYes.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionWatRtYes.Enabled = False
		Me.optionWatRtYes.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optionWatRtYes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionWatRtYes.Location = New System.Drawing.Point(10, 7)
		Me.optionWatRtYes.Name = "optionWatRtYes"
		Me.optionWatRtYes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionWatRtYes.Size = New System.Drawing.Size(45, 15)
		Me.optionWatRtYes.TabIndex = 22
		Me.optionWatRtYes.TabStop = True
		Me.optionWatRtYes.Text = "Yes"
		Me.optionWatRtYes.UseVisualStyleBackColor = False
		'
		'_Frame1_0
		'
		Me._Frame1_0.BackColor = System.Drawing.SystemColors.Control
		Me._Frame1_0.Controls.Add(Me.optionWatSupYes)
		Me._Frame1_0.Controls.Add(Me.optionWatSupNo)
		Me._Frame1_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Frame1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Frame1.SetIndex(Me._Frame1_0, CType(0, Short))
		Me._Frame1_0.Location = New System.Drawing.Point(110, 77)
		Me._Frame1_0.Name = "_Frame1_0"
		Me._Frame1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame1_0.Size = New System.Drawing.Size(120, 25)
		Me._Frame1_0.TabIndex = 18
		Me._Frame1_0.TabStop = False
		'
		'optionWatSupYes
		'
		Me.optionWatSupYes.BackColor = System.Drawing.SystemColors.Control
		Me.optionWatSupYes.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionWatSupYes.Enabled = False
		Me.optionWatSupYes.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optionWatSupYes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionWatSupYes.Location = New System.Drawing.Point(10, 7)
		Me.optionWatSupYes.Name = "optionWatSupYes"
		Me.optionWatSupYes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionWatSupYes.Size = New System.Drawing.Size(45, 15)
		Me.optionWatSupYes.TabIndex = 20
		Me.optionWatSupYes.TabStop = True
		Me.optionWatSupYes.Text = "Yes"
		Me.optionWatSupYes.UseVisualStyleBackColor = False
		'
		'optionWatSupNo
		'
		Me.optionWatSupNo.BackColor = System.Drawing.SystemColors.Control
		Me.optionWatSupNo.Checked = True
		Me.optionWatSupNo.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionWatSupNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optionWatSupNo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionWatSupNo.Location = New System.Drawing.Point(65, 7)
		Me.optionWatSupNo.Name = "optionWatSupNo"
		Me.optionWatSupNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionWatSupNo.Size = New System.Drawing.Size(45, 15)
		Me.optionWatSupNo.TabIndex = 19
		Me.optionWatSupNo.TabStop = True
		Me.optionWatSupNo.Text = "No"
		Me.optionWatSupNo.UseVisualStyleBackColor = False
		'
		'cmdDailyProcessingSwitch
		'
		Me.cmdDailyProcessingSwitch.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDailyProcessingSwitch.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDailyProcessingSwitch.Enabled = False
		Me.cmdDailyProcessingSwitch.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDailyProcessingSwitch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDailyProcessingSwitch.Location = New System.Drawing.Point(295, 189)
		Me.cmdDailyProcessingSwitch.Name = "cmdDailyProcessingSwitch"
		Me.cmdDailyProcessingSwitch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDailyProcessingSwitch.Size = New System.Drawing.Size(238, 37)
		Me.cmdDailyProcessingSwitch.TabIndex = 17
		Me.cmdDailyProcessingSwitch.Text = "View/Edit Administration Processing Method" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and Daily Diversion Data"
		Me.cmdDailyProcessingSwitch.UseVisualStyleBackColor = False
		'
		'lblGW
		'
		Me.lblGW.BackColor = System.Drawing.SystemColors.Control
		Me.lblGW.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblGW.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblGW.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblGW.Location = New System.Drawing.Point(10, 134)
		Me.lblGW.Name = "lblGW"
		Me.lblGW.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblGW.Size = New System.Drawing.Size(100, 15)
		Me.lblGW.TabIndex = 34
		Me.lblGW.Text = "GROUND WATER"
		'
		'lblWatRt
		'
		Me.lblWatRt.BackColor = System.Drawing.SystemColors.Control
		Me.lblWatRt.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWatRt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWatRt.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWatRt.Location = New System.Drawing.Point(10, 109)
		Me.lblWatRt.Name = "lblWatRt"
		Me.lblWatRt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWatRt.Size = New System.Drawing.Size(100, 15)
		Me.lblWatRt.TabIndex = 33
		Me.lblWatRt.Text = "WATER RIGHTS"
		'
		'lblWaterSupply
		'
		Me.lblWaterSupply.BackColor = System.Drawing.SystemColors.Control
		Me.lblWaterSupply.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWaterSupply.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWaterSupply.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWaterSupply.Location = New System.Drawing.Point(10, 84)
		Me.lblWaterSupply.Name = "lblWaterSupply"
		Me.lblWaterSupply.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWaterSupply.Size = New System.Drawing.Size(100, 15)
		Me.lblWaterSupply.TabIndex = 31
		Me.lblWaterSupply.Text = "WATER SUPPLY"
		'
		'_fraTab_0
		'
		Me._fraTab_0.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._fraTab_0.BackColor = System.Drawing.SystemColors.Control
		Me._fraTab_0.Controls.Add(Me.txtInpBegYr)
		Me._fraTab_0.Controls.Add(Me.txtInpEndYr)
		Me._fraTab_0.Controls.Add(Me.txtComment1)
		Me._fraTab_0.Controls.Add(Me.txtComment2)
		Me._fraTab_0.Controls.Add(Me.txtComment3)
		Me._fraTab_0.Controls.Add(Me._Label4_1)
		Me._fraTab_0.Controls.Add(Me.Labe6)
		Me._fraTab_0.Controls.Add(Me.Label7)
		Me._fraTab_0.Controls.Add(Me.Label10)
		Me._fraTab_0.Controls.Add(Me.Label11)
		Me._fraTab_0.Controls.Add(Me.Label14)
		Me._fraTab_0.Controls.Add(Me.Label18)
		Me._fraTab_0.Controls.Add(Me.Label1)
		Me._fraTab_0.Controls.Add(Me.Label2)
		Me._fraTab_0.Controls.Add(Me.Label19)
		Me._fraTab_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._fraTab_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraTab_0.ForeColor = System.Drawing.SystemColors.ControlText
		fraTab.SetIndex(Me._fraTab_0, CType(0, Short))
		Me._fraTab_0.Location = New System.Drawing.Point(14, 82)
		Me._fraTab_0.Name = "_fraTab_0"
		Me._fraTab_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraTab_0.Size = New System.Drawing.Size(545, 206)
		Me._fraTab_0.TabIndex = 0
		Me._fraTab_0.Text = "General"
		'
		'txtInpBegYr
		'
		Me.txtInpBegYr.AcceptsReturn = True
		Me.txtInpBegYr.BackColor = System.Drawing.SystemColors.Window
		Me.txtInpBegYr.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtInpBegYr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtInpBegYr.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtInpBegYr.Location = New System.Drawing.Point(180, 170)
		Me.txtInpBegYr.MaxLength = 0
		Me.txtInpBegYr.Name = "txtInpBegYr"
		Me.txtInpBegYr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtInpBegYr.Size = New System.Drawing.Size(53, 20)
		Me.txtInpBegYr.TabIndex = 5
		Me.txtInpBegYr.Text = "txtInpBegYr"
		Me.txtInpBegYr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtInpEndYr
		'
		Me.txtInpEndYr.AcceptsReturn = True
		Me.txtInpEndYr.BackColor = System.Drawing.SystemColors.Window
		Me.txtInpEndYr.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtInpEndYr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtInpEndYr.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtInpEndYr.Location = New System.Drawing.Point(296, 171)
		Me.txtInpEndYr.MaxLength = 0
		Me.txtInpEndYr.Name = "txtInpEndYr"
		Me.txtInpEndYr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtInpEndYr.Size = New System.Drawing.Size(53, 20)
		Me.txtInpEndYr.TabIndex = 4
		Me.txtInpEndYr.Text = "txtInpEndYr"
		Me.txtInpEndYr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtComment1
		'
		Me.txtComment1.AcceptsReturn = True
		Me.txtComment1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtComment1.BackColor = System.Drawing.SystemColors.Window
		Me.txtComment1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtComment1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtComment1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtComment1.Location = New System.Drawing.Point(63, 34)
		Me.txtComment1.MaxLength = 0
		Me.txtComment1.Name = "txtComment1"
		Me.txtComment1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtComment1.Size = New System.Drawing.Size(432, 20)
		Me.txtComment1.TabIndex = 3
		'
		'txtComment2
		'
		Me.txtComment2.AcceptsReturn = True
		Me.txtComment2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtComment2.BackColor = System.Drawing.SystemColors.Window
		Me.txtComment2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtComment2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtComment2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtComment2.Location = New System.Drawing.Point(63, 65)
		Me.txtComment2.MaxLength = 0
		Me.txtComment2.Name = "txtComment2"
		Me.txtComment2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtComment2.Size = New System.Drawing.Size(432, 20)
		Me.txtComment2.TabIndex = 2
		'
		'txtComment3
		'
		Me.txtComment3.AcceptsReturn = True
		Me.txtComment3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtComment3.BackColor = System.Drawing.SystemColors.Window
		Me.txtComment3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtComment3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtComment3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtComment3.Location = New System.Drawing.Point(63, 97)
		Me.txtComment3.MaxLength = 0
		Me.txtComment3.Name = "txtComment3"
		Me.txtComment3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtComment3.Size = New System.Drawing.Size(432, 20)
		Me.txtComment3.TabIndex = 1
		'
		'_Label4_1
		'
		Me._Label4_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label4_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label4_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label4_1.ForeColor = System.Drawing.SystemColors.ControlText
		Label4.SetIndex(Me._Label4_1, CType(1, Short))
		Me._Label4_1.Location = New System.Drawing.Point(8, 174)
		Me._Label4_1.Name = "_Label4_1"
		Me._Label4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label4_1.Size = New System.Drawing.Size(153, 17)
		Me._Label4_1.TabIndex = 15
		Me._Label4_1.Text = " Selected Analysis Period:"
		'
		'Labe6
		'
		Me.Labe6.BackColor = System.Drawing.SystemColors.Control
		Me.Labe6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Labe6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Labe6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Labe6.Location = New System.Drawing.Point(16, 44)
		Me.Labe6.Name = "Labe6"
		Me.Labe6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Labe6.Size = New System.Drawing.Size(48, 16)
		Me.Labe6.TabIndex = 14
		Me.Labe6.Text = "Line 1:"
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(8, 16)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(193, 16)
		Me.Label7.TabIndex = 13
		Me.Label7.Text = "Simulation Description (3 lines):"
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(16, 73)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(47, 19)
		Me.Label10.TabIndex = 12
		Me.Label10.Text = "Line 2:"
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(16, 103)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(44, 12)
		Me.Label11.TabIndex = 11
		Me.Label11.Text = "Line 3:"
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(12, 136)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(109, 17)
		Me.Label14.TabIndex = 10
		Me.Label14.Text = "Available Record:"
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(239, 138)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(51, 17)
		Me.Label18.TabIndex = 9
		Me.Label18.Text = "to"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(180, 134)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(53, 21)
		Me.Label1.TabIndex = 8
		Me.Label1.Text = "Label1"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(296, 134)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(53, 21)
		Me.Label2.TabIndex = 7
		Me.Label2.Text = "Label2"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.SystemColors.Control
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(242, 174)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(31, 17)
		Me.Label19.TabIndex = 6
		Me.Label19.Text = "to"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuHelp})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(575, 24)
		Me.MainMenu1.TabIndex = 48
		'
		'mnuFile
		'
		Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave, Me.mnuSaveAs, Me.mnuExit})
		Me.mnuFile.Name = "mnuFile"
		Me.mnuFile.Size = New System.Drawing.Size(35, 20)
		Me.mnuFile.Text = "&File"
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
		Me.mnuSaveAs.Text = "Save &As..."
		'
		'mnuExit
		'
		Me.mnuExit.Name = "mnuExit"
		Me.mnuExit.Size = New System.Drawing.Size(147, 22)
		Me.mnuExit.Text = "E&xit"
		'
		'mnuHelp
		'
		Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInputFileInfo})
		Me.mnuHelp.Name = "mnuHelp"
		Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
		Me.mnuHelp.Text = "&Help"
		'
		'mnuInputFileInfo
		'
		Me.mnuInputFileInfo.Name = "mnuInputFileInfo"
		Me.mnuInputFileInfo.Size = New System.Drawing.Size(170, 22)
		Me.mnuInputFileInfo.Text = "Current Input File"
		'
		'PrintForm1
		'
		Me.PrintForm1.DocumentName = "document"
		Me.PrintForm1.Form = Me
		Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
		Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
		Me.PrintForm1.PrintFileName = Nothing
		'
		'frmStrucControl
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(575, 785)
		Me.Controls.Add(Me.TabStrip1)
		Me.Controls.Add(Me._fraTab_2)
		Me.Controls.Add(Me._fraTab_1)
		Me.Controls.Add(Me._fraTab_0)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(202, 194)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmStrucControl"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "StateCU - Model Control Options"
		CType(Me.TabStrip1, System.ComponentModel.ISupportInitialize).EndInit()
		Me._fraTab_2.ResumeLayout(False)
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.FillOptionsGroupBox.ResumeLayout(False)
		Me.Frame7.ResumeLayout(False)
		Me.Frame7.PerformLayout()
		Me._Frame6_1.ResumeLayout(False)
		Me._fraTab_1.ResumeLayout(False)
		Me._fraTab_1.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.CUCalcMethods.ResumeLayout(False)
		Me.EffPrecipMethods.ResumeLayout(False)
		Me.EffPrecipMethods.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me._Frame3_0.ResumeLayout(False)
		Me._Frame1_0.ResumeLayout(False)
		Me._fraTab_0.ResumeLayout(False)
		Me._fraTab_0.PerformLayout()
		CType(Me.Frame1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Frame3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Frame6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fraTab, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
