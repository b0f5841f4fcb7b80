<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScenSave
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
  Public WithEvents cmdSave As System.Windows.Forms.Button
  Public WithEvents cmdSaveAs As System.Windows.Forms.Button
  Public WithEvents cmdCancel As System.Windows.Forms.Button
  Public WithEvents Label4 As System.Windows.Forms.Label
  Public WithEvents Label3 As System.Windows.Forms.Label
  Public WithEvents Label2 As System.Windows.Forms.Label
  Public WithEvents Label1 As System.Windows.Forms.Label
  Public SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
    Me.cmdSave = New System.Windows.Forms.Button()
    Me.cmdSaveAs = New System.Windows.Forms.Button()
    Me.cmdCancel = New System.Windows.Forms.Button()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.SuspendLayout()
    '
    'Label1
    '
    Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(8, 12)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(423, 20)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "The following StateCU input file has been saved:"
    '
    'Label2
    '
    Me.Label2.AutoEllipsis = True
    Me.Label2.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.Location = New System.Drawing.Point(11, 34)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(415, 40)
    Me.Label2.TabIndex = 1
    Me.Label2.Text = "Label2"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label3
    '
    Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.Location = New System.Drawing.Point(8, 84)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(423, 34)
    Me.Label3.TabIndex = 2
    Me.Label3.Text = "Save the scenario (response) file so that the scenario uses this file?"
    '
    'Label4
    '
    Me.Label4.AutoEllipsis = True
    Me.Label4.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.Location = New System.Drawing.Point(11, 120)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(415, 40)
    Me.Label4.TabIndex = 3
    Me.Label4.Text = "Label4"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'cmdSave
    '
    Me.cmdSave.Location = New System.Drawing.Point(11, 172)
    Me.cmdSave.Name = "cmdSave"
    Me.cmdSave.Size = New System.Drawing.Size(130, 24)
    Me.cmdSave.TabIndex = 4
    Me.cmdSave.Text = "&Save Scenario"
    Me.cmdSave.UseVisualStyleBackColor = True
    '
    'cmdSaveAs
    '
    Me.cmdSaveAs.Location = New System.Drawing.Point(153, 172)
    Me.cmdSaveAs.Name = "cmdSaveAs"
    Me.cmdSaveAs.Size = New System.Drawing.Size(130, 24)
    Me.cmdSaveAs.TabIndex = 5
    Me.cmdSaveAs.Text = "Save Scenario &As..."
    Me.cmdSaveAs.UseVisualStyleBackColor = True
    '
    'cmdCancel
    '
    Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.cmdCancel.Location = New System.Drawing.Point(296, 172)
    Me.cmdCancel.Name = "cmdCancel"
    Me.cmdCancel.Size = New System.Drawing.Size(130, 24)
    Me.cmdCancel.TabIndex = 6
    Me.cmdCancel.Text = "&Do Not Save"
    Me.cmdCancel.UseVisualStyleBackColor = True
    '
    'frmScenSave
    '
    Me.AcceptButton = Me.cmdSave
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.cmdCancel
    Me.ClientSize = New System.Drawing.Size(438, 208)
    Me.Controls.Add(Me.cmdCancel)
    Me.Controls.Add(Me.cmdSaveAs)
    Me.Controls.Add(Me.cmdSave)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmScenSave"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "StateCU - Save Scenario"
    Me.ResumeLayout(False)

  End Sub
#End Region
End Class
