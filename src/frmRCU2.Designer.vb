<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRCU2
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
  Public WithEvents cmdBrowse As System.Windows.Forms.Button
  Public WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
  Public SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
  Public OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
  Friend WithEvents dgv_files As System.Windows.Forms.DataGridView
  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
    Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.cmdBrowse = New System.Windows.Forms.Button()
    Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
    Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
    Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
    Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
    Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
    Me.dgv_files = New System.Windows.Forms.DataGridView()
    Me.MainMenu1.SuspendLayout()
    CType(Me.dgv_files, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Label1
    '
    Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label1.AutoEllipsis = True
    Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(12, 34)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(661, 20)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Scenario file: "
    '
    'Label2
    '
    Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.Location = New System.Drawing.Point(12, 446)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(560, 30)
    Me.Label2.TabIndex = 3
    Me.Label2.Text = "Type a file name, or select a row and press Browse to pick the file.  A blank file name leaves that file out of the scenario."
    '
    'cmdBrowse
    '
    Me.cmdBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdBrowse.Location = New System.Drawing.Point(590, 448)
    Me.cmdBrowse.Name = "cmdBrowse"
    Me.cmdBrowse.Size = New System.Drawing.Size(83, 24)
    Me.cmdBrowse.TabIndex = 2
    Me.cmdBrowse.Text = "&Browse..."
    Me.cmdBrowse.UseVisualStyleBackColor = True
    '
    'MainMenu1
    '
    Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
    Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
    Me.MainMenu1.Name = "MainMenu1"
    Me.MainMenu1.Size = New System.Drawing.Size(685, 24)
    Me.MainMenu1.TabIndex = 4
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
    'dgv_files
    '
    Me.dgv_files.AllowUserToAddRows = False
    Me.dgv_files.AllowUserToDeleteRows = False
    Me.dgv_files.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.dgv_files.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
    Me.dgv_files.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dgv_files.Location = New System.Drawing.Point(15, 57)
    Me.dgv_files.MultiSelect = False
    Me.dgv_files.Name = "dgv_files"
    Me.dgv_files.RowHeadersWidth = 5
    Me.dgv_files.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
    Me.dgv_files.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
    Me.dgv_files.Size = New System.Drawing.Size(658, 383)
    Me.dgv_files.TabIndex = 1
    '
    'frmRCU2
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(685, 482)
    Me.Controls.Add(Me.MainMenu1)
    Me.Controls.Add(Me.dgv_files)
    Me.Controls.Add(Me.cmdBrowse)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.Label2)
    Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.MainMenuStrip = Me.MainMenu1
    Me.Name = "frmRCU2"
    Me.ShowInTaskbar = False
    Me.Text = "StateCU - View/Edit Scenario Input File List"
    Me.MainMenu1.ResumeLayout(False)
    Me.MainMenu1.PerformLayout()
    CType(Me.dgv_files, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
#End Region
End Class
