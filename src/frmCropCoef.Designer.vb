<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCropCoef
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents OptionASCE As System.Windows.Forms.RadioButton
    Public WithEvents DailyCUMethodFrame As System.Windows.Forms.GroupBox
    Public WithEvents OptionPochop As System.Windows.Forms.RadioButton
    Public WithEvents OptionModBCwElevAdj As System.Windows.Forms.RadioButton
    Public WithEvents OptionModBC As System.Windows.Forms.RadioButton
    Public WithEvents OptionBCwElevAdj As System.Windows.Forms.RadioButton
    Public WithEvents OptionBC As System.Windows.Forms.RadioButton
    Public WithEvents MonthlyCUMethodFrame As System.Windows.Forms.GroupBox
    Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCopyVisible As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSelectAllVisible As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGraph As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuInputFileInfo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCropCoef))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DailyCUMethodFrame = New System.Windows.Forms.GroupBox()
        Me.OptionASCE = New System.Windows.Forms.RadioButton()
        Me.MonthlyCUMethodFrame = New System.Windows.Forms.GroupBox()
        Me.OptionPochop = New System.Windows.Forms.RadioButton()
        Me.OptionModBCwElevAdj = New System.Windows.Forms.RadioButton()
        Me.OptionModBC = New System.Windows.Forms.RadioButton()
        Me.OptionBCwElevAdj = New System.Windows.Forms.RadioButton()
        Me.OptionBC = New System.Windows.Forms.RadioButton()
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopyVisible = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectAllVisible = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGraph = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInputFileInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DailyCUMethodFrame.SuspendLayout()
        Me.MonthlyCUMethodFrame.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DailyCUMethodFrame
        '
        Me.DailyCUMethodFrame.BackColor = System.Drawing.SystemColors.Control
        Me.DailyCUMethodFrame.Controls.Add(Me.OptionASCE)
        Me.DailyCUMethodFrame.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DailyCUMethodFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DailyCUMethodFrame.Location = New System.Drawing.Point(11, 272)
        Me.DailyCUMethodFrame.Name = "DailyCUMethodFrame"
        Me.DailyCUMethodFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DailyCUMethodFrame.Size = New System.Drawing.Size(321, 73)
        Me.DailyCUMethodFrame.TabIndex = 9
        Me.DailyCUMethodFrame.TabStop = False
        Me.DailyCUMethodFrame.Text = "Daily ET Methods"
        '
        'OptionASCE
        '
        Me.OptionASCE.BackColor = System.Drawing.SystemColors.Control
        Me.OptionASCE.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionASCE.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionASCE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionASCE.Location = New System.Drawing.Point(16, 24)
        Me.OptionASCE.Name = "OptionASCE"
        Me.OptionASCE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionASCE.Size = New System.Drawing.Size(289, 17)
        Me.OptionASCE.TabIndex = 11
        Me.OptionASCE.TabStop = True
        Me.OptionASCE.Text = "ASCE (modified Penman-Monteith)"
        Me.OptionASCE.UseVisualStyleBackColor = False
        '
        'MonthlyCUMethodFrame
        '
        Me.MonthlyCUMethodFrame.BackColor = System.Drawing.SystemColors.Control
        Me.MonthlyCUMethodFrame.Controls.Add(Me.OptionPochop)
        Me.MonthlyCUMethodFrame.Controls.Add(Me.OptionModBCwElevAdj)
        Me.MonthlyCUMethodFrame.Controls.Add(Me.OptionModBC)
        Me.MonthlyCUMethodFrame.Controls.Add(Me.OptionBCwElevAdj)
        Me.MonthlyCUMethodFrame.Controls.Add(Me.OptionBC)
        Me.MonthlyCUMethodFrame.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthlyCUMethodFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MonthlyCUMethodFrame.Location = New System.Drawing.Point(11, 88)
        Me.MonthlyCUMethodFrame.Name = "MonthlyCUMethodFrame"
        Me.MonthlyCUMethodFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MonthlyCUMethodFrame.Size = New System.Drawing.Size(321, 153)
        Me.MonthlyCUMethodFrame.TabIndex = 3
        Me.MonthlyCUMethodFrame.TabStop = False
        Me.MonthlyCUMethodFrame.Text = "Monthly ET Methods"
        '
        'OptionPochop
        '
        Me.OptionPochop.BackColor = System.Drawing.SystemColors.Control
        Me.OptionPochop.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionPochop.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionPochop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionPochop.Location = New System.Drawing.Point(16, 120)
        Me.OptionPochop.Name = "OptionPochop"
        Me.OptionPochop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionPochop.Size = New System.Drawing.Size(289, 17)
        Me.OptionPochop.TabIndex = 8
        Me.OptionPochop.TabStop = True
        Me.OptionPochop.Text = "Pochop (lawn grass)"
        Me.OptionPochop.UseVisualStyleBackColor = False
        '
        'OptionModBCwElevAdj
        '
        Me.OptionModBCwElevAdj.BackColor = System.Drawing.SystemColors.Control
        Me.OptionModBCwElevAdj.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionModBCwElevAdj.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionModBCwElevAdj.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionModBCwElevAdj.Location = New System.Drawing.Point(16, 96)
        Me.OptionModBCwElevAdj.Name = "OptionModBCwElevAdj"
        Me.OptionModBCwElevAdj.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionModBCwElevAdj.Size = New System.Drawing.Size(289, 17)
        Me.OptionModBCwElevAdj.TabIndex = 7
        Me.OptionModBCwElevAdj.TabStop = True
        Me.OptionModBCwElevAdj.Text = "Modified Blaney-Criddle w/ Elevation Adjustment"
        Me.OptionModBCwElevAdj.UseVisualStyleBackColor = False
        '
        'OptionModBC
        '
        Me.OptionModBC.BackColor = System.Drawing.SystemColors.Control
        Me.OptionModBC.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionModBC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionModBC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionModBC.Location = New System.Drawing.Point(16, 73)
        Me.OptionModBC.Name = "OptionModBC"
        Me.OptionModBC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionModBC.Size = New System.Drawing.Size(289, 17)
        Me.OptionModBC.TabIndex = 6
        Me.OptionModBC.TabStop = True
        Me.OptionModBC.Text = "Modified Blaney-Criddle"
        Me.OptionModBC.UseVisualStyleBackColor = False
        '
        'OptionBCwElevAdj
        '
        Me.OptionBCwElevAdj.BackColor = System.Drawing.SystemColors.Control
        Me.OptionBCwElevAdj.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionBCwElevAdj.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionBCwElevAdj.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionBCwElevAdj.Location = New System.Drawing.Point(16, 48)
        Me.OptionBCwElevAdj.Name = "OptionBCwElevAdj"
        Me.OptionBCwElevAdj.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionBCwElevAdj.Size = New System.Drawing.Size(289, 17)
        Me.OptionBCwElevAdj.TabIndex = 5
        Me.OptionBCwElevAdj.TabStop = True
        Me.OptionBCwElevAdj.Text = "Original Blaney-Criddle w/ Elevation Adjustment"
        Me.OptionBCwElevAdj.UseVisualStyleBackColor = False
        '
        'OptionBC
        '
        Me.OptionBC.BackColor = System.Drawing.SystemColors.Control
        Me.OptionBC.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionBC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionBC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionBC.Location = New System.Drawing.Point(16, 24)
        Me.OptionBC.Name = "OptionBC"
        Me.OptionBC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionBC.Size = New System.Drawing.Size(289, 17)
        Me.OptionBC.TabIndex = 4
        Me.OptionBC.TabStop = True
        Me.OptionBC.Text = "Original Blaney-Criddle"
        Me.OptionBC.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(363, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(221, 33)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "crop name"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(11, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(313, 25)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "ET method(s) valid for these crop coefficients"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(355, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(229, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Crop coefficients for:"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(585, 24)
        Me.MainMenu1.TabIndex = 13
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
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCopyVisible, Me.PasteToolStripMenuItem, Me.mnuSelectAllVisible})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(37, 20)
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuCopyVisible
        '
        Me.mnuCopyVisible.Name = "mnuCopyVisible"
        Me.mnuCopyVisible.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuCopyVisible.Size = New System.Drawing.Size(228, 22)
        Me.mnuCopyVisible.Text = "&Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.PasteToolStripMenuItem.Text = "&Paste"
        '
        'mnuSelectAllVisible
        '
        Me.mnuSelectAllVisible.Name = "mnuSelectAllVisible"
        Me.mnuSelectAllVisible.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuSelectAllVisible.Size = New System.Drawing.Size(228, 22)
        Me.mnuSelectAllVisible.Text = "&Select All with Header"
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGraph})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(41, 20)
        Me.mnuView.Text = "&View"
        '
        'mnuGraph
        '
        Me.mnuGraph.Name = "mnuGraph"
        Me.mnuGraph.Size = New System.Drawing.Size(114, 22)
        Me.mnuGraph.Text = "&Graph"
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
        Me.mnuInputFileInfo.Size = New System.Drawing.Size(153, 22)
        Me.mnuInputFileInfo.Text = "Current Input File(s)"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyContextMenuItem, Me.PasteToolStripMenuItem1, Me.SelectAllContextMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(190, 70)
        '
        'CopyContextMenuItem
        '
        Me.CopyContextMenuItem.Name = "CopyContextMenuItem"
        Me.CopyContextMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CopyContextMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem1
        '
        Me.PasteToolStripMenuItem1.Name = "PasteToolStripMenuItem1"
        Me.PasteToolStripMenuItem1.Size = New System.Drawing.Size(189, 22)
        Me.PasteToolStripMenuItem1.Text = "Paste"
        '
        'SelectAllContextMenuItem
        '
        Me.SelectAllContextMenuItem.Name = "SelectAllContextMenuItem"
        Me.SelectAllContextMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.SelectAllContextMenuItem.Text = "Select All with Header"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(355, 88)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(218, 257)
        Me.DataGridView1.TabIndex = 14
        '
        'frmCropCoef
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(585, 357)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DailyCUMethodFrame)
        Me.Controls.Add(Me.MonthlyCUMethodFrame)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(9, 55)
        Me.Name = "frmCropCoef"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "StateCU - Crop Coefficients"
        Me.DailyCUMethodFrame.ResumeLayout(False)
        Me.MonthlyCUMethodFrame.ResumeLayout(False)
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents CopyContextMenuItem As ToolStripMenuItem
    Friend WithEvents SelectAllContextMenuItem As ToolStripMenuItem
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents PasteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem1 As ToolStripMenuItem
End Class
