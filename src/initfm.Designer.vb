<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class initfm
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
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents timer1 As System.Windows.Forms.Timer
	Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents ListView2 As AxComctlLib.AxListView
	Public WithEvents ListView1 As AxComctlLib.AxListView
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents exitm As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Filem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuInputFileList As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuModelControlOptions As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuClimStaInfo As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuStrucInfo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cropm As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuData As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuRunSimulation As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuRun As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents inp1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuViewBar4 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents tab1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents DetailedWaterBudget As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents FourCatWaterBudget As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ScenarioWaterBudget As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuViewBar5 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents wbsum_new As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuResults As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents guim As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuViewBar7 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuAboutMap As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuAboutStateCU As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents helpm As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(initfm))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Command1 = New System.Windows.Forms.Button
		Me.timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.Filem = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
		Me.EditExistingScenarioFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.EditNewScenarioFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
		Me.CreateNewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.CreateNewSubsetScenarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
		Me.CloseStateCUScenarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
		Me.exitm = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuData = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuInputFileList = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuModelControlOptions = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuClimStaInfo = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuStrucInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.cropm = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuRun = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuRunSimulation = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuResults = New System.Windows.Forms.ToolStripMenuItem
		Me.inp1 = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuViewBar4 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuToolsLog = New System.Windows.Forms.ToolStripMenuItem
		Me.tab1 = New System.Windows.Forms.ToolStripMenuItem
		Me.DetailedWaterBudget = New System.Windows.Forms.ToolStripMenuItem
		Me.FourCatWaterBudget = New System.Windows.Forms.ToolStripMenuItem
		Me.ScenarioWaterBudget = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuViewBar5 = New System.Windows.Forms.ToolStripSeparator
		Me.wbsum_new = New System.Windows.Forms.ToolStripMenuItem
		Me.helpm = New System.Windows.Forms.ToolStripMenuItem
		Me.guim = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuViewBar7 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuAboutMap = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuAboutStateCU = New System.Windows.Forms.ToolStripMenuItem
		Me.ListView2 = New AxComctlLib.AxListView
		Me.ListView1 = New AxComctlLib.AxListView
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.Panel2 = New System.Windows.Forms.Panel
		Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
		Me.Button1 = New System.Windows.Forms.Button
		Me.Panel3 = New System.Windows.Forms.Panel
		Me.Label1 = New System.Windows.Forms.Label
		Me.Command3 = New System.Windows.Forms.Button
		Me.Panel4 = New System.Windows.Forms.Panel
		Me.Label2 = New System.Windows.Forms.Label
		Me.Command2 = New System.Windows.Forms.Button
		Me.Panel5 = New System.Windows.Forms.Panel
		Me.Image1 = New System.Windows.Forms.PictureBox
		Me.MainMenu1.SuspendLayout()
		CType(Me.ListView2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ListView1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel1.SuspendLayout()
		Me.Panel2.SuspendLayout()
		Me.Panel3.SuspendLayout()
		Me.Panel4.SuspendLayout()
		Me.Panel5.SuspendLayout()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Command1
		'
		Me.Command1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Command1.BackColor = System.Drawing.SystemColors.Control
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(505, 356)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(126, 27)
		Me.Command1.TabIndex = 0
		Me.Command1.Text = "Reset Map"
		Me.Command1.UseVisualStyleBackColor = False
		'
		'timer1
		'
		Me.timer1.Interval = 1
		'
		'CommonDialog1Open
		'
		Me.CommonDialog1Open.Title = "STATECU - Open File"
		'
		'Label7
		'
		Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(3, 5)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(141, 43)
		Me.Label7.TabIndex = 6
		Me.Label7.Text = "Label7"
		'
		'Label6
		'
		Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label6.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(5, 3)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(367, 32)
		Me.Label6.TabIndex = 2
		Me.Label6.Text = "Start by creating a new or opening an existing scenario"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Filem, Me.mnuData, Me.mnuRun, Me.mnuResults, Me.helpm})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(683, 24)
		Me.MainMenu1.TabIndex = 10
		'
		'Filem
		'
		Me.Filem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileOpen, Me.ToolStripSeparator4, Me.EditExistingScenarioFileToolStripMenuItem, Me.EditNewScenarioFileToolStripMenuItem, Me.ToolStripSeparator3, Me.CreateNewToolStripMenuItem, Me.CreateNewSubsetScenarioToolStripMenuItem, Me.ToolStripSeparator1, Me.CloseStateCUScenarioToolStripMenuItem, Me.ToolStripSeparator2, Me.exitm})
		Me.Filem.Name = "Filem"
		Me.Filem.Size = New System.Drawing.Size(35, 20)
		Me.Filem.Text = "&File"
		'
		'mnuFileOpen
		'
		Me.mnuFileOpen.Name = "mnuFileOpen"
		Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
		Me.mnuFileOpen.Size = New System.Drawing.Size(378, 22)
		Me.mnuFileOpen.Text = "&Open existing StateCU scenario"
		'
		'ToolStripSeparator4
		'
		Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
		Me.ToolStripSeparator4.Size = New System.Drawing.Size(375, 6)
		'
		'EditExistingScenarioFileToolStripMenuItem
		'
		Me.EditExistingScenarioFileToolStripMenuItem.Name = "EditExistingScenarioFileToolStripMenuItem"
		Me.EditExistingScenarioFileToolStripMenuItem.Size = New System.Drawing.Size(378, 22)
		Me.EditExistingScenarioFileToolStripMenuItem.Text = "&Edit existing RCU file"
		'
		'EditNewScenarioFileToolStripMenuItem
		'
		Me.EditNewScenarioFileToolStripMenuItem.Name = "EditNewScenarioFileToolStripMenuItem"
		Me.EditNewScenarioFileToolStripMenuItem.Size = New System.Drawing.Size(378, 22)
		Me.EditNewScenarioFileToolStripMenuItem.Text = "&Create new RCU file"
		'
		'ToolStripSeparator3
		'
		Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
		Me.ToolStripSeparator3.Size = New System.Drawing.Size(375, 6)
		'
		'CreateNewToolStripMenuItem
		'
		Me.CreateNewToolStripMenuItem.Name = "CreateNewToolStripMenuItem"
		Me.CreateNewToolStripMenuItem.Size = New System.Drawing.Size(378, 22)
		Me.CreateNewToolStripMenuItem.Text = "Create new StateCU scenario with HydroBase &Wizard"
		'
		'CreateNewSubsetScenarioToolStripMenuItem
		'
		Me.CreateNewSubsetScenarioToolStripMenuItem.Enabled = False
		Me.CreateNewSubsetScenarioToolStripMenuItem.Name = "CreateNewSubsetScenarioToolStripMenuItem"
		Me.CreateNewSubsetScenarioToolStripMenuItem.Size = New System.Drawing.Size(378, 22)
		Me.CreateNewSubsetScenarioToolStripMenuItem.Text = "Create new StateCU ""subset"" scenario from existing scenario"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(375, 6)
		'
		'CloseStateCUScenarioToolStripMenuItem
		'
		Me.CloseStateCUScenarioToolStripMenuItem.Enabled = False
		Me.CloseStateCUScenarioToolStripMenuItem.Name = "CloseStateCUScenarioToolStripMenuItem"
		Me.CloseStateCUScenarioToolStripMenuItem.Size = New System.Drawing.Size(378, 22)
		Me.CloseStateCUScenarioToolStripMenuItem.Text = "Close StateCU scenario"
		'
		'ToolStripSeparator2
		'
		Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
		Me.ToolStripSeparator2.Size = New System.Drawing.Size(375, 6)
		'
		'exitm
		'
		Me.exitm.Name = "exitm"
		Me.exitm.Size = New System.Drawing.Size(378, 22)
		Me.exitm.Text = "E&xit"
		'
		'mnuData
		'
		Me.mnuData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInputFileList, Me.mnuModelControlOptions, Me.mnuClimStaInfo, Me.mnuStrucInfo, Me.cropm})
		Me.mnuData.Enabled = False
		Me.mnuData.Name = "mnuData"
		Me.mnuData.Size = New System.Drawing.Size(37, 20)
		Me.mnuData.Text = "&Edit"
		'
		'mnuInputFileList
		'
		Me.mnuInputFileList.Enabled = False
		Me.mnuInputFileList.Name = "mnuInputFileList"
		Me.mnuInputFileList.Size = New System.Drawing.Size(243, 22)
		Me.mnuInputFileList.Text = "&Input File List"
		'
		'mnuModelControlOptions
		'
		Me.mnuModelControlOptions.Enabled = False
		Me.mnuModelControlOptions.Name = "mnuModelControlOptions"
		Me.mnuModelControlOptions.Size = New System.Drawing.Size(243, 22)
		Me.mnuModelControlOptions.Text = "&Model Control Options"
		'
		'mnuClimStaInfo
		'
		Me.mnuClimStaInfo.Enabled = False
		Me.mnuClimStaInfo.Name = "mnuClimStaInfo"
		Me.mnuClimStaInfo.Size = New System.Drawing.Size(243, 22)
		Me.mnuClimStaInfo.Text = "&Climate Station Information"
		'
		'mnuStrucInfo
		'
		Me.mnuStrucInfo.Enabled = False
		Me.mnuStrucInfo.Name = "mnuStrucInfo"
		Me.mnuStrucInfo.Size = New System.Drawing.Size(243, 22)
		Me.mnuStrucInfo.Text = "&Structure Information"
		'
		'cropm
		'
		Me.cropm.Enabled = False
		Me.cropm.Name = "cropm"
		Me.cropm.Size = New System.Drawing.Size(243, 22)
		Me.cropm.Text = "C&rop Characteristics/Coefficients"
		'
		'mnuRun
		'
		Me.mnuRun.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRunSimulation})
		Me.mnuRun.Enabled = False
		Me.mnuRun.Name = "mnuRun"
		Me.mnuRun.Size = New System.Drawing.Size(38, 20)
		Me.mnuRun.Text = "R&un"
		'
		'mnuRunSimulation
		'
		Me.mnuRunSimulation.Name = "mnuRunSimulation"
		Me.mnuRunSimulation.Size = New System.Drawing.Size(155, 22)
		Me.mnuRunSimulation.Text = "&Run Simulation"
		'
		'mnuResults
		'
		Me.mnuResults.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.inp1, Me.mnuViewBar4, Me.mnuToolsLog, Me.tab1, Me.DetailedWaterBudget, Me.FourCatWaterBudget, Me.ScenarioWaterBudget, Me.mnuViewBar5, Me.wbsum_new})
		Me.mnuResults.Name = "mnuResults"
		Me.mnuResults.ShowShortcutKeys = False
		Me.mnuResults.Size = New System.Drawing.Size(54, 20)
		Me.mnuResults.Text = "&Results"
		'
		'inp1
		'
		Me.inp1.Enabled = False
		Me.inp1.Name = "inp1"
		Me.inp1.Size = New System.Drawing.Size(374, 22)
		Me.inp1.Text = "&Input Summary File (*.sum)"
		'
		'mnuViewBar4
		'
		Me.mnuViewBar4.Name = "mnuViewBar4"
		Me.mnuViewBar4.Size = New System.Drawing.Size(371, 6)
		'
		'mnuToolsLog
		'
		Me.mnuToolsLog.Enabled = False
		Me.mnuToolsLog.Name = "mnuToolsLog"
		Me.mnuToolsLog.Size = New System.Drawing.Size(374, 22)
		Me.mnuToolsLog.Text = "&StateCU Model Log File (*.log)"
		'
		'tab1
		'
		Me.tab1.Enabled = False
		Me.tab1.Name = "tab1"
		Me.tab1.Size = New System.Drawing.Size(374, 22)
		Me.tab1.Text = "&Detailed CU Output File (*.obc/*.opm)"
		'
		'DetailedWaterBudget
		'
		Me.DetailedWaterBudget.Enabled = False
		Me.DetailedWaterBudget.Name = "DetailedWaterBudget"
		Me.DetailedWaterBudget.Size = New System.Drawing.Size(374, 22)
		Me.DetailedWaterBudget.Text = "Detailed &Water Budget Output File (*.dwb)"
		'
		'FourCatWaterBudget
		'
		Me.FourCatWaterBudget.Enabled = False
		Me.FourCatWaterBudget.Name = "FourCatWaterBudget"
		Me.FourCatWaterBudget.Size = New System.Drawing.Size(374, 22)
		Me.FourCatWaterBudget.Text = "Detailed &4 Land Category Water Budget Output File (*.4wb)"
		'
		'ScenarioWaterBudget
		'
		Me.ScenarioWaterBudget.Enabled = False
		Me.ScenarioWaterBudget.Name = "ScenarioWaterBudget"
		Me.ScenarioWaterBudget.Size = New System.Drawing.Size(374, 22)
		Me.ScenarioWaterBudget.Text = "&Scenario Water Budget Output File (*.swb)"
		'
		'mnuViewBar5
		'
		Me.mnuViewBar5.Name = "mnuViewBar5"
		Me.mnuViewBar5.Size = New System.Drawing.Size(371, 6)
		'
		'wbsum_new
		'
		Me.wbsum_new.Name = "wbsum_new"
		Me.wbsum_new.Size = New System.Drawing.Size(374, 22)
		Me.wbsum_new.Text = "&Time Series Data Report Generator (*.bd1)"
		'
		'helpm
		'
		Me.helpm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.guim, Me.mnuViewBar7, Me.mnuAboutMap, Me.mnuAboutStateCU})
		Me.helpm.Name = "helpm"
		Me.helpm.Size = New System.Drawing.Size(40, 20)
		Me.helpm.Text = "&Help"
		'
		'guim
		'
		Me.guim.Enabled = False
		Me.guim.Name = "guim"
		Me.guim.Size = New System.Drawing.Size(200, 22)
		Me.guim.Text = "StateCU Documentation"
		Me.guim.Visible = False
		'
		'mnuViewBar7
		'
		Me.mnuViewBar7.Name = "mnuViewBar7"
		Me.mnuViewBar7.Size = New System.Drawing.Size(197, 6)
		Me.mnuViewBar7.Visible = False
		'
		'mnuAboutMap
		'
		Me.mnuAboutMap.Name = "mnuAboutMap"
		Me.mnuAboutMap.Size = New System.Drawing.Size(200, 22)
		Me.mnuAboutMap.Text = "About &Map Features"
		'
		'mnuAboutStateCU
		'
		Me.mnuAboutStateCU.Name = "mnuAboutStateCU"
		Me.mnuAboutStateCU.Size = New System.Drawing.Size(200, 22)
		Me.mnuAboutStateCU.Text = "&About StateCU"
		'
		'ListView2
		'
		Me.ListView2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.ListView2.Location = New System.Drawing.Point(0, 38)
		Me.ListView2.Name = "ListView2"
		Me.ListView2.OcxState = CType(resources.GetObject("ListView2.OcxState"), System.Windows.Forms.AxHost.State)
		Me.ListView2.Size = New System.Drawing.Size(156, 290)
		Me.ListView2.TabIndex = 3
		'
		'ListView1
		'
		Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.ListView1.Location = New System.Drawing.Point(2, 38)
		Me.ListView1.Name = "ListView1"
		Me.ListView1.OcxState = CType(resources.GetObject("ListView1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.ListView1.Size = New System.Drawing.Size(145, 233)
		Me.ListView1.TabIndex = 1
		'
		'Panel1
		'
		Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.Panel1.Location = New System.Drawing.Point(332, 37)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(339, 313)
		Me.Panel1.TabIndex = 13
		'
		'Panel2
		'
		Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Panel2.Controls.Add(Me.ProgressBar1)
		Me.Panel2.Controls.Add(Me.Label6)
		Me.Panel2.Location = New System.Drawing.Point(0, 398)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(683, 38)
		Me.Panel2.TabIndex = 14
		'
		'ProgressBar1
		'
		Me.ProgressBar1.Location = New System.Drawing.Point(378, 12)
		Me.ProgressBar1.Name = "ProgressBar1"
		Me.ProgressBar1.Size = New System.Drawing.Size(290, 14)
		Me.ProgressBar1.TabIndex = 8
		'
		'Button1
		'
		Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Button1.BackColor = System.Drawing.SystemColors.Control
		Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button1.Location = New System.Drawing.Point(368, 356)
		Me.Button1.Name = "Button1"
		Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button1.Size = New System.Drawing.Size(131, 27)
		Me.Button1.TabIndex = 0
		Me.Button1.Text = "Show Map Layers"
		Me.Button1.UseVisualStyleBackColor = False
		'
		'Panel3
		'
		Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Panel3.Controls.Add(Me.Label1)
		Me.Panel3.Controls.Add(Me.ListView1)
		Me.Panel3.Controls.Add(Me.Command3)
		Me.Panel3.Location = New System.Drawing.Point(12, 37)
		Me.Panel3.Name = "Panel3"
		Me.Panel3.Size = New System.Drawing.Size(149, 289)
		Me.Panel3.TabIndex = 15
		'
		'Label1
		'
		Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.Red
		Me.Label1.Location = New System.Drawing.Point(3, 274)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(143, 15)
		Me.Label1.TabIndex = 6
		Me.Label1.Text = "Not synchronized w/ map"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label1.Visible = False
		'
		'Command3
		'
		Me.Command3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Command3.BackColor = System.Drawing.SystemColors.Control
		Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command3.Enabled = False
		Me.Command3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command3.Image = My.Resources.Resources.climate_station_symbol
		Me.Command3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Command3.Location = New System.Drawing.Point(5, 7)
		Me.Command3.Name = "Command3"
		Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command3.Size = New System.Drawing.Size(141, 25)
		Me.Command3.TabIndex = 5
		Me.Command3.Text = "Climate Stations"
		Me.Command3.UseVisualStyleBackColor = False
		'
		'Panel4
		'
		Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Panel4.Controls.Add(Me.Label2)
		Me.Panel4.Controls.Add(Me.ListView2)
		Me.Panel4.Controls.Add(Me.Command2)
		Me.Panel4.Location = New System.Drawing.Point(167, 37)
		Me.Panel4.Name = "Panel4"
		Me.Panel4.Size = New System.Drawing.Size(159, 346)
		Me.Panel4.TabIndex = 9
		'
		'Label2
		'
		Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.Red
		Me.Label2.Location = New System.Drawing.Point(5, 328)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(151, 15)
		Me.Label2.TabIndex = 6
		Me.Label2.Text = "Not synchronized w/ map"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label2.Visible = False
		'
		'Command2
		'
		Me.Command2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Command2.BackColor = System.Drawing.SystemColors.Control
		Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command2.Enabled = False
		Me.Command2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.Image = My.Resources.Resources.structure_symbol
		Me.Command2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Command2.Location = New System.Drawing.Point(5, 7)
		Me.Command2.Name = "Command2"
		Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command2.Size = New System.Drawing.Size(151, 25)
		Me.Command2.TabIndex = 4
		Me.Command2.Text = "CU Structures"
		Me.Command2.UseVisualStyleBackColor = False
		'
		'Panel5
		'
		Me.Panel5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Panel5.Controls.Add(Me.Label7)
		Me.Panel5.Location = New System.Drawing.Point(14, 332)
		Me.Panel5.Name = "Panel5"
		Me.Panel5.Size = New System.Drawing.Size(147, 51)
		Me.Panel5.TabIndex = 16
		'
		'Image1
		'
		Me.Image1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Image1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
		Me.Image1.Location = New System.Drawing.Point(0, 27)
		Me.Image1.Name = "Image1"
		Me.Image1.Size = New System.Drawing.Size(683, 365)
		Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.Image1.TabIndex = 9
		Me.Image1.TabStop = False
		Me.Image1.Visible = False
		'
		'initfm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(683, 436)
		Me.Controls.Add(Me.Image1)
		Me.Controls.Add(Me.Panel5)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.Panel3)
		Me.Controls.Add(Me.Panel4)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.MainMenu1)
		Me.Controls.Add(Me.Panel2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MinimumSize = New System.Drawing.Size(500, 470)
		Me.Name = "initfm"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "STATECU Consumptive Use Model"
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		CType(Me.ListView2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ListView1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel1.ResumeLayout(False)
		Me.Panel2.ResumeLayout(False)
		Me.Panel3.ResumeLayout(False)
		Me.Panel4.ResumeLayout(False)
		Me.Panel5.ResumeLayout(False)
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents CreateNewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents Panel3 As System.Windows.Forms.Panel
	Friend WithEvents EditExistingScenarioFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents EditNewScenarioFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents CloseStateCUScenarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
	Friend WithEvents Panel4 As System.Windows.Forms.Panel
	Friend WithEvents Panel5 As System.Windows.Forms.Panel
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents CreateNewSubsetScenarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuToolsLog As System.Windows.Forms.ToolStripMenuItem
#End Region
End Class
