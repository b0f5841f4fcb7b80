<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WizardChooseCropForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TR21ElevAdjCheckBox = New System.Windows.Forms.CheckBox()
        Me.CropListDataGridView = New System.Windows.Forms.DataGridView()
        Me.NarrowSearchGroupBox = New System.Windows.Forms.GroupBox()
        Me.SearchCriteriaDataGridView = New System.Windows.Forms.DataGridView()
        Me.NoneRadioButton = New System.Windows.Forms.RadioButton()
        Me.CoefTypeRadioButton = New System.Windows.Forms.RadioButton()
        Me.CropTypeRadioButton = New System.Windows.Forms.RadioButton()
        Me.CropViewInfoButton = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GenerateCropListButton = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        CType(Me.CropListDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NarrowSearchGroupBox.SuspendLayout()
        CType(Me.SearchCriteriaDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(745, 430)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(84, 23)
        Me.OK_Button.TabIndex = 8
        Me.OK_Button.Text = "Continue"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(13, 430)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(85, 23)
        Me.Cancel_Button.TabIndex = 9
        Me.Cancel_Button.Text = "Exit Wizard"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(813, 41)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Step 3.  Select crop(s) and acreage"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label3.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(349, 113)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 15)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Refresh list"
        '
        'TR21ElevAdjCheckBox
        '
        Me.TR21ElevAdjCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TR21ElevAdjCheckBox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TR21ElevAdjCheckBox.Location = New System.Drawing.Point(23, 312)
        Me.TR21ElevAdjCheckBox.Name = "TR21ElevAdjCheckBox"
        Me.TR21ElevAdjCheckBox.Size = New System.Drawing.Size(290, 19)
        Me.TR21ElevAdjCheckBox.TabIndex = 7
        Me.TR21ElevAdjCheckBox.Text = "Apply elev adj to all TR21 crop coefficients"
        Me.TR21ElevAdjCheckBox.UseVisualStyleBackColor = True
        '
        'CropListDataGridView
        '
        Me.CropListDataGridView.AllowUserToAddRows = False
        Me.CropListDataGridView.AllowUserToDeleteRows = False
        Me.CropListDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CropListDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CropListDataGridView.Location = New System.Drawing.Point(12, 7)
        Me.CropListDataGridView.MultiSelect = False
        Me.CropListDataGridView.Name = "CropListDataGridView"
        Me.CropListDataGridView.RowHeadersWidth = 10
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CropListDataGridView.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.CropListDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.CropListDataGridView.Size = New System.Drawing.Size(389, 295)
        Me.CropListDataGridView.TabIndex = 5
        '
        'NarrowSearchGroupBox
        '
        Me.NarrowSearchGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NarrowSearchGroupBox.Controls.Add(Me.SearchCriteriaDataGridView)
        Me.NarrowSearchGroupBox.Controls.Add(Me.NoneRadioButton)
        Me.NarrowSearchGroupBox.Controls.Add(Me.CoefTypeRadioButton)
        Me.NarrowSearchGroupBox.Controls.Add(Me.CropTypeRadioButton)
        Me.NarrowSearchGroupBox.Location = New System.Drawing.Point(11, 4)
        Me.NarrowSearchGroupBox.Name = "NarrowSearchGroupBox"
        Me.NarrowSearchGroupBox.Size = New System.Drawing.Size(329, 301)
        Me.NarrowSearchGroupBox.TabIndex = 11
        Me.NarrowSearchGroupBox.TabStop = False
        Me.NarrowSearchGroupBox.Text = "Narrow the crop list by"
        '
        'SearchCriteriaDataGridView
        '
        Me.SearchCriteriaDataGridView.AllowUserToAddRows = False
        Me.SearchCriteriaDataGridView.AllowUserToDeleteRows = False
        Me.SearchCriteriaDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchCriteriaDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SearchCriteriaDataGridView.Location = New System.Drawing.Point(12, 47)
        Me.SearchCriteriaDataGridView.MultiSelect = False
        Me.SearchCriteriaDataGridView.Name = "SearchCriteriaDataGridView"
        Me.SearchCriteriaDataGridView.ReadOnly = True
        Me.SearchCriteriaDataGridView.RowHeadersWidth = 10
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchCriteriaDataGridView.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.SearchCriteriaDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SearchCriteriaDataGridView.Size = New System.Drawing.Size(305, 238)
        Me.SearchCriteriaDataGridView.TabIndex = 3
        '
        'NoneRadioButton
        '
        Me.NoneRadioButton.AutoSize = True
        Me.NoneRadioButton.Location = New System.Drawing.Point(12, 24)
        Me.NoneRadioButton.Name = "NoneRadioButton"
        Me.NoneRadioButton.Size = New System.Drawing.Size(66, 17)
        Me.NoneRadioButton.TabIndex = 0
        Me.NoneRadioButton.TabStop = True
        Me.NoneRadioButton.Text = "Show All"
        Me.NoneRadioButton.UseVisualStyleBackColor = True
        '
        'CoefTypeRadioButton
        '
        Me.CoefTypeRadioButton.AutoSize = True
        Me.CoefTypeRadioButton.Location = New System.Drawing.Point(188, 24)
        Me.CoefTypeRadioButton.Name = "CoefTypeRadioButton"
        Me.CoefTypeRadioButton.Size = New System.Drawing.Size(102, 17)
        Me.CoefTypeRadioButton.TabIndex = 2
        Me.CoefTypeRadioButton.TabStop = True
        Me.CoefTypeRadioButton.Text = "Coefficient Type"
        Me.CoefTypeRadioButton.UseVisualStyleBackColor = True
        '
        'CropTypeRadioButton
        '
        Me.CropTypeRadioButton.AutoSize = True
        Me.CropTypeRadioButton.Location = New System.Drawing.Point(98, 24)
        Me.CropTypeRadioButton.Name = "CropTypeRadioButton"
        Me.CropTypeRadioButton.Size = New System.Drawing.Size(74, 17)
        Me.CropTypeRadioButton.TabIndex = 1
        Me.CropTypeRadioButton.TabStop = True
        Me.CropTypeRadioButton.Text = "Crop Type"
        Me.CropTypeRadioButton.UseVisualStyleBackColor = True
        '
        'CropViewInfoButton
        '
        Me.CropViewInfoButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.CropViewInfoButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CropViewInfoButton.Location = New System.Drawing.Point(88, 308)
        Me.CropViewInfoButton.Name = "CropViewInfoButton"
        Me.CropViewInfoButton.Size = New System.Drawing.Size(237, 25)
        Me.CropViewInfoButton.TabIndex = 6
        Me.CropViewInfoButton.Text = "View info about selected crop"
        Me.CropViewInfoButton.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "StateCU Scenario Files|*.rcu"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(12, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(816, 29)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Note: Climate station scenarios are based on a unit (1 acre) parcel and use perc" & _
            "entages."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'GenerateCropListButton
        '
        Me.GenerateCropListButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.GenerateCropListButton.Image = My.Resources.Resources._2157941_half
        Me.GenerateCropListButton.Location = New System.Drawing.Point(346, 131)
        Me.GenerateCropListButton.Name = "GenerateCropListButton"
        Me.GenerateCropListButton.Size = New System.Drawing.Size(56, 53)
        Me.GenerateCropListButton.TabIndex = 4
        Me.GenerateCropListButton.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 82)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.NarrowSearchGroupBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TR21ElevAdjCheckBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GenerateCropListButton)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.CropViewInfoButton)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CropListDataGridView)
        Me.SplitContainer1.Size = New System.Drawing.Size(816, 342)
        Me.SplitContainer1.SplitterDistance = 405
        Me.SplitContainer1.TabIndex = 10
        '
        'WizardChooseCropForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(842, 466)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Name = "WizardChooseCropForm"
        Me.Text = "StateCU Scenario Wizard"
        CType(Me.CropListDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NarrowSearchGroupBox.ResumeLayout(False)
        Me.NarrowSearchGroupBox.PerformLayout()
        CType(Me.SearchCriteriaDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GenerateCropListButton As System.Windows.Forms.Button
    Friend WithEvents CropViewInfoButton As System.Windows.Forms.Button
    Friend WithEvents CoefTypeRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CropTypeRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents NarrowSearchGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CropListDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents SearchCriteriaDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents NoneRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TR21ElevAdjCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
End Class
