<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TabularReportForm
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
	Public WithEvents CloseFormButton As System.Windows.Forms.Button
	Public WithEvents GraphButton As System.Windows.Forms.Button
	Public WithEvents SummaryButton As System.Windows.Forms.Button
    Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
	Public WithEvents ExportButton As System.Windows.Forms.Button
	Public WithEvents TabularReportGrid As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TabularReportForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SummaryButton = New System.Windows.Forms.Button()
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog()
        Me.CloseFormButton = New System.Windows.Forms.Button()
        Me.GraphButton = New System.Windows.Forms.Button()
        Me.ExportButton = New System.Windows.Forms.Button()
        Me.TabularReportGrid = New AxMSHierarchicalFlexGridLib.AxMSHFlexGrid()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        CType(Me.TabularReportGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SummaryButton
        '
        Me.SummaryButton.BackColor = System.Drawing.SystemColors.Control
        Me.SummaryButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.SummaryButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SummaryButton.Location = New System.Drawing.Point(62, 81)
        Me.SummaryButton.Name = "SummaryButton"
        Me.SummaryButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SummaryButton.Size = New System.Drawing.Size(250, 25)
        Me.SummaryButton.TabIndex = 2
        Me.SummaryButton.Text = "Time Series Summary File (text)"
        Me.ToolTip1.SetToolTip(Me.SummaryButton, "Starts Notepad and builds a text file containing the selected time series data us" &
        "ing the ""time series summary"" file format, a table (years x months) for each time" &
        " series.")
        Me.SummaryButton.UseVisualStyleBackColor = False
        '
        'CommonDialog1Save
        '
        '
        'CloseFormButton
        '
        Me.CloseFormButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseFormButton.BackColor = System.Drawing.SystemColors.Control
        Me.CloseFormButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseFormButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseFormButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseFormButton.Location = New System.Drawing.Point(517, 105)
        Me.CloseFormButton.Name = "CloseFormButton"
        Me.CloseFormButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseFormButton.Size = New System.Drawing.Size(89, 25)
        Me.CloseFormButton.TabIndex = 4
        Me.CloseFormButton.Text = "Close"
        Me.CloseFormButton.UseVisualStyleBackColor = False
        '
        'GraphButton
        '
        Me.GraphButton.BackColor = System.Drawing.SystemColors.Control
        Me.GraphButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.GraphButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GraphButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GraphButton.Location = New System.Drawing.Point(62, 19)
        Me.GraphButton.Name = "GraphButton"
        Me.GraphButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GraphButton.Size = New System.Drawing.Size(250, 25)
        Me.GraphButton.TabIndex = 3
        Me.GraphButton.Text = "Time Series Graph and Worksheet (Excel)"
        Me.GraphButton.UseVisualStyleBackColor = False
        '
        'ExportButton
        '
        Me.ExportButton.BackColor = System.Drawing.SystemColors.Control
        Me.ExportButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExportButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExportButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExportButton.Location = New System.Drawing.Point(62, 50)
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExportButton.Size = New System.Drawing.Size(250, 25)
        Me.ExportButton.TabIndex = 1
        Me.ExportButton.Text = "Export Data (tab delimited text file)"
        Me.ExportButton.UseVisualStyleBackColor = False
        '
        'TabularReportGrid
        '
        Me.TabularReportGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabularReportGrid.DataSource = Nothing
        Me.TabularReportGrid.Location = New System.Drawing.Point(12, 12)
        Me.TabularReportGrid.Name = "TabularReportGrid"
        Me.TabularReportGrid.OcxState = CType(resources.GetObject("TabularReportGrid.OcxState"), System.Windows.Forms.AxHost.State)
        Me.TabularReportGrid.Size = New System.Drawing.Size(599, 298)
        Me.TabularReportGrid.TabIndex = 0
        '
        'Frame3
        '
        Me.Frame3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.ExportButton)
        Me.Frame3.Controls.Add(Me.GraphButton)
        Me.Frame3.Controls.Add(Me.SummaryButton)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(40, 13)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(384, 117)
        Me.Frame3.TabIndex = 14
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "To generate a particular report or output type, select one of the following:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CloseFormButton)
        Me.Panel1.Controls.Add(Me.Frame3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 325)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(623, 142)
        Me.Panel1.TabIndex = 15
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TabularReportGrid)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(623, 325)
        Me.Panel2.TabIndex = 16
        '
        'TabularReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(623, 467)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "TabularReportForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "StateCU Tabular Data Preview"
        CType(Me.TabularReportGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
#End Region
End Class
