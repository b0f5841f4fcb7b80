<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCDS2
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
  Public WithEvents Label2 As System.Windows.Forms.Label
  Public WithEvents Label1 As System.Windows.Forms.Label
  Public WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents _mnuCopyVisible_1 As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuAddCrop As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuSelectAllVisible As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuGraph As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents _mnuView_0 As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuInputFileInfo As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
  Public SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
  Friend WithEvents dgv_crop_acreage As System.Windows.Forms.DataGridView
  Public WithEvents Label3 As System.Windows.Forms.Label
  Public WithEvents StructureComboBox As System.Windows.Forms.ComboBox
  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCDS2))
    Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
    Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
    Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
    Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
    Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
    Me._mnuCopyVisible_1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.mnuAddCrop = New System.Windows.Forms.ToolStripMenuItem()
    Me.mnuSelectAllVisible = New System.Windows.Forms.ToolStripMenuItem()
    Me._mnuView_0 = New System.Windows.Forms.ToolStripMenuItem()
    Me.mnuGraph = New System.Windows.Forms.ToolStripMenuItem()
    Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
    Me.mnuInputFileInfo = New System.Windows.Forms.ToolStripMenuItem()
    Me.dgv_crop_acreage = New System.Windows.Forms.DataGridView()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.StructureComboBox = New System.Windows.Forms.ComboBox()
    Me.MainMenu1.SuspendLayout()
    CType(Me.dgv_crop_acreage, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Label2
    '
    Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label2.Location = New System.Drawing.Point(15, 321)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(658, 25)
    Me.Label2.TabIndex = 5
    Me.Label2.Text = "Values are acres (0 = not grown that year).  Edit > Add Crop adds a crop.  Press ""Enter"" to commit a change."
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label3
    '
    Me.Label3.Location = New System.Drawing.Point(12, 33)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(110, 20)
    Me.Label3.TabIndex = 1
    Me.Label3.Text = "Structure or field:"
    '
    'StructureComboBox
    '
    Me.StructureComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.StructureComboBox.Location = New System.Drawing.Point(125, 30)
    Me.StructureComboBox.Name = "StructureComboBox"
    Me.StructureComboBox.Size = New System.Drawing.Size(300, 22)
    Me.StructureComboBox.TabIndex = 2
    '
    'Label1
    '
    Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label1.Location = New System.Drawing.Point(12, 58)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(661, 20)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Crop acreage (acres) for structure: "
    '
    'MainMenu1
    '
    Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me._mnuView_0, Me.mnuHelp})
    Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
    Me.MainMenu1.Name = "MainMenu1"
    Me.MainMenu1.Size = New System.Drawing.Size(685, 24)
    Me.MainMenu1.TabIndex = 6
    '
    'mnuFile
    '
    Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave, Me.SaveAsToolStripMenuItem, Me.mnuExit})
    Me.mnuFile.Name = "mnuFile"
    Me.mnuFile.Text = "&File"
    '
    'mnuSave
    '
    Me.mnuSave.Name = "mnuSave"
    Me.mnuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
    Me.mnuSave.Text = "&Save"
    '
    'SaveAsToolStripMenuItem
    '
    Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
    Me.SaveAsToolStripMenuItem.Text = "Save &As..."
    '
    'mnuExit
    '
    Me.mnuExit.Name = "mnuExit"
    Me.mnuExit.Text = "E&xit"
    '
    'mnuEdit
    '
    Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuCopyVisible_1, Me.mnuSelectAllVisible, Me.mnuAddCrop})
    Me.mnuEdit.Name = "mnuEdit"
    Me.mnuEdit.Text = "&Edit"
    '
    '_mnuCopyVisible_1
    '
    Me._mnuCopyVisible_1.Name = "_mnuCopyVisible_1"
    Me._mnuCopyVisible_1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
    Me._mnuCopyVisible_1.Text = "&Copy"
    '
    'mnuAddCrop
    '
    Me.mnuAddCrop.Name = "mnuAddCrop"
    Me.mnuAddCrop.Text = "&Add Crop..."
    '
    'mnuSelectAllVisible
    '
    Me.mnuSelectAllVisible.Name = "mnuSelectAllVisible"
    Me.mnuSelectAllVisible.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
    Me.mnuSelectAllVisible.Text = "&Select All"
    '
    '_mnuView_0
    '
    Me._mnuView_0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGraph})
    Me._mnuView_0.Name = "_mnuView_0"
    Me._mnuView_0.Text = "&View"
    '
    'mnuGraph
    '
    Me.mnuGraph.Name = "mnuGraph"
    Me.mnuGraph.Text = "&Graph"
    '
    'mnuHelp
    '
    Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInputFileInfo})
    Me.mnuHelp.Name = "mnuHelp"
    Me.mnuHelp.Text = "&Help"
    '
    'mnuInputFileInfo
    '
    Me.mnuInputFileInfo.Name = "mnuInputFileInfo"
    Me.mnuInputFileInfo.Text = "&Current Input File(s)"
    '
    'dgv_crop_acreage
    '
    Me.dgv_crop_acreage.AllowUserToAddRows = False
    Me.dgv_crop_acreage.AllowUserToDeleteRows = False
    Me.dgv_crop_acreage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.dgv_crop_acreage.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dgv_crop_acreage.Location = New System.Drawing.Point(15, 80)
    Me.dgv_crop_acreage.Name = "dgv_crop_acreage"
    Me.dgv_crop_acreage.RowHeadersWidth = 5
    Me.dgv_crop_acreage.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
    Me.dgv_crop_acreage.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
    Me.dgv_crop_acreage.Size = New System.Drawing.Size(658, 238)
    Me.dgv_crop_acreage.TabIndex = 7
    '
    'frmCDS2
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(685, 346)
    Me.Controls.Add(Me.MainMenu1)
    Me.Controls.Add(Me.dgv_crop_acreage)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.StructureComboBox)
    Me.Controls.Add(Me.Label2)
    Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MainMenuStrip = Me.MainMenu1
    Me.Name = "frmCDS2"
    Me.Text = "StateCU - View/Edit Crop Distribution Data"
    Me.MainMenu1.ResumeLayout(False)
    Me.MainMenu1.PerformLayout()
    CType(Me.dgv_crop_acreage, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
#End Region
End Class
