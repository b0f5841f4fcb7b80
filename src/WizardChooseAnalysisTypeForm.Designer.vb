<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WizardChooseAnalysisTypeForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ScenarioTypeGroupBox = New System.Windows.Forms.GroupBox()
        Me.StructureRadioButton = New System.Windows.Forms.RadioButton()
        Me.ClimateStationRadioButton = New System.Windows.Forms.RadioButton()
        Me.DataSourceGroupBox = New System.Windows.Forms.GroupBox()
        Me.DiversionDataCheckBox = New System.Windows.Forms.CheckBox()
        Me.CropDataCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ScenarioNameTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ScenarioFolderTextBox = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ScenarioTypeGroupBox.SuspendLayout()
        Me.DataSourceGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(445, 325)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 4
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(15, 325)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(84, 23)
        Me.Cancel_Button.TabIndex = 5
        Me.Cancel_Button.Text = "Exit Wizard"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(497, 41)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Step 1.  Choose the scenario type and name the scenario."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ScenarioTypeGroupBox
        '
        Me.ScenarioTypeGroupBox.Controls.Add(Me.StructureRadioButton)
        Me.ScenarioTypeGroupBox.Controls.Add(Me.ClimateStationRadioButton)
        Me.ScenarioTypeGroupBox.Location = New System.Drawing.Point(15, 58)
        Me.ScenarioTypeGroupBox.Name = "ScenarioTypeGroupBox"
        Me.ScenarioTypeGroupBox.Size = New System.Drawing.Size(497, 75)
        Me.ScenarioTypeGroupBox.TabIndex = 0
        Me.ScenarioTypeGroupBox.TabStop = False
        Me.ScenarioTypeGroupBox.Text = "Scenario type:"
        '
        'ClimateStationRadioButton
        '
        Me.ClimateStationRadioButton.AutoSize = True
        Me.ClimateStationRadioButton.Location = New System.Drawing.Point(15, 20)
        Me.ClimateStationRadioButton.Name = "ClimateStationRadioButton"
        Me.ClimateStationRadioButton.Size = New System.Drawing.Size(380, 17)
        Me.ClimateStationRadioButton.TabIndex = 0
        Me.ClimateStationRadioButton.TabStop = True
        Me.ClimateStationRadioButton.Text = "Climate station scenario (crop percentages of a 1 acre parcel)"
        '
        'StructureRadioButton
        '
        Me.StructureRadioButton.AutoSize = True
        Me.StructureRadioButton.Location = New System.Drawing.Point(15, 45)
        Me.StructureRadioButton.Name = "StructureRadioButton"
        Me.StructureRadioButton.Size = New System.Drawing.Size(380, 17)
        Me.StructureRadioButton.TabIndex = 1
        Me.StructureRadioButton.Text = "Water supply structure scenario (crop acreages of a HydroBase structure)"
        '
        'DataSourceGroupBox
        '
        Me.DataSourceGroupBox.Controls.Add(Me.DiversionDataCheckBox)
        Me.DataSourceGroupBox.Controls.Add(Me.CropDataCheckBox)
        Me.DataSourceGroupBox.Location = New System.Drawing.Point(15, 143)
        Me.DataSourceGroupBox.Name = "DataSourceGroupBox"
        Me.DataSourceGroupBox.Size = New System.Drawing.Size(497, 75)
        Me.DataSourceGroupBox.TabIndex = 1
        Me.DataSourceGroupBox.TabStop = False
        Me.DataSourceGroupBox.Text = "Structure data from HydroBase (str. scen. only):"
        '
        'CropDataCheckBox
        '
        Me.CropDataCheckBox.AutoSize = True
        Me.CropDataCheckBox.Checked = True
        Me.CropDataCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CropDataCheckBox.Location = New System.Drawing.Point(15, 20)
        Me.CropDataCheckBox.Name = "CropDataCheckBox"
        Me.CropDataCheckBox.Size = New System.Drawing.Size(380, 17)
        Me.CropDataCheckBox.TabIndex = 0
        Me.CropDataCheckBox.Text = "Use the most recent crops and acreages of the structure"
        '
        'DiversionDataCheckBox
        '
        Me.DiversionDataCheckBox.AutoSize = True
        Me.DiversionDataCheckBox.Checked = True
        Me.DiversionDataCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DiversionDataCheckBox.Location = New System.Drawing.Point(15, 45)
        Me.DiversionDataCheckBox.Name = "DiversionDataCheckBox"
        Me.DiversionDataCheckBox.Size = New System.Drawing.Size(380, 17)
        Me.DiversionDataCheckBox.TabIndex = 1
        Me.DiversionDataCheckBox.Text = "Use the historical diversions of the structure"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 238)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Scenario name:"
        '
        'ScenarioNameTextBox
        '
        Me.ScenarioNameTextBox.Location = New System.Drawing.Point(110, 235)
        Me.ScenarioNameTextBox.Name = "ScenarioNameTextBox"
        Me.ScenarioNameTextBox.Size = New System.Drawing.Size(200, 20)
        Me.ScenarioNameTextBox.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 270)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Scenario folder:"
        '
        'ScenarioFolderTextBox
        '
        Me.ScenarioFolderTextBox.Location = New System.Drawing.Point(110, 267)
        Me.ScenarioFolderTextBox.Name = "ScenarioFolderTextBox"
        Me.ScenarioFolderTextBox.ReadOnly = True
        Me.ScenarioFolderTextBox.Size = New System.Drawing.Size(402, 20)
        Me.ScenarioFolderTextBox.TabIndex = 3
        Me.ScenarioFolderTextBox.TabStop = False
        '
        'WizardChooseAnalysisTypeForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(527, 360)
        Me.Controls.Add(Me.ScenarioFolderTextBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ScenarioNameTextBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DataSourceGroupBox)
        Me.Controls.Add(Me.ScenarioTypeGroupBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Name = "WizardChooseAnalysisTypeForm"
        Me.Text = "StateCU Scenario Wizard"
        Me.ScenarioTypeGroupBox.ResumeLayout(False)
        Me.ScenarioTypeGroupBox.PerformLayout()
        Me.DataSourceGroupBox.ResumeLayout(False)
        Me.DataSourceGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ScenarioTypeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents StructureRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ClimateStationRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents DataSourceGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DiversionDataCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CropDataCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ScenarioNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ScenarioFolderTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
