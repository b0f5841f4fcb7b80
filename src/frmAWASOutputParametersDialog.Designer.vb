<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAWASOutputParametersDialog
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
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents BeginInputYearTextBox As System.Windows.Forms.TextBox
    Public WithEvents EndInputYearTextBox As System.Windows.Forms.TextBox
    Public WithEvents EndOutputYearTextBox As System.Windows.Forms.TextBox
    Public WithEvents GroundwaterOptionsFlexGrid As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents PercentTextBox As System.Windows.Forms.TextBox
    Public WithEvents OutputLabelTextBox As System.Windows.Forms.TextBox
    Public WithEvents OK_Button As System.Windows.Forms.Button
    Public WithEvents Cancel_Button As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BeginInputYearTextBox = New System.Windows.Forms.TextBox()
        Me.EndInputYearTextBox = New System.Windows.Forms.TextBox()
        Me.EndOutputYearTextBox = New System.Windows.Forms.TextBox()
        Me.GroundwaterOptionsFlexGrid = New AxMSHierarchicalFlexGridLib.AxMSHFlexGrid()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.PercentTextBox = New System.Windows.Forms.TextBox()
        Me.OutputLabelTextBox = New System.Windows.Forms.TextBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        CType(Me.GroundwaterOptionsFlexGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Begin input year"
        '
        'BeginInputYearTextBox
        '
        Me.BeginInputYearTextBox.Location = New System.Drawing.Point(128, 12)
        Me.BeginInputYearTextBox.Name = "BeginInputYearTextBox"
        Me.BeginInputYearTextBox.Size = New System.Drawing.Size(60, 20)
        Me.BeginInputYearTextBox.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(210, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "End input year"
        '
        'EndInputYearTextBox
        '
        Me.EndInputYearTextBox.Location = New System.Drawing.Point(316, 12)
        Me.EndInputYearTextBox.Name = "EndInputYearTextBox"
        Me.EndInputYearTextBox.Size = New System.Drawing.Size(60, 20)
        Me.EndInputYearTextBox.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(398, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "End output year"
        '
        'EndOutputYearTextBox
        '
        Me.EndOutputYearTextBox.Location = New System.Drawing.Point(504, 12)
        Me.EndOutputYearTextBox.Name = "EndOutputYearTextBox"
        Me.EndOutputYearTextBox.Size = New System.Drawing.Size(60, 20)
        Me.EndOutputYearTextBox.TabIndex = 5
        '
        'GroundwaterOptionsFlexGrid
        '
        Me.GroundwaterOptionsFlexGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroundwaterOptionsFlexGrid.Location = New System.Drawing.Point(12, 44)
        Me.GroundwaterOptionsFlexGrid.Name = "GroundwaterOptionsFlexGrid"
        Me.GroundwaterOptionsFlexGrid.Size = New System.Drawing.Size(676, 180)
        Me.GroundwaterOptionsFlexGrid.TabIndex = 6
        '
        'Frame1
        '
        Me.Frame1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.PercentTextBox)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.OutputLabelTextBox)
        Me.Frame1.Location = New System.Drawing.Point(12, 232)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(480, 52)
        Me.Frame1.TabIndex = 7
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Selected row (click a row of the table above)"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 17)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Percent"
        '
        'PercentTextBox
        '
        Me.PercentTextBox.Location = New System.Drawing.Point(70, 20)
        Me.PercentTextBox.Name = "PercentTextBox"
        Me.PercentTextBox.Size = New System.Drawing.Size(60, 20)
        Me.PercentTextBox.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(150, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 17)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Output label"
        '
        'OutputLabelTextBox
        '
        Me.OutputLabelTextBox.Location = New System.Drawing.Point(232, 20)
        Me.OutputLabelTextBox.Name = "OutputLabelTextBox"
        Me.OutputLabelTextBox.Size = New System.Drawing.Size(236, 20)
        Me.OutputLabelTextBox.TabIndex = 3
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(532, 256)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 25)
        Me.OK_Button.TabIndex = 8
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(613, 256)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 25)
        Me.Cancel_Button.TabIndex = 9
        Me.Cancel_Button.Text = "Cancel"
        '
        'frmAWASOutputParametersDialog
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(700, 293)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BeginInputYearTextBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.EndInputYearTextBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.EndOutputYearTextBox)
        Me.Controls.Add(Me.GroundwaterOptionsFlexGrid)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAWASOutputParametersDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "IDS AWAS Import File Parameters"
        CType(Me.GroundwaterOptionsFlexGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
