<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WizardChooseStructureForm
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
        Me.StructureListDataGridView = New System.Windows.Forms.DataGridView()
        Me.SearchByGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SearchCriteriaTextBox = New System.Windows.Forms.TextBox()
        Me.IDRadioButton = New System.Windows.Forms.RadioButton()
        Me.NameRadioButton = New System.Windows.Forms.RadioButton()
        Me.NarrowSearchGroupBox = New System.Windows.Forms.GroupBox()
        Me.SearchCriteriaDataGridView = New System.Windows.Forms.DataGridView()
        Me.DistrictRadioButton = New System.Windows.Forms.RadioButton()
        Me.DivisionRadioButton = New System.Windows.Forms.RadioButton()
        Me.NoneRadioButton = New System.Windows.Forms.RadioButton()
        Me.CountyRadioButton = New System.Windows.Forms.RadioButton()
        Me.StructureViewInfoButton = New System.Windows.Forms.Button()
        Me.GenerateStructureListButton = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.StructureListDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SearchByGroupBox.SuspendLayout()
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
        Me.OK_Button.Location = New System.Drawing.Point(745, 431)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(84, 23)
        Me.OK_Button.TabIndex = 12
        Me.OK_Button.Text = "Continue"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(12, 431)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(84, 23)
        Me.Cancel_Button.TabIndex = 13
        Me.Cancel_Button.Text = "Exit Wizard"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(814, 41)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Step 2.  Select a water supply structure"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(322, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 15)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Refresh list"
        '
        'StructureListDataGridView
        '
        Me.StructureListDataGridView.AllowUserToDeleteRows = False
        Me.StructureListDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StructureListDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.StructureListDataGridView.Location = New System.Drawing.Point(3, 3)
        Me.StructureListDataGridView.MultiSelect = False
        Me.StructureListDataGridView.Name = "StructureListDataGridView"
        Me.StructureListDataGridView.ReadOnly = True
        Me.StructureListDataGridView.RowHeadersWidth = 10
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StructureListDataGridView.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.StructureListDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.StructureListDataGridView.Size = New System.Drawing.Size(429, 292)
        Me.StructureListDataGridView.TabIndex = 9
        '
        'SearchByGroupBox
        '
        Me.SearchByGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchByGroupBox.Controls.Add(Me.Label5)
        Me.SearchByGroupBox.Controls.Add(Me.Label4)
        Me.SearchByGroupBox.Controls.Add(Me.SearchCriteriaTextBox)
        Me.SearchByGroupBox.Controls.Add(Me.IDRadioButton)
        Me.SearchByGroupBox.Controls.Add(Me.NameRadioButton)
        Me.SearchByGroupBox.Location = New System.Drawing.Point(7, 3)
        Me.SearchByGroupBox.Name = "SearchByGroupBox"
        Me.SearchByGroupBox.Size = New System.Drawing.Size(306, 91)
        Me.SearchByGroupBox.TabIndex = 12
        Me.SearchByGroupBox.TabStop = False
        Me.SearchByGroupBox.Text = "Search by"
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(6, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(294, 25)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Enter a partial name or leave blank for all structures."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(70, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "or"
        '
        'SearchCriteriaTextBox
        '
        Me.SearchCriteriaTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchCriteriaTextBox.Location = New System.Drawing.Point(9, 42)
        Me.SearchCriteriaTextBox.Name = "SearchCriteriaTextBox"
        Me.SearchCriteriaTextBox.Size = New System.Drawing.Size(291, 20)
        Me.SearchCriteriaTextBox.TabIndex = 1
        '
        'IDRadioButton
        '
        Me.IDRadioButton.AutoSize = True
        Me.IDRadioButton.Location = New System.Drawing.Point(9, 19)
        Me.IDRadioButton.Name = "IDRadioButton"
        Me.IDRadioButton.Size = New System.Drawing.Size(55, 17)
        Me.IDRadioButton.TabIndex = 2
        Me.IDRadioButton.TabStop = True
        Me.IDRadioButton.Text = "WDID"
        Me.IDRadioButton.UseVisualStyleBackColor = True
        '
        'NameRadioButton
        '
        Me.NameRadioButton.AutoSize = True
        Me.NameRadioButton.Location = New System.Drawing.Point(92, 19)
        Me.NameRadioButton.Name = "NameRadioButton"
        Me.NameRadioButton.Size = New System.Drawing.Size(53, 17)
        Me.NameRadioButton.TabIndex = 0
        Me.NameRadioButton.TabStop = True
        Me.NameRadioButton.Text = "Name"
        Me.NameRadioButton.UseVisualStyleBackColor = True
        '
        'NarrowSearchGroupBox
        '
        Me.NarrowSearchGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NarrowSearchGroupBox.Controls.Add(Me.SearchCriteriaDataGridView)
        Me.NarrowSearchGroupBox.Controls.Add(Me.DistrictRadioButton)
        Me.NarrowSearchGroupBox.Controls.Add(Me.DivisionRadioButton)
        Me.NarrowSearchGroupBox.Controls.Add(Me.NoneRadioButton)
        Me.NarrowSearchGroupBox.Controls.Add(Me.CountyRadioButton)
        Me.NarrowSearchGroupBox.Location = New System.Drawing.Point(7, 100)
        Me.NarrowSearchGroupBox.Name = "NarrowSearchGroupBox"
        Me.NarrowSearchGroupBox.Size = New System.Drawing.Size(306, 237)
        Me.NarrowSearchGroupBox.TabIndex = 11
        Me.NarrowSearchGroupBox.TabStop = False
        Me.NarrowSearchGroupBox.Text = "Narrow the search by"
        '
        'SearchCriteriaDataGridView
        '
        Me.SearchCriteriaDataGridView.AllowUserToAddRows = False
        Me.SearchCriteriaDataGridView.AllowUserToDeleteRows = False
        Me.SearchCriteriaDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchCriteriaDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SearchCriteriaDataGridView.Location = New System.Drawing.Point(9, 42)
        Me.SearchCriteriaDataGridView.Name = "SearchCriteriaDataGridView"
        Me.SearchCriteriaDataGridView.ReadOnly = True
        Me.SearchCriteriaDataGridView.RowHeadersWidth = 10
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchCriteriaDataGridView.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.SearchCriteriaDataGridView.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchCriteriaDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SearchCriteriaDataGridView.Size = New System.Drawing.Size(284, 189)
        Me.SearchCriteriaDataGridView.TabIndex = 7
        '
        'DistrictRadioButton
        '
        Me.DistrictRadioButton.AutoSize = True
        Me.DistrictRadioButton.Location = New System.Drawing.Point(160, 19)
        Me.DistrictRadioButton.Name = "DistrictRadioButton"
        Me.DistrictRadioButton.Size = New System.Drawing.Size(57, 17)
        Me.DistrictRadioButton.TabIndex = 5
        Me.DistrictRadioButton.TabStop = True
        Me.DistrictRadioButton.Text = "District"
        Me.DistrictRadioButton.UseVisualStyleBackColor = True
        '
        'DivisionRadioButton
        '
        Me.DivisionRadioButton.AutoSize = True
        Me.DivisionRadioButton.Location = New System.Drawing.Point(92, 19)
        Me.DivisionRadioButton.Name = "DivisionRadioButton"
        Me.DivisionRadioButton.Size = New System.Drawing.Size(62, 17)
        Me.DivisionRadioButton.TabIndex = 4
        Me.DivisionRadioButton.TabStop = True
        Me.DivisionRadioButton.Text = "Division"
        Me.DivisionRadioButton.UseVisualStyleBackColor = True
        '
        'NoneRadioButton
        '
        Me.NoneRadioButton.AutoSize = True
        Me.NoneRadioButton.Location = New System.Drawing.Point(9, 19)
        Me.NoneRadioButton.Name = "NoneRadioButton"
        Me.NoneRadioButton.Size = New System.Drawing.Size(66, 17)
        Me.NoneRadioButton.TabIndex = 6
        Me.NoneRadioButton.TabStop = True
        Me.NoneRadioButton.Text = "Show All"
        Me.NoneRadioButton.UseVisualStyleBackColor = True
        '
        'CountyRadioButton
        '
        Me.CountyRadioButton.AutoSize = True
        Me.CountyRadioButton.Location = New System.Drawing.Point(236, 19)
        Me.CountyRadioButton.Name = "CountyRadioButton"
        Me.CountyRadioButton.Size = New System.Drawing.Size(58, 17)
        Me.CountyRadioButton.TabIndex = 3
        Me.CountyRadioButton.TabStop = True
        Me.CountyRadioButton.Text = "County"
        Me.CountyRadioButton.UseVisualStyleBackColor = True
        '
        'StructureViewInfoButton
        '
        Me.StructureViewInfoButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.StructureViewInfoButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StructureViewInfoButton.Location = New System.Drawing.Point(3, 304)
        Me.StructureViewInfoButton.Name = "StructureViewInfoButton"
        Me.StructureViewInfoButton.Size = New System.Drawing.Size(123, 27)
        Me.StructureViewInfoButton.TabIndex = 10
        Me.StructureViewInfoButton.Text = "View stucture info"
        Me.StructureViewInfoButton.UseVisualStyleBackColor = True
        '
        'GenerateStructureListButton
        '
        Me.GenerateStructureListButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.GenerateStructureListButton.Image = My.Resources.Resources._2157941_half
        Me.GenerateStructureListButton.Location = New System.Drawing.Point(319, 134)
        Me.GenerateStructureListButton.Name = "GenerateStructureListButton"
        Me.GenerateStructureListButton.Size = New System.Drawing.Size(56, 53)
        Me.GenerateStructureListButton.TabIndex = 8
        Me.GenerateStructureListButton.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "StateCU Scenario Files|*.rcu"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.SearchByGroupBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.NarrowSearchGroupBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GenerateStructureListButton)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.RadioButton2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.RadioButton1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.StructureListDataGridView)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.StructureViewInfoButton)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label6)
        Me.SplitContainer1.Size = New System.Drawing.Size(817, 343)
        Me.SplitContainer1.SplitterDistance = 378
        Me.SplitContainer1.TabIndex = 14
        '
        'RadioButton2
        '
        Me.RadioButton2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.RadioButton2.Location = New System.Drawing.Point(268, 321)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(164, 19)
        Me.RadioButton2.TabIndex = 11
        Me.RadioButton2.Text = "Select individual DivClass"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(268, 301)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(164, 19)
        Me.RadioButton1.TabIndex = 11
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Use structure DivTotal"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(132, 304)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(117, 27)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "View DivTotal"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(155, 304)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(248, 32)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "IMPORTANT: Historical diversion data initialized to 0.  Be sure to edit it in the" & _
    " StateCU GUI!"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(12, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(817, 29)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Select a water supply structure under which the CU analysis will be calculated.  "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'WizardChooseStructureForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(842, 466)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.Label1)
        Me.Name = "WizardChooseStructureForm"
        Me.Text = "StateCU Scenario Wizard"
        CType(Me.StructureListDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SearchByGroupBox.ResumeLayout(False)
        Me.SearchByGroupBox.PerformLayout()
        Me.NarrowSearchGroupBox.ResumeLayout(False)
        Me.NarrowSearchGroupBox.PerformLayout()
        CType(Me.SearchCriteriaDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GenerateStructureListButton As System.Windows.Forms.Button
    Friend WithEvents StructureViewInfoButton As System.Windows.Forms.Button
    Friend WithEvents SearchCriteriaTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DistrictRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents IDRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents NameRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents DivisionRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CountyRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents SearchByGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents NarrowSearchGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents StructureListDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents SearchCriteriaDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents NoneRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
